using System;
using System.Runtime.InteropServices;
using System.Collections;
using Quaratia.Realtime.Datasource;
using Quaratia.Realtime.Session;
using Microsoft.VisualC;

namespace Quaratia.Realtime.Interop
{
public partial class SessionM
{
/// <summary>
/// Values mirror the native status codes. GetStatusCode casts the native integer straight to this
/// enum.
/// </summary>
public enum SessionStatusCode
{
RP_SESSION_NOTSTARTED = 0,
RP_SESSION_RUNNING,
RP_SESSION_ABORTED,
RP_SESSION_FINISHED,
RP_SESSION_SHUTDOWN,
RP_SESSION_ERROR
}

public SessionM(CommandM cmdFinished)
{
Init();
SetSessionFinishedCallback(cmdFinished);
}

/// <summary>
/// The start message is passed to native code right after the finished callback is set.
/// </summary>
public SessionM(CommandM cmdFinished, string startMessage, CourseM course)
{
Init();
SetSessionFinishedCallback(cmdFinished);
SetStartMessage(startMessage);
}

public virtual unsafe void Start()
{
// Requires m_realObj to be set. Unlike IsRunning, this call has no null check.
Module1.RowSession_Start(Module1.DMI_Explicit(), m_realObj);
}

public virtual unsafe bool IsRunning()
{
// Without a native session the session reports not running.
if (m_realObj != null)
return (Module1.RowSession_IsRunning(m_realObj) != 0) ? true : false;
else
return false;
}

public virtual ArrayList GetPlaylist()
{
return m_playList;
}

public virtual SessionGraphicM GetGraphic()
{
return m_graphic;
}

public virtual unsafe RowSession* GetRealObject()
{
return m_realObj;
}

public virtual unsafe void SetTitle(string text)
{
IntPtr ip;

ip = Marshal.StringToHGlobalAnsi(text);

unsafe
{
sbyte* s = (sbyte*)ip.ToPointer();

System.IntPtr p = new System.IntPtr(s);

Marshal.FreeHGlobal(p);
}
}

public virtual unsafe void SetStartMessage(string text)
{
IntPtr ip;
sbyte* s;

// The ANSI string only lives until FreeHGlobal, so native code must copy it during the call.
ip = Marshal.StringToHGlobalAnsi(text);
unsafe
{
s  = (sbyte*)ip.ToPointer();

Module1.RowSession_SetStartMessage(m_realObj, s);
System.IntPtr p = new System.IntPtr(s);
Marshal.FreeHGlobal(p);
}
}

public virtual unsafe void SetFinishMessage(string text)
{
IntPtr ip;

ip = Marshal.StringToHGlobalAnsi(text);

unsafe
{
sbyte* s = (sbyte*)ip.ToPointer();

System.IntPtr p = new System.IntPtr(s);

Marshal.FreeHGlobal(p);
}
}


public virtual unsafe SessionStatusCode GetStatusCode()
{
// A native code outside 0 to 5 still casts, giving an unnamed enum value.
SessionStatusCode status = (SessionStatusCode)Module1.RowSession_GetStatusCode(m_realObj);
return status;
}

public virtual unsafe void SetSessionID(int sessionID)
{
Module1.RowSession_SetSessionID(m_realObj, sessionID);
}

public virtual unsafe int GetSessionID()
{
int	sessionID = Module1.RowSession_GetSessionID(m_realObj);
return sessionID;
}

protected RowerDataM m_liveRower;
protected ArrayList m_playList;
protected ArrayList m_field;
protected CourseM m_course;
protected unsafe RowSession* m_realObj;
protected SessionGraphicM m_graphic;
protected GCHandle m_finishedCommand;
protected GCHandle m_abortedCommand;
protected bool m_disposed = false;
protected bool m_wasStarted = false;
}
}
