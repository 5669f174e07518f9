/*
 * Declares managed views of four COM interfaces: image filters, a font's background color, a list
 * of gradient colors and a collection of IPTC tags. No member has a managed body; the runtime's
 * COM wrapper forwards each call to the native object, finding the interface by its Guid and each
 * member by its declared position and dispatch ID. Arguments are converted at the boundary:
 * strings become BSTRs, arrays become SAFEARRAYs, bools become VARIANT_BOOLs, and colors, images
 * and tags travel as COM interface pointers. A failing HRESULT from the native side surfaces as a
 * managed exception, because no member uses PreserveSig.
 */
namespace Atalasoft.ImgX6Interop
{
  using System.Collections;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;

  /// <summary>
  /// The Guid must equal the native interface ID, or casting a COM object to this type fails.
  /// Member order is the native slot order, so inserting, removing or reordering methods makes
  /// calls land on the wrong native function. Dispatch IDs must stay equal to the component's own
  /// values and must not be renumbered into a tidy sequence.
  /// </summary>
  [ComImport, Guid("329EEE40-9E51-4114-A0D8-20632F652ADB"), TypeLibType((short) 0x10d0)]
  public interface _ImgX_Filters
  {
    /// <summary>
    /// Color is optional and passed by reference in both directions, so after the call the caller's
    /// variable holds whatever color object the component leaves there.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030000)]
    void Negative([In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color Color, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    /// <summary>
    /// C# copies the defaults into each call site, so Blur(40) sends FilterSize 3 and IgnoreAlpha
    /// false. Changing a default here only affects callers once they are recompiled.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030001)]
    void Blur([In] int Percent, [In] int FilterSize = 3, [In] bool IgnoreAlpha = false, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030002)]
    void BlurGaussian([In] int Intensity, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030003)]
    void Soften([In] int Percent = 50, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    /// <summary>
    /// Filter crosses as a SAFEARRAY of doubles in both directions. Because it is passed by
    /// reference, the caller's variable may point to a different array after the call.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030004)]
    void CustomFilter([In, Out] ref double[] Filter, [In] double k = 1.0, [In] bool Traditional = false, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    /// <summary>
    /// When Channels is omitted it is sent as ImgX_ColorChannels.ixcAll, and ZeroOtherChannels and
    /// Feedback are sent as false.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030006)]
    void CustomMatrix([In, Out] ref double[] Matrix, [In] double k = 1.0, [In] ImgX_ColorChannels Channels = ImgX_ColorChannels.ixcAll, [In] bool ZeroOtherChannels = false, [In] bool Feedback = false, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    /// <summary>
    /// Brightness and Contrast each take the other value as their second argument with default 0.
    /// IgnoreAlpha defaults to true here, unlike Blur, where it defaults to false.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030009)]
    void Brightness([In] int Brightness, [In] int Contrast = 0, [In] bool IgnoreAlpha = true, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000a)]
    void Contrast([In] int Contrast, [In] int Brightness = 0, [In] bool IgnoreAlpha = true, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    /// <summary>
    /// Of the three Apply flags, only ApplyHue defaults to true, so Colorize(c) sends true, false,
    /// false.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000b)]
    void Colorize([In, MarshalAs(UnmanagedType.Interface)] ImgX_Color Color, [In] bool ApplyHue = true, [In] bool ApplySaturation = false, [In] bool ApplyLuminance = false, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000c)]
    void Intensify([In] int Intensity = 100, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    /// <summary>
    /// The default Percent 0x4b is 75 in decimal.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000d)]
    void Vibration([In] int Percent = 0x4b, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000e)]
    void EdgeDetection([In] int Percent = 50, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000f)]
    void Mosaic([In] int BlockSizeX, [In] int BlockSizeY, [In] ImgX_ColorChannels Channels = ImgX_ColorChannels.ixcAll, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    /// <summary>
    /// Angle and Elevation both default to 0x2d, which is 45 in decimal. Offset defaults to 10 and
    /// Texture to false.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030010)]
    void Emboss([In] int Angle = 0x2d, [In] int Elevation = 0x2d, [In] int Offset = 10, [In] bool Texture = false, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030011)]
    void Sharpen([In] int Percent = 50, [In] int FilterSize = 3, [In] bool IgnoreAlpha = true, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    /// <summary>
    /// The thresholds are bytes, so the type keeps them within 0 to 255. The defaults are 8 and
    /// 0xf8, which is 248.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030012)]
    void AutoBrightness([In] byte LowThreshold = 8, [In] byte HighThreshold = 0xf8, [In] bool EvenDistibution = false, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030013)]
    void Despeckle([In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030014)]
    void MedianCut([In] int FilterSize = 3, [In] bool IgnoreAlpha = true, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030015)]
    void Gamma([In] double NewGamma, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    /// <summary>
    /// The four corner coordinates have no defaults and must always be supplied. Only
    /// SaturationLevel, ColorRange and UndoText can be left out.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030016)]
    void RedEyeReduction([In] int X1, [In] int Y1, [In] int X2, [In] int Y2, [In] int SaturationLevel = 50, [In] int ColorRange = 50, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030017)]
    void UnsharpMask([In] int Threshold, [In] double Amount, [In] double Sigma, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    /// <summary>
    /// Matrix crosses as a SAFEARRAY of ints by reference, so the caller's array variable may be
    /// replaced after the call. MorphoType has no default.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030018)]
    void Morphological([In, Out] ref int[] Matrix, [In] ImgX_MorphologicalFilterTypes MorphoType, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    /// <summary>
    /// OtherImage is passed by reference as an interface pointer. With the defaults, the limits are
    /// 0.0 and 1.0 and Threshold is 0.0.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030019)]
    void NormalizedDifference([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Image OtherImage, [In] double MinLimit = 0.0, [In] double MaxLimit = 1.0, [In] double Threshold = 0.0, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    /// <summary>
    /// The mean filters, Midpoint, Maximum and Minimum all share the same defaults: FilterSize 3
    /// and IgnoreAlpha true.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003001a)]
    void ArithmeticMean([In] int FilterSize = 3, [In] bool IgnoreAlpha = true, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003001b)]
    void GeometricMean([In] int FilterSize = 3, [In] bool IgnoreAlpha = true, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003001c)]
    void HarmonicMean([In] int FilterSize = 3, [In] bool IgnoreAlpha = true, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003001d)]
    void YpMean([In] int FilterSize = 3, [In] bool RemovePositiveOutliers = false, [In] bool IgnoreAlpha = true, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003001e)]
    void Midpoint([In] int FilterSize = 3, [In] bool IgnoreAlpha = true, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003001f)]
    void Maximum([In] int FilterSize = 3, [In] bool IgnoreAlpha = true, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030020)]
    void Minimum([In] int FilterSize = 3, [In] bool IgnoreAlpha = true, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030021)]
    void Noise([In] ImgX_NoiseFilterTypes NoiseType, [In] int Variance, [In] bool Monochromatic = false, [In] bool IgnoreAlpha = true, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    /// <summary>
    /// These thresholds are ints, unlike the byte thresholds of AutoBrightness, so no range is
    /// enforced by the type. The defaults are 30 and 0xe1, which is 225.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030022)]
    void Threshold([In] int LowThreshold = 30, [In] int HighThreshold = 0xe1, [In] bool IgnoreAlpha = true, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030023)]
    void CannyEdgeDetection([In] int Intensity, [In] int Low = 40, [In] int High = 60, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    /// <summary>
    /// Unlike Negative, Duotone's Color is required, but it is still in/out by reference.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030024)]
    void Duotone([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color Color, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030025)]
    void Posterize([In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030026)]
    void HALFTONE([In] int MaxDotSize, [In] bool SmoothDots = false, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030027)]
    void Solarize([In] bool IgnoreAlpha = false, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030028)]
    void Tint([In] int Tint, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    /// <summary>
    /// Level is a double, whereas most filters here take int percentages.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003002c)]
    void Saturation([In] double Level, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
  }

  /// <summary>
  /// Only the BackColor property is declared on this interface.
  /// </summary>
  [ComImport, Guid("857FDEA2-7910-4347-9E49-256F07A2ACE1"), TypeLibType((short) 0x10d0)]
  public interface _ImgX_Font
  {
    /// <summary>
    /// get_BackColor and set_BackColor share one dispatch ID and are marked SpecialName, so
    /// together they form the two accessors of a single COM property. The getter returns an
    /// ImgX_Color interface pointer.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(0x6803000a)]
    [return: MarshalAs(UnmanagedType.Interface)]
    ImgX_Color get_BackColor();
    /// <summary>
    /// The setter takes the color by reference with In and Out, so the caller's variable afterwards
    /// holds whatever the component leaves in it.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(0x6803000a)]
    void set_BackColor([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color p0);
  }

  [ComImport, Guid("C4656F3B-ABAA-407A-B9F3-895CFD9EFF4A"), TypeLibType((short) 0x10d0)]
  public interface _ImgX_GradientColors
  {
    /// <summary>
    /// The getter and setter share one dispatch ID and both take Index, so together they form an
    /// indexed COM property addressed by an int position.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(0x68030002)]
    [return: MarshalAs(UnmanagedType.Interface)]
    ImgX_Color get_Color([In] int Index);
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(0x68030002)]
    void set_Color([In] int Index, [In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color p1);
    /// <summary>
    /// Each call passes a color together with a double Percent. The color is passed by reference,
    /// as in the setter.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030003)]
    void Add([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color Color, [In] double Percent);
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030004)]
    void Remove([In] int Index);
    /// <summary>
    /// Both colors are passed by reference, so either caller variable may be replaced by the call.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030005)]
    void Simple([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color Color1, [In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color Color2);
    /// <summary>
    /// Takes no arguments, so the result depends only on the component's own choices.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030006)]
    void Rainbow();
  }

  /// <summary>
  /// Inheriting IEnumerable lets callers use foreach directly over an _ImgX_IPTC reference.
  /// </summary>
  [ComImport, Guid("BA45ACC9-0DD9-47CC-AD04-2F645CA9BF3D"), TypeLibType((short) 0x10d0)]
  public interface _ImgX_IPTC : IEnumerable
  {
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030002)]
    bool ContainsIPTC();
    /// <summary>
    /// The custom marshaler wraps the native enumerator object in a managed IEnumerator, which
    /// makes foreach possible. The named CustomMarshalers assembly must load at run time, or
    /// enumeration fails.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.3300.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    IEnumerator GetEnumerator();
    /// <summary>
    /// When RemoveUnusedTags is omitted it is sent as false.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030004)]
    void PopulateStandardTags([In] bool RemoveUnusedTags = false);
    /// <summary>
    /// Converts a description string into an ImgX_IPTCTagIDs value, which can then be passed as the
    /// ID argument of Add.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030008)]
    ImgX_IPTCTagIDs ConvertDescriptionToID([In, MarshalAs(UnmanagedType.BStr)] string Tag);
    /// <summary>
    /// Index and Section are optional, with defaults 0 and 2. Section is passed by reference, so
    /// the component can write a value back into the caller's variable. The bool result arrives
    /// from the native side as a VARIANT_BOOL.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000f)]
    bool Add([In] ImgX_IPTCTagIDs ID, [In, Optional, DefaultParameterValue(0)] int Index, [In, Out, Optional, DefaultParameterValue(2)] ref int Section, [In, MarshalAs(UnmanagedType.BStr)] string Description = "");
    /// <summary>
    /// The tag is passed by reference as an interface pointer, and the bool result is returned to
    /// the caller.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030010)]
    bool Remove([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_IPTCTag Tag);
    /// <summary>
    /// Takes no arguments and returns nothing, so callers learn the outcome only by querying the
    /// collection afterwards, for example with ContainsIPTC or by enumerating.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030011)]
    void Clear();
  }
}
