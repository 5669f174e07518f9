using Microsoft.VisualC;

namespace Rowpro.Realtime.Interop
{
    public class TimeRaceSegmentM : SegmentM
    {
        /// <summary>
        /// A race over a time (seconds), started after a countdown (seconds).
        /// </summary>
        public unsafe TimeRaceSegmentM(SessionM session, SegmentM.SegmentTarget target, double time, double splitTime, double countDown) : base(session, target)
        {
            m_realObj = (Rowpro.Realtime.Session.Segment*)Module.ConstructTimeRaceSegment((Rowpro.Realtime.Session.TimeRaceSegment*)Module.@new(SegmentSize), session.GetRealObject(), m_targetU, time, splitTime, countDown);
        }
    }
}
