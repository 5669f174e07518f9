/*
 * Declares opaque fixed-size value types for objects of the boost signals library. Each type has a
 * pointer-based copy and destroy pair that forwards straight to a matching Module1 routine. The
 * Size attribute reserves exactly that many bytes. Managed code never reads the fields inside.
 */
using System.Runtime.InteropServices;

namespace boost
{
/// <summary>
/// Eight bytes. Copy and destroy take raw pointers, so the caller owns both buffers.
/// </summary>
[StructLayout(LayoutKind.Sequential, Size = 8)]
internal struct NativeRecord
{
public static unsafe void CopyNativeRecord(NativeRecord* destination, NativeRecord* source)
{
Module1.CopyRecord(destination, source);
}

public static unsafe void DestroyNativeRecord(NativeRecord* record)
{
Module1.DestroyRecord(record);
}
}

/// <summary>
/// Thirty-two bytes, the same as NativeBuffer and the largest size in this file.
/// </summary>
[StructLayout(LayoutKind.Sequential, Size = 32)]
internal struct NativeVector
{
public static unsafe void CopyNativeVector(NativeVector* destination, NativeVector* source)
{
Module1.CopyVector(destination, source);
}

public static unsafe void DestroyNativeVector(NativeVector* vector)
{
Module1.DestroyVector(vector);
}
}

[StructLayout(LayoutKind.Sequential, Size = 32)]
internal struct NativeBuffer
{
public static unsafe void CopyNativeBuffer(NativeBuffer* destination, NativeBuffer* source)
{
Module1.CopyBuffer(destination, source);
}

public static unsafe void DestroyNativeBuffer(NativeBuffer* buffer)
{
Module1.DestroyBuffer(buffer);
}
}

/// <summary>
/// Eight bytes, handled by the same copy and destroy pattern.
/// </summary>
[StructLayout(LayoutKind.Sequential, Size = 8)]
internal struct NativeCounter
{
public static unsafe void CopyNativeCounter(NativeCounter* destination, NativeCounter* source)
{
Module1.CopyCounter(destination, source);
}

public static unsafe void DestroyNativeCounter(NativeCounter* counter)
{
Module1.DestroyCounter(counter);
}
}

namespace _bi
{
/// <summary>
/// Four bytes, the smallest size in this file.
/// </summary>
[StructLayout(LayoutKind.Sequential, Size = 4)]
internal struct NativeFlag
{
public static unsafe void CopyNativeFlag(NativeFlag* destination, NativeFlag* source)
{
Module1.CopyFlag(destination, source);
}

public static unsafe void DestroyNativeFlag(NativeFlag* flag)
{
Module1.DestroyFlag(flag);
}
}

/// <summary>
/// Eight bytes. CopyBinding receives both addresses and does not allocate them.
/// </summary>
[StructLayout(LayoutKind.Sequential, Size = 8)]
internal struct NativeBinding
{
public static unsafe void CopyNativeBinding(NativeBinding* destination, NativeBinding* source)
{
Module1.CopyBinding(destination, source);
}

public static unsafe void DestroyNativeBinding(NativeBinding* binding)
{
Module1.DestroyBinding(binding);
}
}
}
}
