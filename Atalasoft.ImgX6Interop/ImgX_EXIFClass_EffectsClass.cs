/*
 * Exposes two COM components to .NET, one holding a collection of EXIF tags and one applying image
 * effects, along with two enums that name EXIF directories and tag numbers. Each class carries
 * ComImport and a Guid, so constructing it with new asks COM to create the component with that
 * class ID. Every method is an extern InternalCall that the runtime forwards to the component, so
 * no logic runs in managed code. The EXIF class can be walked with foreach, and its Add method
 * pairs a tag value with a directory value from the enums.
 */
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Runtime.CompilerServices;
using System;
using System.Security.Permissions;
using System.ComponentModel;
using System.Collections;

namespace Atalasoft.ImgX6Interop
{
    /// <summary>
    /// COM class for a set of EXIF tags. ComSourceInterfaces names __ImgX_EXIF as the outgoing
    /// event interface, which is how the runtime connects managed handlers to the component's
    /// events.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces(typeof(__ImgX_EXIF))]
    [Guid("AEE6B9B8-DF16-4458-BE93-B02E733F20CD")]
    [ComImport]
    public class ImgX_EXIFClass : _ImgX_EXIF, ImgX_EXIF, __ImgX_EXIF_Event, IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard COM id for the new-enumerator member. The custom marshaler
        /// wraps the returned IEnumVARIANT as an IEnumerator, which is what lets foreach walk the
        /// tags; each item arrives as an object and must be cast by the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.3300.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// Nothing is cached on the managed side, so every call crosses into the component for its
        /// answer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020007)]
        public virtual extern bool ContainsEXIF();
        /// <summary>
        /// The directory argument matters because tag numbers repeat across directories. For
        /// example, value 1 is both ixetGPSLatitudeRef and ixetInteroperabilityIndex, so only the
        /// IFD tells them apart. Description goes as a BSTR and may be omitted, and the bool result
        /// comes from the component.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020008)]
        public virtual extern bool Add([In] ImgX_EXIFTagIDs ID, [In] ImgX_EXIFIFDs IFD, [MarshalAs(UnmanagedType.BStr), In] string Description = "");
        /// <summary>
        /// The tag goes in and out by reference, so the runtime copies back whatever interface
        /// pointer the component leaves in the argument; the caller's variable may point to a
        /// different object after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020009)]
        public virtual extern bool Remove([MarshalAs(UnmanagedType.Interface), In, Out] ref ImgX_EXIFTag Tag);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000a)]
        public virtual extern void Clear();
        /// <summary>
        /// A call with no argument passes false for RemoveUnusedTags.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000e)]
        public virtual extern void PopulateStandardTags([In] bool RemoveUnusedTags = false);
        /// <summary>
        /// The description is sent as a BSTR. The result for a string the component does not
        /// recognise is decided by the component.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020013)]
        public virtual extern ImgX_EXIFTagIDs ConvertDescriptionToID([MarshalAs(UnmanagedType.BStr), In] string Tag);
    }

    /// <summary>
    /// Directory selector for Add. The values are distinct single bits, and GPS is 0x10 rather than
    /// 8, so code that tests or stores them must use these constants and not assume a sequence.
    /// </summary>
    [Guid("D5F3DDF9-3DE0-4DA1-9EEE-BD5D61434BA2")]
    public enum ImgX_EXIFIFDs
    {
        ixeiMain = 1,
        ixeiEXIF = 2,
        ixeiGPS = 0x10,
        ixeiInteropability = 4
    }

    /// <summary>
    /// Tag numbers for Add and ConvertDescriptionToID. Most values are 0x100 or higher, but the GPS
    /// tags run from 0 to 0x1a and the two interoperability tags are 1 and 2, so several numbers
    /// occur twice and a tag is only identified together with an ImgX_EXIFIFDs value. Values are
    /// mixed hex and decimal.
    /// </summary>
    [Guid("970BB7BF-75B7-4070-AA3D-5481C0A1F533")]
    public enum ImgX_EXIFTagIDs
    {
        ixetApertureValue = 0x9202,
        ixetArtist = 0x13b,
        ixetBitsPerSample = 0x102,
        ixetBrightnessValue = 0x9203,
        ixetCFAPattern = 0xa302,
        ixetColorSpace = 0xa001,
        ixetComponentsConfiguration = 0x9101,
        ixetCompressedBitsPerPixel = 0x9102,
        ixetCopyright = 0x8298,
        ixetDateTime = 0x132,
        ixetDateTimeDigitized = 0x9004,
        ixetDateTimeOriginal = 0x9003,
        /// <summary>
        /// Under the EXIF standard this entry holds the offset of the EXIF directory rather than
        /// image data.
        /// </summary>
        ixetEXIFIFDPointer = 0x8769,
        ixetEXIFVersion = 0x9000,
        ixetExposureBiasValue = 0x9204,
        ixetExposureIndex = 0xa215,
        ixetExposureProgram = 0x8822,
        ixetExposureTime = 0x829a,
        ixetFileSource = 0xa300,
        ixetFlash = 0x9209,
        ixetFlashEnergy = 0xa20b,
        ixetFlashPixVersion = 0xa000,
        ixetFNumber = 0x829d,
        ixetFocalLength = 0x920a,
        ixetFocalPlaneResolutionUnit = 0xa210,
        ixetFocalPlaneXResolution = 0xa20e,
        ixetFocalPlaneYResolution = 0xa20f,
        ixetGPSAltitude = 6,
        ixetGPSAltitudeRef = 5,
        ixetGPSDestBearing = 0x18,
        ixetGPSDestBearingRef = 0x17,
        ixetGPSDestDistance = 0x1a,
        ixetGPSDestDistanceRef = 0x19,
        /// <summary>
        /// Written in decimal: 20 is 0x14, which places it between GPSDestLatitudeRef (0x13) and
        /// GPSDestLongitudeRef (0x15).
        /// </summary>
        ixetGPSDestLatitude = 20,
        ixetGPSDestLatitudeRef = 0x13,
        ixetGPSDestLongitude = 0x16,
        ixetGPSDestLongitudeRef = 0x15,
        ixetGPSDOP = 11,
        ixetGPSImgDirection = 0x11,
        ixetGPSImgDirectionRef = 0x10,
        /// <summary>
        /// Holds the offset of the GPS directory, which is where the small GPS numbers below apply.
        /// </summary>
        ixetGPSInfoIFDPointer = 0x8825,
        ixetGPSLatitude = 2,
        ixetGPSLatitudeRef = 1,
        ixetGPSLongitude = 4,
        ixetGPSLongitudeRef = 3,
        ixetGPSMapDatum = 0x12,
        ixetGPSMeasureMode = 10,
        ixetGPSSatellites = 8,
        ixetGPSSpeed = 13,
        ixetGPSSpeedRef = 12,
        ixetGPSStatus = 9,
        ixetGPSTimeStamp = 7,
        ixetGPSTrack = 15,
        ixetGPSTrackRef = 14,
        /// <summary>
        /// Zero is also default(ImgX_EXIFTagIDs), so an unassigned variable of this enum reads as
        /// this tag.
        /// </summary>
        ixetGPSVersionID = 0,
        /// <summary>
        /// Written in decimal: 270 is 0x10E, between ixetImageLength (0x101) and ixetMake (0x10F).
        /// </summary>
        ixetImageDescription = 270,
        ixetImageLength = 0x101,
        ixetImageWidth = 0x100,
        /// <summary>
        /// Holds the offset of the interoperability directory, which is where the next two values
        /// apply.
        /// </summary>
        ixetInteroperabilityIFDPointer = 0xa005,
        /// <summary>
        /// Shares value 1 with ixetGPSLatitudeRef.
        /// </summary>
        ixetInteroperabilityIndex = 1,
        /// <summary>
        /// Shares value 2 with ixetGPSLatitude.
        /// </summary>
        ixetInteroperabilityVersion = 2,
        ixetISOSpeedRatings = 0x8827,
        ixetJPEGInterchangeFormat = 0x201,
        ixetJPEGInterchangeFormatLength = 0x202,
        ixetLightSource = 0x9208,
        ixetMake = 0x10f,
        ixetMakerNote = 0x927c,
        ixetMaxApertureValue = 0x9205,
        ixetMeteringMode = 0x9207,
        ixetModel = 0x110,
        ixetOECF = 0x8828,
        ixetOrientation = 0x112,
        ixetPhotometricInterpretation = 0x106,
        ixetPixelXDimension = 0xa002,
        ixetPixelYDimension = 0xa003,
        ixetPlanarConfiguration = 0x11c,
        ixetPrimaryChromaticities = 0x13f,
        ixetReferenceBlackWhite = 0x214,
        ixetRelatedImageFileFormat = 0x1000,
        ixetRelatedImageLength = 0x1002,
        ixetRelatedImageWidth = 0x1001,
        ixetRelatedSoundFile = 0xa004,
        ixetResolutionUnit = 0x128,
        ixetRowsPerStrip = 0x116,
        ixetSamplesPerPixel = 0x115,
        ixetSceneType = 0xa301,
        ixetSensingMethod = 0xa217,
        ixetShutterSpeedValue = 0x9201,
        ixetSoftware = 0x131,
        ixetSpatialFrequencyResponse = 0xa20c,
        ixetSpectralSensitivity = 0x8824,
        ixetStripByteCounts = 0x117,
        ixetStripOffsets = 0x111,
        ixetSubjectDistance = 0x9206,
        ixetSubjectLocation = 0xa214,
        ixetSubsecTime = 0x9290,
        ixetSubsecTimeDigitized = 0x9292,
        ixetSubsecTimeOriginal = 0x9291,
        ixetTransferFunction = 0x12d,
        ixetUserComment = 0x9286,
        ixetWhitePoint = 0x13e,
        ixetXResolution = 0x11a,
        ixetYCbCrCoefficients = 0x211,
        ixetYCbCrPositioning = 0x213,
        /// <summary>
        /// Written in decimal: 530 is 0x212, between ixetYCbCrCoefficients (0x211) and
        /// ixetYCbCrPositioning (0x213).
        /// </summary>
        ixetYCbCrSubSampling = 530,
        ixetYResolution = 0x11b
    }

	/// <summary>
	/// COM class of image effects. Every method ends with an optional UndoText string that is
	/// passed on to the component, and the work itself runs in the component. The DispIds must keep
	/// matching the ids the component defines for these members.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("C734A3C2-FF22-44C1-8953-516BE10A1F7C")]
	[ComSourceInterfaces(typeof(__ImgX_Effects))]
	[ComImport]
	public class ImgX_EffectsClass : _ImgX_Effects, ImgX_Effects, __ImgX_Effects_Event
	{
		/// <summary>
		/// The rectangle goes as CropL, CropT, CropW and CropH, passed straight through without
		/// checks on the managed side.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809344)]
		public virtual extern void Crop([In] int CropL, [In] int CropT, [In] int CropW, [In] int CropH, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809345)]
		public virtual extern void Flip([In] ImgX_Orientation Direction, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// BackColor is an in/out reference, so the caller's color variable may be replaced on
		/// return. Omitted offsets pass 0.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)]
		public virtual extern void ResizeCanvas([In] int Width, [In] int Height, [MarshalAs(UnmanagedType.Interface), In, Out] ref ImgX_Color BackColor, [In, Optional, DefaultParameterValue(0)] int xOffset, [In, Optional, DefaultParameterValue(0)] int yOffset, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// An omitted Height passes 0 and an omitted ResizeMethod passes ixrmDefault; the component
		/// decides what a zero height means.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809347)]
		public virtual extern void Resize([In] int Width, [In, Optional, DefaultParameterValue(0)] int Height, [In] ImgX_ResizeMethods ResizeMethod = ImgX_ResizeMethods.ixrmDefault, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Because BackColor has IDispatchConstant, omitting it passes a DispatchWrapper around
		/// null, so the component receives a null IDispatch rather than a missing argument. Fast
		/// defaults to false and Degrees is a float.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809348)]
		public virtual extern void Rotate([In] float Degrees, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ImgX_Color BackColor, [In, Optional, DefaultParameterValue(false)] bool Fast, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Tolerance defaults to 1 and is marshalled as a 4-byte float. An omitted Color reaches
		/// the component as a null IDispatch, as in Rotate.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809349)]
		public virtual extern void AutoCrop([In, Optional, DefaultParameterValue(1f), MarshalAs(UnmanagedType.R4)] float Tolerance, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ImgX_Color Color, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Palette is passed by reference in both directions, so the caller's palette variable may
		/// be replaced. DitherPalette defaults to false.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809350)]
		public virtual extern void ApplyPalette([MarshalAs(UnmanagedType.Interface), In, Out] ref ImgX_Palette Palette, [In, Optional, DefaultParameterValue(false)] bool DitherPalette, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Key is sent as a BSTR, in the same shape as EnCrypt.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809351)]
		public virtual extern void Decrypt([MarshalAs(UnmanagedType.BStr), In] string Key, [MarshalAs(UnmanagedType.BStr), In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Both flags default to true, unlike most flags in this class, which default to false.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809352)]
		public virtual extern void Dither([In] int Colors, [In, Optional, DefaultParameterValue(true)] bool PreserveAlpha, [In, Optional, DefaultParameterValue(true)] bool FloydSteinberg, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Omitted arguments give offsets of 10 and 10, a BlurLevel of 255.0 sent as an 8-byte
		/// double, IncreaseCanvas true, and a null IDispatch for ShadowColor.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809353)]
		public virtual extern void DropShadow([In, Optional, DefaultParameterValue(10)] int OffsetX, [In, Optional, DefaultParameterValue(10)] int OffsetY, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ImgX_Color ShadowColor, [In, Optional, DefaultParameterValue((double) 255.0), MarshalAs(UnmanagedType.R8)] double BlurLevel, [In, Optional, DefaultParameterValue(true)] bool IncreaseCanvas, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Key is sent as a BSTR, in the same shape as Decrypt.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809354)]
		public virtual extern void EnCrypt([MarshalAs(UnmanagedType.BStr), In] string Key, [MarshalAs(UnmanagedType.BStr), In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Unlike Rotate, BackColor is required here and passed by reference, so the caller's
		/// variable may come back changed.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809355)]
		public virtual extern void Skew([In] ImgX_Orientation Direction, [In] int Offset, [MarshalAs(UnmanagedType.Interface), In, Out] ref ImgX_Color BackColor, [In, Optional, DefaultParameterValue(false)] bool Fast, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Both colors are in/out references. Tolerance defaults to 100.0 and UseAlphaInTolerance
		/// to false.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809356)]
		public virtual extern void ReplaceColor([MarshalAs(UnmanagedType.Interface), In, Out] ref ImgX_Color OldColor, [MarshalAs(UnmanagedType.Interface), In, Out] ref ImgX_Color NewColor, [In, Optional, DefaultParameterValue((double) 100.0), MarshalAs(UnmanagedType.R8)] double Tolerance, [In, Optional, DefaultParameterValue(false)] bool UseAlphaInTolerance, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// The default thresholds of 0 and 0xff cover the full 0 to 255 range, and ChannelMask
		/// defaults to ixcAll.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809357)]
		public virtual extern void HistogramEqualize([In, Optional, DefaultParameterValue(0)] int LowThreshold, [In, Optional, DefaultParameterValue(0xff)] int HighThreshold, [In] ImgX_ColorChannels ChannelMask = ImgX_ColorChannels.ixcAll, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Uses the same defaults as HistogramEqualize, 0 and 0xff with ixcAll, under the names
		/// LowLimit and HighLimit.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809358)]
		public virtual extern void HistogramStretch([In, Optional, DefaultParameterValue(0)] int LowLimit, [In, Optional, DefaultParameterValue(0xff)] int HighLimit, [In] ImgX_ColorChannels ChannelMask = ImgX_ColorChannels.ixcAll, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// The eight points go as the source corners and then the destination corners, each in the
		/// order bottom-left, top-left, top-right, bottom-right. Passing them in another order
		/// pairs the wrong corners. Interpolation defaults to 1 and is sent as a plain int.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809360)]
		public virtual extern void PolygonWarp([In, Out] ref ImgX_POINT SourceBotLeft, [In, Out] ref ImgX_POINT SourceTopLeft, [In, Out] ref ImgX_POINT SourceTopRight, [In, Out] ref ImgX_POINT SourceBotRight, [In, Out] ref ImgX_POINT DestBottomleft, [In, Out] ref ImgX_POINT DestTopLeft, [In, Out] ref ImgX_POINT DestTopRight, [In, Out] ref ImgX_POINT DestBottomRight, [In, Optional, DefaultParameterValue(1)] int Interpolation, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// The corners use the same bottom-left, top-left, top-right, bottom-right order as
		/// PolygonWarp, with the same Interpolation default.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809361)]
		public virtual extern void Perspective([In, Out] ref ImgX_POINT Bottomleft, [In, Out] ref ImgX_POINT TopLeft, [In, Out] ref ImgX_POINT TopRight, [In, Out] ref ImgX_POINT BottomRight, [In, Optional, DefaultParameterValue(1)] int Interpolation, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Only the two sizes and UndoText go to the component.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809362)]
		public virtual extern void ResizeTiled([In] int Width, [In] int Height, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// The from and to coordinates are passed as four separate ints, not as ImgX_POINT values.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809363)]
		public virtual extern void Warp([In] int FromX, [In] int FromY, [In] int ToX, [In] int ToY, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Depth and Mode are plain ints with no enum, so the component alone decides which values
		/// are accepted.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809364)]
		public virtual extern void Crackle([In] int Depth, [In] int Mode, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Mode is typed as ImgX_GauzeModes, while Blur, Sharpen and Clarity are plain ints.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809365)]
		public virtual extern void Gauze([In] int Blur, [In] int Sharpen, [In] int Clarity, [In] ImgX_GauzeModes Mode, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// FilterFirst defaults to true.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809366)]
		public virtual extern void Stipple([In] int SIZE, [In] ImgX_StippleFilters Filter, [In, Optional, DefaultParameterValue(true)] bool FilterFirst, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// FilterFirst defaults to true, as in Stipple.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809367)]
		public virtual extern void Scribble([In] int LineDarkness, [In] ImgX_ScribbleFilters Filter, [In, Optional, DefaultParameterValue(true)] bool FilterFirst, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Width, Height and ImageType are passed with the points and colors. StartPoint, EndPoint
		/// and Colors are by reference, so they may come back changed. Power defaults to 1.0 and
		/// SingleSide to false.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809368)]
		public virtual extern void GradientLinear([In] int Width, [In] int Height, [In] ImgX_ImageTypes ImageType, [In, Out] ref ImgX_POINT StartPoint, [In, Out] ref ImgX_POINT EndPoint, [MarshalAs(UnmanagedType.Interface), In, Out] ref ImgX_GradientColors Colors, [In, Optional, DefaultParameterValue((double) 1.0), MarshalAs(UnmanagedType.R8)] double Power, [In, Optional, DefaultParameterValue(false)] bool SingleSide, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Radius is required, and Power defaults to 1.0 as in GradientLinear. Center and Colors
		/// are by reference.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809369)]
		public virtual extern void GradientRadial([In] int Width, [In] int Height, [In] ImgX_ImageTypes ImageType, [In, Out] ref ImgX_POINT Center, [In] double Radius, [MarshalAs(UnmanagedType.Interface), In, Out] ref ImgX_GradientColors Colors, [In, Optional, DefaultParameterValue((double) 1.0), MarshalAs(UnmanagedType.R8)] double Power, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Every generation argument is a required int, and only UndoText may be omitted.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809370)]
		public virtual extern void HugoNoise([In] int Width, [In] int Height, [In] int Octaves, [In] int Smoothness, [In] int SIZE, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// This takes fewer arguments than HugoNoise: only Width, Height and SIZE.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809371)]
		public virtual extern void PerlinNoise([In] int Width, [In] int Height, [In] int SIZE, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Distance and Angle are sent as 8-byte doubles, and Steps is an int.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809372)]
		public virtual extern void MotionBlur([In, MarshalAs(UnmanagedType.R8)] double Distance, [In] int Steps, [In, MarshalAs(UnmanagedType.R8)] double Angle, [In] ImgX_MotionBlurStyle Style, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Smoothness is Optional with no DefaultParameterValue, so a C# caller that omits it
		/// passes 0.0.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809373)]
		public virtual extern void BevelEdge([In] int SIZE, [In] int LeftBrightPerc, [In] int TopBrightPerc, [In] int RightBrightPerc, [In] int BottomBrightPerc, [In, Optional, MarshalAs(UnmanagedType.R8)] double Smoothness, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
		/// <summary>
		/// Both ShadowColor and HighlightColor are in/out references, so either caller variable may
		/// be replaced on return.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809375)]
		public virtual extern void EmbossShape([In] int Depth, [In] int Angle, [In] int Softness, [MarshalAs(UnmanagedType.Interface), In, Out] ref ImgX_Color ShadowColor, [MarshalAs(UnmanagedType.Interface), In, Out] ref ImgX_Color HighlightColor, [In, Optional, DefaultParameterValue((object) "")] string UndoText);
	}
}
