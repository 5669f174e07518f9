using System;
using System.Collections.Generic;
using System.IO;
using Rowpro.Realtime.Interop;
using Xunit;

namespace Interop.Tests
{
    public class CardTests
    {
        [Fact]
        public void ReaderFindsTheCardImageAndWritesAndReadsIt()
        {
            string image = Path.Combine(Path.GetTempPath(), "interop_tests_card.bin");
            File.WriteAllBytes(image, new byte[64]);
            Environment.SetEnvironmentVariable("RP_CARD_IMAGE", image);
            var states = new List<DriverState>();
            var card = new SmartCardM();
            card.OnDriverStateChanged += state => states.Add(state);
            card.Initialise();
            Engine.Pump(() => states.Contains(DriverState.Initialised), 1000);

            Assert.Equal(new[] { DriverState.Initialising, DriverState.Initialised }, states.ToArray());
            Assert.Equal(LogcardState.Present, card.GetCardState());
            byte[] data = { 1, 2, 3, 4 };
            int count = 0;
            Assert.Equal(0, card.Write(10, 13, data, ref count));
            Assert.Equal(4, count);
            byte[] back = new byte[64];
            Assert.Equal(0, card.Read(0, 63, back, ref count));
            Assert.Equal(64, count);
            Assert.Equal(data, new[] { back[10], back[11], back[12], back[13] });
        }

        [Fact]
        public void WithoutACardImageNoReaderIsFound()
        {
            Environment.SetEnvironmentVariable("RP_CARD_IMAGE", null);
            var card = new PM3SmartCardM();
            card.Initialise();
            Engine.Pump(() => false, 200);

            Assert.Equal(PM3DriverState.INACTIVE, card.GetDriverState());
            Assert.Equal(PM3LogcardState.NOTPRESENT, card.GetCardState());
            Assert.Contains("reader", card.GetLastError());
            int count = 0;
            Assert.NotEqual(0, card.Read(0, 9, new byte[10], ref count));
        }
    }
}
