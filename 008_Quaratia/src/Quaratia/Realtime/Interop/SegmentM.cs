using System;
using System.Collections;
using System.Runtime.InteropServices;
using Quaratia.Realtime.Datasource;
using Quaratia.Realtime.Session;
using Microsoft.VisualC;

namespace Quaratia.Realtime.Interop
{
public partial class SegmentM
{
/// <summary>
/// Target ranges for one segment. Zeros are the defaults, and a null HeartRateText means no text.
/// </summary>
public class SegmentTarget
{
public double PaceLo = 0.0;
public double PaceHi = 0.0;
public double StrokeRateLo = 0.0;
public double StrokeRateHi = 0.0;
public double HeartRateLo = 0.0;
public double HeartRateHi = 0.0;
public string HeartRateText = null;
}

/// <summary>
/// Totals for a segment. Split and stroke entries are kept in the two ArrayLists.
/// </summary>
public class SegmentResults
{
public long StartTime = 0;
public long Time = 0;
public double Distance = 0.0;
public double Pace = 0.0;
public double Watts = 0.0;
public double Calph = 0.0;
public double Calories = 0.0;
public int StrokeRate = 0;
public int HeartRate = 0;
public double DutyCycle = 0.0;
public ArrayList SplitList;
public ArrayList StrokeList;
}

public class SegmentStroke
{
public long Time = 0;
public double Distance = 0.0;
public double Pace = 0.0;
public double Watts = 0.0;
public double Calph = 0.0;
public double Calories = 0.0;
public int StrokeRate = 0;
public int HeartRate = 0;
public double DutyCycle = 0.0;
};

public class SegmentSplit
{
public long StartTime = 0;
public long Time = 0;
public double Distance = 0.0;
public double Pace = 0.0;
public double Watts = 0.0;
public double Calph = 0.0;
public double Calories = 0.0;
public int StrokeRate = 0;
public int HeartRate = 0;
public double DutyCycle = 0.0;
};


/// <summary>
/// Same as GetResults(0).
/// </summary>
public virtual SegmentResults GetResults()
{
return GetResults(0);
}

// User data managment...
public virtual void SetUserData(object userData)
{
// Frees any earlier handle first, so repeated calls hold only one handle at a time.
if (m_userData.IsAllocated)
m_userData.Free();
m_userData = GCHandle.Alloc(userData);
m_userData.Target = userData;
}

public virtual Object GetUserData()
{
// Returns null when no user data was ever set.
if (m_userData.IsAllocated)
return m_userData.Target;
return null;
}

// Get the target in managed form...
public virtual SegmentTarget GetTarget()
{
SegmentTarget target = null;
// Returns null when the segment was built without a target.
if (m_target.IsAllocated)
target = (SegmentTarget)m_target.Target;
return target;
}

// Get/Set the real objects...
public virtual unsafe void SetRealObject(Segment* segment)
{
m_realObj = segment;
}

// Get/Set the real objects...
public virtual unsafe Segment* GetRealObject()
{
return m_realObj;
}

/// <summary>
/// Copies the managed target into a native SegmentTargetU block, so native code can read it without
/// touching managed objects.
/// </summary>
protected unsafe SegmentM(SessionM session, SegmentTarget target)
{
m_session = session;
m_realObj = null;
m_targetU = null;
if (target != null)
{
// The 56-byte block is allocated natively and owned through m_targetU.
m_targetU = (SegmentTargetU*)Module1.@new(56u);

m_targetU->PaceLo = target.PaceLo;
m_targetU->PaceHi = target.PaceHi;
m_targetU->StrokeRateLo = target.StrokeRateLo;
m_targetU->StrokeRateHi = target.StrokeRateHi;
m_targetU->HeartRateLo = target.HeartRateLo;
m_targetU->HeartRateHi = target.HeartRateHi;
if (target.HeartRateText != null)
{
IntPtr ip;

// The ANSI copy is temporary. Its text is duplicated into native memory, then the copy is
// released.
ip = Marshal.StringToHGlobalAnsi(target.HeartRateText);

unsafe
{
sbyte* s = (sbyte*)ip.ToPointer();

System.IntPtr p = new System.IntPtr(s);
// One extra byte holds the terminating null. For example, "Zone 2" needs 6 + 1 = 7 bytes.
m_targetU->HeartRateText = (sbyte*)Module1.NewArray(Module1.strlen(s) + 1u);
Module1.strcpy(m_targetU->HeartRateText, s);

Marshal.FreeHGlobal(p);
}
}
else
{
m_targetU->HeartRateText = null;
}

// The handle keeps the managed target reachable for GetTarget.
m_target = GCHandle.Alloc(target);
m_target.Target = target;
}
}

protected GCHandle m_target;
protected SessionM m_session;
protected GCHandle m_userData;
protected unsafe SegmentTargetU* m_targetU;
protected unsafe Segment* m_realObj;
}
}
