/*
 * Bridges COM connection-point events from the ImgX objects to .NET delegates through five
 * event-provider classes, one per source interface. Each provider wraps a COM object that must
 * implement UCOMIConnectionPointContainer. On the first handler add, a provider finds the
 * connection point for one fixed interface GUID. For every added handler it then creates a fresh
 * sink helper, advises it and keeps it in a list together with its cookie. Removing a handler
 * unadvises its sink, and removing the last one drops the connection point, so a later add looks
 * it up again. Dispose unadvises whatever sinks remain, and all list and connection-point changes
 * happen under a lock on the provider instance.
 */
namespace Atalasoft.ImgX6Interop
{
	using System;
	using System.Runtime.InteropServices.Expando;
	using System.Runtime.InteropServices;
	using System.Collections;
    

	#region PROVIDER EVENT CLASSES
	internal sealed partial class __ImgX_Filters_EventProvider:  __ImgX_Filters_Event, IDisposable   
	{
		/// <summary>
		/// COM object given to the constructor; it is only read in Init, to look up the connection
		/// point.
		/// </summary>
		private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds one sink helper per successful add, in add order. It is null before the first add,
		/// and again once the last sink is removed or UnadviseAll runs.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null doubles as the not-yet-initialized flag: each add checks it and calls Init when it
		/// is null.
		/// </summary>
		private System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Looks up the connection point and starts an empty sink list. It runs only from an add,
		/// inside that add's lock, and only while the connection point is null.
		/// </summary>
		private void Init()
		{
		System.Runtime.InteropServices.UCOMIConnectionPoint pConnectionPoint = null;
		// The GUID is built from a fixed 16-byte array and selects which of the container's
		// connection points this provider uses.
		Guid eventInterfaceId = new Guid( new byte[] { 0xE6, 0xBC, 0x61, 0x42, 0xA3, 0x70, 0xE5, 0x40, 0xA2, 0xF9, 0xD0, 0x35, 0xD5, 0x39, 0xD0, 0xBE } );
		// A failing HRESULT surfaces here as an exception before either field is assigned, so the
		// next add simply tries the lookup again.
		m_ConnectionPointContainer.FindConnectionPoint(ref eventInterfaceId, out pConnectionPoint);
		m_ConnectionPoint = pConnectionPoint;
		m_aEventSinkHelpers = new ArrayList();
		}	
		/// <summary>
		/// Each call registers a separate sink, so adding the same handler twice yields two sinks
		/// with two cookies, and it must then be removed twice.
		/// </summary>
		public void add_GetImgX(__ImgX_Filters_GetImgXEventHandler eventSink)
		{
		// Locks on the provider instance so that concurrent adds, removes and UnadviseAll do not
		// interleave their list and connection-point updates.
		System.Threading.Monitor.Enter(this);
		try
		{
		if (m_ConnectionPoint == null) Init();
		__ImgX_Filters_SinkHelper newSink = new __ImgX_Filters_SinkHelper();
		int cookie = 0;
		// Advise returns the cookie identifying this sink, and Unadvise later needs exactly that
		// value, so it is stored on the sink. If Advise throws, the sink never reaches the list
		// and the finally block still releases the lock.
		m_ConnectionPoint.Advise(newSink, out cookie);
		newSink.m_dwCookie = cookie;
		newSink.m_GetImgXDelegate = eventSink;
		m_aEventSinkHelpers.Add(newSink);
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}
		/// <summary>
		/// Unadvises and removes only the first sink whose delegate equals the handler; a handler
		/// that was never added leaves everything unchanged.
		/// </summary>
		public void remove_GetImgX(__ImgX_Filters_GetImgXEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		// The count is taken before RemoveAt shrinks the list. The loop breaks right after a
		// removal, so the stale bound is never used on the shortened list.
		int count = m_aEventSinkHelpers.Count;
		for (int index = 0; index < count; index++)
		{
		__ImgX_Filters_SinkHelper sinkHelper = (__ImgX_Filters_SinkHelper)m_aEventSinkHelpers[index];
		// Delegate Equals compares target and method, so a delegate built anew over the same
		// method and object still matches the stored one.
		if (sinkHelper.m_GetImgXDelegate != null && sinkHelper.m_GetImgXDelegate.Equals(eventSink))
		{
		m_aEventSinkHelpers.RemoveAt(index);
		m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
		// The count is the size before removal, so 1 means the list is now empty. Example: one
		// sink at index 0 is removed, leaving zero entries, and both fields are dropped so the
		// next add runs Init again. With two sinks the count is 2 and the connection point is
		// kept.
		if (count == 1)
		{
		m_ConnectionPoint = null;
		m_aEventSinkHelpers = null;
		}
		break;
		}
		}
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}  
		/// <summary>
		/// Only stores the container; no COM call happens until the first add. The cast throws
		/// InvalidCastException if the object does not expose the container interface.
		/// </summary>
		public __ImgX_Filters_EventProvider(object container)
		{
		m_ConnectionPointContainer = (System.Runtime.InteropServices.UCOMIConnectionPointContainer) container;
		}
		/// <summary>
		/// Unadvises every sink, then GC.SuppressFinalize keeps the GC from finalizing this object.
		/// </summary>
		public void Dispose() { UnadviseAll(); GC.SuppressFinalize( this); }
		/// <summary>
		/// Unadvises every cookie still listed and resets both fields to null, returning the
		/// provider to its state before the first add. When nothing was ever added, the connection
		/// point is null and the method does nothing.
		/// </summary>
		private void UnadviseAll()
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		if (m_ConnectionPoint != null)
		{
		// The foreach only reads the list. An exception from Unadvise stops the loop and leaves
		// both fields set.
		foreach (__ImgX_Filters_SinkHelper sinkHelper in m_aEventSinkHelpers)
		m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
		m_ConnectionPoint = null;
		m_aEventSinkHelpers = null;
		}
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}
	};
	internal sealed partial class __ImgX_Import_EventProvider:  __ImgX_Import_Event, IDisposable   
	{
		private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// One list holds the sinks for both LoadImage and GetImgX handlers, since both events come
		/// through the same connection point.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		private System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;

