using System.Runtime.CompilerServices;
using Microsoft.VisualC;

namespace Quaratia.Realtime.Interop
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

public bool IsErgDataSuppressed()
{
return Module1.IsErgDataSuppressed(Module1.DeviceManager_Instance());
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
