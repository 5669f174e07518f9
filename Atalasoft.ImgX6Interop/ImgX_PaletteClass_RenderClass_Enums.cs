/*
 * COM interop declarations for the ImgX imaging library. The import interface declares ways to
 * load an image from a file, a byte buffer, the clipboard, the screen, a device context, a DIB,
 * another ImgX object or a URL, and every one of them takes an UndoText string. The enums supply
 * argument values to these calls: ImgX_JPGScaleFactors goes to FromJPGScaled, ImgX_MemoryFileTypes
 * to FromMemoryFile, ImgX_PaletteTypes to SetPalette, and ImgX_RasterOps to the render Image call.
 * ImgX_PaletteClass and ImgX_RenderClass have no managed method bodies. Each extern call is
 * forwarded by the runtime to the COM object through its DispId. The render methods draw onto a
 * device context whose handle the caller passes in as hDC.
 */
namespace Atalasoft.ImgX6Interop {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    
    
    /// <summary>
    /// Import a buffer containing an image (JPG, PNG, TIF, PCX, TGA, BMP, DIB, RLE) into this object
    /// </summary>
    [TypeLibType(((short)(16)))]
    [ComImport()]
    [Guid("0D7DA050-A858-436F-935E-A059B96D3D84")]
    public interface ImgX_Import___v0 {
        
