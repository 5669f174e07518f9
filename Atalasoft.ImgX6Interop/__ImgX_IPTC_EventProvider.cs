/*
 * Connects the GetImage event of a COM connection-point source to .NET delegates. The object
 * passed to the constructor is treated as a connection point container. The first add looks up the
 * event interface's connection point, and each added delegate gets its own advised sink helper.
 * Removing a delegate unadvises only its helper, while Dispose unadvises every helper. Each of
 * these paths locks on the instance.
 */
#pragma warning disable 1591

namespace Atalasoft.ImgX6Interop
{
using System.Collections;
using System.Runtime.InteropServices.ComTypes;

using System;

internal sealed partial class __ImgX_IPTC_EventProvider : __ImgX_IPTC_Event ,
										               System.IDisposable
{

	private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

	/// <summary>
	/// Helpers currently advised, each holding the cookie needed to unadvise it. The list is null
	/// before Init and again after the last sink is dropped.
	/// </summary>
	private System.Collections.ArrayList m_aEventSinkHelpers;
	private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

	private void Init()
	{
		System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint;
		System.Guid eventInterfaceId;

		eventInterfaceId = new System.Guid(new byte[]{(byte)0x63, (byte)0xC5, (byte)0x15, (byte)0x4, (byte)0xEC, (byte)0xD9, (byte)0x94, (byte)0x49, (byte)0x9D, (byte)0xAE, (byte)0x9A, (byte)0x55, (byte)0xD5, (byte)0x10, (byte)0xD5, (byte)0x49});

		// This lookup runs again whenever m_ConnectionPoint is null, so the provider can reattach
		// after all sinks have been removed.
		m_ConnectionPointContainer.FindConnectionPoint(ref eventInterfaceId, out connectionPoint);
		m_ConnectionPoint = connectionPoint;

		m_aEventSinkHelpers = new System.Collections.ArrayList();
	}

	public void add_GetImage(__ImgX_IPTC_GetImageEventHandler aDelegate)
	{
		System.Threading.Monitor.Enter(this);
		try
		{
			if (null == m_ConnectionPoint)
				Init();

			__ImgX_IPTC_SinkHelper aHelper = new __ImgX_IPTC_SinkHelper();
			int intCookie = 0;

			// Unadvise accepts only the cookie returned by Advise, so the helper keeps it.
			m_ConnectionPoint.Advise(aHelper, out intCookie);
			aHelper.m_dwCookie = intCookie;
			aHelper.m_GetImageDelegate = aDelegate;
			m_aEventSinkHelpers.Add(aHelper);
		}
		finally
		{
			System.Threading.Monitor.Exit(this);
		}
	}	// end of function add_GetImage

	public void remove_GetImage(__ImgX_IPTC_GetImageEventHandler aDelegate)
	{
		System.Threading.Monitor.Enter(this);
		try
		{
			int szData = m_aEventSinkHelpers.Count;

			for (int i=0; i < szData; ++i)
			{
				__ImgX_IPTC_SinkHelper aHelper = (__ImgX_IPTC_SinkHelper) m_aEventSinkHelpers[i];
				// Only the first matching helper is removed, so a delegate that was added twice
				// needs two removals.
				if ((null != aHelper.m_GetImageDelegate) &&
				    aHelper.m_GetImageDelegate.Equals(aDelegate))
				{
					m_aEventSinkHelpers.RemoveAt(i);
					m_ConnectionPoint.Unadvise(aHelper.m_dwCookie);
					// szData is the count before RemoveAt, so 1 means the list is now empty.
					// Clearing both fields makes the next add call Init again.
					if (szData == 1)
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
	}	// end of function remove_GetImage

	public __ImgX_IPTC_EventProvider(Object aContainer)
	{
		m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer) aContainer;
	}	// end of constructor __ImgX_IPTC_EventProvider()

	public void Dispose() {
		UnadviseAllSinks();
		GC.SuppressFinalize(this);
	}

	private void UnadviseAllSinks()
	{
		System.Threading.Monitor.Enter(this);
		try
		{
			if (null != m_ConnectionPoint)
			{
				foreach (__ImgX_IPTC_SinkHelper aHelper in m_aEventSinkHelpers)
					m_ConnectionPoint.Unadvise(aHelper.m_dwCookie);
				m_ConnectionPoint = null;
				m_aEventSinkHelpers = null;
			}
		}
		finally
		{
			System.Threading.Monitor.Exit(this);
		}
	}
}	// end of class __ImgX_IPTC_EventProvider
}	// end of namespace Atalasoft.ImgX6Interop

#pragma warning restore 1591
