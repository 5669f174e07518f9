/*
 * Wraps a native playback segment built in SegmentSize bytes; the base constructor runs before the
 * body reads m_targetU and passes it on with both distances.
 */
namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	public class DistancePlaybackSegmentM : SegmentM
	{
		/// <summary>
		/// Plays a race back over a distance.
		/// </summary>
		public unsafe DistancePlaybackSegmentM(SessionM session, SegmentM.SegmentTarget target, double distance, double splitDistance) : base(session, target)
		{
			m_realObj = (Rowpro.Realtime.Session.Segment*)Module.ConstructDistancePlaybackSegment((Rowpro.Realtime.Session.DistancePlaybackSegment*)Module.@new(SegmentSize), session.GetRealObject(), m_targetU, distance, splitDistance);
		}
	}
}
