/*
 * Declares a COM object's effect methods as a .NET interface. These cover cropping, resizing,
 * rotating, warping, palette and color changes, noise, gradients and filters. Every method returns
 * void, so any result stays inside the native object, and the managed side keeps no state. Each
 * method ends with an optional UndoText passed as a BSTR. Parameters declared ref with In and Out
 * are copied back after the call, so the caller's colors, palettes and points may be rewritten.
 * Member order must stay as declared, because COM binds ComImport members by vtable slot.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Atalasoft.ImgX6Interop
{
    [Guid("17D0F2DB-FB14-4F0A-9C44-FD72E3708295")]
    [TypeLibType(4304)]
    [ComImport]
    public interface _ImgX_Effects
    {
        [DispId(0x60030000)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Crop([In] int CropL, [In] int CropT, [In] int CropW, [In] int CropH, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        [DispId(0x60030001)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Flip([In] ImgX_Orientation Direction, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        /// <summary>
        /// BackColor is passed by reference both ways, so callers must pass a variable, and its
        /// value may change. Both offsets default to 0.
        /// </summary>
        [DispId(0x60030002)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResizeCanvas([In] int Width, [In] int Height, [MarshalAs(UnmanagedType.Interface), In, Out] ref ImgX_Color BackColor, [In] int xOffset = 0, [In] int yOffset = 0, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        /// <summary>
        /// Only Width is required. Height, ResizeMethod and UndoText take their declared defaults
        /// when omitted.
        /// </summary>
        [DispId(0x60030003)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Resize([In] int Width, [In] int Height = 0, [In] ImgX_ResizeMethods ResizeMethod = ImgX_ResizeMethods.ixrmDefault, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        /// <summary>
        /// Unlike ResizeCanvas and Skew, BackColor here is Optional and passed by value, so it can
        /// be left out. Fast defaults to false.
        /// </summary>
        [DispId(0x60030004)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Rotate([In] float Degrees, [Optional, MarshalAs(UnmanagedType.Interface), In, IDispatchConstant] ImgX_Color BackColor, [In] bool Fast = false, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        /// <summary>
        /// Tolerance is given a default through DefaultParameterValue(1f) with Optional instead of
        /// a C# default, so an omitted Tolerance still arrives as 1.
        /// </summary>
        [DispId(0x60030005)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AutoCrop([DefaultParameterValue(1f), In, Optional] float Tolerance, [Optional, In, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ImgX_Color Color, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        /// <summary>
        /// The palette is copied in and back out, so the caller's reference can change.
        /// DitherPalette is false unless requested.
        /// </summary>
        [DispId(0x60030006)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ApplyPalette([MarshalAs(UnmanagedType.Interface), Out, In] ref ImgX_Palette Palette, [In] bool DitherPalette = false, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        [DispId(0x60030007)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Decrypt([MarshalAs(UnmanagedType.BStr), In] string Key, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        /// <summary>
        /// PreserveAlpha and FloydSteinberg both default to true, so a call that passes only Colors
        /// gets both.
        /// </summary>
        [DispId(0x60030008)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Dither([In] int Colors, [In] bool PreserveAlpha = true, [In] bool FloydSteinberg = true, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        /// <summary>
        /// An omitted OffsetX or OffsetY arrives as 10 through DefaultParameterValue. ShadowColor
        /// is an optional by-value color. BlurLevel and IncreaseCanvas fall back to 255.0 and true.
        /// </summary>
        [DispId(0x60030009)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DropShadow([Optional, In, DefaultParameterValue(10)] int OffsetX, [DefaultParameterValue(10), Optional, In] int OffsetY, [MarshalAs(UnmanagedType.Interface), IDispatchConstant, Optional, In] ImgX_Color ShadowColor, [In] double BlurLevel = 255.0, [In] bool IncreaseCanvas = true, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        [DispId(0x6003000A)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void EnCrypt([MarshalAs(UnmanagedType.BStr), In] string Key, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        /// <summary>
        /// Unlike Rotate's optional by-value color, BackColor here is required and passed by
        /// reference both ways.
        /// </summary>
        [DispId(0x6003000B)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Skew([In] ImgX_Orientation Direction, [In] int Offset, [Out, In, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color BackColor, [In] bool Fast = false, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        /// <summary>
        /// Both colors are copied in and back out by reference. Tolerance defaults to 100.0 and
        /// UseAlphaInTolerance to false.
        /// </summary>
        [DispId(0x6003000C)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ReplaceColor([Out, In, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color OldColor, [In, MarshalAs(UnmanagedType.Interface), Out] ref ImgX_Color NewColor, [In] double Tolerance = 100.0, [In] bool UseAlphaInTolerance = false, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        /// <summary>
        /// The default thresholds 0 and 0xff span 0 to 255, and ChannelMask defaults to ixcAll.
        /// HistogramStretch below uses the same defaults for its limits.
        /// </summary>
        [DispId(0x6003000D)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void HistogramEqualize([In] int LowThreshold = 0, [In] int HighThreshold = 0xff, [In] ImgX_ColorChannels ChannelMask = ImgX_ColorChannels.ixcAll, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        [DispId(0x6003000E)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void HistogramStretch([In] int LowLimit = 0, [In] int HighLimit = 0xff, [In] ImgX_ColorChannels ChannelMask = ImgX_ColorChannels.ixcAll, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");

        /// <summary>
        /// Takes four source points and four destination points, in the order the names give:
        /// bottom-left, top-left, top-right, bottom-right. Every point is passed by reference both
        /// ways, so callers need variables. Interpolation defaults to 1.
        /// </summary>
        [DispId(0x60030010)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void PolygonWarp([In, Out] ref ImgX_POINT SourceBotLeft, [In, Out] ref ImgX_POINT SourceTopLeft, [Out, In] ref ImgX_POINT SourceTopRight, [Out, In] ref ImgX_POINT SourceBotRight, [Out, In] ref ImgX_POINT DestBottomleft, [Out, In] ref ImgX_POINT DestTopLeft, [In, Out] ref ImgX_POINT DestTopRight, [Out, In] ref ImgX_POINT DestBottomRight, [In] int Interpolation = 1, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");

        /// <summary>
        /// Uses the same corner order as PolygonWarp, but with a single set of four points passed
        /// by reference.
        /// </summary>
        [DispId(0x60030011)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Perspective([Out, In] ref ImgX_POINT Bottomleft, [Out, In] ref ImgX_POINT TopLeft, [In, Out] ref ImgX_POINT TopRight, [Out, In] ref ImgX_POINT BottomRight, [In] int Interpolation = 1, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");

        [DispId(0x60030012)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ResizeTiled([In] int Width, [In] int Height, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        [DispId(0x60030013)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Warp([In] int FromX, [In] int FromY, [In] int ToX, [In] int ToY, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        [DispId(0x60030014)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Crackle([In] int Depth, [In] int Mode, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");

        [DispId(0x60030015)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Gauze([In] int Blur, [In] int Sharpen, [In] int Clarity, [In] ImgX_GauzeModes Mode, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        [DispId(0x60030016)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Stipple([In] int SIZE, [In] ImgX_StippleFilters Filter, [In] bool FilterFirst = true, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");

        [DispId(0x60030017)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Scribble([In] int LineDarkness, [In] ImgX_ScribbleFilters Filter, [In] bool FilterFirst = true, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");

        /// <summary>
        /// Width, Height and ImageType are required. The two points and the gradient colors are all
        /// passed by reference both ways. Power defaults to 1.0 and SingleSide to false.
        /// </summary>
        [DispId(0x60030018)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GradientLinear([In] int Width, [In] int Height, [In] ImgX_ImageTypes ImageType, [Out, In] ref ImgX_POINT StartPoint, [In, Out] ref ImgX_POINT EndPoint, [MarshalAs(UnmanagedType.Interface), In, Out] ref ImgX_GradientColors Colors, [In] double Power = 1.0, [In] bool SingleSide = false, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");

        /// <summary>
        /// Follows the GradientLinear pattern, with a Center point and a Radius in place of the
        /// start and end points.
        /// </summary>
        [DispId(0x60030019)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GradientRadial([In] int Width, [In] int Height, [In] ImgX_ImageTypes ImageType, [Out, In] ref ImgX_POINT Center, [In] double Radius, [Out, In, MarshalAs(UnmanagedType.Interface)] ref ImgX_GradientColors Colors, [In] double Power = 1.0, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        /// <summary>
        /// Like PerlinNoise below, takes Width, Height and SIZE. The extra Octaves and Smoothness
        /// have no defaults.
        /// </summary>
        [DispId(0x6003001A)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void HugoNoise([In] int Width, [In] int Height, [In] int Octaves, [In] int Smoothness, [In] int SIZE, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        [DispId(0x6003001B)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void PerlinNoise([In] int Width, [In] int Height, [In] int SIZE, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");

        [DispId(0x6003001C)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MotionBlur([In] double Distance, [In] int Steps, [In] double Angle, [In] ImgX_MotionBlurStyle Style, [MarshalAs(UnmanagedType.BStr), In] string UndoText = "");

        /// <summary>
        /// Smoothness is Optional without DefaultParameterValue, so a C# caller that omits it
        /// passes 0.0.
        /// </summary>
        [DispId(0x6003001D)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void BevelEdge([In] int SIZE, [In] int LeftBrightPerc, [In] int TopBrightPerc, [In] int RightBrightPerc, [In] int BottomBrightPerc, [In, Optional] double Smoothness, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");

        /// <summary>
        /// The dispatch ID skips 0x6003001E, just as 0x6003000F is skipped before PolygonWarp, so
        /// IDs cannot be inferred from position. Both colors are required and passed by reference.
        /// </summary>
        [DispId(0x6003001F)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void EmbossShape([In] int Depth, [In] int Angle, [In] int Softness, [Out, In, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color ShadowColor, [MarshalAs(UnmanagedType.Interface), Out, In] ref ImgX_Color HighlightColor, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    }
}
