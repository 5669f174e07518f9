/*
 * Wraps a native rest segment built in SegmentSize bytes from the session's native object,
 * m_targetU, the rest distance and the interval number it follows.
 */
namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	public class DistanceRestSegmentM : SegmentM
	{
		/// <summary>
		/// The rest after interval intervalNo, over a distance.
		/// </summary>
		public unsafe DistanceRestSegmentM(SessionM session, SegmentM.SegmentTarget target, double distance, int intervalNo) : base(session, target)
		{
			m_realObj = (Rowpro.Realtime.Session.Segment*)Module.ConstructDistanceRestSegment((Rowpro.Realtime.Session.DistanceRestSegment*)Module.@new(SegmentSize), session.GetRealObject(), m_targetU, distance, intervalNo);
		}
	}
}
