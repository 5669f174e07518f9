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

		/// <summary>
		/// The native observer holds the callback's GC handle at +4 and is attached to the
		/// subject, which notifies it through the engine's command processing.
		/// </summary>
		public unsafe ManagedObserverBridge(Observable* subject, VoidCallback callback)
		{
			m_callback = callback;
			m_gch = GCHandle.Alloc(callback);
			m_observer = (ManagedVoidCallbackObserver*)Module.ConstructObserver((Observer*)Module.@new(8u));
			*(int*)((byte*)m_observer + 4) = (int)(long)(System.IntPtr)m_gch;
			m_subject = subject;
			Module.Observable_Attach(subject, (Observer*)m_observer);
		}

	}
}
