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

    /// <summary>The engine stand-in with the sample stroke file (or none) as the PM's input.</summary>
    static class Engine
    {
        public static string Sample => Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample_strokes.csv");

        public static void UsePMs(params string[] strokeFiles)
        {
            Environment.SetEnvironmentVariable("RP_ERG_STROKES", string.Join(":", strokeFiles));
            Environment.SetEnvironmentVariable("RP_ERG_SPEED", "200");
            Pump(() => false, 50);
        }

        /// <summary>Runs the mediator's command processing until done() or the time is up.</summary>
        public static bool Pump(Func<bool> done, int milliseconds = 5000)
        {
            var watch = Stopwatch.StartNew();
            do
            {
                DisplayMediatorM.Instance().ProcessCommands();
                if (done()) return true;
                System.Threading.Thread.Sleep(10);
            } while (watch.ElapsedMilliseconds < milliseconds);
            return false;
        }

        public static SessionM Session(RecordingCommand finished, params Func<SessionM, SegmentM>[] segments)
        {
            var session = new SessionM(finished);
            var graphic = new C2DGraphicM(false);
            session.SetGraphic(graphic);
            graphic.SetField(new ArrayList { new RowerDataM("Rower", new ErgM(0, -1), "rower_male", null, "boat_lane_4", "oar_lane_4", "oarlock", 4) });
            var playlist = new ArrayList();
            foreach (var make in segments) playlist.Add(make(session));
            session.SetTitle("Test");
            session.SetPlaylist(playlist);
            return session;
        }
    }

    public class SessionTests
    {
        static SegmentM.SegmentTarget NoTarget => new SegmentM.SegmentTarget();

        [Fact]
        public void PieceFedByStrokeFileFinishesWithTheStrokesResults()
        {
            Engine.UsePMs(Engine.Sample);
            var finished = new RecordingCommand();
            var session = Engine.Session(finished,
                s => new DistanceWorkoutSegmentM(s, NoTarget, 200, 100),
                s => new TimeWorkoutSegmentM(s, NoTarget, 30, 0));
            session.Start();

            Assert.True(Engine.Pump(() => finished.Runs == 1));
            Assert.Equal(SessionM.SessionStatusCode.FINISHED, session.GetStatusCode());
            SegmentM.SegmentResults distance = ((SegmentM)session.GetPlaylist()[0]).GetResults(0);
            // the sample's first stroke past 200 m is its 20th: 210.1 m at 53.95 s
            Assert.Equal(210.1, distance.Distance, 1);
            Assert.Equal(53950, distance.Time);
            Assert.Equal(20, distance.StrokeList.Count);
            Assert.Equal(2, distance.SplitList.Count);
            Assert.Equal(distance.Distance, ((SegmentM.SegmentSplit)distance.SplitList[1]).Distance, 3);
            Assert.True(distance.Pace > 0.24 && distance.Pace < 0.27);
            SegmentM.SegmentResults time = ((SegmentM)session.GetPlaylist()[1]).GetResults(0);
            Assert.True(time.Time >= 30000 && time.Time < 33000);
            Assert.Equal(1, time.SplitList.Count);
            session.Dispose();
        }

        [Fact]
        public void AbortedJustRowEndsAndKeepsWhatWasRowed()
        {
            Engine.UsePMs(Engine.Sample);
            var finished = new RecordingCommand();
            var session = Engine.Session(finished, s => new CountUpSegmentM(s, NoTarget, 0.0));
            session.Start();
            var segment = (SegmentM)session.GetPlaylist()[0];
            Assert.True(Engine.Pump(() => segment.GetResults(0).Distance > 100));
            Assert.Equal(0, finished.Runs);

            session.Abort();
            Assert.True(Engine.Pump(() => finished.Runs == 1));
            Assert.Equal(SessionM.SessionStatusCode.Ended, session.GetStatusCode());
            SegmentM.SegmentResults results = segment.GetResults(0);
            Assert.True(results.Distance > 100);
            Assert.Equal(1, results.SplitList.Count);
            session.Dispose();
        }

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

            Assert.False(Engine.Pump(() => finished.Runs > 0, 500));
            Assert.Equal(0, found);
            Assert.Equal(1, mediator.GetPMStatus());
            Assert.Equal("", mediator.GetPMLabel());
            Assert.Equal(0.0, ((SegmentM)session.GetPlaylist()[0]).GetResults(0).Distance);
            mediator.OnFoundPM -= onFound;
            session.Abort();
            Engine.Pump(() => finished.Runs == 1);
            session.Dispose();
        }
    }
}
