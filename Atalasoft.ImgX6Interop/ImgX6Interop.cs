/*
 * Eight sink classes each implement one ImgX event interface and forward its calls to a delegate
 * held in a public field. The code that creates a sink sets that field, and each interface method
 * then invokes the delegate if one is set and does nothing otherwise. Each sink also carries an
 * integer cookie that starts at zero and is not touched again here.
 */
using System.Security;
using System.Security.Permissions;
using System.Runtime.InteropServices;

namespace Atalasoft.ImgX6Interop
{
  /// <summary>
  /// ClassInterfaceType.None stops COM from generating a class interface, so COM sees this sink
  /// only through the interface it implements.
  /// </summary>
  [
   ClassInterface(ClassInterfaceType.None)
  ]
  internal sealed class __ImgX_Draw_SinkHelper : __ImgX_Draw
  {
    internal __ImgX_Draw_SinkHelper()
    {
      // No code in this class reads or changes the cookie after this.
      m_dwCookie = 0;
      m_GetImgXDelegate = null;
    }

    public void GetImgX(ref ImgX a)
    {
      // Without this check, an event raised before a handler is attached would throw a
      // NullReferenceException; instead it is ignored. Because a is passed by ref, a value the
      // handler assigns reaches the caller.
      if (m_GetImgXDelegate != null)
        this.m_GetImgXDelegate.Invoke(ref a);
    }

    public __ImgX_Draw_GetImgXEventHandler m_GetImgXDelegate;
    public int m_dwCookie;
  }

  [
   ClassInterface(ClassInterfaceType.None)
  ]
  internal sealed class __ImgX_Images_SinkHelper : __ImgX_Images
  {
    internal __ImgX_Images_SinkHelper()
    {
      m_dwCookie = 0;
      m_CurrentImageChangedDelegate = null;
      m_GetImgXDelegate = null;
    }

    /// <summary>
    /// There are no arguments, so the handler learns only that a change happened, not which image
    /// is now current.
    /// </summary>
    public void CurrentImageChanged()
    {
      if (m_CurrentImageChangedDelegate != null)
        this.m_CurrentImageChangedDelegate.Invoke();
    }

    public void GetImgX(ref ImgX a)
    {
      if (m_GetImgXDelegate != null)
        this.m_GetImgXDelegate.Invoke(ref a);
    }

    /// <summary>
    /// The two delegates on this sink are independent, so either event can have a handler without
    /// the other.
    /// </summary>
    public __ImgX_Images_CurrentImageChangedEventHandler
      m_CurrentImageChangedDelegate;
    public __ImgX_Images_GetImgXEventHandler m_GetImgXDelegate;
    public int m_dwCookie;
  }

  [
   ClassInterface(ClassInterfaceType.None)
  ]
  internal sealed class __ImgX_Image_SinkHelper : __ImgX_Image
  {
    internal __ImgX_Image_SinkHelper()
    {
      m_dwCookie = 0;
      m_GetIndexDelegate = null;
    }

    /// <summary>
    /// Here the ref argument is an int, so the handler can write an index back into a.
    /// </summary>
    public void GetIndex(ref int a)
    {
      if (m_GetIndexDelegate != null)
        this.m_GetIndexDelegate.Invoke(ref a);
    }

    public __ImgX_Image_GetIndexEventHandler m_GetIndexDelegate;
    public int m_dwCookie;
  }

  [
   ClassInterface(ClassInterfaceType.None)
  ]
  internal sealed class __ImgX_Support_SinkHelper : __ImgX_Support
  {
    internal __ImgX_Support_SinkHelper()
    {
      m_dwCookie = 0;
      m_GetImgXDelegate = null;
    }

    public void GetImgX(ref ImgX a)
    {
      if (m_GetImgXDelegate != null)
        this.m_GetImgXDelegate.Invoke(ref a);
    }

    public __ImgX_Support_GetImgXEventHandler m_GetImgXDelegate;
    public int m_dwCookie;
  }

  [
   ClassInterface(ClassInterfaceType.None)
  ]
  internal sealed class __ImgX_Export_SinkHelper : __ImgX_Export
  {
    internal __ImgX_Export_SinkHelper()
    {
      m_dwCookie = 0;
      m_GetImgXDelegate = null;
    }

    public void GetImgX(ref ImgX a)
    {
      if (m_GetImgXDelegate != null)
        this.m_GetImgXDelegate.Invoke(ref a);
    }

    public __ImgX_Export_GetImgXEventHandler m_GetImgXDelegate;
    public int m_dwCookie;
  }

  [
   ClassInterface(ClassInterfaceType.None)
  ]
  internal sealed class __ImgX_Channels_SinkHelper : __ImgX_Channels
  {
    internal __ImgX_Channels_SinkHelper()
    {
      m_dwCookie = 0;
      m_GetImgXDelegate = null;
    }

    public void GetImgX(ref ImgX a)
    {
      if (m_GetImgXDelegate != null)
        this.m_GetImgXDelegate.Invoke(ref a);
    }

    public __ImgX_Channels_GetImgXEventHandler m_GetImgXDelegate;
    public int m_dwCookie;
  }

  [
   ClassInterface(ClassInterfaceType.None)
  ]
  internal sealed class __ImgX_EXIF_SinkHelper : __ImgX_EXIF
  {
    internal __ImgX_EXIF_SinkHelper()
    {
      m_dwCookie = 0;
      m_GetImageDelegate = null;
    }

    public void GetImage(ref ImgX_Image a)
    {
      if (m_GetImageDelegate != null)
        this.m_GetImageDelegate.Invoke(ref a);
    }

    public __ImgX_EXIF_GetImageEventHandler m_GetImageDelegate;
    public int m_dwCookie;
  }

  [
   ClassInterface(ClassInterfaceType.None)
  ]
  internal sealed class __ImgX_Effects_SinkHelper : __ImgX_Effects
  {
    internal __ImgX_Effects_SinkHelper()
    {
      m_dwCookie = 0;
      m_GetImgXDelegate = null;
    }

    public void GetImgX(ref ImgX a)
    {
      if (m_GetImgXDelegate != null)
        this.m_GetImgXDelegate.Invoke(ref a);
    }

    /// <summary>
    /// The field is public so the code that creates the sink can attach or clear the handler
    /// directly.
    /// </summary>
    public __ImgX_Effects_GetImgXEventHandler m_GetImgXDelegate;
    public int m_dwCookie;
  }
}
