namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	public class CoachSegmentM : SegmentM
	{
		/// <summary>
		/// A clinic segment: it runs until the clinic is ended.
		/// </summary>
		public unsafe CoachSegmentM(SessionM session, SegmentM.SegmentTarget target) : base(session, target)
		{
			m_realObj = (Rowpro.Realtime.Session.Segment*)Module.ConstructCoachSegment((Rowpro.Realtime.Session.CoachSegment*)Module.@new(SegmentSize), session.GetRealObject(), m_targetU);
		}
	}
}
