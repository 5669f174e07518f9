using Microsoft.VisualC;

namespace Rowpro.Realtime.Interop
{
    /// <summary>
    /// Declares no members; all state and behaviour come from SegmentM.
    /// </summary>
    public class TimeInternetRaceSegmentM : SegmentM
    {
    }
}
