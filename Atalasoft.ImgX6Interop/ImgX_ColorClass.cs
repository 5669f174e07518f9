/*
 * Wraps a creatable COM colour object whose extern stubs set it from HSL, RGB or RGBA bytes and
 * return a clone as an ImgX_Color interface.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Atalasoft.ImgX6Interop {
  /// <summary>
  /// FCanCreate lets new construct it directly through the class GUID.
  /// </summary>
  [ComImport()]
  [Guid("E4EFC9C6-4DF7-4F1D-BE79-42FDC36731FE")]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [ClassInterface(ClassInterfaceType.None)]
  public class ImgX_ColorClass : _ImgX_Color, ImgX_Color {
    /// <summary>
    /// Each component is a byte, so values are limited to 0 to 255.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, 
     MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809355)]
    public virtual extern void SetHSLColor(
        [In] byte Hue,
        [In] byte Sat,
        [In] byte Lum);

    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809356)]
    public virtual extern void SetRGBColor(
        [In] byte Red,
        [In] byte Green,
        [In] byte Blue);

    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809357)]
    public virtual extern void SetRGBAColor(
        [In] byte Red,
        [In] byte Green,
        [In] byte Blue,
        [In] byte Alpha);

    /// <summary>
    /// The result comes back as an interface pointer typed ImgX_Color rather than as
    /// ImgX_ColorClass.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [DispId(1610809358)]
    public virtual extern ImgX_Color Clone();
  }
}
