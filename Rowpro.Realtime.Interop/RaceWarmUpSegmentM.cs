namespace Rowpro.Realtime.Interop
{
	using System;
	using System.Runtime.InteropServices;

	/// <summary>
	/// The named warm-up before a multi-erg race: it counts up until the race is set off.
	/// </summary>
	public class RaceWarmUpSegmentM : SegmentM
	{
		public unsafe RaceWarmUpSegmentM(SessionM session, SegmentM.SegmentTarget target, string name, double splitLength) : base(session, target)
		{
			IntPtr ip = Marshal.StringToHGlobalAnsi(name);
			m_realObj = Module.ConstructRaceWarmUpSegment((Rowpro.Realtime.Session.Segment*)Module.@new(SegmentSize), session.GetRealObject(), m_targetU, (sbyte*)ip.ToPointer(), splitLength);
			Marshal.FreeHGlobal(ip);
		}
	}
}
