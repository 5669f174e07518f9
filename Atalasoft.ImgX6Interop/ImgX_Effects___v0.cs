/*
 * Declares the COM interface through which managed code asks a native imaging component to apply
 * effects to an image: cropping, flipping, resizing, rotating and skewing, palette, color and
 * histogram changes, warps, generated gradients and noise, and stylizing filters. The interface is
 * ComImport with a fixed GUID, so the runtime sends every call to the COM object and no managed
 * body runs. The TypeLibType flag value 16 is TypeLibTypeFlags.FHidden. With no InterfaceType
 * attribute the interface is treated as dual, so each method's vtable slot follows its place in
 * the declaration, and its DispId is used for late-bound calls. All 30 methods return void and end
 * with an optional BSTR UndoText.
 */
namespace Atalasoft.ImgX6Interop {
   using System.Runtime.InteropServices;
   
   
   /// <summary>
   /// _ImgX_Effects_ Interface
   /// </summary>
   [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(16)))]
   [System.Runtime.InteropServices.GuidAttribute("B9923687-D46A-4722-A20D-EAD4F68A6016")]
   [System.Runtime.InteropServices.ComImportAttribute()]
   public interface ImgX_Effects___v0 {
      
      /// <summary>
      /// The rectangle is given as left, top, width and height, not as two corners. For example,
      /// edges at x 10 and x 110 give CropL 10 and CropW 100. Moving or inserting a method anywhere
      /// in this interface shifts the vtable slots of every method after it, which breaks
      /// early-bound calls. Each DispId must also stay paired with its method.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809344)]
      void Crop([System.Runtime.InteropServices.In()] int CropL, [System.Runtime.InteropServices.In()] int CropT, [System.Runtime.InteropServices.In()] int CropW, [System.Runtime.InteropServices.In()] int CropH, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// Only Direction is required. C# copies the value of an optional parameter into each call
      /// site. A changed default anywhere in this interface therefore reaches only callers compiled
      /// after the change.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809345)]
      void Flip([System.Runtime.InteropServices.In()] Atalasoft.ImgX6Interop.ImgX_Orientation Direction, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// BackColor is a required ref argument that comes before the optional offsets, which default
      /// to 0 and 0. C# lets callers of COM-imported methods leave out the ref keyword. In that
      /// case the compiler passes a temporary, and any object the callee writes back is lost to the
      /// caller.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
      void ResizeCanvas([System.Runtime.InteropServices.In()] int Width, [System.Runtime.InteropServices.In()] int Height, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref Atalasoft.ImgX6Interop.ImgX_Color BackColor, [System.Runtime.InteropServices.In()] int xOffset = 0, [System.Runtime.InteropServices.In()] int yOffset = 0, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// Resize(w) alone is a valid call. It passes Height 0 and ResizeMethod ixrmDefault.
      /// ResizeTiled, by contrast, requires both dimensions and has no method choice.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809347)]
      void Resize([System.Runtime.InteropServices.In()] int Width, [System.Runtime.InteropServices.In()] int Height = 0, [System.Runtime.InteropServices.In()] Atalasoft.ImgX6Interop.ImgX_ResizeMethods ResizeMethod = Atalasoft.ImgX6Interop.ImgX_ResizeMethods.ixrmDefault, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// Unlike ResizeCanvas and Skew, BackColor here is passed by value, optional and marked
      /// IDispatchConstant. A caller can skip it with a named argument, as in Rotate(90f, Fast:
      /// true). Degrees is a float, not an int.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
      void Rotate([System.Runtime.InteropServices.In()] float Degrees, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.CompilerServices.IDispatchConstantAttribute()] Atalasoft.ImgX6Interop.ImgX_Color BackColor, [System.Runtime.InteropServices.In()] bool Fast = false, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// Tolerance gets its default of 1.0 from Optional plus DefaultParameterValue rather than C#
      /// default syntax. Color is optional too, so AutoCrop() with no arguments compiles.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
      void AutoCrop([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((float)(1)))] float Tolerance, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.CompilerServices.IDispatchConstantAttribute()] Atalasoft.ImgX6Interop.ImgX_Color Color, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// Palette travels in both directions by ref, so the callee may hand back a different palette
      /// object. DitherPalette defaults to false.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
      void ApplyPalette([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref Atalasoft.ImgX6Interop.ImgX_Palette Palette, [System.Runtime.InteropServices.In()] bool DitherPalette = false, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// Key and UndoText are both BSTR strings. Passing them positionally in the wrong order
      /// therefore compiles without complaint. Only Key is required.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
      void Decrypt([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Key, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// Colors is the only required argument, and PreserveAlpha and FloydSteinberg both default to
      /// true. To turn off just one of them, use a named argument, as in Dither(16, FloydSteinberg:
      /// false).
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809352)]
      void Dither([System.Runtime.InteropServices.In()] int Colors, [System.Runtime.InteropServices.In()] bool PreserveAlpha = true, [System.Runtime.InteropServices.In()] bool FloydSteinberg = true, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// Every argument has a default, so DropShadow() is valid. Traced through the defaults, it
      /// passes offsets 10 and 10, an omitted ShadowColor, BlurLevel 255.0 and IncreaseCanvas true.
      /// The two offsets use DefaultParameterValue, while BlurLevel and IncreaseCanvas use C#
      /// default syntax.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809353)]
      void DropShadow([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(10)] int OffsetX, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(10)] int OffsetY, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.CompilerServices.IDispatchConstantAttribute()] Atalasoft.ImgX6Interop.ImgX_Color ShadowColor, [System.Runtime.InteropServices.In()] double BlurLevel = 255, [System.Runtime.InteropServices.In()] bool IncreaseCanvas = true, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// This method has the same shape as Decrypt: a required BSTR Key followed by the optional
      /// UndoText. It sits between DropShadow and Skew, and its DispId follows that declaration
      /// position.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809354)]
      void EnCrypt([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Key, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// Offset is an int and Direction uses the same ImgX_Orientation enum as Flip. BackColor is a
      /// required ref argument placed before the optional Fast, which defaults to false.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809355)]
      void Skew([System.Runtime.InteropServices.In()] Atalasoft.ImgX6Interop.ImgX_Orientation Direction, [System.Runtime.InteropServices.In()] int Offset, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref Atalasoft.ImgX6Interop.ImgX_Color BackColor, [System.Runtime.InteropServices.In()] bool Fast = false, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// OldColor and NewColor share a type and are both ref, so swapping them compiles and
      /// reverses the replacement. Tolerance defaults to 100.0 and UseAlphaInTolerance to false.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809356)]
      void ReplaceColor([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref Atalasoft.ImgX6Interop.ImgX_Color OldColor, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref Atalasoft.ImgX6Interop.ImgX_Color NewColor, [System.Runtime.InteropServices.In()] double Tolerance = 100, [System.Runtime.InteropServices.In()] bool UseAlphaInTolerance = false, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// The defaults 0 and 255 with ChannelMask ixcAll let HistogramEqualize() be called bare. The
      /// two thresholds are plain ints, so nothing here checks their order or range.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809357)]
      void HistogramEqualize([System.Runtime.InteropServices.In()] int LowThreshold = 0, [System.Runtime.InteropServices.In()] int HighThreshold = 255, [System.Runtime.InteropServices.In()] Atalasoft.ImgX6Interop.ImgX_ColorChannels ChannelMask = Atalasoft.ImgX6Interop.ImgX_ColorChannels.ixcAll, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// This method has the same parameter shape and defaults as HistogramEqualize, but the two
      /// ints are named limits instead of thresholds. Its DispId is 1610809358, and the next
      /// method's is 1610809360.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
      void HistogramStretch([System.Runtime.InteropServices.In()] int LowLimit = 0, [System.Runtime.InteropServices.In()] int HighLimit = 255, [System.Runtime.InteropServices.In()] Atalasoft.ImgX6Interop.ImgX_ColorChannels ChannelMask = Atalasoft.ImgX6Interop.ImgX_ColorChannels.ixcAll, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// The arguments give the source quadrilateral first, then the destination, each as four
      /// corners in the order bottom-left, top-left, top-right, bottom-right. All eight share one
      /// type and are ref, so a misordered argument still compiles and yields a different mapping.
      /// Interpolation is an untyped int that defaults to 1.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809360)]
      void PolygonWarp([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Atalasoft.ImgX6Interop.ImgX_POINT SourceBotLeft, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Atalasoft.ImgX6Interop.ImgX_POINT SourceTopLeft, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Atalasoft.ImgX6Interop.ImgX_POINT SourceTopRight, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Atalasoft.ImgX6Interop.ImgX_POINT SourceBotRight, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Atalasoft.ImgX6Interop.ImgX_POINT DestBottomleft, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Atalasoft.ImgX6Interop.ImgX_POINT DestTopLeft, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Atalasoft.ImgX6Interop.ImgX_POINT DestTopRight, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Atalasoft.ImgX6Interop.ImgX_POINT DestBottomRight, [System.Runtime.InteropServices.In()] int Interpolation = 1, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// This method takes a single quadrilateral with the same corner order as PolygonWarp:
      /// bottom-left first, then top-left, top-right and bottom-right. Interpolation again defaults
      /// to 1.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809361)]
      void Perspective([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Atalasoft.ImgX6Interop.ImgX_POINT Bottomleft, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Atalasoft.ImgX6Interop.ImgX_POINT TopLeft, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Atalasoft.ImgX6Interop.ImgX_POINT TopRight, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Atalasoft.ImgX6Interop.ImgX_POINT BottomRight, [System.Runtime.InteropServices.In()] int Interpolation = 1, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// Width and Height are both required, and unlike Resize no ResizeMethod can be passed.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809362)]
      void ResizeTiled([System.Runtime.InteropServices.In()] int Width, [System.Runtime.InteropServices.In()] int Height, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// The four ints are ordered FromX, FromY, ToX, ToY, which is one point and then the other,
      /// not both x values first.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809363)]
      void Warp([System.Runtime.InteropServices.In()] int FromX, [System.Runtime.InteropServices.In()] int FromY, [System.Runtime.InteropServices.In()] int ToX, [System.Runtime.InteropServices.In()] int ToY, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// Mode is a plain int rather than an enum, so the compiler does not restrict which values a
      /// caller passes. Both Depth and Mode are required.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809364)]
      void Crackle([System.Runtime.InteropServices.In()] int Depth, [System.Runtime.InteropServices.In()] int Mode, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// Blur, Sharpen and Clarity are three required ints in that order, followed by an
      /// ImgX_GauzeModes value. Nothing here has a default except UndoText.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809365)]
      void Gauze([System.Runtime.InteropServices.In()] int Blur, [System.Runtime.InteropServices.In()] int Sharpen, [System.Runtime.InteropServices.In()] int Clarity, [System.Runtime.InteropServices.In()] Atalasoft.ImgX6Interop.ImgX_GauzeModes Mode, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// SIZE comes first and Filter is an ImgX_StippleFilters value. FilterFirst defaults to true,
      /// matching the same flag on Scribble.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809366)]
      void Stipple([System.Runtime.InteropServices.In()] int SIZE, [System.Runtime.InteropServices.In()] Atalasoft.ImgX6Interop.ImgX_StippleFilters Filter, [System.Runtime.InteropServices.In()] bool FilterFirst = true, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// This method has the same shape as Stipple, but its first int is LineDarkness and its enum
      /// is ImgX_ScribbleFilters. The two filter enums are separate types and cannot be
      /// interchanged.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809367)]
      void Scribble([System.Runtime.InteropServices.In()] int LineDarkness, [System.Runtime.InteropServices.In()] Atalasoft.ImgX6Interop.ImgX_ScribbleFilters Filter, [System.Runtime.InteropServices.In()] bool FilterFirst = true, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// The size and ImageType come first, then StartPoint, EndPoint and Colors, all by ref. Power
      /// defaults to 1.0 and SingleSide to false. GradientRadial shares the first three arguments
      /// and Power, but has no SingleSide.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809368)]
      void GradientLinear([System.Runtime.InteropServices.In()] int Width, [System.Runtime.InteropServices.In()] int Height, [System.Runtime.InteropServices.In()] Atalasoft.ImgX6Interop.ImgX_ImageTypes ImageType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Atalasoft.ImgX6Interop.ImgX_POINT StartPoint, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Atalasoft.ImgX6Interop.ImgX_POINT EndPoint, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref Atalasoft.ImgX6Interop.ImgX_GradientColors Colors, [System.Runtime.InteropServices.In()] double Power = 1, [System.Runtime.InteropServices.In()] bool SingleSide = false, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// A single Center point and a double Radius take the place of GradientLinear's two
      /// endpoints. Colors is again ref, so the callee may replace the caller's gradient colors
      /// object.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809369)]
      void GradientRadial([System.Runtime.InteropServices.In()] int Width, [System.Runtime.InteropServices.In()] int Height, [System.Runtime.InteropServices.In()] Atalasoft.ImgX6Interop.ImgX_ImageTypes ImageType, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref Atalasoft.ImgX6Interop.ImgX_POINT Center, [System.Runtime.InteropServices.In()] double Radius, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref Atalasoft.ImgX6Interop.ImgX_GradientColors Colors, [System.Runtime.InteropServices.In()] double Power = 1, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// All five arguments before UndoText are required ints in the order Width, Height, Octaves,
      /// Smoothness, SIZE. Because they share one type, a misplaced argument goes unnoticed by the
      /// compiler.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809370)]
      void HugoNoise([System.Runtime.InteropServices.In()] int Width, [System.Runtime.InteropServices.In()] int Height, [System.Runtime.InteropServices.In()] int Octaves, [System.Runtime.InteropServices.In()] int Smoothness, [System.Runtime.InteropServices.In()] int SIZE, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// Only Width, Height and SIZE are taken here, in that order. Code switching from HugoNoise
      /// must drop Octaves and Smoothness, or SIZE lands in the wrong slot.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809371)]
      void PerlinNoise([System.Runtime.InteropServices.In()] int Width, [System.Runtime.InteropServices.In()] int Height, [System.Runtime.InteropServices.In()] int SIZE, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// Distance and Angle are doubles and Steps is an int, all required along with Style. Angle
      /// here is a double, while EmbossShape takes its Angle as an int.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809372)]
      void MotionBlur([System.Runtime.InteropServices.In()] double Distance, [System.Runtime.InteropServices.In()] int Steps, [System.Runtime.InteropServices.In()] double Angle, [System.Runtime.InteropServices.In()] Atalasoft.ImgX6Interop.ImgX_MotionBlurStyle Style, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// SIZE is followed by four brightness ints ordered left, top, right, bottom. Smoothness is
      /// Optional with no DefaultParameterValue, so a C# caller that omits it passes
      /// default(double), which is 0.0.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809373)]
      void BevelEdge([System.Runtime.InteropServices.In()] int SIZE, [System.Runtime.InteropServices.In()] int LeftBrightPerc, [System.Runtime.InteropServices.In()] int TopBrightPerc, [System.Runtime.InteropServices.In()] int RightBrightPerc, [System.Runtime.InteropServices.In()] int BottomBrightPerc, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] double Smoothness, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
      
      /// <summary>
      /// Depth, Angle and Softness are required ints. ShadowColor and HighlightColor are both
      /// required ref colors of the same type, so swapping them compiles.
      /// </summary>
      [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [System.Runtime.InteropServices.DispIdAttribute(1610809375)]
      void EmbossShape([System.Runtime.InteropServices.In()] int Depth, [System.Runtime.InteropServices.In()] int Angle, [System.Runtime.InteropServices.In()] int Softness, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref Atalasoft.ImgX6Interop.ImgX_Color ShadowColor, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref Atalasoft.ImgX6Interop.ImgX_Color HighlightColor, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UndoText = "");
   }
}
