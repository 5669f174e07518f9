/*
 * Checks that with RP_CARD_IMAGE cleared, an initialised PM3SmartCardM reports an inactive driver,
 * no card present, an error naming a reader, and a nonzero result from Read.
 */
using System;
using Rowpro.Realtime.Interop;
using Xunit;

namespace Interop.Tests
{
    public class CardTests
    {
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
