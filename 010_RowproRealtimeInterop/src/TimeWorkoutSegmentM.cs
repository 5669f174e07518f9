using Microsoft.VisualC;

namespace Rowpro.Realtime.Interop
{
    /// <summary>
    /// Has no members of its own; it inherits everything from SegmentM.
    /// </summary>
    public class TimeWorkoutSegmentM : SegmentM
    {
    }

}
