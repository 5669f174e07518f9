/*
 * Opaque 4-byte native value whose copying and destruction are handed to Module1's device-manager
 * handle routines.
 */
using System.Runtime.InteropServices;

[StructLayout(LayoutKind.Sequential, Size = 4)]
internal struct NativeToken
{
public static unsafe void CopyNativeToken(NativeToken* destination, NativeToken* source)
{
Module1.CopyDeviceManagerHandle(destination, source);
}

public static unsafe void DestroyNativeToken(NativeToken* token)
{
Module1.FreeDeviceManagerHandle(token);
}
}
