using System.Runtime.CompilerServices;
using Microsoft.VisualC;

namespace Rowpro.Realtime.Interop
{
/// <summary>
/// Managed face of the native device manager; it re-raises native device enumeration as a .NET
/// event.
/// </summary>
public class DeviceManagerM
{
/// <summary>
/// Entry point for native code reporting a found erg. The ergNo value is passed on as the event's
/// physicalAddress argument.
/// </summary>
public void PrivateOnDeviceEnumerated(string serialNo, string model, int ergNo)
{
raise_OnDeviceEnumerated(serialNo, model, ergNo);
}

public unsafe bool IsErgDataSuppressed()
{
return Module.IsErgDataSuppressed(Module.DeviceManager_Instance());
}

/// <summary>
/// While suppressed, the ergs' strokes do not reach the running session (a dialog is open).
/// </summary>
public unsafe void SuppressErgData(bool suppress)
{
Module.DeviceManager_SuppressErgData(Module.DeviceManager_Instance(), suppress);
}

/// <summary>
/// Gives the erg with this serial number the number ergNo; false when no such erg is connected.
/// </summary>
public unsafe bool SetErgNumber(string serialNo, int ergNo)
{
System.IntPtr ip = System.Runtime.InteropServices.Marshal.StringToHGlobalAnsi(serialNo);
bool found = Module.DeviceManager_SetErgNumber(Module.DeviceManager_Instance(), (sbyte*)ip.ToPointer(), ergNo);
System.Runtime.InteropServices.Marshal.FreeHGlobal(ip);
return found;
}

/// <summary>
/// Takes the number ergNo back from its erg, which returns to single-erg (Just Row) use.
/// </summary>
public unsafe void SetErgToDefault(int ergNo)
{
Module.DeviceManager_SetErgToDefault(Module.DeviceManager_Instance(), ergNo);
}

public unsafe string GetPMLabel(int ergNo)
{
return new string(Module.DeviceManager_GetPMLabel(Module.DeviceManager_Instance(), ergNo));
}

public unsafe string GetFirmwareVersion(int ergNo)
{
return new string(Module.DeviceManager_GetFirmwareVersion(Module.DeviceManager_Instance(), ergNo));
}

/// <summary>
/// Numbers the connected ergs in turn; each is reported through OnDeviceEnumerated.
/// </summary>
public unsafe void StartEnumeration()
{
Module.DeviceManager_StartEnumeration(Module.DeviceManager_Instance());
}

public unsafe void FinishEnumeration()
{
Module.DeviceManager_FinishEnumeration(Module.DeviceManager_Instance());
}

// Singleton...
public static DeviceManagerM Instance()
{
// The instance is created on the first call and reused on every later call.
if (m_instance == null)
m_instance = new DeviceManagerM();
return m_instance;
}

public delegate void EnumeratedHandler(string serialNo, string model, int physicalAddress);
public event EnumeratedHandler OnDeviceEnumerated;
[SpecialName]
protected void raise_OnDeviceEnumerated(string serialNo, string model, int physicalAddress)
{
// With no subscribers the event is null, so an enumeration is dropped without error.
if (OnDeviceEnumerated != null)
OnDeviceEnumerated(serialNo, model, physicalAddress);
}
private static DeviceManagerM m_instance = null;
private unsafe NativeToken* m_pgcrThis;
private unsafe std.ConnectionList* m_connections;
private unsafe boost.signals.connection* m_enumConnection;
private unsafe rprt.core.HostBoatMap* m_hostToBoatMap;
}
}
