using Microsoft.VisualC;

namespace Rowpro.Realtime.Interop
{
    /// <summary>
    /// Declares no members; state and behaviour come entirely from SegmentM.
    /// </summary>
    public class TimeRestSegmentM : SegmentM
    {
    }
}
