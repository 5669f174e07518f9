/*
 * Exposes a COM image-filter object to .NET: creating the class activates the registered COM class
 * with the Guid below, and each extern method marked InternalCall is routed by the runtime to the
 * COM interface member with the same DispId, so no managed code runs in these methods. Every
 * method ends with an UndoText string marshaled as a BSTR. Most value parameters have C# defaults,
 * which the compiler copies into each calling site, so changing a default only affects callers
 * that are recompiled. Arguments passed by ref with In and Out are marshaled both ways, so callers
 * see whatever the COM side writes back.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace Atalasoft.ImgX6Interop
{
	/// <summary>
	/// With ClassInterfaceType.None no class interface is generated, so COM clients reach these
	/// members only through the implemented interfaces. The ComSourceInterfaces string is a
	/// null-separated list of event source interfaces, ended by the double null. Construction fails
	/// if the CLSID in the Guid is not registered.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[ComSourceInterfaces("Atalasoft.ImgX6Interop.__ImgX_Filters\0\0")]
	[Guid("3923748A-3384-4A18-89A0-E5C2A11C2E09")]
	[ComImport]
	public class ImgX_FiltersClass : _ImgX_Filters, ImgX_Filters, __ImgX_Filters_Event
	{
		/// <summary>
		/// DispIds start at 1610809344 and rise with each method but are not contiguous
		/// (CustomFilter is 1610809348 and CustomMatrix is 1610809350), so each id must stay with
		/// its own method. Color is Optional and passed by ref, so the COM side may replace the
		/// object the caller holds.
		/// </summary>
		[DispId(1610809344)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Negative([Optional][In][Out][MarshalAs(UnmanagedType.Interface)] ref ImgX_Color Color, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		/// <summary>
		/// IgnoreAlpha defaults to false here and in Solarize, but to true in Sharpen, MedianCut,
		/// Threshold and the mean filters, so omitting it does not send the same value everywhere.
		/// </summary>
		[DispId(1610809345)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Blur([In] int Percent, [In] int FilterSize = 3, [In] bool IgnoreAlpha = false, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809346)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void BlurGaussian([In] int Intensity, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809347)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Soften([In] int Percent = 50, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		/// <summary>
		/// The double array is passed by ref with In and Out, so it may come back resized or
		/// rewritten; read Filter again after the call instead of keeping an older reference.
		/// </summary>
		[DispId(1610809348)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void CustomFilter([In][Out] ref double[] Filter, [In] double k = 1.0, [In] bool Traditional = false, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		/// <summary>
		/// Channels defaults to ixcAll. ZeroOtherChannels and Feedback both default to false, and
		/// each is sent on every call whether or not the caller sets it.
		/// </summary>
		[DispId(1610809350)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void CustomMatrix([In][Out] ref double[] Matrix, [In] double k = 1.0, [In] ImgX_ColorChannels Channels = ImgX_ColorChannels.ixcAll, [In] bool ZeroOtherChannels = false, [In] bool Feedback = false, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		/// <summary>
		/// Brightness and Contrast take the same pair of values in opposite order. The first value
		/// is required and the second defaults to 0, so Brightness(20) sends Contrast 0, and
		/// Contrast(20) sends Brightness 0.
		/// </summary>
		[DispId(1610809353)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Brightness([In] int Brightness, [In] int Contrast = 0, [In] bool IgnoreAlpha = true, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809354)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Contrast([In] int Contrast, [In] int Brightness = 0, [In] bool IgnoreAlpha = true, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		/// <summary>
		/// Colorize takes Color by value as an interface, so the caller's reference is not
		/// replaced, unlike Negative and Duotone. By default only ApplyHue is true.
		/// </summary>
		[DispId(1610809355)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Colorize([In][MarshalAs(UnmanagedType.Interface)] ImgX_Color Color, [In] bool ApplyHue = true, [In] bool ApplySaturation = false, [In] bool ApplyLuminance = false, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809356)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Intensify([In] int Intensity = 100, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809357)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Vibration([In] int Percent = 75, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809358)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void EdgeDetection([In] int Percent = 50, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809359)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Mosaic([In] int BlockSizeX, [In] int BlockSizeY, [In] ImgX_ColorChannels Channels = ImgX_ColorChannels.ixcAll, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809360)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Emboss([In] int Angle = 45, [In] int Elevation = 45, [In] int Offset = 10, [In] bool Texture = false, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809361)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Sharpen([In] int Percent = 50, [In] int FilterSize = 3, [In] bool IgnoreAlpha = true, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		/// <summary>
		/// The thresholds are bytes, so only values from 0 to 255 can be sent. Casting an int
		/// variable that holds 300 gives 44 in an unchecked context, which changes the threshold
		/// without warning.
		/// </summary>
		[DispId(1610809362)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AutoBrightness([In] byte LowThreshold = 8, [In] byte HighThreshold = 248, [In] bool EvenDistibution = false, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809363)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Despeckle([MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809364)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void MedianCut([In] int FilterSize = 3, [In] bool IgnoreAlpha = true, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809365)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Gamma([In] double NewGamma, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		/// <summary>
		/// The four corner values and both levels are passed to COM exactly as given; nothing here
		/// checks their order or range.
		/// </summary>
		[DispId(1610809366)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void RedEyeReduction([In] int X1, [In] int Y1, [In] int X2, [In] int Y2, [In] int SaturationLevel = 50, [In] int ColorRange = 50, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809367)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void UnsharpMask([In] int Threshold, [In] double Amount, [In] double Sigma, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		/// <summary>
		/// Matrix is an int array passed by ref with In and Out, so, as with CustomFilter, it must
		/// be read again after the call. MorphoType is required.
		/// </summary>
		[DispId(1610809368)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Morphological([In][Out] ref int[] Matrix, [In] ImgX_MorphologicalFilterTypes MorphoType, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		/// <summary>
		/// OtherImage is passed by ref, so after the call the variable may refer to a different
		/// image object. The limits default to 0.0 and 1.0, and Threshold defaults to 0.0.
		/// </summary>
		[DispId(1610809369)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void NormalizedDifference([In][Out][MarshalAs(UnmanagedType.Interface)] ref ImgX_Image OtherImage, [In] double MinLimit = 0.0, [In] double MaxLimit = 1.0, [In] double Threshold = 0.0, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809370)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void ArithmeticMean([In] int FilterSize = 3, [In] bool IgnoreAlpha = true, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809371)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void GeometricMean([In] int FilterSize = 3, [In] bool IgnoreAlpha = true, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809372)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void HarmonicMean([In] int FilterSize = 3, [In] bool IgnoreAlpha = true, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809373)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void YpMean([In] int FilterSize = 3, [In] bool RemovePositiveOutliers = false, [In] bool IgnoreAlpha = true, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809374)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Midpoint([In] int FilterSize = 3, [In] bool IgnoreAlpha = true, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809375)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Maximum([In] int FilterSize = 3, [In] bool IgnoreAlpha = true, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809376)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Minimum([In] int FilterSize = 3, [In] bool IgnoreAlpha = true, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809377)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Noise([In] ImgX_NoiseFilterTypes NoiseType, [In] int Variance, [In] bool Monochromatic = false, [In] bool IgnoreAlpha = true, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809378)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Threshold([In] int LowThreshold = 30, [In] int HighThreshold = 225, [In] bool IgnoreAlpha = true, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809379)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void CannyEdgeDetection([In] int Intensity, [In] int Low = 40, [In] int High = 60, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		/// <summary>
		/// Duotone requires Color, while Negative marks it Optional; both pass it by ref with In
		/// and Out.
		/// </summary>
		[DispId(1610809380)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Duotone([In][Out][MarshalAs(UnmanagedType.Interface)] ref ImgX_Color Color, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809381)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Posterize([MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		/// <summary>
		/// MaxDotSize is required; SmoothDots defaults to false.
		/// </summary>
		[DispId(1610809382)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void HALFTONE([In] int MaxDotSize, [In] bool SmoothDots = false, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809383)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Solarize([In] bool IgnoreAlpha = false, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		[DispId(1610809384)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Tint([In] int Tint, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
		
		/// <summary>
		/// Level is a double, while Tint takes an int. The DispId jumps from 1610809384 to
		/// 1610809388.
		/// </summary>
		[DispId(1610809388)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Saturation([In] double Level, [MarshalAs(UnmanagedType.BStr)][In] string UndoText = "");
	}
}
