/*
 * Forwards the session's title, start and finish messages and its ID to the native RowSession
 * behind m_realObj. Each text setter makes a temporary ANSI copy of the string in unmanaged
 * memory, passes its pointer to the native setter and frees that copy as soon as the call returns.
 */
using System;
using System.Runtime.InteropServices;
using System.Collections;
using Rowpro.Realtime.Datasource;
using Rowpro.Realtime.Session;
using Microsoft.VisualC;

namespace Rowpro.Realtime.Interop
{
public partial class SessionM
{
public virtual unsafe void SetTitle(string text)
{
IntPtr ip;

// A null text yields a zero pointer, so the native setter is handed null and FreeHGlobal then does
// nothing.
ip = Marshal.StringToHGlobalAnsi(text);

unsafe
{
sbyte* s = (sbyte*)ip.ToPointer();
Module.RowSession_SetTitle(m_realObj, s);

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

Module.RowSession_SetStartMessage(m_realObj, s);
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
Module.RowSession_SetFinishMessage(m_realObj, s);

System.IntPtr p = new System.IntPtr(s);

Marshal.FreeHGlobal(p);
}
}


public virtual unsafe void SetSessionID(int sessionID)
{
Module.RowSession_SetSessionID(m_realObj, sessionID);
}

public virtual unsafe int GetSessionID()
{
return Module.RowSession_GetSessionID(m_realObj);
}

protected ArrayList m_field;
}
}
