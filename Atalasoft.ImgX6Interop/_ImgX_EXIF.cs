/*
 * Declares a COM collection as a .NET interface, so .NET code can check for entries, add, remove,
 * clear and enumerate them. Entries are identified by a tag ID and an IFD value. The interface is
 * ComImport with runtime-implemented members, so every call goes to the native object by vtable
 * slot and dispatch ID. For that reason member order must not change.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Atalasoft.ImgX6Interop
{
    [Guid("056F82AB-19A3-4517-9495-E508204A0442")]
    [TypeLibType(4304)]
    [ComImport]
    public interface _ImgX_EXIF : IEnumerable
    {
        /// <summary>
        /// Dispatch ID -4 is the COM standard ID for an enumerator. The custom marshaler wraps the
        /// returned COM enumerator as an IEnumerator, so foreach works. The member is redeclared
        /// with new so that it carries this marshaling.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.3300.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();

        [DispId(0x60030007)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool ContainsEXIF();

        [DispId(0x60030008)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool Add([In] ImgX_EXIFTagIDs ID, [In] ImgX_EXIFIFDs IFD, [MarshalAs(UnmanagedType.BStr), In] string Description = "");

        /// <summary>
        /// The tag is marshaled in and back out, so the caller's variable may refer to a different
        /// object after the call.
        /// </summary>
        [DispId(0x60030009)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool Remove([MarshalAs(UnmanagedType.Interface), Out, In] ref ImgX_EXIFTag Tag);

        [DispId(0x6003000A)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Clear();

        [DispId(0x6003000E)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void PopulateStandardTags([In] bool RemoveUnusedTags = false);

        [DispId(0x60030013)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        ImgX_EXIFTagIDs ConvertDescriptionToID([MarshalAs(UnmanagedType.BStr), In] string Tag);
    }
}
