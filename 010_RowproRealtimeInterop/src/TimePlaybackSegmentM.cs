using Microsoft.VisualC;

namespace Rowpro.Realtime.Interop
{
    /// <summary>
    /// Declares no members of its own; everything is inherited from SegmentM.
    /// </summary>
    public class TimePlaybackSegmentM : SegmentM
    {
    }
}
