using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Microsoft.VisualC;
using System.Runtime.CompilerServices;

public enum  PM3DriverState
{
    INACTIVE = 0,
    ACTIVE = 1,
    PMERROR = 2,
    DISCOVERY = 3
} ;

public enum  PM3LogcardState
{
    NOTPRESENT = 0,
    PRESENT = 1,
    INVALID = 2
} ;

public delegate void DriverStateEventHandler(PM3DriverState driverState);
public delegate void LogcardStateEventHandler(PM3LogcardState logcardState);

public delegate void VoidCallback();

/// <summary>
/// Wraps the native PM3SmartCard held in m_realObj. Every method passes that pointer through, so it
/// must be set before any call.
/// </summary>
public unsafe class PM3SmartCardM 
{

  public static void DLLInit()
   {
       Rowpro.Realtime.Display3D.ExportsModule.__crt_dll_initialize();
   }
   
   public static void DLLShutdown()
   {
       Rowpro.Realtime.Display3D.ExportsModule.__crt_dll_terminate();
   }
  public void Initialise() {
   Rowpro.Realtime.PM.ExportsModule.PM3SmartCard_Initialise(this.m_realObj);
  }

  public void Shutdown() {
   Rowpro.Realtime.PM.ExportsModule.PM3SmartCard_Shutdown(this.m_realObj);
  }

  public PM3DriverState GetDriverState() {
   return (PM3DriverState) Rowpro.Realtime.PM.ExportsModule.PM3SmartCard_GetDriverState(this.m_realObj);
  }

  public PM3LogcardState GetCardState() {
   return (PM3LogcardState) Rowpro.Realtime.PM.ExportsModule.PM3SmartCard_GetCardState(this.m_realObj);
  }

  /// <summary>
  /// Reads the string pointer stored 40 bytes into the native object as a 32-bit value and copies
  /// its text. This depends on that native field layout.
  /// </summary>
  public string GetLastError() {
   sbyte* csharpValue;
   sbyte* tmpthis = (sbyte*) ((byte*) this.m_realObj + 40);
   csharpValue = (sbyte*) new IntPtr(*(int*) tmpthis);
   return Marshal.PtrToStringAnsi((IntPtr) csharpValue);
  }

  public void ReInit() {
   Rowpro.Realtime.PM.ExportsModule.PM3SmartCard_ReInit(this.m_realObj);
  }

  public void RestartPolling() {
   Rowpro.Realtime.PM.ExportsModule.PM3SmartCard_RestartPolling(this.m_realObj);
  }

  public void StopPolling() {
   Rowpro.Realtime.PM.ExportsModule.PM3SmartCard_StopPolling(this.m_realObj);
  }

  public event DriverStateEventHandler OnDriverStateChanged;
  private void UpdateLogcardState() {
  }
  private void UpdateDriverState() {
   raise_OnDriverStateChanged((PM3DriverState) Rowpro.Realtime.PM.ExportsModule.PM3SmartCard_GetDriverState(this.m_realObj));
  }
  /// <summary>
  /// Returns 0 only when the driver is ACTIVE and the card PRESENT (both 1). Any other pair gives
  /// -1.
  /// </summary>
  private int CheckState() {
   int driverState = Rowpro.Realtime.PM.ExportsModule.PM3SmartCard_GetDriverState(this.m_realObj);
   int cardState = Rowpro.Realtime.PM.ExportsModule.PM3SmartCard_GetCardState(this.m_realObj);
   if(1 == driverState && 1 == cardState) {
    return 0;
   }
   return -1;
  }
  /// <summary>
  /// Synchronized locks this instance. The local copy keeps the handler from becoming null between
  /// the test and the call.
  /// </summary>
  [MethodImpl(MethodImplOptions.Synchronized)]
  [SpecialName]
  protected void raise_OnDriverStateChanged(PM3DriverState i1) {
   DriverStateEventHandler _evt = OnDriverStateChanged;
   if(_evt != null) _evt(i1);
  }

  private Rowpro.Realtime.PM.PM3SmartCard* m_realObj;
  private GCHandle m_logcardGCH;
  private Rowpro.Realtime.Util.Observer* m_logcardStateObserver;
  private GCHandle m_driverGCH;
  private Rowpro.Realtime.Util.Observer* m_driverStateObserver;
}
