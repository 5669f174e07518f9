/*
 * Wraps a COM object that edits an image's colour channels. It can replace whole channels from
 * byte arrays, shift or swap them, adjust them by percent or literal amounts, and set alpha from a
 * mask, a constant or a colour match. Each method is an extern stub that the runtime forwards to
 * the COM object, and each ends with an UndoText that is sent as an empty string when omitted. The
 * three alpha setters share ixmtUseMostTransparent as their default merge mode.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Atalasoft.ImgX6Interop {
  /// <summary>
  /// Events arrive through the __ImgX_Channels source interface, and ClassInterfaceType.None
  /// exposes only the listed interfaces.
  /// </summary>
  [ComImport()]
  [Guid("5564A5DB-DFC5-454B-A854-E0773A0E79B1")]
  [ClassInterface(ClassInterfaceType.None)]
  [ComSourceInterfaces(typeof(Atalasoft.ImgX6Interop.__ImgX_Channels))]
  public class ImgX_ChannelsClass : _ImgX_Channels, ImgX_Channels, 
    __ImgX_Channels_Event {
  
    /// <summary>
    /// Each array is passed by reference in both directions, so the COM side may hand back a
    /// different array in any of the three variables.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809344)]
    public virtual extern void ReplaceRGB(
      [In] [Out] ref byte[] Red,
      [In] [Out] ref byte[] Green,
      [In] [Out] ref byte[] Blue,
      [ In] [MarshalAs(UnmanagedType.BStr)] string UndoText = "");

    /// <summary>
    /// Works the same way as ReplaceRGB, with a fourth by-reference array for alpha.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809345)]
    public virtual extern void ReplaceRGBA(
      [In] [Out] ref byte[] Red,
      [In] [Out] ref byte[] Green,
      [In] [Out] ref byte[] Blue,
      [In] [Out] ref byte[] Alpha,
      [ In] [MarshalAs(UnmanagedType.BStr)] string UndoText = "");

    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809346)]
    public virtual extern void ReplaceAlpha(
      [In] [Out] ref byte[] Alpha,
      [ In] [MarshalAs(UnmanagedType.BStr)] string UndoText = "");

    /// <summary>
    /// All four amounts default to 0, so a call naming only Red passes 0 for Green, Blue and Alpha.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809347)]
    public virtual extern void AdjustPercent( 
      [ In] float Red = (float)0,
      [ In] float Green = (float)0,
      [ In] float Blue = (float)0,
      [ In] float Alpha = (float)0,
      [ In] [MarshalAs(UnmanagedType.BStr)] string UndoText = "");

    /// <summary>
    /// Integer counterpart of AdjustPercent, where omitted channels likewise pass 0.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809348)]
    public virtual extern void AdjustLiteral( 
      [ In] int Red = (int)0,
      [ In] int Green = (int)0,
      [ In] int Blue = (int)0,
      [ In] int Alpha = (int)0,
      [ In] [MarshalAs(UnmanagedType.BStr)] string UndoText = "");

    /// <summary>
    /// Optional with no default value means an omitted int is sent as 0, the default for its type.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809350)]
    public virtual extern void AdjustHSLLiteral( 
      [ In] [Optional] int Hue,
      [ In] [Optional] int Saturation,
      [ In] [Optional] int Luminance,
      [ In] [MarshalAs(UnmanagedType.BStr)] 
      string UndoText = "");

    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809351)]
    public virtual extern void AdjustHSLPercent( 
      [ In] [Optional] float Hue,
      [ In] [Optional] float Saturation,
      [ In] [Optional] float Luminance,
      [ In] [MarshalAs(UnmanagedType.BStr)] 
      string UndoText = "");

    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809353)]
    public virtual extern void ClearAlpha([In] [MarshalAs(UnmanagedType.BStr)] 
      string UndoText = "");

    /// <summary>
    /// Channels is a bit set in which RED 1, GREEN 2 and BLUE 4 combine by addition, so ixcMagenta
    /// 5 is RED plus BLUE and ixcAll 7 is all three.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809360)]
    public virtual extern void Shift(
      [In] ImgX_ColorChannels Channels,
      [ In] int OffsetX,
      [ In] int OffsetY,
      [ In] [MarshalAs(UnmanagedType.BStr)] 
      string UndoText = "");

    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809361)]
    public virtual extern void AntialiasAlpha( 
      [ In] double AntialiasLevel = (double)1,
      [ In] [MarshalAs(UnmanagedType.BStr)] 
      string UndoText = "");

    /// <summary>
    /// The four defaults are 0, 1, 2 and 3 in parameter order, so omitting all four gives each
    /// position its own index.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809362)]
    public virtual extern void Swap( 
      [ In] byte ChannelOrder1 = (byte)0,
      [ In] byte ChannelOrder2 = (byte)1,
      [ In] byte ChannelOrder3 = (byte)2,
      [ In] byte ChannelOrder4 = (byte)3,
      [ In] [MarshalAs(UnmanagedType.BStr)] 
      string UndoText = "");

    /// <summary>
    /// Mask crosses as an ImgX_Image interface pointer, not by reference, so the caller's variable
    /// cannot be replaced.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809363)]
    public virtual extern void SetAlphaFromMask( 
      [In]  
      [MarshalAs(UnmanagedType.Interface)] ImgX_Image Mask,
      [ In] bool SizeToFit = true,
      [ In] double Antialias = (double)0,
      [ In]  
      ImgX_AlphaMergeTypes MergeType = 
      ImgX_AlphaMergeTypes.ixmtUseMostTransparent,
      [ In] [MarshalAs(UnmanagedType.BStr)] 
      string UndoText = "");

    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809364)]
    public virtual extern void SetConstantAlpha(
      [In] byte Opacity,
      [ In]  
      ImgX_AlphaMergeTypes MergeType = 
      ImgX_AlphaMergeTypes.ixmtUseMostTransparent,
      [ In] [MarshalAs(UnmanagedType.BStr)] 
      string UndoText = "");

    /// <summary>
    /// Unlike Mask above, Color goes by reference in and out. A call that gives only Color sends
    /// tolerance 1, alpha 0 for matching pixels and 255 for the rest, and no antialias.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809365)]
    public virtual extern void SetAlphaByColor( 
      [In] [Out]  
      [MarshalAs(UnmanagedType.Interface)] ref ImgX_Color Color,
      [ In] float Tolerance = (float)1,
      [ In] byte MatchAlpha = (byte)0,
      [ In] byte NonMatchAlpha = (byte)255,
      [ In] double Antialias = (double)0,
      [ In]  
      ImgX_AlphaMergeTypes MergeType = 
      ImgX_AlphaMergeTypes.ixmtUseMostTransparent,
      [ In] [MarshalAs(UnmanagedType.BStr)] 
      string UndoText = "");

    /// <summary>
    /// BackColor is optional yet passed by reference, and IDispatchConstant governs what the
    /// marshaler supplies when it is left out.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809368)]
    public virtual extern void FlattenAlpha(
      [ In] [Out] [Optional]  
      [MarshalAs(UnmanagedType.Interface)]
      [IDispatchConstant]
      ref ImgX_Color BackColor,
      [ In] [MarshalAs(UnmanagedType.BStr)] 
      string UndoText = "");

    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809369)]
    public virtual extern void Combine([In] [MarshalAs(UnmanagedType.BStr)] 
      string UndoText = "");

    [MethodImpl(MethodImplOptions.InternalCall, 
      MethodCodeType=MethodCodeType.Runtime)]
    [DispId(1610809370)]
    public virtual extern void Split([In] [MarshalAs(UnmanagedType.BStr)] 
      string UndoText = "");
  }
}
