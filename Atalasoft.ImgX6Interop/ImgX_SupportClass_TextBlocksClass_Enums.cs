/*
 * Declares managed views of a COM image-processing library so .NET code can call into it: a hidden
 * rendering interface, a set of enums passed across as plain integers, a utility class and a
 * text-block collection. No method here has a managed body. Each one is an internal call that the
 * runtime forwards through COM, passing strings as BSTRs, object results as VARIANTs and ref
 * parameters in both directions. The types connect only through signatures: ImgX_TextAlignments
 * supplies TextBound's default, ImgX_TIFFTags values cast to int fit GetTIFFTag's TIFFTagID, and
 * ImgX_RasterOps selects Image's raster operation.
 */
namespace Atalasoft.ImgX6Interop {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;


    /// <summary>
    /// This interface is hidden from type-library browsers. Its Guid is the identifier the runtime
    /// uses when casting a COM object to this type, so it has to match the native interface.
    /// </summary>
    [ComImport(), GuidAttribute("E915F86A-193A-4C82-A2B2-DC43CFC47097"), TypeLibTypeAttribute(TypeLibTypeFlags.FHidden)]
    public interface ImgX_Render___v0 {
        /// <summary>
        /// The getter and setter share one DispId, as COM property accessors do, and are told apart
        /// by invoke kind. Changing the number on only one of them would split the property.
        /// </summary>
        [DispId(1745027077), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ImgX_Font get_Font();
        
        /// <summary>
        /// The value is passed by reference with In and Out, so the native side may write a
        /// different font object back into the caller's variable.
        /// </summary>
        [DispId(1745027077), MethodImpl(MethodImplOptions.InternalCall)]
        void set_Font([In(), Out(), MarshalAs(UnmanagedType.Interface)] ref ImgX_Font value);
        
        [DispId(1745027076), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ImgX_Color get_ForeColor();
        
        [DispId(1745027076), MethodImpl(MethodImplOptions.InternalCall)]
        void set_ForeColor([In(), Out(), MarshalAs(UnmanagedType.Interface)] ref ImgX_Color value);
        
        /// <summary>
        /// The trailing parameters are optional. Their defaults are compiled into each call site,
        /// so changing one here only affects callers that are recompiled. When omitted, RasterOp is
        /// ixroSrcCopy and MergeAlpha is false.
        /// </summary>
        [DispId(1610809352), MethodImpl(MethodImplOptions.InternalCall)]
        void Image([In()] int hDC, [In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref ImgX_Image TopImage, [In()] int FromX = 0, [In()] int FromY = 0, [In()] int FromW = 0, [In()] int FromH = 0, [In()] int ToX = 0, [In()] int ToY = 0, [In()] int ToW = 0, [In()] int ToH = 0, [In()] ImgX_RasterOps RasterOp = ImgX_RasterOps.ixroSrcCopy, [In()] bool MergeAlpha = false);
        
        /// <summary>
        /// Text goes across as a BSTR; X and Y are plain ints passed alongside the device context
        /// handle.
        /// </summary>
        [DispId(1610809354), MethodImpl(MethodImplOptions.InternalCall)]
        void Text([In()] int hDC, [In()] int X, [In()] int Y, [In(), MarshalAs(UnmanagedType.BStr)] string Text);
        
        /// <summary>
        /// Both points are in/out refs, so the callee can write back into the caller's StartPoint
        /// and EndPoint.
        /// </summary>
        [DispId(1610809355), MethodImpl(MethodImplOptions.InternalCall)]
        void SingleLine([In()] int hDC, [In(), Out()] ref ImgX_POINT StartPoint, [In(), Out()] ref ImgX_POINT EndPoint);
        
        /// <summary>
        /// Points is a ref array, so the callee may replace the caller's array reference. Read the
        /// variable again after the call instead of keeping an earlier reference.
        /// </summary>
        [DispId(1610809356), MethodImpl(MethodImplOptions.InternalCall)]
        void Lines([In()] int hDC, [In(), Out()] ref ImgX_POINT StartPoint, [In(), Out()] ref ImgX_POINT[] Points);
        
        /// <summary>
        /// SmartFill has no default, so every call has to supply it.
        /// </summary>
        [DispId(1610809357), MethodImpl(MethodImplOptions.InternalCall)]
        void Polygon([In()] int hDC, [In(), Out()] ref ImgX_POINT[] Points, [In()] bool SmartFill);
        
        /// <summary>
        /// RoundingX and RoundingY are 0 when omitted.
        /// </summary>
        [DispId(1610809358), MethodImpl(MethodImplOptions.InternalCall)]
        void Rectangle([In()] int hDC, [In(), Out()] ref ImgX_POINT StartPoint, [In(), Out()] ref ImgX_POINT EndPoint, [In()] int RoundingX = 0, [In()] int RoundingY = 0);
        
        [DispId(1610809359), MethodImpl(MethodImplOptions.InternalCall)]
        void Ellipse([In()] int hDC, [In(), Out()] ref ImgX_POINT Center, [In()] int RadiusX, [In()] int RadiusY);
        
        /// <summary>
        /// The DispId is repeated on both accessors. The setter's parameter is In only, so unlike
        /// Font and ForeColor nothing flows back to the caller.
        /// </summary>
        [DispId(1745027075)]
        int Thickness { [DispId(1745027075), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1745027075), MethodImpl(MethodImplOptions.InternalCall)] [param: In()] set; }
        
        [DispId(1745027074)]
        bool Inverted { [DispId(1745027074), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1745027074), MethodImpl(MethodImplOptions.InternalCall)] [param: In()] set; }
        
        [DispId(1745027073)]
        ImgX_LineStyles LineStyle { [DispId(1745027073), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1745027073), MethodImpl(MethodImplOptions.InternalCall)] [param: In()] set; }
        
