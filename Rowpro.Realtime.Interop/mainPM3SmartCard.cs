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
  /// <summary>
  /// The native card reader, with an observer each for the driver state (0) and the card state
  /// (1); the reader is polled once Initialise runs.
  /// </summary>
  public PM3SmartCardM() {
   Module.StartDelivery();
   this.m_realObj = Module.ConstructPM3SmartCard((Rowpro.Realtime.PM.PM3SmartCard*) Module.@new(48u), 0u);
   this.m_driverGCH = GCHandle.Alloc(new VoidCallback(this.UpdateDriverState));
   this.m_driverStateObserver = NewObserver(this.m_driverGCH);
   Module.AttachSmartCardObserver(this.m_realObj, 0, this.m_driverStateObserver);
   this.m_logcardGCH = GCHandle.Alloc(new VoidCallback(this.UpdateLogcardState));
   this.m_logcardStateObserver = NewObserver(this.m_logcardGCH);
   Module.AttachSmartCardObserver(this.m_realObj, 1, this.m_logcardStateObserver);
  }

  private static Rowpro.Realtime.Util.Observer* NewObserver(GCHandle callback) {
   Rowpro.Realtime.Util.Observer* observer = Module.ConstructObserver((Rowpro.Realtime.Util.Observer*) Module.@new(8u));
   *(int*) ((byte*) observer + 4) = (int)(long)(IntPtr) callback;
   return observer;
  }

  /// <summary>
  /// Copies card bytes start to end (inclusive) into data; 0 when the read succeeded.
  /// </summary>
  public int Read(int start, int end, byte[] data, ref int transferred) {
   uint count = 0;
   short result;
   fixed (byte* buffer = data) {
    result = Module.ReadCardDataBlock(this.m_realObj, (uint) start, (uint) end, buffer, &count);
   }
   transferred = (int) count;
   return result;
  }

  /// <summary>
  /// Writes data to card bytes start to end (inclusive); 0 when the write succeeded.
  /// </summary>
  public int Write(int start, int end, byte[] data, ref int transferred) {
   uint count = 0;
   short result;
   fixed (byte* buffer = data) {
    result = Module.ReadCardDataBlock2(this.m_realObj, (uint) start, (uint) end, buffer, &count);
   }
   transferred = (int) count;
   return result;
  }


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
   return Marshal.PtrToStringAnsi(new IntPtr(*(int*) ((byte*) this.m_realObj + 40)));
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
  protected void raise_OnDriverStateChanged(PM3DriverState driverState) {
   DriverStateEventHandler _evt = OnDriverStateChanged;
   if(_evt != null) _evt(driverState);
  }

  private Rowpro.Realtime.PM.PM3SmartCard* m_realObj;
  private GCHandle m_logcardGCH;
  private Rowpro.Realtime.Util.Observer* m_logcardStateObserver;
  private GCHandle m_driverGCH;
  private Rowpro.Realtime.Util.Observer* m_driverStateObserver;
}

/// <summary>
/// The driver states under the names the GUI's card screen gives them (frmPm3LoadRow.vb),
/// on the native values: 3 while the reader is being looked for, 1 once it is ready, 2 after a
/// failed read, 4 after a failed write.
/// </summary>
public enum DriverState
{
    Inactive = 0,
    Initialised = 1,
    ReadError = 2,
    Initialising = 3,
    WriteError = 4
}

/// <summary>
/// The card states under the GUI's names, on the native values.
/// </summary>
public enum LogcardState
{
    NotPresent = 0,
    Present = 1,
    Invalid = 2
}

public delegate void SmartCardDriverStateEventHandler(DriverState driverState);

/// <summary>
/// The card reader under the name and state types that the GUI's clsPM3SmartCard uses.
/// </summary>
public class SmartCardM : PM3SmartCardM
{
    public new event SmartCardDriverStateEventHandler OnDriverStateChanged;

    public SmartCardM()
    {
        base.OnDriverStateChanged += delegate (PM3DriverState state)
        {
            SmartCardDriverStateEventHandler handler = OnDriverStateChanged;
            if (handler != null) handler((DriverState)state);
        };
    }

    public new LogcardState GetCardState()
    {
        return (LogcardState)base.GetCardState();
    }
}
