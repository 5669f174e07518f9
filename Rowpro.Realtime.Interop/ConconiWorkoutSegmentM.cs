namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	public class ConconiWorkoutSegmentM : SegmentM
	{
		/// <summary>
		/// One step of a Conconi test at the given level.
		/// </summary>
		public unsafe ConconiWorkoutSegmentM(SessionM session, double level, double duration, double stepDuration) : base(session, null)
		{
			m_realObj = (Rowpro.Realtime.Session.Segment*)Module.ConstructConconiWorkoutSegment((Rowpro.Realtime.Session.ConconiWorkoutSegment*)Module.@new(SegmentSize), session.GetRealObject(), level, duration, stepDuration);
		}
	}
}
