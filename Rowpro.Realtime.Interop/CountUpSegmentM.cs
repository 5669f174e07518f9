namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	public class CountUpSegmentM : SegmentM
	{
		/// <summary>
		/// Counts up with no end of its own: the session ends when it is aborted.
		/// </summary>
		public unsafe CountUpSegmentM(SessionM session, SegmentM.SegmentTarget target, double splitLength) : base(session, target)
		{
			m_realObj = (Rowpro.Realtime.Session.Segment*)Module.ConstructCountUpSegment((Rowpro.Realtime.Session.CountUpSegment*)Module.@new(SegmentSize), session.GetRealObject(), m_targetU, splitLength);
		}
	}
}
