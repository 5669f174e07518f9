/*
 * Builds the native timed internet race segment for a session, passing the race name as an ANSI
 * copy that is freed once construction returns.
 */
using Microsoft.VisualC;
using System;
using System.Runtime.InteropServices;

namespace Rowpro.Realtime.Interop
{
    public class TimeInternetRaceSegmentM : SegmentM
    {
        /// <summary>
        /// An online race over a time (seconds).
        /// </summary>
        public unsafe TimeInternetRaceSegmentM(SessionM session, SegmentM.SegmentTarget target, double time, double splitTime, bool isFirst, int index, string raceName, bool useRaceDisplay) : base(session, target)
        {
            IntPtr ip = Marshal.StringToHGlobalAnsi(raceName);
            sbyte* name = (sbyte*)ip.ToPointer();
            // useRaceDisplay travels to the native constructor as 1.0 or 0.0, and the object's
            // storage is allocated with SegmentSize before it is constructed.
            m_realObj = (Rowpro.Realtime.Session.Segment*)Module.ConstructTimeInternetRaceSegment((Rowpro.Realtime.Session.TimeInternetRaceSegment*)Module.@new(SegmentSize), session.GetRealObject(), m_targetU, time, splitTime, isFirst, index, useRaceDisplay ? 1.0 : 0.0, name);
            Marshal.FreeHGlobal(ip);
        }
    }
}
