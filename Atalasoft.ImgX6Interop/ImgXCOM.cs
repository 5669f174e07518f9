/*
 * Adapts callbacks on several event interfaces to .NET delegates: each sealed helper class
 * implements one interface and forwards each callback's arguments to a matching public delegate
 * field when that field is set. A null field makes the callback do nothing, so ref arguments such
 * as cancel, newX or image return exactly as the caller passed them. Each helper also carries an
 * int cookie field that starts at zero, and the classes share no state with each other.
 */
using System.Runtime.InteropServices;
using System;

namespace Atalasoft.ImgX6Interop
{
/// <summary>
/// ClassInterfaceType.None stops interop from generating a class interface, so COM clients reach
/// the object only through the interface it implements.
/// </summary>
[ClassInterface(ClassInterfaceType.None)]
internal sealed class __ImgX_Filters_SinkHelper : __ImgX_Filters
{
	/// <summary>
	/// Public so outside code can attach a handler; if it holds several handlers, each runs in turn
	/// on the same ref argument, so a later handler sees what an earlier one assigned.
	/// </summary>
	public __ImgX_Filters_GetImgXEventHandler m_GetImgXDelegate;
	public int m_dwCookie;

	public void GetImgX(ref ImgX imgX)
	{
		if (m_GetImgXDelegate != null)
			m_GetImgXDelegate(ref imgX);
		return;
	}

	/// <summary>
	/// Starts with no handler and cookie zero, so a callback that arrives before any handler is
	/// assigned has no effect.
	/// </summary>
	internal __ImgX_Filters_SinkHelper()
	{
		m_dwCookie = 0;
		m_GetImgXDelegate = null;
	}
}

[ClassInterface(ClassInterfaceType.None)]
internal sealed class __ImgX_Transforms_SinkHelper : __ImgX_Transforms
{
	public __ImgX_Transforms_GetImgXEventHandler m_GetImgXDelegate;
	public int m_dwCookie;

	public void GetImgX(ref ImgX imgX)
	{
		if (m_GetImgXDelegate != null)
			m_GetImgXDelegate(ref imgX);
		return;
	}

	internal __ImgX_Transforms_SinkHelper()
	{
		m_dwCookie = 0;
		m_GetImgXDelegate = null;
	}
}

[ClassInterface(ClassInterfaceType.None)]
internal sealed class __ImgX_Import_SinkHelper : __ImgX_Import
{
	public __ImgX_Import_LoadImageEventHandler m_LoadImageDelegate;
	public __ImgX_Import_GetImgXEventHandler m_GetImgXDelegate;
	public int m_dwCookie;

	/// <summary>
	/// A handler can set cancel and the caller reads it afterwards; with no handler, cancel keeps
	/// its incoming value.
	/// </summary>
	public void LoadImage(int index, ref ImgX_Image image, ref bool cancel)
	{
		if (m_LoadImageDelegate != null)
			m_LoadImageDelegate(index, ref image, ref cancel);
		return;
	}

	public void GetImgX(ref ImgX imgX)
	{
		if (m_GetImgXDelegate != null)
			m_GetImgXDelegate(ref imgX);
		return;
	}

	internal __ImgX_Import_SinkHelper()
	{
		m_dwCookie = 0;
		m_LoadImageDelegate = null;
		m_GetImgXDelegate = null;
	}
}

[ClassInterface(ClassInterfaceType.None)]
internal sealed class __ImgX_SinkHelper : __ImgX
{
	public __ImgX_LoadedImageEventHandler m_LoadedImageDelegate;
	public __ImgX_CustomTransformEventHandler m_CustomTransformDelegate;
	public __ImgX_CurrentImageChangedEventHandler m_CurrentImageChangedDelegate;
	public __ImgX_ChangedEventHandler m_ChangedDelegate;
	public __ImgX_ProgressURLEventHandler m_ProgressURLDelegate;
	public __ImgX_ProgressEventHandler m_ProgressDelegate;
	public int m_dwCookie;

	public void LoadedImage(int index, ref ImgX_Image image, ref bool cancel)
	{
		if (m_LoadedImageDelegate != null)
			m_LoadedImageDelegate(index, ref image, ref cancel);
		return;
	}

	/// <summary>
	/// The handler maps the point x, y to newX, newY; with no handler, a caller that passes 0 and 0
	/// for newX and newY gets 0 and 0 back.
	/// </summary>
	public void CustomTransform(double x, double y, ref double newX, ref double newY)
	{
		if (m_CustomTransformDelegate != null)
			m_CustomTransformDelegate(x, y, ref newX, ref newY);
		return;
	}

	public void CurrentImageChanged()
	{
		if (m_CurrentImageChangedDelegate != null)
			m_CurrentImageChangedDelegate();
		return;
	}

	public void Changed()
	{
		if (m_ChangedDelegate != null)
			m_ChangedDelegate();
		return;
	}

	public void ProgressURL(int current, int total, ref bool cancel)
	{
		if (m_ProgressURLDelegate != null)
			m_ProgressURLDelegate(current, total, ref cancel);
		return;
	}

	/// <summary>
	/// message is passed by value, so only cancel can carry a result back to the caller.
	/// </summary>
	public void Progress(int percent, string message, ref bool cancel)
	{
		if (m_ProgressDelegate != null)
			m_ProgressDelegate(percent, message, ref cancel);
		return;
	}

	internal __ImgX_SinkHelper()
	{
		m_dwCookie = 0;
		m_LoadedImageDelegate = null;
		m_CustomTransformDelegate = null;
		m_CurrentImageChangedDelegate = null;
		m_ChangedDelegate = null;
		m_ProgressURLDelegate = null;
		m_ProgressDelegate = null;
	}
}

[ClassInterface(ClassInterfaceType.None)]
internal sealed class __ImgX_Render_SinkHelper : __ImgX_Render
{
	public __ImgX_Render_GetImgXEventHandler m_GetImgXDelegate;
	public int m_dwCookie;

	public void GetImgX(ref ImgX imgX)
	{
		if (m_GetImgXDelegate != null)
			m_GetImgXDelegate(ref imgX);
		return;
	}

	internal __ImgX_Render_SinkHelper()
	{
		m_dwCookie = 0;
		m_GetImgXDelegate = null;
	}
}

[ClassInterface(ClassInterfaceType.None)]
internal sealed class __ImgX_IPTC_SinkHelper : __ImgX_IPTC
{
	public __ImgX_IPTC_GetImageEventHandler m_GetImageDelegate;
	public int m_dwCookie;

	public void GetImage(ref ImgX_Image image)
	{
		if (m_GetImageDelegate != null)
			m_GetImageDelegate(ref image);
		return;
	}

	internal __ImgX_IPTC_SinkHelper()
	{
		m_dwCookie = 0;
		m_GetImageDelegate = null;
	}
}


} // namespace Atalasoft.ImgX6Interop