        [DispId(1745027072)]
        ImgX_FillStyles FillStyle { [DispId(1745027072), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1745027072), MethodImpl(MethodImplOptions.InternalCall)] [param: In()] set; }
        
        /// <summary>
        /// Top comes before Left here, while ChannelHistogram takes Left before Top, so positional
        /// callers must follow each signature. Height defaults to 100.
        /// </summary>
        [DispId(1610809360), MethodImpl(MethodImplOptions.InternalCall)]
        void BrightnessHistogram([In()] int hDC, [In()] int Top = 0, [In()] int Left = 0, [In()] int Height = 100);
        
        /// <summary>
        /// Channel, Left and Top default to 0 and Height to 100, so a call with only hDC uses
        /// Channel 0.
        /// </summary>
        [DispId(1610809361), MethodImpl(MethodImplOptions.InternalCall)]
        void ChannelHistogram([In()] int hDC, [In()] int Channel = 0, [In()] int Left = 0, [In()] int Top = 0, [In()] int Height = 100);
        
        /// <summary>
        /// w and h are in/out, so the native call can write the measured extent back into them.
        /// Alignment defaults to ixtaLeft (0).
        /// </summary>
        [DispId(1610809363), MethodImpl(MethodImplOptions.InternalCall)]
        void TextBound([In()] int hDC, [In()] int X, [In()] int Y, [In(), Out()] ref int w, [In(), Out()] ref int h, [In(), MarshalAs(UnmanagedType.BStr)] string Text, [In()] ImgX_TextAlignments Alignment = ImgX_TextAlignments.ixtaLeft);
        
