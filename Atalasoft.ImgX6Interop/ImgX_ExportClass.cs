/*
 * Declares the managed view of a COM image-export component: a hidden interface listing export
 * operations, three integer enumerations for file formats and fill styles, and a coclass whose
 * extern methods the runtime forwards to the native object. No method has a managed body, and each
 * DispId identifies its member for late-bound callers. Enum arguments cross the boundary as their
 * integer values, so renumbering a member changes what the native side receives.
 */
namespace Atalasoft.ImgX6Interop {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComImport with a Guid makes the runtime treat this as an existing COM interface with that
    /// IID; for such interfaces the declaration order fixes the vtable slots, so members must not
    /// be reordered or inserted.
    /// </summary>
    [ComImport()]
    [Guid("3C757E94-4992-4250-A00D-A60C8C822105")]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface ImgX_ExportV0 {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020000)]
        void ToClipboard();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020001)]
        int ToDIB();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020002)]
        [return: MarshalAs(UnmanagedType.Interface)]
        stdole.IPicture ToPicture();
        
        /// <summary>
        /// PixelFormat is passed by reference, so the callee may change it; when a caller omits it,
        /// 0 is sent.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020003)]
        void ToDotNet([In()] int BitmapPointer, [In()] [Out()] [Optional()] [DefaultParameterValue(0)] ref int PixelFormat);
        
        /// <summary>
        /// The return crosses as a VARIANT, so the caller receives whatever boxed value or array
        /// the native side stored in it and must cast it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020004)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ToVariantArray();
        
        /// <summary>
        /// By default a managed array crosses COM as a SAFEARRAY, and being in/out by ref, the
        /// callee may hand back a different array than the one passed in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020005)]
        void ToByteArray([In()] [Out()] ref byte[] Buffer);
        
        /// <summary>
        /// Omitted arguments become BitsPerPixel 0 and Multipage true; under default COM
        /// marshalling the bool travels as a VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020006)]
        void ToFile([In()] [MarshalAs(UnmanagedType.BStr)] string ImagePath, [In()] ImgX_FileSaveTypes ImageType, [In()] [Optional()] [DefaultParameterValue(0)] int BitsPerPixel, [In()] [Optional()] [DefaultParameterValue(true)] bool Multipage);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020007)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ToMemoryFileVariant([In()] ImgX_MemoryFileTypes ImageType, [In()] [Optional()] [DefaultParameterValue(0)] int BitsPerPixel, [In()] [Optional()] [DefaultParameterValue(true)] bool Multipage);
        
        /// <summary>
        /// Same defaults as ToFile, but the encoded image is returned through Buffer, which the
        /// callee may replace.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020008)]
        void ToMemoryFile([In()] [Out()] ref byte[] Buffer, [In()] ImgX_MemoryFileTypes ImageType, [In()] [Optional()] [DefaultParameterValue(0)] int BitsPerPixel, [In()] [Optional()] [DefaultParameterValue(true)] bool Multipage);
        
        /// <summary>
        /// With every argument omitted the call sends Width 0, Height 0 and GrayScale false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6002000b)]
        [return: MarshalAs(UnmanagedType.Interface)]
        stdole.IPicture ToIcon([In()] [Optional()] [DefaultParameterValue(0)] int Width, [In()] [Optional()] [DefaultParameterValue(0)] int Height, [In()] [Optional()] [DefaultParameterValue(false)] bool GrayScale);
        
        /// <summary>
        /// Omitting all arguments sends zeros for both sizes and both hotspot coordinates, and
        /// false for GrayScale.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6002000c)]
        [return: MarshalAs(UnmanagedType.Interface)]
        stdole.IPicture ToCursor([In()] [Optional()] [DefaultParameterValue(0)] int Width, [In()] [Optional()] [DefaultParameterValue(0)] int Height, [In()] [Optional()] [DefaultParameterValue(0)] int HotSpotX, [In()] [Optional()] [DefaultParameterValue(0)] int HotSpotY, [In()] [Optional()] [DefaultParameterValue(false)] bool GrayScale);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6002000f)]
        void AppendTIFF([In()] [MarshalAs(UnmanagedType.BStr)] string FileName);
    }

    /// <summary>
    /// Numbering starts at 1 with no zero member, so default(ImgX_FileSaveTypes) is not a named
    /// value.
    /// </summary>
    [GuidAttribute("A96D1707-6A34-4A0E-BCD2-7F5A820A0724")]
    public enum ImgX_FileSaveTypes {
        
        ixfsJPG = 1,

        ixfsPNG = 2,

        ixfsTIF = 3,

        ixfsPCX = 4,

        ixfsTGA = 5,

        ixfsBMP = 6,

        ixfsWMF = 7,

        ixfsEMF = 8,

        ixfsPSD = 9,

        ixfsWBMP = 10,

        ixfsGIF = 11,

        ixfsTLA = 12,
    }
    
    /// <summary>
    /// Values 1 to 12 line up with ImgX_FileSaveTypes, so an integer cast between the two keeps
    /// those formats; 0 and 13 have no save counterpart.
    /// </summary>
    [GuidAttribute("B877B914-7143-4219-B385-7A640819E2FE")]
    public enum ImgX_FileOpenTypes {
        
        ixfoUnknown = 0,

        ixfoJPG = 1,

        ixfoPNG = 2,

        ixfoTIF = 3,

        ixfoPCX = 4,

        ixfoTGA = 5,

        ixfoBMP = 6,

        ixfoWMF = 7,

        ixfoEMF = 8,

        ixfoPSD = 9,

        ixfoWBMP = 10,

        ixfoGIF = 11,

        ixfoTLA = 12,

        ixfoPCD = 13,
    }

    /// <summary>
    /// Names are scoped per enum, so ixfsNone here does not clash with the ixfs save-type members;
    /// -1 precedes the styles numbered from 0.
    /// </summary>
    [GuidAttribute("FC697F6F-3A2E-432D-8D0C-3F78B1A255B5")]
    public enum ImgX_FillStyles {
        
        ixfsNone = -1,

        ixfsHorizontal = 0,

        ixfsVertical = 1,

        ixfsForwardDiagonal = 2,

        ixfsBackwardDiagonal = 3,

        ixfsCross = 4,

        ixfsDiagonalCross = 5,

        ixfsSolid = 6,
    }

    /// <summary>
    /// Creating this class with new asks COM for the object registered under its CLSID.
    /// ClassInterface None stops the runtime generating a class interface, and ComSourceInterfaces
    /// names the event interface through which managed handlers are connected. Each method carries
    /// the same DispId as its counterpart in ImgX_ExportV0.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("BAE6718F-49EB-4C4C-B44D-91E5C82326B6")]
    [ComSourceInterfaces("Atalasoft.ImgX6Interop.__ImgX_Export")]
    [ComImport()]
    public class ImgX_ExportClass : _ImgX_Export, ImgX_Export, __ImgX_Export_Event {
        
        /// <summary>
        /// extern with InternalCall leaves the body to the runtime, which forwards the call to the
        /// COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020000)]
        public virtual extern void ToClipboard();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020001)]
        public virtual extern int ToDIB();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x60020002)]
        public virtual extern stdole.IPicture ToPicture();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020003)]
        public virtual extern void ToDotNet([In()] int BitmapPointer, [In()] [Out()] [Optional()] [DefaultParameterValue(0)] ref int PixelFormat);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x60020004)]
        public virtual extern object ToVariantArray();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020005)]
        public virtual extern void ToByteArray([In()] [Out()] ref byte[] Buffer);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020006)]
        public virtual extern void ToFile([In()] [MarshalAs(UnmanagedType.BStr)] string ImagePath, [In()] ImgX_FileSaveTypes ImageType, [In()] [Optional()] [DefaultParameterValue(0)] int BitsPerPixel, [In()] [Optional()] [DefaultParameterValue(true)] bool Multipage);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x60020007)]
        public virtual extern object ToMemoryFileVariant([In()] ImgX_MemoryFileTypes ImageType, [In()] [Optional()] [DefaultParameterValue(0)] int BitsPerPixel, [In()] [Optional()] [DefaultParameterValue(true)] bool Multipage);

        /// <summary>
        /// Buffer is in/out, so the array the caller holds after the call may not be the one it
        /// passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020008)]
        public virtual extern void ToMemoryFile([In()] [Out()] ref byte[] Buffer, [In()] ImgX_MemoryFileTypes ImageType, [In()] [Optional()] [DefaultParameterValue(0)] int BitsPerPixel, [In()] [Optional()] [DefaultParameterValue(true)] bool Multipage);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x6002000b)]
        public virtual extern stdole.IPicture ToIcon([In()] [Optional()] [DefaultParameterValue(0)] int Width, [In()] [Optional()] [DefaultParameterValue(0)] int Height, [In()] [Optional()] [DefaultParameterValue(false)] bool GrayScale);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x6002000c)]
        public virtual extern stdole.IPicture ToCursor([In()] [Optional()] [DefaultParameterValue(0)] int Width, [In()] [Optional()] [DefaultParameterValue(0)] int Height, [In()] [Optional()] [DefaultParameterValue(0)] int HotSpotX, [In()] [Optional()] [DefaultParameterValue(0)] int HotSpotY, [In()] [Optional()] [DefaultParameterValue(false)] bool GrayScale);

        /// <summary>
        /// FileName crosses as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6002000f)]
        public virtual extern void AppendTIFF([In()] [MarshalAs(UnmanagedType.BStr)] string FileName);
    }
}