		private void Init()
		{
		System.Runtime.InteropServices.UCOMIConnectionPoint pConnectionPoint = null;
		// This fixed 16-byte array differs from those of the other providers, so each provider
		// connects to its own point on the container.
		Guid eventInterfaceId = new Guid( new byte[] { 0x75, 0xE1, 0x22, 0x21, 0x9B, 0x67, 0x3E, 0x4C, 0x9B, 0x1B, 0x83, 0x98, 0xD1, 0x2A, 0xBB, 0xFD } );
		m_ConnectionPointContainer.FindConnectionPoint(ref eventInterfaceId, out pConnectionPoint);
		m_ConnectionPoint = pConnectionPoint;
		m_aEventSinkHelpers = new ArrayList();
		}	
		/// <summary>
		/// Creates its own sink, so one LoadImage handler and one GetImgX handler hold two cookies
		/// on the same connection point.
		/// </summary>
		public void add_LoadImage(__ImgX_Import_LoadImageEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		if (m_ConnectionPoint == null) Init();
		__ImgX_Import_SinkHelper newSink = new __ImgX_Import_SinkHelper();
		int cookie = 0;
		m_ConnectionPoint.Advise(newSink, out cookie);
		newSink.m_dwCookie = cookie;
		newSink.m_LoadImageDelegate = eventSink;
		m_aEventSinkHelpers.Add(newSink);
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}
		public void remove_LoadImage(__ImgX_Import_LoadImageEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		int count = m_aEventSinkHelpers.Count;
		for (int index = 0; index < count; index++)
		{
		__ImgX_Import_SinkHelper sinkHelper = (__ImgX_Import_SinkHelper)m_aEventSinkHelpers[index];
		// Sinks created by add_GetImgX leave this field null, which is why it is tested before
		// Equals is called on it.
		if (sinkHelper.m_LoadImageDelegate != null && sinkHelper.m_LoadImageDelegate.Equals(eventSink))
		{
		m_aEventSinkHelpers.RemoveAt(index);
		m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
		// The count covers sinks of both events. Example: one LoadImage and one GetImgX sink give
		// a count of 2, so removing either keeps the point. Removing the other one afterwards sees
		// a count of 1 and drops it.
		if (count == 1)
		{
		m_ConnectionPoint = null;
		m_aEventSinkHelpers = null;
		}
		break;
		}
		}
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}  	
		/// <summary>
		/// Shares Init and the sink list with add_LoadImage; whichever add runs first performs the
		/// lookup.
		/// </summary>
		public void add_GetImgX(__ImgX_Import_GetImgXEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		if (m_ConnectionPoint == null) Init();
		__ImgX_Import_SinkHelper newSink = new __ImgX_Import_SinkHelper();
		int cookie = 0;
		m_ConnectionPoint.Advise(newSink, out cookie);
		newSink.m_dwCookie = cookie;
		newSink.m_GetImgXDelegate = eventSink;
		m_aEventSinkHelpers.Add(newSink);
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}
		public void remove_GetImgX(__ImgX_Import_GetImgXEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		int count = m_aEventSinkHelpers.Count;
		for (int index = 0; index < count; index++)
		{
		__ImgX_Import_SinkHelper sinkHelper = (__ImgX_Import_SinkHelper)m_aEventSinkHelpers[index];
		// Matches on the GetImgX field only; sinks holding a LoadImage handler fail the null test
		// and are passed over.
		if (sinkHelper.m_GetImgXDelegate != null && sinkHelper.m_GetImgXDelegate.Equals(eventSink))
		{
		m_aEventSinkHelpers.RemoveAt(index);
		m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
		if (count == 1)
		{
		m_ConnectionPoint = null;
		m_aEventSinkHelpers = null;
		}
		break;
		}
		}
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}  
		public __ImgX_Import_EventProvider(object container)
		{
		m_ConnectionPointContainer = (System.Runtime.InteropServices.UCOMIConnectionPointContainer) container;
		}
		/// <summary>
		/// Releases the sinks of both events at once through UnadviseAll.
		/// </summary>
		public void Dispose() { UnadviseAll(); GC.SuppressFinalize( this); }
		private void UnadviseAll()
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		if (m_ConnectionPoint != null)
		{
		foreach (__ImgX_Import_SinkHelper sinkHelper in m_aEventSinkHelpers)
		m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
		m_ConnectionPoint = null;
		m_aEventSinkHelpers = null;
		}
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}
	};
	internal sealed partial class __ImgX_EventProvider:  __ImgX_Event, IDisposable   
	{
		private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// One list serves all six event kinds. Each add sets only one delegate field on the sink
		/// it creates, and that field tells later removes which event the entry belongs to.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		private System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;

		private void Init()
		{
		System.Runtime.InteropServices.UCOMIConnectionPoint pConnectionPoint = null;
		// Fixed 16-byte GUID; Init looks it up once per connection lifetime, shared by all six
		// events.
		Guid eventInterfaceId = new Guid( new byte[] { 0x89, 0x74, 0xC4, 0xF9, 0xB2, 0x6F, 0xD3, 0x49, 0x93, 0x05, 0x1F, 0x58, 0x33, 0x7E, 0x30, 0x67 } );
		m_ConnectionPointContainer.FindConnectionPoint(ref eventInterfaceId, out pConnectionPoint);
		m_ConnectionPoint = pConnectionPoint;
		m_aEventSinkHelpers = new ArrayList();
		}	
		/// <summary>
		/// Every add in this class follows the same order: lazy Init, new sink, Advise, record the
		/// cookie, set the event's delegate field, then append to the shared list.
		/// </summary>
		public void add_LoadedImage(__ImgX_LoadedImageEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		if (m_ConnectionPoint == null) Init();
		__ImgX_SinkHelper newSink = new __ImgX_SinkHelper();
		int cookie = 0;
		m_ConnectionPoint.Advise(newSink, out cookie);
		newSink.m_dwCookie = cookie;
		newSink.m_LoadedImageDelegate = eventSink;
		m_aEventSinkHelpers.Add(newSink);
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}
		public void remove_LoadedImage(__ImgX_LoadedImageEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		int count = m_aEventSinkHelpers.Count;
		// The loop walks sinks of every event kind. Entries added for other events have this field
		// null and are skipped.
		for (int index = 0; index < count; index++)
		{
		__ImgX_SinkHelper sinkHelper = (__ImgX_SinkHelper)m_aEventSinkHelpers[index];
		if (sinkHelper.m_LoadedImageDelegate != null && sinkHelper.m_LoadedImageDelegate.Equals(eventSink))
		{
		m_aEventSinkHelpers.RemoveAt(index);
		m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
		// Because six event kinds share the list, the point is released only when this removal
		// leaves no sink of any kind. Example: a LoadedImage and a Progress handler give a count
		// of 2, so removing LoadedImage keeps the point for Progress.
		if (count == 1)
		{
		m_ConnectionPoint = null;
		m_aEventSinkHelpers = null;
		}
		break;
		}
		}
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}  	
		/// <summary>
		/// The sink carries only the CustomTransform handler; its Advise registers a separate
		/// subscriber with its own cookie.
		/// </summary>
		public void add_CustomTransform(__ImgX_CustomTransformEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		if (m_ConnectionPoint == null) Init();
		__ImgX_SinkHelper newSink = new __ImgX_SinkHelper();
		int cookie = 0;
		m_ConnectionPoint.Advise(newSink, out cookie);
		newSink.m_dwCookie = cookie;
		newSink.m_CustomTransformDelegate = eventSink;
		m_aEventSinkHelpers.Add(newSink);
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}
		public void remove_CustomTransform(__ImgX_CustomTransformEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		int count = m_aEventSinkHelpers.Count;
		for (int index = 0; index < count; index++)
		{
		__ImgX_SinkHelper sinkHelper = (__ImgX_SinkHelper)m_aEventSinkHelpers[index];
		// Only sinks made by add_CustomTransform have this field set, so handlers of other events
		// never match here.
		if (sinkHelper.m_CustomTransformDelegate != null && sinkHelper.m_CustomTransformDelegate.Equals(eventSink))
		{
		m_aEventSinkHelpers.RemoveAt(index);
		m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
		if (count == 1)
		{
		m_ConnectionPoint = null;
		m_aEventSinkHelpers = null;
		}
		break;
		}
		}
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}  	
		/// <summary>
		/// Like the other adds, this one runs Init only if no connection point is held yet, then
		/// advises a new sink.
		/// </summary>
		public void add_CurrentImageChanged(__ImgX_CurrentImageChangedEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		if (m_ConnectionPoint == null) Init();
		__ImgX_SinkHelper newSink = new __ImgX_SinkHelper();
		int cookie = 0;
		m_ConnectionPoint.Advise(newSink, out cookie);
		newSink.m_dwCookie = cookie;
		newSink.m_CurrentImageChangedDelegate = eventSink;
		m_aEventSinkHelpers.Add(newSink);
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}
		/// <summary>
		/// The delegate is used only to find the entry; the stored cookie is what Unadvise needs.
		/// </summary>
		public void remove_CurrentImageChanged(__ImgX_CurrentImageChangedEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		int count = m_aEventSinkHelpers.Count;
		for (int index = 0; index < count; index++)
		{
		__ImgX_SinkHelper sinkHelper = (__ImgX_SinkHelper)m_aEventSinkHelpers[index];
		if (sinkHelper.m_CurrentImageChangedDelegate != null && sinkHelper.m_CurrentImageChangedDelegate.Equals(eventSink))
		{
		m_aEventSinkHelpers.RemoveAt(index);
		m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
		if (count == 1)
		{
		m_ConnectionPoint = null;
		m_aEventSinkHelpers = null;
		}
		break;
		}
		}
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}  	
		/// <summary>
		/// Adding a handler that is already registered for Changed creates a second sink rather
		/// than reusing the first.
		/// </summary>
		public void add_Changed(__ImgX_ChangedEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		if (m_ConnectionPoint == null) Init();
		__ImgX_SinkHelper newSink = new __ImgX_SinkHelper();
		int cookie = 0;
		m_ConnectionPoint.Advise(newSink, out cookie);
		newSink.m_dwCookie = cookie;
		newSink.m_ChangedDelegate = eventSink;
		m_aEventSinkHelpers.Add(newSink);
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}
		public void remove_Changed(__ImgX_ChangedEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		int count = m_aEventSinkHelpers.Count;
		for (int index = 0; index < count; index++)
		{
		__ImgX_SinkHelper sinkHelper = (__ImgX_SinkHelper)m_aEventSinkHelpers[index];
		if (sinkHelper.m_ChangedDelegate != null && sinkHelper.m_ChangedDelegate.Equals(eventSink))
		{
		m_aEventSinkHelpers.RemoveAt(index);
		m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
		if (count == 1)
		{
		m_ConnectionPoint = null;
		m_aEventSinkHelpers = null;
		}
		break;
		}
		}
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}  	
		/// <summary>
		/// ProgressURL and Progress are separate fields on the sink, so a handler added here is
		/// never matched by remove_Progress.
		/// </summary>
		public void add_ProgressURL(__ImgX_ProgressURLEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		if (m_ConnectionPoint == null) Init();
		__ImgX_SinkHelper newSink = new __ImgX_SinkHelper();
		int cookie = 0;
		m_ConnectionPoint.Advise(newSink, out cookie);
		newSink.m_dwCookie = cookie;
		newSink.m_ProgressURLDelegate = eventSink;
		m_aEventSinkHelpers.Add(newSink);
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}
		public void remove_ProgressURL(__ImgX_ProgressURLEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		int count = m_aEventSinkHelpers.Count;
		for (int index = 0; index < count; index++)
		{
		__ImgX_SinkHelper sinkHelper = (__ImgX_SinkHelper)m_aEventSinkHelpers[index];
		// Matches on the ProgressURL field only, skipping Progress sinks even if they wrap the
		// same method.
		if (sinkHelper.m_ProgressURLDelegate != null && sinkHelper.m_ProgressURLDelegate.Equals(eventSink))
		{
		m_aEventSinkHelpers.RemoveAt(index);
		m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
		if (count == 1)
		{
		m_ConnectionPoint = null;
		m_aEventSinkHelpers = null;
		}
		break;
		}
		}
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}  	
		/// <summary>
		/// Sets only the Progress field on the new sink, keeping it distinct from ProgressURL
		/// entries.
		/// </summary>
		public void add_Progress(__ImgX_ProgressEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		if (m_ConnectionPoint == null) Init();
		__ImgX_SinkHelper newSink = new __ImgX_SinkHelper();
		int cookie = 0;
		m_ConnectionPoint.Advise(newSink, out cookie);
		newSink.m_dwCookie = cookie;
		newSink.m_ProgressDelegate = eventSink;
		m_aEventSinkHelpers.Add(newSink);
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}
		public void remove_Progress(__ImgX_ProgressEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		int count = m_aEventSinkHelpers.Count;
		for (int index = 0; index < count; index++)
		{
		__ImgX_SinkHelper sinkHelper = (__ImgX_SinkHelper)m_aEventSinkHelpers[index];
		// As elsewhere, only the first equal Progress handler is removed per call.
		if (sinkHelper.m_ProgressDelegate != null && sinkHelper.m_ProgressDelegate.Equals(eventSink))
		{
		m_aEventSinkHelpers.RemoveAt(index);
		m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
		if (count == 1)
		{
		m_ConnectionPoint = null;
		m_aEventSinkHelpers = null;
		}
		break;
		}
		}
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}  
		/// <summary>
		/// No COM work happens here; the connection point is found lazily by the first add of any
		/// of the six events.
		/// </summary>
		public __ImgX_EventProvider(object container)
		{
		m_ConnectionPointContainer = (System.Runtime.InteropServices.UCOMIConnectionPointContainer) container;
		}
		/// <summary>
		/// Releases every remaining sink of all six events and suppresses finalization.
		/// </summary>
		public void Dispose() { UnadviseAll(); GC.SuppressFinalize( this); }
		private void UnadviseAll()
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		if (m_ConnectionPoint != null)
		{
		// Unadvises sinks of all six event kinds in add order, using the cookie each sink stored.
		foreach (__ImgX_SinkHelper sinkHelper in m_aEventSinkHelpers)
		m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
		m_ConnectionPoint = null;
		m_aEventSinkHelpers = null;
		}
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}
	};
	internal sealed partial class __ImgX_Transforms_EventProvider:  __ImgX_Transforms_Event, IDisposable   
	{
		private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
		private ArrayList m_aEventSinkHelpers;
		private System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;

		private void Init()
		{
		System.Runtime.InteropServices.UCOMIConnectionPoint pConnectionPoint = null;
		// Own fixed GUID, looked up lazily exactly as in the other providers.
		Guid eventInterfaceId = new Guid( new byte[] { 0x34, 0x5E, 0x68, 0xB1, 0xFC, 0xF9, 0x17, 0x40, 0x98, 0xEA, 0xED, 0x9B, 0xF0, 0x7C, 0xFF, 0xE2 } );
		m_ConnectionPointContainer.FindConnectionPoint(ref eventInterfaceId, out pConnectionPoint);
		m_ConnectionPoint = pConnectionPoint;
		m_aEventSinkHelpers = new ArrayList();
		}	
		/// <summary>
		/// Single-event provider with the same shape as the Filters one: each handler gets its own
		/// sink and cookie.
		/// </summary>
		public void add_GetImgX(__ImgX_Transforms_GetImgXEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		if (m_ConnectionPoint == null) Init();
		__ImgX_Transforms_SinkHelper newSink = new __ImgX_Transforms_SinkHelper();
		int cookie = 0;
		m_ConnectionPoint.Advise(newSink, out cookie);
		newSink.m_dwCookie = cookie;
		newSink.m_GetImgXDelegate = eventSink;
		m_aEventSinkHelpers.Add(newSink);
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}
		public void remove_GetImgX(__ImgX_Transforms_GetImgXEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		int count = m_aEventSinkHelpers.Count;
		for (int index = 0; index < count; index++)
		{
		__ImgX_Transforms_SinkHelper sinkHelper = (__ImgX_Transforms_SinkHelper)m_aEventSinkHelpers[index];
		if (sinkHelper.m_GetImgXDelegate != null && sinkHelper.m_GetImgXDelegate.Equals(eventSink))
		{
		m_aEventSinkHelpers.RemoveAt(index);
		m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
		// Last-sink release; a later add repeats the FindConnectionPoint lookup.
		if (count == 1)
		{
		m_ConnectionPoint = null;
		m_aEventSinkHelpers = null;
		}
		break;
		}
		}
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}  
		/// <summary>
		/// Stores the container only; the cast throws if the object lacks the container interface.
		/// </summary>
		public __ImgX_Transforms_EventProvider(object container)
		{
		m_ConnectionPointContainer = (System.Runtime.InteropServices.UCOMIConnectionPointContainer) container;
		}
		public void Dispose() { UnadviseAll(); GC.SuppressFinalize( this); }
		private void UnadviseAll()
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		if (m_ConnectionPoint != null)
		{
		// Unadvises each stored cookie before both fields are cleared.
		foreach (__ImgX_Transforms_SinkHelper sinkHelper in m_aEventSinkHelpers)
		m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
		m_ConnectionPoint = null;
		m_aEventSinkHelpers = null;
		}
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}
	};
	internal sealed partial class __ImgX_Render_EventProvider:  __ImgX_Render_Event, IDisposable   
	{
		private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
		private ArrayList m_aEventSinkHelpers;
		private System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;

		private void Init()
		{
		System.Runtime.InteropServices.UCOMIConnectionPoint pConnectionPoint = null;
		// Own fixed GUID for the render events' connection point.
		Guid eventInterfaceId = new Guid( new byte[] { 0x95, 0x0C, 0x62, 0x60, 0x24, 0x90, 0x91, 0x45, 0x96, 0x3E, 0xC8, 0xD1, 0x6C, 0xCA, 0x9D, 0xC6 } );
		m_ConnectionPointContainer.FindConnectionPoint(ref eventInterfaceId, out pConnectionPoint);
		m_ConnectionPoint = pConnectionPoint;
		m_aEventSinkHelpers = new ArrayList();
		}	
		/// <summary>
		/// Lazily connects on first use, then advises one new sink per handler.
		/// </summary>
		public void add_GetImgX(__ImgX_Render_GetImgXEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		if (m_ConnectionPoint == null) Init();
		__ImgX_Render_SinkHelper newSink = new __ImgX_Render_SinkHelper();
		int cookie = 0;
		m_ConnectionPoint.Advise(newSink, out cookie);
		newSink.m_dwCookie = cookie;
		newSink.m_GetImgXDelegate = eventSink;
		m_aEventSinkHelpers.Add(newSink);
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}
		public void remove_GetImgX(__ImgX_Render_GetImgXEventHandler eventSink)
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		int count = m_aEventSinkHelpers.Count;
		for (int index = 0; index < count; index++)
		{
		__ImgX_Render_SinkHelper sinkHelper = (__ImgX_Render_SinkHelper)m_aEventSinkHelpers[index];
		// The null test guards Equals; only the first matching sink is unadvised.
		if (sinkHelper.m_GetImgXDelegate != null && sinkHelper.m_GetImgXDelegate.Equals(eventSink))
		{
		m_aEventSinkHelpers.RemoveAt(index);
		m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
		// A count of 1 before removal means no sink remains, so the connection point and list are
		// dropped until the next add.
		if (count == 1)
		{
		m_ConnectionPoint = null;
		m_aEventSinkHelpers = null;
		}
		break;
		}
		}
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}  
		public __ImgX_Render_EventProvider(object container)
		{
		m_ConnectionPointContainer = (System.Runtime.InteropServices.UCOMIConnectionPointContainer) container;
		}
		public void Dispose() { UnadviseAll(); GC.SuppressFinalize( this); }
		/// <summary>
		/// Does nothing if no connection point is held; otherwise unadvises every sink and clears
		/// both fields.
		/// </summary>
		private void UnadviseAll()
		{
		System.Threading.Monitor.Enter(this);
		try
		{
		if (m_ConnectionPoint != null)
		{
		foreach (__ImgX_Render_SinkHelper sinkHelper in m_aEventSinkHelpers)
		m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
		m_ConnectionPoint = null;
		m_aEventSinkHelpers = null;
		}
		}
		finally
		{
		System.Threading.Monitor.Exit(this);
		}
		}
	};
	#endregion
}
