/*
 * Builds the native timed playback segment for a session and keeps its pointer in m_realObj.
 */
using Microsoft.VisualC;

namespace Rowpro.Realtime.Interop
{
    public class TimePlaybackSegmentM : SegmentM
    {
        /// <summary>
        /// Plays a race back over a time (seconds).
        /// </summary>
        public unsafe TimePlaybackSegmentM(SessionM session, SegmentM.SegmentTarget target, double time, double splitTime) : base(session, target)
        {
            // time and splitTime pass through unchanged, and the session's native object comes
            // from GetRealObject.
            m_realObj = (Rowpro.Realtime.Session.Segment*)Module.ConstructTimePlaybackSegment((Rowpro.Realtime.Session.TimePlaybackSegment*)Module.@new(SegmentSize), session.GetRealObject(), m_targetU, time, splitTime);
        }
    }
}
