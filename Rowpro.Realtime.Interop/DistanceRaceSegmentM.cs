namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	public class DistanceRaceSegmentM : SegmentM
	{
		/// <summary>
		/// A race over a distance, started after a countdown (seconds).
		/// </summary>
		public unsafe DistanceRaceSegmentM(SessionM session, SegmentM.SegmentTarget target, double distance, double splitDistance, double countDown) : base(session, target)
		{
			m_realObj = (Rowpro.Realtime.Session.Segment*)Module.ConstructDistanceRaceSegment((Rowpro.Realtime.Session.DistanceRaceSegment*)Module.@new(SegmentSize), session.GetRealObject(), m_targetU, distance, splitDistance, countDown);
		}
	}
}
