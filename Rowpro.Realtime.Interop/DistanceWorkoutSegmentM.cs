namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	public class DistanceWorkoutSegmentM : SegmentM
	{
		/// <summary>
		/// A piece over a distance (metres), split every splitDistance metres (0: one split).
		/// </summary>
		public unsafe DistanceWorkoutSegmentM(SessionM session, SegmentM.SegmentTarget target, double distance, double splitDistance) : base(session, target)
		{
			m_realObj = (Rowpro.Realtime.Session.Segment*)Module.ConstructDistanceWorkoutSegment((Rowpro.Realtime.Session.DistanceWorkoutSegment*)Module.@new(SegmentSize), session.GetRealObject(), m_targetU, distance, splitDistance);
		}
	}
}