        [DispId(1745027092)]
        ImgX_PenEndCaps PenEndCap { [DispId(1745027092), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1745027092), MethodImpl(MethodImplOptions.InternalCall)] [param: In()] set; }
    }

    /// <summary>
    /// Members carry explicit numbers because COM passes them as integers. Renumbering or
    /// reordering them would make the native side read a different option.
    /// </summary>
    [GuidAttribute("46644320-3729-4728-8121-A9C0857839E4")]
    public enum ImgX_TIFCompressionTypes {
                ixtcNoCompression = 0,
                ixtcGroup3FAXEncoding = 1,
                ixtcGroup4FAXEncoding = 2,
                ixtcJPEGCompression = 3,
                ixtcMacintoshPackbits = 4,
                ixtcDeflate = 5,
                ixtcLZW = 6,
                ixtcModifiedHuffman = 7,
    }

    [GuidAttribute("8637982F-920E-4191-8111-F3376E7F5001")]
    public enum ImgX_ResizeMethods {
                ixrmBiLinear = 0,
                ixrmBiCubic = 1,
                ixrmSimple = 2,
                ixrmDecimate = 3,
                /// <summary>
                /// ixrmDefault sits at 4, between simple methods and named filters, so the numbers
                /// follow no grouping. Compare against named members rather than ranges.
                /// </summary>
                ixrmDefault = 4,
                ixrmBoxFilter = 5,
                ixrmTriangleFilter = 6,
                ixrmHammingFilter = 7,
                ixrmGaussianFilter = 8,
                ixrmBellFilter = 9,
                ixrmBsplineFilter = 10,
                ixrmCubic1Filter = 11,
                ixrmCubic2Filter = 12,
                ixrmLanczos3Filter = 13,
                ixrmMitchellFilter = 14,
                ixrmSincFilter = 15,
                ixrmHermiteFilter = 16,
                ixrmHanningFilter = 17,
                ixrmCatromFilter = 18,
    }

    [GuidAttribute("8A88C834-EDB6-41DA-A67B-117E8AC40BE1")]
    public enum ImgX_StippleFilters {
                ixmfArithmeticMean = 0,
                ixmfMinimum = 1,
                ixmfMaximum = 2,
                ixmfGeometricMean = 3,
                ixmfYpMean = 4,
    }

    [GuidAttribute("6723EEE2-D3FA-4268-A173-ECE5237CEB61")]
    public enum ImgX_RippleTransformStyles {
                ixrtFullIntensity = 0,
                ixrtDiminishLinear = 1,
                ixrtDiminishSquare = 2,
                ixrtDiminishSine = 3,
                ixrtDiminishCosine = 4,
    }

    [GuidAttribute("5D351A4B-09B2-462E-B6B2-5D296552F4EC")]
    public enum ImgX_TransformDirection {
                ixtdLeftToTop = 0,
                ixtdTopToBottom = 1,
    }

    [GuidAttribute("A2448E67-B075-47BA-8277-B079FFA8644D")]
    public enum ImgX_TransformInterpolationStyle {
                /// <summary>
                /// ixtiNoInterpolation is 0, so a zero-initialised field of this type selects no
                /// interpolation.
                /// </summary>
                ixtiNoInterpolation = 0,
                ixtiBiLinear = 1,
                ixtiBiCubic = 2,
    }

    [GuidAttribute("EEFD8479-2DEF-4588-AA31-6BCB9D1F6F54")]
    public enum ImgX_ScribbleFilters {
                ixseBlurred = 0,
                ixseFiltered = 1,
                ixsePosterized = 2,
                ixseDespeckled = 3,
    }

    [GuidAttribute("11B51632-EE2A-4D7A-B5CB-2CF69555C090")]
    public enum ImgX_TextureStyles {
                ixtsStretchToAction = 0,
                ixtsStretchToImage = 1,
                ixtsTile = 2,
    }

    [GuidAttribute("D79E7F29-6791-437F-AB46-9B897ECB9A82")]
    public enum ImgX_TextAlignments {
                ixtaLeft = 0,
                ixtaCenter = 1,
                ixtaRight = 2,
                ixtaJustified = 3,
    }
    
    /// <summary>
    /// The values are the standard TIFF tag numbers and are listed out of numeric order:
    /// ixttResolutionUnit (296) comes before ixttXResolution (282). Do not iterate over this enum
    /// or bound-check it by range. For example, (int)ImgX_TIFFTags.ixttImageWidth gives 256, which
    /// can be passed to GetTIFFTag.
    /// </summary>
    [GuidAttribute("CA4EFBF7-4C1E-4091-AEC6-FA91E5D4BDFF")]
    public enum ImgX_TIFFTags {
                ixttImageWidth = 256,
                ixttImageLength = 257,
                ixttBitsPerSample = 258,
                ixttCompression = 259,
                ixttPhotomeric = 262,
                ixttResolutionUnit = 296,
                ixttXResolution = 282,
                ixttYResolution = 283,
                ixttNumberOfInks = 334,
                ixttDocumentName = 269,
                ixttImageDescription = 270,
                ixttMake = 271,
                ixttModel = 272,
                ixttPageName = 285,
                ixttSoftware = 305,
                ixttDateTime = 306,
                ixttArtist = 315,
                ixttHostComputer = 316,
                ixttInkSet = 332,
                ixttInkNames = 333,
                ixttTargetPrinter = 337,
                ixttTileLength = 323,
                ixttTileWidth = 322,
                ixttImageOrientation = 274,
    }

    /// <summary>
    /// Because of ComImport with a class Guid, new ImgX_SupportClass() creates the native object
    /// through COM by that class ID. ClassInterface None stops the runtime from generating a class
    /// interface. The ComSourceInterfaces string is a null-separated list ending in a double null,
    /// and it names the event interface the runtime connects event handlers to.
    /// </summary>
    [ComImport(), Guid("015664B1-0F6E-46EC-9565-E23272B4EB09"), ClassInterface(ClassInterfaceType.None), 
     ComSourceInterfaces("Atalasoft.ImgX6Interop.__ImgX_Support\0\0")]
    public class ImgX_SupportClass : _ImgX_Support, ImgX_Support, __ImgX_Support_Event {
        
        /// <summary>
        /// Being virtual extern with InternalCall, this and every other member below dispatch to
        /// the COM object, so there is no managed body to step into or edit.
        /// </summary>
        [DispId(1610809348), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ImgX_POINT Point([In()] int X, [In()] int Y);
        
        /// <summary>
        /// FileIn and FileOut are file names passed as BSTRs. TrimExtraMCUBlocks defaults to true,
        /// while both output flags default to false.
        /// </summary>
        [DispId(1610809349), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ApplyLosslessTransformToJPG([In(), MarshalAs(UnmanagedType.BStr)] string FileIn, [In(), MarshalAs(UnmanagedType.BStr)] string FileOut, [In()] ImgX_JPGTransforms Transform, [In()] bool GrayOutput = false, [In()] bool ProgressiveOutput = false, [In()] bool TrimExtraMCUBlocks = true);
        
        [DispId(1610809350), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ApplyLosslessCropToJPG([In(), MarshalAs(UnmanagedType.BStr)] string FileIn, [In(), MarshalAs(UnmanagedType.BStr)] string FileOut, [In()] int CropL, [In()] int CropT, [In()] int CropW, [In()] int CropH, [In()] bool GrayOutput = false, [In()] bool ProgressiveOutput = false, [In()] bool TrimExtraMCUBlocks = true);
        
        /// <summary>
        /// The result is a VARIANT surfaced as object, so check its runtime type before casting.
        /// </summary>
        [DispId(1610809351), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object FormatMemoryUse([In()] int MemoryUse, [In()] bool Verbose = false);
        
        [DispId(1610809352), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int TranslateColor([In()] int Color, [In()] int Palette = 0);
        
        /// <summary>
        /// w, h, BitDepth and Pages are in/out refs marked with DefaultParameterValue(0), so the
        /// native call may overwrite the variables passed in. PageIndex defaults to 0.
        /// </summary>
        [DispId(1610809353), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ImgX_FileOpenTypes GetImageInfo([In(), MarshalAs(UnmanagedType.BStr)] string FileName, [In(), Out()] [Optional()] [DefaultParameterValue(0)] ref int w, [In(), Out()] [Optional()] [DefaultParameterValue(0)] ref int h, [In(), Out()] [Optional()] [DefaultParameterValue(0)] ref int BitDepth, [In(), Out()] [Optional()] [DefaultParameterValue(0)] ref int Pages, [In()] int PageIndex = 0);
        
        [DispId(1610809356), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string CreateGUID();
        
        /// <summary>
        /// Each channel is a byte and so lies in 0..255. The three refs are in/out and are written
        /// through by the native call.
        /// </summary>
        [DispId(1610809357), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ExtractRGB([In()] int Color, [In(), Out()] [Optional()] ref byte r, [In(), Out()] [Optional()] ref byte G, [In(), Out()] [Optional()] ref byte b);
        
        [DispId(1610809358), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ExtractHSL([In()] int Color, [In(), Out()] [Optional()] ref byte h, [In(), Out()] [Optional()] ref byte s, [In(), Out()] [Optional()] ref byte l);
        
        /// <summary>
        /// All inputs and outputs are bytes, so hue, saturation and lightness share the 0..255
        /// range rather than degrees or percentages.
        /// </summary>
        [DispId(1610809359), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void HSLtoRGB([In()] byte h, [In()] byte s, [In()] byte l, [In(), Out()] ref byte r, [In(), Out()] ref byte G, [In(), Out()] ref byte b);
        
        [DispId(1610809360), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RGBtoHSL([In()] byte r, [In()] byte G, [In()] byte b, [In(), Out()] ref byte h, [In(), Out()] ref byte s, [In(), Out()] ref byte l);
        
        /// <summary>
        /// Image is passed by ref in both directions. Histogram is a ref array the callee may
        /// replace, so read the variable after the call.
        /// </summary>
        [DispId(1610809361), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetBrightnessHistogram([In(), Out(), MarshalAs(UnmanagedType.Interface)] ref ImgX_Image Image, [In(), Out()] ref int[] Histogram);
        
        [DispId(1610809362), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetChannelHistogram([In(), Out(), MarshalAs(UnmanagedType.Interface)] ref ImgX_Image Image, [In(), Out()] ref int[] Histogram, [In()] int Channel);
        
        /// <summary>
        /// PageNumber defaults to 0. The result is a VARIANT returned as object, so check its type
        /// before use.
        /// </summary>
        [DispId(1610809363), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetTIFFTag([In(), MarshalAs(UnmanagedType.BStr)] string FileName, [In()] int TIFFTagID, [In()] int PageNumber = 0);
        
        [DispId(1610809364), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ImgX_Color Color([In()] int ColorValue, [In()] byte Alpha = 255);
        
        /// <summary>
        /// Each component is a byte in 0..255, and Alpha is 255 when omitted.
        /// </summary>
        [DispId(1610809365), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ImgX_Color ColorRGB([In()] byte Red, [In()] byte Green, [In()] byte Blue, [In()] byte Alpha = 255);
    }

    /// <summary>
    /// Implementing IEnumerable lets foreach walk this collection through GetEnumerator.
    /// Construction goes through COM by the class Guid, as with ImgX_SupportClass.
    /// </summary>
    [ComImport(), ClassInterface(ClassInterfaceType.None), Guid("C6F29282-2457-45CD-86CB-7AE2678D59EF")]
    public class ImgX_TextBlocksClass : _ImgX_TextBlocks, ImgX_TextBlocks, System.Collections.IEnumerable {
        
        /// <summary>
        /// Key and Text cross as BSTRs, and the new block comes back as an interface pointer.
        /// </summary>
        [DispId(1610809345), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ImgX_TextBlock Add([In(), MarshalAs(UnmanagedType.BStr)] string Key, [In(), MarshalAs(UnmanagedType.BStr)] string Text);
        
        /// <summary>
        /// IndexKey is marshalled as a VARIANT, so any value can be passed, and the native
        /// collection decides how to interpret it.
        /// </summary>
        [DispId(1610809346), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Remove([In(), MarshalAs(UnmanagedType.Struct)] object IndexKey);
        
        [DispId(1610809347), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Clear();

        /// <summary>
        /// DispId -4 is the COM identifier for a collection's enumerator. The custom marshaler
        /// wraps the returned IEnumVARIANT as an IEnumerator, and the hidden flag keeps it out of
        /// browsers.
        /// </summary>
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.3300.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }
}
