using Microsoft.VisualC;

namespace Rowpro.Realtime.Interop
{
    public class TimeRestSegmentM : SegmentM
    {
        /// <summary>
        /// The rest after interval intervalNo, over a time (seconds).
        /// </summary>
        public unsafe TimeRestSegmentM(SessionM session, SegmentM.SegmentTarget target, double time, int intervalNo) : base(session, target)
        {
            m_realObj = (Rowpro.Realtime.Session.Segment*)Module.ConstructTimeRestSegment((Rowpro.Realtime.Session.TimeRestSegment*)Module.@new(SegmentSize), session.GetRealObject(), m_targetU, time, intervalNo);
        }
    }
}
