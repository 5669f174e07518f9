/*
 * Tests the interop session and display mediator against an engine that reads the RP_ERG_STROKES
 * and RP_ERG_SPEED environment variables. Engine sets those variables, builds a one-rower session
 * over a playlist of segments, and pumps the Windows Forms message loop, through which the engine
 * delivers its work. RecordingCommand counts how often a callback command runs. Test
 * parallelisation is turned off for the assembly because the tests share process-wide environment
 * variables and the mediator returned by DisplayMediatorM.Instance().
 */
using System;
using System.Collections;
using System.Diagnostics;
using System.IO;
using Rowpro.Realtime.Interop;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Interop.Tests
{
    /// <summary>Records that a session's (or the mediator's) command ran.</summary>
    class RecordingCommand : CommandM
    {
        public int Runs;
        public override void Execute() { Runs++; }
    }

    /// <summary>The engine stand-in with the given stroke files (or none) as the PMs' input.</summary>
    static class Engine
    {
        public static void UsePMs(params string[] strokeFiles)
        {
            // The stroke files go in as one colon-separated list.
            Environment.SetEnvironmentVariable("RP_ERG_STROKES", string.Join(":", strokeFiles));
            Environment.SetEnvironmentVariable("RP_ERG_SPEED", "200");
            // The condition is never true, so this always pumps for the full 50 ms.
            Pump(() => false, 50);
        }

        /// <summary>Runs the message loop, which the engine delivers its work through, until done() or the time is up.</summary>
        public static bool Pump(Func<bool> done, int milliseconds = 5000)
        {
            // done() is checked after each DoEvents, so a condition that is already true returns
            // after one pass; otherwise the loop sleeps 10 ms per pass and gives false once the
            // elapsed time reaches the limit.
            var watch = Stopwatch.StartNew();
            do
            {
                System.Windows.Forms.Application.DoEvents();
                if (done()) return true;
                System.Threading.Thread.Sleep(10);
            } while (watch.ElapsedMilliseconds < milliseconds);
            return false;
        }

        public static SessionM Session(RecordingCommand finished, params Func<SessionM, SegmentM>[] segments)
        {
            // finished is the command that SessionM is given; the tests watch its Runs to tell
            // when the session has ended.
            var session = new SessionM(finished);
            var graphic = new C2DGraphicM(false);
            session.SetGraphic(graphic);
            graphic.SetField(new ArrayList { new RowerDataM("Rower", new ErgM(0, -1), "rower_male", null, "boat_lane_4", "oar_lane_4", "oarlock", 4) });
            var playlist = new ArrayList();
            // Each factory is passed the new session, because segment constructors take the
            // session they belong to.
            foreach (var make in segments) playlist.Add(make(session));
            session.SetTitle("Test");
            session.SetPlaylist(playlist);
            return session;
        }
    }

    public class SessionTests
    {
        /// <summary>
        /// The getter builds a new default target on every read.
        /// </summary>
        static SegmentM.SegmentTarget NoTarget => new SegmentM.SegmentTarget();

        [Fact]
        public void NoStrokeFileMeansNoPM()
        {
            Engine.UsePMs();
            var mediator = DisplayMediatorM.Instance();
            int found = 0;
            FoundPMEventHandler onFound = () => found++;
            mediator.OnFoundPM += onFound;
            var finished = new RecordingCommand();
            var session = Engine.Session(finished, s => new DistanceWorkoutSegmentM(s, NoTarget, 100, 0));
            session.Start();

            // With no PM, the 100 m segment must not finish within 500 ms, so Pump returns false
            // and the segment's recorded distance stays 0.
            Assert.False(Engine.Pump(() => finished.Runs > 0, 500));
            Assert.Equal(0, found);
            Assert.Equal(1, mediator.GetPMStatus());
            Assert.Equal("", mediator.GetPMLabel());
            Assert.Equal(0.0, ((SegmentM)session.GetPlaylist()[0]).GetResults(0).Distance);
            // The handler comes off the shared mediator before the session is aborted. The later
            // pump waits up to the default 5 s for finished to run once.
            mediator.OnFoundPM -= onFound;
            session.Abort();
            Engine.Pump(() => finished.Runs == 1);
            session.Dispose();
        }
    }

    public class MediatorTests
    {
        [Fact]
        public void SetupFinishedAndErrorCommandsRunWhenTheEngineReportsThem()
        {
            string bad = Path.Combine(Path.GetTempPath(), "interop_tests_bad.csv");
            File.WriteAllText(bad, "1.0,5.0,20,150,110\nnot a stroke\n");
            var setup = new RecordingCommand();
            var error = new RecordingCommand();
            DisplayMediatorM mediator = DisplayMediatorM.Instance();
            mediator.SetSetupFinishedCallback(setup);
            mediator.SetErrorCallback(error);
            mediator.Show(null);
            Engine.UsePMs(bad);

            // Waits up to 1 s for each command to have run exactly once.
            Assert.True(Engine.Pump(() => setup.Runs == 1 && error.Runs == 1, 1000));
            Assert.Contains("stroke", mediator.GetErrorMessage());
            Assert.Equal(bad + ":2", mediator.GetErrorFileAndLine());
        }
    }
}
