/*
 * Bridges COM connection-point events to .NET delegates, with one provider class per event source
 * interface, all built the same way. A provider holds a connection point container, looks up its
 * one connection point lazily on the first subscription, and gives every added delegate its own
 * sink helper, advised separately and kept in a list with its cookie. Removing a delegate
 * unadvises the first matching helper and drops the connection once that helper was the only one
 * left; Dispose unadvises every helper. All of this runs under a lock on the provider instance,
 * and an add after the connection was dropped reconnects through Init using the stored container.
 */
namespace Atalasoft.ImgX6Interop {
	using System.Runtime.InteropServices;

	/// <summary>
	///Wrapper class implementing __ImgX_Draw_Event's
	/// </summary>
	internal sealed partial class __ImgX_Draw_EventProvider : __ImgX_Draw_Event, System.IDisposable {
		/// <summary>
		/// Supplied by the constructor and kept for the provider's whole lifetime, so Init can look
		/// the connection point up again after it has been dropped.
		/// </summary>
		private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// One sink helper per subscription, in the order they were added. It is null until the
		/// first add and is set back to null whenever the connection is dropped, so it is only
		/// usable while m_ConnectionPoint is non-null.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null means no sink is advised; the add methods test it to decide whether Init must run
		/// first.
		/// </summary>
		private UCOMIConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Looks up the connection point for this provider's event interface and starts an empty
		/// helper list. If FindConnectionPoint throws, m_ConnectionPoint stays null and the next
		/// add tries the lookup again.
		/// </summary>
		private void Init() {
			UCOMIConnectionPoint tempConnectionPoint = null;
			// The interface ID of the outgoing event interface requested from the container; every
			// provider passes its own.
			System.Guid tmpGuid = new System.Guid(new byte[] { 61, 151, 169, 137, 67, 169, 99, 74, 165, 241, 176, 111, 134, 3, 86, 35 });
			m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out tempConnectionPoint);
			m_ConnectionPoint = tempConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		///Type-safe method for adding subscribers to our event
		/// </summary>
		public void add_GetImgX(__ImgX_Draw_GetImgXEventHandler newDelegate) {
			// Locks on the instance so concurrent add, remove and dispose calls cannot interleave
			// their changes to the connection and the list.
			System.Threading.Monitor.Enter(this);
			try {
				// The first subscription, or the first one after the connection was dropped,
				// connects here.
				if (m_ConnectionPoint == null) {
					Init();
				}
				// Each delegate gets its own helper and its own Advise, so the COM source calls
				// every helper separately; adding the same delegate twice gives two helpers and
				// two calls per event.
				__ImgX_Draw_SinkHelper helper = new __ImgX_Draw_SinkHelper();
				int cookie = 0;
				// Advise returns the cookie that Unadvise later needs. If Advise throws, nothing
				// is added to the list and the finally block still releases the lock.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_GetImgXDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		///Type-safe method for removing subscribers from our event
		/// </summary>
		public void remove_GetImgX(__ImgX_Draw_GetImgXEventHandler eventDelegate) {
			System.Threading.Monitor.Enter(this);
			try {
				// limit is the count before removal, which is what the last-subscriber test below
				// compares against.
				int limit = m_aEventSinkHelpers.Count;
				int index = 0;
				for (; index < limit; index++) {
					__ImgX_Draw_SinkHelper tmpHelper = (__ImgX_Draw_SinkHelper)m_aEventSinkHelpers[index];
					// Matching uses delegate equality, so an equal delegate built from the same
					// target and method is found; a delegate that was never added matches nothing
					// and leaves the state unchanged.
					if ((tmpHelper.m_GetImgXDelegate != null) 
						&& (tmpHelper.m_GetImgXDelegate.Equals(eventDelegate))) {
						// The helper leaves the list before its cookie is unadvised.
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
						//end the conn if we removed the last function
						if (limit <= 1) {
							// Example: with one helper, limit is 1, so after removal the
							// connection point and list are released; with three helpers limit is
							// 3 and the connection stays for the remaining two.
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						// Stops at the first match, so only one of several equal subscriptions is
						// removed per call, and the loop never reads past the shortened list.
						break;
					}
				}
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		///Initialization if we want to pass over a ConnectionPointContainer object instead of the Control
		/// </summary>
		public __ImgX_Draw_EventProvider(object ConnectionPointContainerObject) {
			// Only casts and stores the container; no connection is made until the first add. The
			// cast throws InvalidCastException if the object does not implement the container
			// interface.
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)ConnectionPointContainerObject;
		}

		/// <summary>
		/// Unadvises every remaining helper by its cookie and drops the connection; when there is
		/// no connection it does nothing, so repeated calls change nothing.
		/// </summary>
		private void UnadviseAll() {
			System.Threading.Monitor.Enter(this);
			try {
				if (m_ConnectionPoint != null) {
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index++) {
						__ImgX_Draw_SinkHelper tmpHelper = (__ImgX_Draw_SinkHelper)m_aEventSinkHelpers[index];
						m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
					}
					// Clearing both fields returns the provider to its unconnected state, so a
					// later add reconnects through Init.
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}

		#region IDisposable Members

		public void Dispose() {
			// Unadvises every sink directly. SuppressFinalize then keeps the garbage
			// collector from running the finalizer as well.
			UnadviseAll();
			System.GC.SuppressFinalize(this);
		}

		#endregion
	}


	/// <summary>
	///Wrapper class implementing __ImgX_Image_Event's
	/// </summary>
	internal sealed partial class __ImgX_Image_EventProvider : __ImgX_Image_Event, System.IDisposable {
		/// <summary>
		/// As in the draw provider, the container outlives any single connection.
		/// </summary>
		private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		private System.Collections.ArrayList m_aEventSinkHelpers;
		private UCOMIConnectionPoint m_ConnectionPoint;

		private void Init() {
			UCOMIConnectionPoint tempConnectionPoint = null;
			// Event interface ID for this provider's connection point.
			System.Guid tmpGuid = new System.Guid(new byte[] { 249, 129, 233, 95, 146, 67, 167, 71, 168, 63, 79, 15, 96, 102, 135, 102 });
			m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out tempConnectionPoint);
			m_ConnectionPoint = tempConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		///Type-safe method for adding subscribers to our event
		/// </summary>
		public void add_GetIndex(__ImgX_Image_GetIndexEventHandler newDelegate) {
			// Same instance lock as the other members, taken before the connection is checked.
			System.Threading.Monitor.Enter(this);
			try {
				if (m_ConnectionPoint == null) {
					Init();
				}
				__ImgX_Image_SinkHelper helper = new __ImgX_Image_SinkHelper();
				int cookie = 0;
				// The cookie names this helper's advise and is kept on the helper for
				// remove_GetIndex and UnadviseAll.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_GetIndexDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		///Type-safe method for removing subscribers from our event
		/// </summary>
		public void remove_GetIndex(__ImgX_Image_GetIndexEventHandler eventDelegate) {
			System.Threading.Monitor.Enter(this);
			try {
				// Count before removal; a value of 1 means the helper about to be removed is the
				// last one.
				int limit = m_aEventSinkHelpers.Count;
				int index = 0;
				for (; index < limit; index++) {
					__ImgX_Image_SinkHelper tmpHelper = (__ImgX_Image_SinkHelper)m_aEventSinkHelpers[index];
					if ((tmpHelper.m_GetIndexDelegate != null) 
						&& (tmpHelper.m_GetIndexDelegate.Equals(eventDelegate))) {
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
						//end the conn if we removed the last function
						if (limit <= 1) {
							// Last subscriber gone, so the provider goes back to having no
							// connection point or list.
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		///Initialization if we want to pass over a ConnectionPointContainer object instead of the Control
		/// </summary>
		public __ImgX_Image_EventProvider(object ConnectionPointContainerObject) {
			// The constructor only casts and stores; connecting waits for add_GetIndex.
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)ConnectionPointContainerObject;
		}

		/// <summary>
		/// Walks the list front to back, unadvising each cookie before the fields are cleared.
		/// </summary>
		private void UnadviseAll() {
			System.Threading.Monitor.Enter(this);
			try {
				if (m_ConnectionPoint != null) {
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index++) {
						__ImgX_Image_SinkHelper tmpHelper = (__ImgX_Image_SinkHelper)m_aEventSinkHelpers[index];
						m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
					}
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}

		#region IDisposable Members

		public void Dispose() {
			// Same unadvise-then-suppress order as the draw provider.
			UnadviseAll();
			System.GC.SuppressFinalize(this);
		}

		#endregion
	}


	/// <summary>
	///Wrapper class implementing __ImgX_Images_Event's
	/// </summary>
	internal sealed partial class __ImgX_Images_EventProvider : __ImgX_Images_Event, System.IDisposable {
		private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds helpers for both events this provider exposes; each helper has only one of its two
		/// delegate fields set.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// One connection point serves both CurrentImageChanged and GetImgX subscribers.
		/// </summary>
		private UCOMIConnectionPoint m_ConnectionPoint;

		private void Init() {
			UCOMIConnectionPoint tempConnectionPoint = null;
			System.Guid tmpGuid = new System.Guid(new byte[] { 172, 203, 3, 143, 83, 43, 198, 79, 156, 167, 144, 247, 24, 196, 41, 2 });
			m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out tempConnectionPoint);
			m_ConnectionPoint = tempConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		///Type-safe method for adding subscribers to our event
		/// </summary>
		public void add_CurrentImageChanged(__ImgX_Images_CurrentImageChangedEventHandler newDelegate) {
			System.Threading.Monitor.Enter(this);
			try {
				// Whichever of the two events is subscribed first triggers Init; the other then
				// reuses the same connection.
				if (m_ConnectionPoint == null) {
					Init();
				}
				// A CurrentImageChanged helper; its GetImgX delegate field is left unset.
				__ImgX_Images_SinkHelper helper = new __ImgX_Images_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_CurrentImageChangedDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		///Type-safe method for removing subscribers from our event
		/// </summary>
		public void remove_CurrentImageChanged(__ImgX_Images_CurrentImageChangedEventHandler eventDelegate) {
			System.Threading.Monitor.Enter(this);
			try {
				// The count covers helpers of both events, so the connection is dropped only when
				// the removed helper was the only one of either kind.
				int limit = m_aEventSinkHelpers.Count;
				int index = 0;
				for (; index < limit; index++) {
					__ImgX_Images_SinkHelper tmpHelper = (__ImgX_Images_SinkHelper)m_aEventSinkHelpers[index];
					// The null check skips helpers that belong to GetImgX, whose
					// CurrentImageChanged field is unset.
					if ((tmpHelper.m_CurrentImageChangedDelegate != null) 
						&& (tmpHelper.m_CurrentImageChangedDelegate.Equals(eventDelegate))) {
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
						//end the conn if we removed the last function
						if (limit <= 1) {
							// Example: one CurrentImageChanged helper plus one GetImgX helper
							// gives limit 2, so removing the first keeps the connection open for
							// the second.
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		///Type-safe method for adding subscribers to our event
		/// </summary>
		public void add_GetImgX(__ImgX_Images_GetImgXEventHandler newDelegate) {
			System.Threading.Monitor.Enter(this);
			try {
				if (m_ConnectionPoint == null) {
					Init();
				}
				__ImgX_Images_SinkHelper helper = new __ImgX_Images_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				// Only the GetImgX field is set, which is how remove_GetImgX tells this helper
				// apart from CurrentImageChanged ones.
				helper.m_GetImgXDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		///Type-safe method for removing subscribers from our event
		/// </summary>
		public void remove_GetImgX(__ImgX_Images_GetImgXEventHandler eventDelegate) {
			System.Threading.Monitor.Enter(this);
			try {
				int limit = m_aEventSinkHelpers.Count;
				int index = 0;
				for (; index < limit; index++) {
					__ImgX_Images_SinkHelper tmpHelper = (__ImgX_Images_SinkHelper)m_aEventSinkHelpers[index];
					// The null check here skips CurrentImageChanged helpers.
					if ((tmpHelper.m_GetImgXDelegate != null) 
						&& (tmpHelper.m_GetImgXDelegate.Equals(eventDelegate))) {
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
						//end the conn if we removed the last function
						if (limit <= 1) {
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		///Initialization if we want to pass over a ConnectionPointContainer object instead of the Control
		/// </summary>
		public __ImgX_Images_EventProvider(object ConnectionPointContainerObject) {
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)ConnectionPointContainerObject;
		}

		/// <summary>
		/// Unadvises helpers of both events in one pass, since they share one list and one
		/// connection point.
		/// </summary>
		private void UnadviseAll() {
			System.Threading.Monitor.Enter(this);
			try {
				if (m_ConnectionPoint != null) {
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index++) {
						__ImgX_Images_SinkHelper tmpHelper = (__ImgX_Images_SinkHelper)m_aEventSinkHelpers[index];
						m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
					}
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}

		#region IDisposable Members

		public void Dispose() {
			// Ends every subscription of both events before the finalization call.
			UnadviseAll();
			System.GC.SuppressFinalize(this);
		}

		#endregion
	}


	/// <summary>
	///Wrapper class implementing __ImgX_Support_Event's
	/// </summary>
	internal sealed partial class __ImgX_Support_EventProvider : __ImgX_Support_Event, System.IDisposable {
		private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		private System.Collections.ArrayList m_aEventSinkHelpers;
		private UCOMIConnectionPoint m_ConnectionPoint;

		private void Init() {
			UCOMIConnectionPoint tempConnectionPoint = null;
			// Event interface ID for this provider's connection point.
			System.Guid tmpGuid = new System.Guid(new byte[] { 39, 57, 94, 124, 122, 9, 47, 72, 179, 201, 247, 105, 218, 138, 118, 113 });
			m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out tempConnectionPoint);
			m_ConnectionPoint = tempConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		///Type-safe method for adding subscribers to our event
		/// </summary>
		public void add_GetImgX(__ImgX_Support_GetImgXEventHandler newDelegate) {
			System.Threading.Monitor.Enter(this);
			try {
				// Lazy connect on first subscription, as in the other providers.
				if (m_ConnectionPoint == null) {
					Init();
				}
				__ImgX_Support_SinkHelper helper = new __ImgX_Support_SinkHelper();
				int cookie = 0;
				// Advise registers this helper with the source; the returned cookie is stored on
				// the helper right after.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_GetImgXDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		///Type-safe method for removing subscribers from our event
		/// </summary>
		public void remove_GetImgX(__ImgX_Support_GetImgXEventHandler eventDelegate) {
			System.Threading.Monitor.Enter(this);
			try {
				// The count taken before RemoveAt decides below whether the connection is
				// released.
				int limit = m_aEventSinkHelpers.Count;
				int index = 0;
				for (; index < limit; index++) {
					__ImgX_Support_SinkHelper tmpHelper = (__ImgX_Support_SinkHelper)m_aEventSinkHelpers[index];
					if ((tmpHelper.m_GetImgXDelegate != null) 
						&& (tmpHelper.m_GetImgXDelegate.Equals(eventDelegate))) {
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
						//end the conn if we removed the last function
						if (limit <= 1) {
							// With limit 1 the list is now empty, so the connection and list are
							// released.
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		///Initialization if we want to pass over a ConnectionPointContainer object instead of the Control
		/// </summary>
		public __ImgX_Support_EventProvider(object ConnectionPointContainerObject) {
			// Only the cast and store happen here; Init runs on the first add_GetImgX.
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)ConnectionPointContainerObject;
		}

		private void UnadviseAll() {
			System.Threading.Monitor.Enter(this);
			try {
				// Nothing to undo when no connection exists.
				if (m_ConnectionPoint != null) {
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index++) {
						__ImgX_Support_SinkHelper tmpHelper = (__ImgX_Support_SinkHelper)m_aEventSinkHelpers[index];
						m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
					}
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}

		#region IDisposable Members

		public void Dispose() {
			// Releases all subscriptions; a second Dispose finds no connection and does nothing
			// more.
			UnadviseAll();
			System.GC.SuppressFinalize(this);
		}

		#endregion
	}


	/// <summary>
	///Wrapper class implementing __ImgX_Export_Event's
	/// </summary>
	internal sealed partial class __ImgX_Export_EventProvider : __ImgX_Export_Event, System.IDisposable {
		private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		private System.Collections.ArrayList m_aEventSinkHelpers;
		private UCOMIConnectionPoint m_ConnectionPoint;

		private void Init() {
			UCOMIConnectionPoint tempConnectionPoint = null;
			// Event interface ID for this provider's connection point.
			System.Guid tmpGuid = new System.Guid(new byte[] { 176, 212, 86, 159, 126, 7, 52, 73, 185, 85, 222, 63, 150, 122, 237, 86 });
			m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out tempConnectionPoint);
			m_ConnectionPoint = tempConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		///Type-safe method for adding subscribers to our event
		/// </summary>
		public void add_GetImgX(__ImgX_Export_GetImgXEventHandler newDelegate) {
			// Instance lock shared with remove_GetImgX and UnadviseAll.
			System.Threading.Monitor.Enter(this);
			try {
				if (m_ConnectionPoint == null) {
					Init();
				}
				// New helper for every subscription, even for a delegate already present.
				__ImgX_Export_SinkHelper helper = new __ImgX_Export_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_GetImgXDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		///Type-safe method for removing subscribers from our event
		/// </summary>
		public void remove_GetImgX(__ImgX_Export_GetImgXEventHandler eventDelegate) {
			System.Threading.Monitor.Enter(this);
			try {
				int limit = m_aEventSinkHelpers.Count;
				int index = 0;
				for (; index < limit; index++) {
					__ImgX_Export_SinkHelper tmpHelper = (__ImgX_Export_SinkHelper)m_aEventSinkHelpers[index];
					if ((tmpHelper.m_GetImgXDelegate != null) 
						&& (tmpHelper.m_GetImgXDelegate.Equals(eventDelegate))) {
						// The helper is removed from the list before its cookie is unadvised.
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
						//end the conn if we removed the last function
						if (limit <= 1) {
							// Only when the removed helper was the sole one is the connection
							// released.
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		///Initialization if we want to pass over a ConnectionPointContainer object instead of the Control
		/// </summary>
		public __ImgX_Export_EventProvider(object ConnectionPointContainerObject) {
			// Stores the container; connecting waits for the first subscription.
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)ConnectionPointContainerObject;
		}

		private void UnadviseAll() {
			System.Threading.Monitor.Enter(this);
			try {
				if (m_ConnectionPoint != null) {
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index++) {
						__ImgX_Export_SinkHelper tmpHelper = (__ImgX_Export_SinkHelper)m_aEventSinkHelpers[index];
						m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
					}
					// Back to the unconnected state; a later add reconnects.
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}

		#region IDisposable Members

		public void Dispose() {
			UnadviseAll();
			System.GC.SuppressFinalize(this);
		}

		#endregion
	}


	/// <summary>
	///Wrapper class implementing __ImgX_Channels_Event's
	/// </summary>
	internal sealed partial class __ImgX_Channels_EventProvider : __ImgX_Channels_Event, System.IDisposable {
		private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		private System.Collections.ArrayList m_aEventSinkHelpers;
		private UCOMIConnectionPoint m_ConnectionPoint;

		private void Init() {
			UCOMIConnectionPoint tempConnectionPoint = null;
			// Event interface ID for this provider's connection point.
			System.Guid tmpGuid = new System.Guid(new byte[] { 70, 191, 131, 186, 81, 45, 85, 75, 170, 161, 217, 215, 25, 34, 175, 144 });
			m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out tempConnectionPoint);
			m_ConnectionPoint = tempConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		///Type-safe method for adding subscribers to our event
		/// </summary>
		public void add_GetImgX(__ImgX_Channels_GetImgXEventHandler newDelegate) {
			System.Threading.Monitor.Enter(this);
			try {
				// A null connection point means either nothing has subscribed yet or the last
				// subscriber was removed.
				if (m_ConnectionPoint == null) {
					Init();
				}
				__ImgX_Channels_SinkHelper helper = new __ImgX_Channels_SinkHelper();
				int cookie = 0;
				// Each helper is advised separately and gets its own cookie.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_GetImgXDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		///Type-safe method for removing subscribers from our event
		/// </summary>
		public void remove_GetImgX(__ImgX_Channels_GetImgXEventHandler eventDelegate) {
			System.Threading.Monitor.Enter(this);
			try {
				// limit counts helpers before removal.
				int limit = m_aEventSinkHelpers.Count;
				int index = 0;
				for (; index < limit; index++) {
					__ImgX_Channels_SinkHelper tmpHelper = (__ImgX_Channels_SinkHelper)m_aEventSinkHelpers[index];
					if ((tmpHelper.m_GetImgXDelegate != null) 
						&& (tmpHelper.m_GetImgXDelegate.Equals(eventDelegate))) {
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
						//end the conn if we removed the last function
						if (limit <= 1) {
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						// Only the first equal delegate is removed per call.
						break;
					}
				}
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		///Initialization if we want to pass over a ConnectionPointContainer object instead of the Control
		/// </summary>
		public __ImgX_Channels_EventProvider(object ConnectionPointContainerObject) {
			// Container cast and store; no connection yet.
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)ConnectionPointContainerObject;
		}

		private void UnadviseAll() {
			System.Threading.Monitor.Enter(this);
			try {
				if (m_ConnectionPoint != null) {
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index++) {
						__ImgX_Channels_SinkHelper tmpHelper = (__ImgX_Channels_SinkHelper)m_aEventSinkHelpers[index];
						m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
					}
					// Clearing the fields lets a later add start fresh through Init.
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}

		#region IDisposable Members

		public void Dispose() {
			UnadviseAll();
			System.GC.SuppressFinalize(this);
		}

		#endregion
	}


	/// <summary>
	///Wrapper class implementing __ImgX_EXIF_Event's
	/// </summary>
	internal sealed partial class __ImgX_EXIF_EventProvider : __ImgX_EXIF_Event, System.IDisposable {
		private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		private System.Collections.ArrayList m_aEventSinkHelpers;
		private UCOMIConnectionPoint m_ConnectionPoint;

		private void Init() {
			UCOMIConnectionPoint tempConnectionPoint = null;
			// Event interface ID for this provider's connection point.
			System.Guid tmpGuid = new System.Guid(new byte[] { 167, 27, 124, 248, 67, 186, 130, 77, 181, 127, 198, 250, 1, 117, 59, 78 });
			m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out tempConnectionPoint);
			m_ConnectionPoint = tempConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		///Type-safe method for adding subscribers to our event
		/// </summary>
		public void add_GetImage(__ImgX_EXIF_GetImageEventHandler newDelegate) {
			System.Threading.Monitor.Enter(this);
			try {
				if (m_ConnectionPoint == null) {
					Init();
				}
				__ImgX_EXIF_SinkHelper helper = new __ImgX_EXIF_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				// This provider's event is GetImage, so its helper carries the delegate in the
				// GetImage field.
				helper.m_GetImageDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		///Type-safe method for removing subscribers from our event
		/// </summary>
		public void remove_GetImage(__ImgX_EXIF_GetImageEventHandler eventDelegate) {
			System.Threading.Monitor.Enter(this);
			try {
				int limit = m_aEventSinkHelpers.Count;
				int index = 0;
				for (; index < limit; index++) {
					__ImgX_EXIF_SinkHelper tmpHelper = (__ImgX_EXIF_SinkHelper)m_aEventSinkHelpers[index];
					// Matches on the GetImage delegate field set by add_GetImage.
					if ((tmpHelper.m_GetImageDelegate != null) 
						&& (tmpHelper.m_GetImageDelegate.Equals(eventDelegate))) {
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
						//end the conn if we removed the last function
						if (limit <= 1) {
							// Releases the connection once the sole GetImage subscriber is gone.
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		///Initialization if we want to pass over a ConnectionPointContainer object instead of the Control
		/// </summary>
		public __ImgX_EXIF_EventProvider(object ConnectionPointContainerObject) {
			// Cast and store only; add_GetImage connects on first use.
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)ConnectionPointContainerObject;
		}

		private void UnadviseAll() {
			System.Threading.Monitor.Enter(this);
			try {
				if (m_ConnectionPoint != null) {
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index++) {
						// Each stored cookie is unadvised in list order.
						__ImgX_EXIF_SinkHelper tmpHelper = (__ImgX_EXIF_SinkHelper)m_aEventSinkHelpers[index];
						m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
					}
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}

		#region IDisposable Members

		public void Dispose() {
			UnadviseAll();
			System.GC.SuppressFinalize(this);
		}

		#endregion
	}


	/// <summary>
	///Wrapper class implementing __ImgX_Effects_Event's
	/// </summary>
	internal sealed partial class __ImgX_Effects_EventProvider : __ImgX_Effects_Event, System.IDisposable {
		private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		private System.Collections.ArrayList m_aEventSinkHelpers;
		private UCOMIConnectionPoint m_ConnectionPoint;

		private void Init() {
			UCOMIConnectionPoint tempConnectionPoint = null;
			// Event interface ID for this provider's connection point.
			System.Guid tmpGuid = new System.Guid(new byte[] { 16, 254, 140, 56, 165, 72, 101, 69, 158, 240, 89, 224, 57, 153, 100, 122 });
			m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out tempConnectionPoint);
			m_ConnectionPoint = tempConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		///Type-safe method for adding subscribers to our event
		/// </summary>
		public void add_GetImgX(__ImgX_Effects_GetImgXEventHandler newDelegate) {
			System.Threading.Monitor.Enter(this);
			try {
				if (m_ConnectionPoint == null) {
					Init();
				}
				__ImgX_Effects_SinkHelper helper = new __ImgX_Effects_SinkHelper();
				int cookie = 0;
				// The cookie returned here is what remove_GetImgX and UnadviseAll later pass to
				// Unadvise.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_GetImgXDelegate = newDelegate;
				m_aEventSinkHelpers.Add(helper);
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		///Type-safe method for removing subscribers from our event
		/// </summary>
		public void remove_GetImgX(__ImgX_Effects_GetImgXEventHandler eventDelegate) {
			System.Threading.Monitor.Enter(this);
			try {
				int limit = m_aEventSinkHelpers.Count;
				int index = 0;
				for (; index < limit; index++) {
					__ImgX_Effects_SinkHelper tmpHelper = (__ImgX_Effects_SinkHelper)m_aEventSinkHelpers[index];
					if ((tmpHelper.m_GetImgXDelegate != null) 
						&& (tmpHelper.m_GetImgXDelegate.Equals(eventDelegate))) {
						// Removed from the list first, then unadvised.
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
						//end the conn if we removed the last function
						if (limit <= 1) {
							// Example: two subscribers give limit 2, so removing one keeps the
							// connection for the other.
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		///Initialization if we want to pass over a ConnectionPointContainer object instead of the Control
		/// </summary>
		public __ImgX_Effects_EventProvider(object ConnectionPointContainerObject) {
			// Stores the container; connection is made lazily.
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)ConnectionPointContainerObject;
		}

		private void UnadviseAll() {
			System.Threading.Monitor.Enter(this);
			try {
				if (m_ConnectionPoint != null) {
					int count = m_aEventSinkHelpers.Count;
					for (int index = 0; index < count; index++) {
						__ImgX_Effects_SinkHelper tmpHelper = (__ImgX_Effects_SinkHelper)m_aEventSinkHelpers[index];
						// Ends each remaining subscription by cookie.
						m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
					}
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			} finally {
				System.Threading.Monitor.Exit(this);
			}
		}

		#region IDisposable Members

		public void Dispose() {
			// Unadvises everything before the finalization call.
			UnadviseAll();
			System.GC.SuppressFinalize(this);
		}

		#endregion
	}
}
