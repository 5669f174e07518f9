/*
 * Segment type that passes the session and target to SegmentM and builds no native segment itself.
 */
namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System.Runtime.CompilerServices;

	public class NativeIntervalSegmentM : SegmentM
	{

		public NativeIntervalSegmentM(SessionM session, SegmentM.SegmentTarget target, double duration, double splits) : base(session, target)
		{
		}

	}
}
