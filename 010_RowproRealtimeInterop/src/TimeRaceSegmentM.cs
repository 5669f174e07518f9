using Microsoft.VisualC;

namespace Rowpro.Realtime.Interop
{
    /// <summary>
    /// Adds nothing to SegmentM; its state and behaviour are inherited.
    /// </summary>
    public class TimeRaceSegmentM : SegmentM
    {
    }
}
