/*
 * 8-byte opaque native value whose copy and destroy operations are delegated to Module1's storage
 * routines.
 */
using System.Runtime.InteropServices;

namespace boost
{
[StructLayout(LayoutKind.Sequential, Size = 8)]
internal struct NativeStorage
{
public static unsafe void CopyNativeStorage(NativeStorage* destination, NativeStorage* source)
{
Module1.CopyStorage(destination, source);
}

public static unsafe void DestroyNativeStorage(NativeStorage* storage)
{
Module1.DestroyStorage(storage);
}
}
}
