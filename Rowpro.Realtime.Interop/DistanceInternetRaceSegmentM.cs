/*
 * Builds the native segment for an online distance race from the session's native object, the
 * base's m_targetU, the distances, and the race name as ANSI text.
 */
namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using System;
	using System.Runtime.InteropServices;
	using System.Runtime.CompilerServices;

	public class DistanceInternetRaceSegmentM : SegmentM
	{
		/// <summary>
		/// An online race over a distance.
		/// </summary>
		public unsafe DistanceInternetRaceSegmentM(SessionM session, SegmentM.SegmentTarget target, double distance, double splitDistance, bool isFirst, int index, string raceName, bool useRaceDisplay) : base(session, target)
		{
			IntPtr ip = Marshal.StringToHGlobalAnsi(raceName);
			sbyte* name = (sbyte*)ip.ToPointer();
			// useRaceDisplay reaches native code as a double, 1.0 or 0.0.
			m_realObj = (Rowpro.Realtime.Session.Segment*)Module.ConstructDistanceInternetRaceSegment((Rowpro.Realtime.Session.DistanceInternetRaceSegment*)Module.@new(SegmentSize), session.GetRealObject(), m_targetU, distance, splitDistance, isFirst, index, useRaceDisplay ? 1.0 : 0.0, name);
			// The name buffer is freed once the constructor returns, so the native segment must
			// have copied the text.
			Marshal.FreeHGlobal(ip);
		}
	}
}
