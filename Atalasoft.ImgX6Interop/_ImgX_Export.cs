/*
 * Declares a COM object's export methods as a .NET interface. They hand the image out to the
 * clipboard, as OLE IPicture objects, as VARIANT or byte arrays, or to files and memory buffers.
 * Members are runtime-implemented ComImport calls, so nothing runs in managed code and no state is
 * kept on this side.
 */
using stdole;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Atalasoft.ImgX6Interop
{
    [Guid("67E43449-4043-449A-B26C-087BD8BFCC17")]
    [ComImport]
    [TypeLibType(4304)]
    public interface _ImgX_Export
    {
        [DispId(0x60030000)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ToClipboard();

        [DispId(0x60030001)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int ToDIB();

        [DispId(0x60030002)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IPicture ToPicture();

        /// <summary>
        /// The bitmap pointer travels as a 32-bit int. PixelFormat is an optional ref defaulting to
        /// 0 and is copied back after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60030003)]
        void ToDotNet([In] int BitmapPointer, [Optional, Out, In, DefaultParameterValue(0)] ref int PixelFormat);

        /// <summary>
        /// UnmanagedType.Struct on an object return marshals a COM VARIANT into a managed object,
        /// so callers must cast the result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60030004)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ToVariantArray();

        /// <summary>
        /// The byte array crosses as a SAFEARRAY in both directions, so the caller's variable may
        /// be replaced by a new array.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60030005)]
        void ToByteArray([Out, In] ref byte[] Buffer);
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ToFile([MarshalAs(UnmanagedType.BStr), In] string ImagePath, [In] ImgX_FileSaveTypes ImageType, [In] int BitsPerPixel = 0, [In] bool Multipage = true);

        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x60030007)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        object ToMemoryFileVariant([In] ImgX_MemoryFileTypes ImageType, [In] int BitsPerPixel = 0, [In] bool Multipage = true);

        /// <summary>
        /// Uses the same in-and-out buffer as ToByteArray. BitsPerPixel defaults to 0 and Multipage
        /// to true, as in ToFile and ToMemoryFileVariant.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x60030008)]
        void ToMemoryFile([Out, In] ref byte[] Buffer, [In] ImgX_MemoryFileTypes ImageType, [In] int BitsPerPixel = 0, [In] bool Multipage = true);

        [DispId(0x6003000B)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IPicture ToIcon([In] int Width = 0, [In] int Height = 0, [In] bool GrayScale = false);

        [DispId(0x6003000C)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IPicture ToCursor([In] int Width = 0, [In] int Height = 0, [In] int HotSpotX = 0, [In] int HotSpotY = 0, [In] bool GrayScale = false);

        [DispId(0x6003000F)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AppendTIFF([MarshalAs(UnmanagedType.BStr), In] string FileName);
    }
}
