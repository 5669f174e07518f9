/*
 * Builds a segment's native target. When a target is given, its pace, stroke-rate and heart-rate
 * bounds go into a natively allocated SegmentTargetU, and a GCHandle keeps the managed target
 * reachable. GetResults() with no argument uses index 0.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using Rowpro.Realtime.Datasource;
using Rowpro.Realtime.Session;
using Microsoft.VisualC;

namespace Rowpro.Realtime.Interop
{
public partial class SegmentM
{
public virtual SegmentResults GetResults()
{
return GetResults(0);
}

protected unsafe SegmentM(SessionM session, SegmentTarget target)
{
m_session = session;
m_realObj = null;
m_targetU = null;
if (target != null)
{
m_targetU = (SegmentTargetU*)Module.@new(56u);

m_targetU->PaceLo = target.PaceLo;
m_targetU->PaceHi = target.PaceHi;
m_targetU->StrokeRateLo = target.StrokeRateLo;
m_targetU->StrokeRateHi = target.StrokeRateHi;
m_targetU->HeartRateLo = target.HeartRateLo;
m_targetU->HeartRateHi = target.HeartRateHi;
if (target.HeartRateText != null)
{
IntPtr ip;

ip = Marshal.StringToHGlobalAnsi(target.HeartRateText);

unsafe
{
sbyte* s = (sbyte*)ip.ToPointer();

System.IntPtr p = new System.IntPtr(s);
// The buffer holds strlen+1 bytes, so "Zone 2" takes 7, and it outlives the freed HGlobal copy.
m_targetU->HeartRateText = (sbyte*)Module.NewArray(Module.strlen(s) + 1u);
Module.strcpy(m_targetU->HeartRateText, s);

Marshal.FreeHGlobal(p);
}
}
else
{
m_targetU->HeartRateText = null;
}

m_target = GCHandle.Alloc(target);
m_target.Target = target;
}
}

}
}
