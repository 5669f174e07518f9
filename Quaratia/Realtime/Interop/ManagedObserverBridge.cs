/*
 * Pairs a GC handle and a managed callback with native observer and observable-subject pointers.
 */
using System.Runtime.InteropServices;
using Microsoft.VisualC;

namespace Quaratia.Realtime.Interop
{
public class ManagedObserverBridge
{
private GCHandle m_gch;
private VoidCallback m_callback;
private unsafe ManagedVoidCallbackObserver* m_observer;
private unsafe Quaratia.Realtime.Util.Observable* m_subject;
}
}