        /// <summary>
        /// Import a buffer containing an image (JPG, PNG, TIF, PCX, TGA, BMP, DIB, RLE) into this object
        /// _CRT_INTERFACE
        /// </summary>
        [DispId(1610809346)]
        void FromMemoryFile([In, Out] ref byte[] Buffer, [In] ImgX_MemoryFileTypes ImageType = 0, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Import a file at most given coordinates.<br></br> For GIFs or Multi-Frame Tiffs you may specify which frame you with to import.<br></br>
        /// _CRT_INTERFACE
        /// </summary>
        [DispId(1610809347)]
        void FromFile([In, MarshalAs(UnmanagedType.BStr)] string ImagePath, [In] int Page = 0, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Imports and scales a JPG image file.<br></br> _CRT_INTERFACE
        /// </summary>
        [DispId(1610809348)]
        void FromJPGScaled([In, MarshalAs(UnmanagedType.BStr)] string ImagePath, [In] ImgX_JPGScaleFactors ScaleFactor, [Optional, In, MarshalAs(UnmanagedType.BStr)] string UndoText);
        
        /// <summary>
        /// Imports from a StdPicture subclass<br></br> In addition to .NET PictureBoxes and PictureControl Wrappers supports<br></br> any Image supported by VB6<br></br> _CRT_INTERFACE
        /// </summary>
        [DispId(1610809349)]
        void FromPicture([In, MarshalAs(UnmanagedType.Interface)] stdole.IPicture NewPicture, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Get the first image in the clipboard<br></br> _CRT_INTERFACE
        /// </summary>
        [DispId(1610809350)]
        void FromClipBoard([In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Gets an image from a graphics device.<br></br> _CRT_INTERFACE
        /// </summary>
        [DispId(1610809352)]
        void FromDeviceContext([In] int hDC, [In] int l, [In] int t, [In] int w, [In] int h, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Converts a DIB to an Image<br></br> _CRT_INTERFACE
        /// </summary>
        [DispId(1610809353)]
        void FromDIB([In] int pDIB, [In] bool CopyDIB = true, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Converts A DIB's parts into an ImgX Image<br></br> _CRT_INTERFACE
        /// </summary>
        [DispId(1610809354)]
        void FromDIBParts([In] int pDIBData, [In] int pBitmapInfoHeader, [In] int pPalette, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// copy a Bitmap written for Microsoft .NET into an ImgX 
        /// bitmap - cast the object as an Int32 and pass to here
        /// For proper integration you will need to create a wrapper class for your language
        /// VB.NET == CONVERTED
        /// Unmanaged == GetHBITMAP
        /// </summary>
        [DispId(1610809355)]
        void FromDotNet([In] int BitmapPointer, [In] int Width, [In] int Height, [In] int PixelFormat, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Get an Image from another imgX image<br></br> _CRT_INTERFACE
        /// </summary>
        [DispId(1610809356)]
        void FromImgX([In, MarshalAs(UnmanagedType.Interface)] ImgX OtherImgX, [In] bool Multipage = false, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Create a new image.<br></br> Generally this results in a blank rectangle of the defined size;<br></br> However, if BackColor is not passed and you are passing a PNG or GIF, the new image will have full transparency by default.<br></br> _CRT_INTERFACE
        /// </summary>
        [DispId(1610809357)]
        void FromNew([In] int Width, [In] int Height, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color BackColor, [In] ImgX_ImageTypes ImageType = ImgX_ImageTypes.ixitRGB_24, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Get the image of the entire screen<br></br> _CRT_INTERFACE
        /// </summary>
        [DispId(1610809358)]
        void FromScreen([In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Load file from a VB6 Array<br></br> _CRT_INTERFACE
        /// </summary>
        [DispId(1610809359)]
        void FromVariantArray([In, Out, MarshalAs(UnmanagedType.Struct)] ref object Bytes, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Load file from a .NET Byte Array<br></br> _CRT_INTERFACE
        /// </summary>
        [DispId(1610809360)]
        void FromByteArray([In, Out] ref byte[] Bytes, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
        
        /// <summary>
        /// Downloads a URL (HTTP or FTP) into memory and then imports it into a variant<br></br> _CRT_INTERFACE
        /// </summary>
        [DispId(1610809361)]
        void FromURL([In, MarshalAs(UnmanagedType.BStr)] string URL, [In, MarshalAs(UnmanagedType.BStr)] string UndoText = "");
    }
    
    /// <summary>
    /// Each member is a distinct single bit, so several can be combined with bitwise OR into one
    /// value. The type has no [Flags] attribute, so ToString on a combined value prints a number
    /// instead of member names.
    /// </summary>
    [Guid("E1F71E75-F631-47C8-BB4E-E535C55B749E")]
    public enum ImgX_InternetOptionFlags {
        /// <summary>
        /// This member sits in bit 31, the sign bit, so it equals int.MinValue and is negative.
        /// Test for it with a bitwise AND, not with a greater-than-zero check.
        /// </summary>
        ixifReload = -2147483648,
        ixifPragmaNoCache = 256,
        ixifCacheIfNetFail = 65536,
        ixifIgnoreCertCnInvalid = 4096,
        ixifIgnoreCertDateInvalid = 8192,
        ixifNoAutoRedirect = 2097152,
        ixifNoCookies = 524288,
        ixifNoAuthentication = 262144,
        ixifKeepConnection = 4194304,
        ixifDontCache = 67108864,
    }
    
    /// <summary>
    /// ixdcDefault is 0, so an uninitialized field of this type reads as the default choice.
    /// </summary>
    [Guid("F77F83B2-5B94-4516-8FB5-70B38D11B735")]
    public enum ImgX_JPGDCT {
        ixdcDefault = 0,
        ixdcSlow = 1,
        ixdcFast = 2,
        ixdcFloat = 3,
    }
    
    [Guid("0CF4FF39-FC55-4505-A3D4-76BC1459B376")]
    public enum ImgX_JPGMarkerTypes {
        /// <summary>
        /// Each APPn member occupies bit n−1; for example, APP4 is 2^3 = 8. This lets markers be
        /// combined with bitwise OR.
        /// </summary>
        ixjmJPG_APP1 = 1,
        ixjmJPG_APP2 = 2,
        ixjmJPG_APP3 = 4,
        ixjmJPG_APP4 = 8,
        ixjmJPG_APP5 = 16,
        ixjmJPG_APP6 = 32,
        ixjmJPG_APP7 = 64,
        ixjmJPG_APP8 = 128,
        ixjmJPG_APP9 = 256,
        ixjmJPG_APP10 = 512,
        ixjmJPG_APP11 = 1024,
        ixjmJPG_APP12 = 2048,
        ixjmJPG_APP13 = 4096,
        ixjmJPG_APP14 = 8192,
        /// <summary>
        /// This value is 2^14 − 1, the OR of all fourteen APPn bits from 1 through 8192, so it
        /// selects every marker at once. A new marker bit is not covered unless this value is
        /// raised as well.
        /// </summary>
        ixjmAllMarkers = 16383,
    }
    
    /// <summary>
    /// Each value equals the divisor its name implies: half is 2, quarter is 4 and eighth is 8.
    /// FromJPGScaled on the import interface takes one of these. There is no member for 1, so no
    /// member asks for full size.
    /// </summary>
    [Guid("653EA255-421A-4BC0-9F63-9868F21FE6E8")]
    public enum ImgX_JPGScaleFactors {
        ixjsHalf = 2,
        ixjsQuarter = 4,
        ixjsEighth = 8,
    }
    
    /// <summary>
    /// The eight values run contiguously from 0 to 7, and ixjtNoTransform is the zero value that
    /// default(ImgX_JPGTransforms) yields.
    /// </summary>
    [Guid("A1A0E027-562B-4289-9444-E09F30D06C3A")]
    public enum ImgX_JPGTransforms {
        ixjtNoTransform = 0,
        ixjtFlipHorizontal = 1,
        ixjtFlipVertical = 2,
        ixjtTransverse = 3,
        ixjtTranspose = 4,
        ixjtRotate90 = 5,
        ixjtRotate180 = 6,
        ixjtRotate270 = 7,
    }
    
    /// <summary>
    /// ixlsSolid is 0, so an unset style field means a solid line.
    /// </summary>
    [Guid("04F0C4E8-F730-425B-8B1E-4FEB6DD20192")]
    public enum ImgX_LineStyles {
        ixlsSolid = 0,
        ixlsDash = 1,
        ixlsDot = 2,
        ixlsDashDot = 3,
        ixlsDashDotDot = 4,
    }
    
    /// <summary>
    /// These are the format codes for FromMemoryFile's ImageType parameter. The numbering skips 7
    /// and 8, so code must not treat every integer from 1 to 12 as a valid member. Enum.IsDefined
    /// checks an incoming integer.
    /// </summary>
    [Guid("FFD4C168-BD9C-44FB-8E08-F21A46FA0471")]
    public enum ImgX_MemoryFileTypes {
        ixmfJPG = 1,
        ixmfPNG = 2,
        ixmfTIF = 3,
        ixmfPCX = 4,
        ixmfTGA = 5,
        ixmfBMP = 6,
        ixmfPSD = 9,
        ixmfWBMP = 10,
        ixmfGIF = 11,
        ixmfTLA = 12,
    }
    
    /// <summary>
    /// The five values run contiguously from 0, with ixfmDilation as the zero value.
    /// </summary>
    [Guid("BC481018-98E3-43E8-B386-29BA665C906F")]
    public enum ImgX_MorphologicalFilterTypes {
        ixfmDilation = 0,
        ixfmErosion = 1,
        ixfmOpen = 2,
        ixfmClose = 3,
        ixfmTopHat = 4,
    }
    
    /// <summary>
    /// ixmbLinear is 0, so it is the value of an unset field.
    /// </summary>
    [Guid("67CE23BA-A3AE-4079-9DEA-776CBFBAE49F")]
    public enum ImgX_MotionBlurStyle {
        ixmbLinear = 0,
        ixmbRadial = 1,
        ixmbZoom = 2,
    }
    
    /// <summary>
    /// The four values run contiguously from 0 to 3, with ixnfGaussian as the zero value.
    /// </summary>
    [Guid("C9603C8E-ECA1-4D5E-BD41-456E6140E6DB")]
    public enum ImgX_NoiseFilterTypes {
        ixnfGaussian = 0,
        ixnfNegativeExponential = 1,
        ixnfRayleigh = 2,
        ixnfUniform = 3,
    }
    
    /// <summary>
    /// The four styles run from 0 to 3, and ixotNoWrap is the zero value.
    /// </summary>
    [Guid("CFC01613-F7EA-468E-8F6F-3F7B357C97EB")]
    public enum ImgX_OffsetTransformStyles {
        ixotNoWrap = 0,
        ixotWrapXY = 1,
        ixotWrapX = 2,
        ixotWarpY = 3,
    }
    
    [Guid("FB9E8EF8-7C4C-44AA-8B0C-5B9BC194FDD3")]
    public enum ImgX_Orientation {
        ixoHorizontal = 0,
        ixoVertical = 1,
    }
    
    /// <summary>
    /// The fifteen members run contiguously from 0 to 14, so a stored integer in that range always
    /// maps to a named member. ixotFastBlend is the zero value.
    /// </summary>
    [Guid("0C515878-57A0-4555-B0EC-228C03363524")]
    public enum ImgX_OverlayMergeType {
        ixotFastBlend = 0,
        ixotAccurateBlend = 1,
        ixotLogicalAND = 2,
        ixotLogicalOR = 3,
        ixotLogicalXOR = 4,
        ixotMax = 5,
        ixotMin = 6,
        ixotSum = 7,
        ixotDifference = 8,
        ixotGreaterThenFactor = 9,
        ixotLessThenFactor = 10,
        ixotAbsoluteValueOfDifference = 11,
        ixotMultiply = 12,
        ixotMultiplyWithFactor = 13,
        ixotScreen = 14,
    }
    
    /// <summary>
    /// ixprBase is 2, not 0, so the zero value and default of this type is ixprBaseQuarter.
    /// </summary>
    [Guid("226A8A5C-444D-45E2-A0AC-DCDE54DE5A47")]
    public enum ImgX_PCDResolution {
        ixprBaseQuarter = 0,
        ixprBaseHalf = 1,
        ixprBase = 2,
        ixprBaseX2 = 3,
        ixprBaseX4 = 4,
        ixprBaseX8 = 5,
    }
    
    /// <summary>
    /// Sequential layout with Pack=4 and two 4-byte ints gives an 8-byte struct, with X at offset 0
    /// and Y at offset 4. The render methods receive this struct by ref, either singly or as
    /// arrays.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    [Guid("5D878682-7098-4BDD-AEEB-26A5D505CF2A")]
    public struct ImgX_POINT {
        
        public int X;
        
        public int Y;
    }
    
    /// <summary>
    /// This is a ComImport class with FCanCreate, so constructing it with new asks COM to create
    /// the object registered under this Guid. Each extern method call is then forwarded to that
    /// object through the interfaces listed here.
    /// </summary>
    [Guid("E0540341-C35C-49FB-9832-F09D4C9D87C1")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class ImgX_PaletteClass : _ImgX_Palette, ImgX_Palette {
        
        /// <summary>
        /// The byte index limits callers to entries 0 through 255. An int must be cast to byte, and
        /// in unchecked code 256 wraps to 0.
        /// </summary>
        [DispId(1610809348)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ImgX_Color GetEntry([In] byte Index);
        
        /// <summary>
        /// NewColor is passed by ref, so the caller must supply a variable rather than an
        /// expression. Because the parameter is [In, Out], that variable can hold a different
        /// reference after the call.
        /// </summary>
        [DispId(1610809349)]
        public virtual extern void SetEntry([In] byte Index, 
                                            [In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color NewColor);
        
        /// <summary>
        /// This takes one of ImgX_PaletteTypes, whose zero value is ixptGrayScalePalette.
        /// </summary>
        [DispId(1610809353)]
        public virtual extern void SetPalette([In] ImgX_PaletteTypes PaletteType);
        
        /// <summary>
        /// Exact is an optional ref bool: the caller can omit it or pass a variable to receive a
        /// value. AddIfSpace defaults to false. The result is a byte, matching the index type of
        /// GetEntry and SetEntry, so it can be passed straight back into them.
        /// </summary>
        [DispId(1610809354)]
        public virtual extern byte ClosestPaletteIndex([In, MarshalAs(UnmanagedType.Interface)] ImgX_Color Color, 
                                                       [In, Out, Optional] ref bool Exact, 
                                                       [In] bool AddIfSpace = false);
        
        [DispId(1610809357)]
        public virtual extern bool IsGray();
    }
    
    /// <summary>
    /// ixptGrayScalePalette is 0, so default(ImgX_PaletteTypes) selects it.
    /// </summary>
    [Guid("47B95A22-7BF0-4528-B2F2-A8942D8A2A21")]
    public enum ImgX_PaletteTypes {
        ixptGrayScalePalette = 0,
        ixptSystemPalette = 1,
        ixptWebPalette = 2,
        ixpt16ColorPalette = 3,
        ixptBlackAndWhitePalette = 4,
    }
    
    /// <summary>
    /// ixpcRound is 0, so an unset end cap is round.
    /// </summary>
    [Guid("94E001F3-5DC7-4651-94B5-C87BA8C125EB")]
    public enum ImgX_PenEndCaps {
        ixpcRound = 0,
        ixpcSquare = 1,
        ixpcFlat = 2,
    }
    
    /// <summary>
    /// These values are passed as RasterOp to ImgX_RenderClass.Image, whose default is ixroSrcCopy.
    /// They are not small sequential codes, so they cannot be iterated by range or used as array
    /// indexes. No member is 0, so default(ImgX_RasterOps) is not a named operation.
    /// </summary>
    [Guid("2ADE2AFD-5D3B-4D4B-B0CF-E252408CAAAD")]
    public enum ImgX_RasterOps {
        ixroBlackness = 66,
        ixroDstInvert = 5570569,
        ixroMergeCopy = 12583114,
        ixroMergePaint = 12255782,
        ixroNotSrcCopy = 3342344,
        ixroNotSrcErase = 1114278,
        ixroPatCopy = 15728673,
        ixroPatInvert = 5898313,
        ixroPatPaint = 16452105,
        ixroSrcAnd = 8913094,
        ixroSrcCopy = 13369376,
        ixroSrcErase = 4457256,
        ixroSrcInvert = 6684742,
        ixroSrcPaint = 15597702,
        ixroWhiteness = 16711778,
    }
    
    /// <remarks>
    ///  <para>The CoClass ImgX_RenderClass is a clone of ImgX_Render and Represents the same coclass.</para>
    ///  <para>Guid: 46C78621-5EDF-45DA-A4D9-B8EF30B3BF43</para>
    /// </remarks>
    [Guid("46C78621-5EDF-45DA-A4D9-B8EF30B3BF43")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("Atalasoft.ImgX6Interop.__ImgX_Render\0\0")]
    [ComImport()]
    public class ImgX_RenderClass : _ImgX_Render, ImgX_Render, __ImgX_Render_Event {
        
        /// <summary>
        /// This getter and set_Font share DispId 1745027077, which makes them the two halves of one
        /// COM property. SpecialName marks both as accessor methods rather than ordinary calls.
        /// </summary>
        [SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1745027077)]
        public virtual extern ImgX_Font get_Font();
        
        /// <summary>
        /// The new font is passed by ref, so callers must assign it through a variable, and the
        /// reference in that variable can differ after the call.
        /// </summary>
        [SpecialName]
        [DispId(1745027077)]
        public virtual extern void set_Font([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Font p0);
        
        /// <summary>
        /// This getter and set_ForeColor share DispId 1745027076 and together form one COM
        /// property, in the same way as Font.
        /// </summary>
        [SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1745027076)]
        public virtual extern ImgX_Color get_ForeColor();
        
        /// <summary>
        /// The color is passed by ref, so the caller must pass a variable, which may hold a
        /// different reference on return.
        /// </summary>
        [SpecialName]
        [DispId(1745027076)]
        public virtual extern void set_ForeColor([In, Out, MarshalAs(UnmanagedType.Interface)] ref ImgX_Color p0);

        /// <summary>
        /// This draws onto the device context identified by hDC, which is passed as an int. The
        /// From and To values describe a source and a destination rectangle and all default to 0.
        /// RasterOp defaults to ixroSrcCopy and MergeAlpha to false. TopImage is an optional ref
        /// argument and can be left out.
        /// </summary>
        [DispId(1610809352)]
        public virtual extern void Image([In] int hDC, 
                                         [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref ImgX_Image TopImage, 
                                         [In] int FromX = 0, 
                                         [In] int FromY = 0, 
                                         [In] int FromW = 0, 
                                         [In] int FromH = 0, 
                                         [In] int ToX = 0, 
                                         [In] int ToY = 0, 
                                         [In] int ToW = 0, 
                                         [In] int ToH = 0, 
                                         [In] ImgX_RasterOps RasterOp = ImgX_RasterOps.ixroSrcCopy, 
                                         [In] bool MergeAlpha = false);
        
        /// <summary>
        /// The string is marshalled as a BSTR. Unlike Image's coordinates, X and Y have no default
        /// and must be given.
        /// </summary>
        [DispId(1610809354)]
        public virtual extern void Text([In] int hDC, 
                                        [In] int X, 
                                        [In] int Y, 
                                        [In, MarshalAs(UnmanagedType.BStr)] string Text);
        
        /// <summary>
        /// Both endpoints are passed by ref, so they must be variables; new ImgX_POINT expressions
        /// cannot be written inline.
        /// </summary>
        [DispId(1610809355)]
        public virtual extern void SingleLine([In] int hDC, 
                                              [In, Out] ref ImgX_POINT StartPoint, 
                                              [In, Out] ref ImgX_POINT EndPoint);
        
        /// <summary>
        /// StartPoint is passed separately from the Points array. The array itself goes by ref, so
        /// the variable may refer to a different array after the call.
        /// </summary>
        [DispId(1610809356)]
        public virtual extern void Lines([In] int hDC, 
                                         [In, Out] ref ImgX_POINT StartPoint, 
                                         [In, Out] ref ImgX_POINT[] Points);
        
        /// <summary>
        /// SmartFill has no default value, so every call must state it.
        /// </summary>
        [DispId(1610809357)]
        public virtual extern void Polygon([In] int hDC, 
                                           [In, Out] ref ImgX_POINT[] Points, 
                                           [In] bool SmartFill);
        
        /// <summary>
        /// Both corner points are passed by ref. RoundingX and RoundingY default to 0.
        /// </summary>
        [DispId(1610809358)]
        public virtual extern void Rectangle([In] int hDC, 
                                             [In, Out] ref ImgX_POINT StartPoint, 
                                             [In, Out] ref ImgX_POINT EndPoint, 
                                             [In] int RoundingX = 0, 
                                             [In] int RoundingY = 0);
        
        /// <summary>
        /// Center is passed by ref. RadiusX and RadiusY are separate arguments, and neither has a
        /// default.
        /// </summary>
        [DispId(1610809359)]
        public virtual extern void Ellipse([In] int hDC, 
                                           [In, Out] ref ImgX_POINT Center, 
                                           [In] int RadiusX, 
                                           [In] int RadiusY);
        
        /// <summary>
        /// The parameter order here is Top then Left, whereas ChannelHistogram takes Left then Top.
        /// A positional call copied from one method to the other swaps the coordinates; named
        /// arguments avoid this. Height defaults to 100.
        /// </summary>
        [DispId(1610809360)]
        public virtual extern void BrightnessHistogram([In] int hDC, 
                                                       [In] int Top = 0, 
                                                       [In] int Left = 0, 
                                                       [In] int Height = 100);
        
        /// <summary>
        /// Channel defaults to 0, and Left comes before Top, the reverse of BrightnessHistogram.
        /// Height also defaults to 100.
        /// </summary>
        [DispId(1610809361)]
        public virtual extern void ChannelHistogram([In] int hDC, 
                                                    [In] int Channel = 0, 
                                                    [In] int Left = 0, 
                                                    [In] int Top = 0, 
                                                    [In] int Height = 100);

        /// <summary>
        /// w and h are ref ints, so the caller must provide variables, and their values can change
        /// on return. Alignment defaults to ixtaLeft.
        /// </summary>
        [DispId(1610809363)]
        public virtual extern void TextBound([In] int hDC, 
                                             [In] int X, 
                                             [In] int Y, 
                                             [In, Out] ref int w, 
                                             [In, Out] ref int h, 
                                             [In, MarshalAs(UnmanagedType.BStr)] string Text, 
                                             [In] ImgX_TextAlignments Alignment = ImgX_TextAlignments.ixtaLeft);
    }
}
