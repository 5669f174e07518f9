#pragma warning disable 108 // new keyword hiding

namespace Atalasoft.ImgX6Interop
{
   using System.Runtime.InteropServices;
   using System;
   

   // 
   // Interface ImgX_Filters  
   //

   [ComImportAttribute()]
   [GuidAttribute("C786248B-0C6F-4627-B6F4-B77B3B0A844D")]
   [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
   [TypeLibTypeAttribute((short)16)]
   public interface ImgX_Filters
   {
      
      /// <summary>
      /// Color is Optional but, unlike the other optional parameters here, has no
      /// DefaultParameterValue. Because it is ref, the caller's variable may refer to a different
      /// color object after the call.
      /// </summary>
      [DispId(1610809344)]
      void Negative([Optional, In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color Color, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// Percent is required. IgnoreAlpha defaults to false here but to true in Sharpen, MedianCut
      /// and the mean filters, so omitting it changes alpha handling from one filter to the next.
      /// </summary>
      [DispId(1610809345)]
      void Blur([In] int Percent, [Optional, DefaultParameterValue(3) , In] int FilterSize, [Optional, DefaultParameterValue(false) , In] bool IgnoreAlpha, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809346)]
      void BlurGaussian([In] int Intensity, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809347)]
      void Soften([Optional, DefaultParameterValue(50) , In] int Percent, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// Filter crosses COM as an array in both directions, so the caller's variable may hold
      /// rewritten or replaced contents afterwards. If omitted, k is 1.0 and Traditional is false.
      /// </summary>
      [DispId(1610809348)]
      void CustomFilter([In, Out] ref double[] Filter, [Optional, DefaultParameterValue(1.0) , In] double k, [Optional, DefaultParameterValue(false) , In] bool Traditional, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// The default for Channels is stored as the int cast of ixcAll, so the enum's underlying
      /// value must match the one in the type library.
      /// </summary>
      [DispId(1610809350)]
      void CustomMatrix([In, Out] ref double[] Matrix, [Optional, DefaultParameterValue(1.0) , In] double k, [Optional, DefaultParameterValue((int)(ImgX_ColorChannels.ixcAll)) , In] ImgX_ColorChannels Channels, [Optional, DefaultParameterValue(false) , In] bool ZeroOtherChannels, [Optional, DefaultParameterValue(false) , In] bool Feedback, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// Brightness and Contrast take the same two ints in swapped order. Brightness(10) sends
      /// contrast 0, while Contrast(10) sends brightness 0, so the second positional argument means
      /// different things in each.
      /// </summary>
      [DispId(1610809353)]
      void Brightness([In] int Brightness, [Optional, DefaultParameterValue(0) , In] int Contrast, [Optional, DefaultParameterValue(true) , In] bool IgnoreAlpha, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809354)]
      void Contrast([In] int Contrast, [Optional, DefaultParameterValue(0) , In] int Brightness, [Optional, DefaultParameterValue(true) , In] bool IgnoreAlpha, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809355)]
      void Colorize([In, MarshalAs(UnmanagedType.Interface)] ImgX_Color Color, [Optional, DefaultParameterValue(true) , In] bool ApplyHue, [Optional, DefaultParameterValue(false) , In] bool ApplySaturation, [Optional, DefaultParameterValue(false) , In] bool ApplyLuminance, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809356)]
      void Intensify([Optional, DefaultParameterValue(100) , In] int Intensity, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809357)]
      void Vibration([Optional, DefaultParameterValue(75) , In] int Percent, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809358)]
      void EdgeDetection([Optional, DefaultParameterValue(50) , In] int Percent, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// Both block dimensions are required and are passed separately, so blocks need not be
      /// square.
      /// </summary>
      [DispId(1610809359)]
      void Mosaic([In] int BlockSizeX, [In] int BlockSizeY, [Optional, DefaultParameterValue((int)(ImgX_ColorChannels.ixcAll)) , In] ImgX_ColorChannels Channels, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809360)]
      void Emboss([Optional, DefaultParameterValue(45) , In] int Angle, [Optional, DefaultParameterValue(45) , In] int Elevation, [Optional, DefaultParameterValue(10) , In] int Offset, [Optional, DefaultParameterValue(false) , In] bool Texture, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809361)]
      void Sharpen([Optional, DefaultParameterValue(50) , In] int Percent, [Optional, DefaultParameterValue(3) , In] int FilterSize, [Optional, DefaultParameterValue(true) , In] bool IgnoreAlpha, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// The thresholds are bytes, limited to 0–255, and default to 8 and 248. A named argument
      /// must use the parameter name EvenDistibution exactly as spelled.
      /// </summary>
      [DispId(1610809362)]
      void AutoBrightness([Optional, DefaultParameterValue((Byte)(8)) , In] Byte LowThreshold, [Optional, DefaultParameterValue((Byte)(248)) , In] Byte HighThreshold, [Optional, DefaultParameterValue(false) , In] bool EvenDistibution, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809363)]
      void Despeckle([Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809364)]
      void MedianCut([Optional, DefaultParameterValue(3) , In] int FilterSize, [Optional, DefaultParameterValue(true) , In] bool IgnoreAlpha, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// NewGamma is required and has no default.
      /// </summary>
      [DispId(1610809365)]
      void Gamma([In] Double NewGamma, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// All four coordinates are required. SaturationLevel and ColorRange both default to 50 when
      /// omitted.
      /// </summary>
      [DispId(1610809366)]
      void RedEyeReduction([In] int X1, [In] int Y1, [In] int X2, [In] int Y2, [Optional, DefaultParameterValue(50) , In] int SaturationLevel, [Optional, DefaultParameterValue(50) , In] int ColorRange, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809367)]
      void UnsharpMask([In] int Threshold, [In] Double Amount, [In] Double Sigma, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// Matrix is an int array, unlike the double arrays of CustomFilter and CustomMatrix, and is
      /// passed by ref in both directions. MorphoType is required.
      /// </summary>
      [DispId(1610809368)]
      void Morphological([In, Out] ref int[] Matrix, [In] ImgX_MorphologicalFilterTypes MorphoType, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// OtherImage is passed by ref as an interface, so the callee may replace the caller's
      /// reference. When omitted, MinLimit is 0.0, MaxLimit 1.0 and Threshold 0.0.
      /// </summary>
      [DispId(1610809369)]
      void NormalizedDifference([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Image OtherImage, [Optional, DefaultParameterValue(0.0) , In] double MinLimit, [Optional, DefaultParameterValue(1.0) , In] double MaxLimit, [Optional, DefaultParameterValue(0.0) , In] double Threshold, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// ArithmeticMean, GeometricMean, HarmonicMean, Midpoint, Maximum and Minimum share one
      /// signature, with FilterSize defaulting to 3 and IgnoreAlpha to true.
      /// </summary>
      [DispId(1610809370)]
      void ArithmeticMean([Optional, DefaultParameterValue(3) , In] int FilterSize, [Optional, DefaultParameterValue(true) , In] bool IgnoreAlpha, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809371)]
      void GeometricMean([Optional, DefaultParameterValue(3) , In] int FilterSize, [Optional, DefaultParameterValue(true) , In] bool IgnoreAlpha, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809372)]
      void HarmonicMean([Optional, DefaultParameterValue(3) , In] int FilterSize, [Optional, DefaultParameterValue(true) , In] bool IgnoreAlpha, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// RemovePositiveOutliers sits before IgnoreAlpha, so a positional bool in the second slot
      /// means something different here than in the other mean filters.
      /// </summary>
      [DispId(1610809373)]
      void YpMean([Optional, DefaultParameterValue(3) , In] int FilterSize, [Optional, DefaultParameterValue(false) , In] bool RemovePositiveOutliers, [Optional, DefaultParameterValue(true) , In] bool IgnoreAlpha, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809374)]
      void Midpoint([Optional, DefaultParameterValue(3) , In] int FilterSize, [Optional, DefaultParameterValue(true) , In] bool IgnoreAlpha, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809375)]
      void Maximum([Optional, DefaultParameterValue(3) , In] int FilterSize, [Optional, DefaultParameterValue(true) , In] bool IgnoreAlpha, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809376)]
      void Minimum([Optional, DefaultParameterValue(3) , In] int FilterSize, [Optional, DefaultParameterValue(true) , In] bool IgnoreAlpha, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// NoiseType and Variance are required. Monochromatic defaults to false and IgnoreAlpha to
      /// true.
      /// </summary>
      [DispId(1610809377)]
      void Noise([In] ImgX_NoiseFilterTypes NoiseType, [In] int Variance, [Optional, DefaultParameterValue(false) , In] bool Monochromatic, [Optional, DefaultParameterValue(true) , In] bool IgnoreAlpha, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// When both bounds are omitted they are 30 and 225.
      /// </summary>
      [DispId(1610809378)]
      void Threshold([Optional, DefaultParameterValue(30) , In] int LowThreshold, [Optional, DefaultParameterValue(225) , In] int HighThreshold, [Optional, DefaultParameterValue(true) , In] bool IgnoreAlpha, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// Intensity is required, while Low and High default to 40 and 60.
      /// </summary>
      [DispId(1610809379)]
      void CannyEdgeDetection([In] int Intensity, [Optional, DefaultParameterValue(40) , In] int Low, [Optional, DefaultParameterValue(60) , In] int High, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// Unlike Negative, Color is required here, yet it is still passed by ref and can be replaced
      /// by the callee.
      /// </summary>
      [DispId(1610809380)]
      void Duotone([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color Color, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// Takes nothing but UndoText, so no level or count can be chosen through this call.
      /// </summary>
      [DispId(1610809381)]
      void Posterize([Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// MaxDotSize is required and SmoothDots defaults to false. The method name is all upper case
      /// as declared, and .NET callers must match it.
      /// </summary>
      [DispId(1610809382)]
      void HALFTONE([In] int MaxDotSize, [Optional, DefaultParameterValue(false) , In] bool SmoothDots, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809383)]
      void Solarize([Optional, DefaultParameterValue(false) , In] bool IgnoreAlpha, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      [DispId(1610809384)]
      void Tint([In] int Tint, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
      
      /// <summary>
      /// Level is a required double with no default.
      /// </summary>
      [DispId(1610809388)]
      void Saturation([In] Double Level, [Optional, DefaultParameterValue("") , In , MarshalAs(UnmanagedType.BStr)] string UndoText);
   }
}
