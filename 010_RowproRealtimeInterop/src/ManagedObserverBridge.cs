namespace Rowpro.Realtime.Interop
{
	using Microsoft.VisualC;
	using Rowpro.Realtime.Util;
	using System.Runtime.InteropServices;

	/// <summary>
	/// Keeps a managed callback alive through a GCHandle so a native observer can call back into
	/// it.
	/// </summary>
	public class ManagedObserverBridge
	{

		private GCHandle m_gch;

		private VoidCallback m_callback;

		private unsafe ManagedVoidCallbackObserver* m_observer;

		private unsafe Observable* m_subject;

	}
}
