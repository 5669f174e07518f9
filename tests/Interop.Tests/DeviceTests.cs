using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using Rowpro.Realtime.Interop;
using Xunit;

namespace Interop.Tests
{
    public class DeviceTests
    {
        /// <summary>A second PM: the sample's strokes under another identity.</summary>
        static string SecondPM()
        {
            string file = Path.Combine(Path.GetTempPath(), "interop_tests_pm2.csv");
            File.WriteAllText(file, File.ReadAllText(Engine.Sample)
                .Replace("serial=430000001", "serial=430000002").Replace("label=PM3", "label=PM4"));
            return file;
        }

        [Fact]
        public void EnumerationNumbersEachPMAndItsNumberFindsIt()
        {
            Engine.UsePMs(Engine.Sample, SecondPM());
            var found = new List<string>();
            DeviceManagerM.EnumeratedHandler onFound = (serial, model, ergNo) => found.Add(serial + " " + model + " " + ergNo);
            DeviceManagerM.Instance().OnDeviceEnumerated += onFound;
            DeviceManagerM.Instance().StartEnumeration();
            Engine.Pump(() => found.Count == 2, 1000);
            DeviceManagerM.Instance().FinishEnumeration();
            DeviceManagerM.Instance().OnDeviceEnumerated -= onFound;

            Assert.Equal(new[] { "430000001 PM3 1", "430000002 PM4 2" }, found);
            Assert.True(DeviceManagerM.Instance().SetErgNumber("430000002", 5));
            Assert.False(DeviceManagerM.Instance().SetErgNumber("999", 6));
            Assert.Equal("PM4", DeviceManagerM.Instance().GetPMLabel(5));
            Assert.Equal("PM3 Firmware99.012", DeviceManagerM.Instance().GetFirmwareVersion(5));
            DeviceManagerM.Instance().SetErgToDefault(5);
            Assert.Equal("", DeviceManagerM.Instance().GetPMLabel(5));
        }

        [Fact]
        public void RaceAcrossTwoErgsEndsWhenBothHaveRowedItAndEachLaneHasItsResults()
        {
            Engine.UsePMs(Engine.Sample, SecondPM());
            DeviceManagerM.Instance().SetErgNumber("430000001", 1);
            DeviceManagerM.Instance().SetErgNumber("430000002", 2);
            var finished = new RecordingCommand();
            var session = new SessionM(finished);
            var graphic = new C3DGraphicM();
            session.SetGraphic(graphic);
            graphic.SetField(new ArrayList {
                new RowerDataM("One", new ErgM(1, -1), "rower_male", null, "boat_lane_1", "oar_lane_1", "oarlock", 1),
                new RowerDataM("Two", new ErgM(2, -1), "rower_female", null, "boat_lane_2", "oar_lane_2", "oarlock", 2) });
            var race = new DistanceRaceSegmentM(session, new SegmentM.SegmentTarget(), 100, 0, 1);
            session.SetPlaylist(new ArrayList { race });
            session.Start();

            Assert.True(Engine.Pump(() => finished.Runs == 1));
            Assert.Equal(105.5, race.GetBoatResults(1).Distance, 1);
            Assert.Equal(105.5, race.GetBoatResults(2).Distance, 1);
            Assert.Equal(race.GetResults(2).Time, race.GetBoatResults(2).Time);
            Assert.Equal(0, race.GetBoatResults(3).StrokeList.Count);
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

            Assert.True(Engine.Pump(() => setup.Runs == 1 && error.Runs == 1, 1000));
            Assert.Contains("stroke", mediator.GetErrorMessage());
            Assert.Equal(bad + ":2", mediator.GetErrorFileAndLine());
        }
    }
}
