using Microsoft.VisualC;

namespace Rowpro.Realtime.Interop
{
    public class TimeWorkoutSegmentM : SegmentM
    {
        /// <summary>
        /// A piece over a time (seconds), split every splitTime seconds (0: one split).
        /// </summary>
        public unsafe TimeWorkoutSegmentM(SessionM session, SegmentM.SegmentTarget target, double time, double splitTime) : base(session, target)
        {
            m_realObj = (Rowpro.Realtime.Session.Segment*)Module.ConstructTimeWorkoutSegment((Rowpro.Realtime.Session.TimeWorkoutSegment*)Module.@new(SegmentSize), session.GetRealObject(), m_targetU, time, splitTime);
        }
    }

}
