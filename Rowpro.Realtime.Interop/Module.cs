/*
 * Declares native entry points and implements small managed helpers that read and write native
 * objects by raw byte offset. Pointer fields are read and written as 4-byte ints, so every offset
 * here assumes 4-byte pointers. The vector helpers share one layout: first, last and
 * end-of-storage pointers sit at offsets 4, 8 and 12. They turn byte spans into counts by the
 * element size, which is 4 for pointer elements, 44 for ComputerData, 64 for SingleStroke and 72
 * for SingleSplit. Storage comes from @new and goes back through delete. Callbacks recover their
 * managed target from a GCHandle passed as a native void pointer, and the race-client setters
 * store a field and call NotifyRowState only when its value changes.
 */
using Microsoft.VisualC;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Security;
using System;

/// <summary>
/// Bridge between managed code and native display, race, session, smart-card and OpenGL code. The
/// externs call native routines directly. The helpers read native objects at fixed byte offsets, so
/// every offset here must match the native layout of the same build.
/// </summary>
internal partial class Module
{
    /// <summary>
    /// SuppressUnmanagedCodeSecurity skips the security stack walk on each call. That matters for
    /// routines called every frame.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void DestroyException(exception* p0);

    /// <summary>
    /// Destroys a native string through its pointer. DestroyComputerData passes the start of a
    /// ComputerData here. Freeing the element's own memory is a separate delete, which only
    /// DeleteComputerData performs, and only when bit 0 of its flags is set.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void DestroyString(std.NativeString* p0);

    /// <summary>
    /// Returns the character pointer of a native string. GetLogicErrorMessage reaches it with a
    /// string pointer formed 12 bytes into a logic_error and hands the result straight back without
    /// copying or freeing it.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe sbyte* GetStringChars(std.NativeString* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void delete(void* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void ReleaseObject(void* p0);

    /// <summary>
    /// Takes a byte count and returns untyped memory. DuplicateString uses it for its copies and
    /// asks for the strlen result plus one, so the terminator fits.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void* AllocateBlock(uint p0);

    /// <summary>
    /// Returns the length of a NUL-terminated string without counting the terminator. That is why
    /// DuplicateString adds 1 before allocating.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe uint strlen(sbyte* p0);

    /// <summary>
    /// Constructor routine in the shape used throughout this class: the caller supplies the storage
    /// as p0 and gets back a pointer of the same type. The managed constructors further down follow
    /// the same shape and return their first argument unchanged.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Display3D.BlockManagerCourseProfile* ConstructBlockManagerCourseProfile(Rowpro.Realtime.Display3D.BlockManagerCourseProfile* p0);

    /// <summary>
    /// Allocates p0 bytes. The vector and list allocators compute the byte count themselves as
    /// count × 4, × 40 or × 64 before calling. AllocateStorage compares the count with its limit
    /// first, so its product cannot wrap. A managed two-argument overload further down shares this
    /// name but allocates nothing.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void* @new(uint p0);

    /// <summary>
    /// The course-profile setters come in three numbered pairs, each with a text setter taking an
    /// sbyte pointer and a value setter taking a double. The same numbered pattern repeats below
    /// for MinimalCourseProfile.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SetCourseProfileText(Rowpro.Realtime.Display3D.BlockManagerCourseProfile* p0, sbyte* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SetCourseProfileValue(Rowpro.Realtime.Display3D.BlockManagerCourseProfile* p0, double p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SetCourseProfileText2(Rowpro.Realtime.Display3D.BlockManagerCourseProfile* p0, sbyte* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SetCourseProfileValue2(Rowpro.Realtime.Display3D.BlockManagerCourseProfile* p0, double p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SetCourseProfileText3(Rowpro.Realtime.Display3D.BlockManagerCourseProfile* p0, sbyte* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SetCourseProfileValue3(Rowpro.Realtime.Display3D.BlockManagerCourseProfile* p0, double p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SetCourseProfileIndex(Rowpro.Realtime.Display3D.BlockManagerCourseProfile* p0, int p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void ReleaseInputStream(std.u* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.u* CreateInputStream(std.ai* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void InitializeReader(std.r* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.r* GetReader(std.ah* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void ResetInputStream(std.u* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void DestroyReader(std.r* p0);

    /// <summary>
    /// Copy-constructs a native string into p0 from p1. The overloads below build one from a char
    /// pointer, or from a uint and a single char.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe std.NativeString* ConstructString(std.NativeString* p0, std.NativeString* p1);

    /// <summary>
    /// Copy-constructs an exception into p0 from p1. A one-argument overload further down
    /// constructs one without a source.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe exception* ConstructException(exception* p0, exception* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void ReleaseLock(std._Lockit* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void DestroyFacet(std.locale.facet* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void DeleteFacet(std.locale.facet* p0);

    /// <summary>
    /// Raises a native C++ exception from an object pointer and its throw information. Control does
    /// not return to the caller, so any cleanup must happen before this call.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void _CxxThrowException(void* p0, _s__ThrowInfo* p1);

    /// <summary>
    /// Constructs a bad_cast into caller storage p0, taking its message as a char pointer.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe bad_cast* ConstructBadCast(bad_cast* p0, sbyte* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe uint RegisterFacet(std.locale.facet** p0);

    /// <summary>
    /// Takes a locale and a uint index, the same type of value GetLocaleId returns, and yields a
    /// facet pointer.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.locale.facet* GetLocaleFacet(std.locale* p0, uint p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe uint GetLocaleId(std.locale.id* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe std._Lockit* ConstructLock(std._Lockit* p0, int p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe uint RegisterWideFacet(std.locale.facet** p0);

    /// <summary>
    /// Appends p1 to p0 and returns a pointer of the same type as p0. The overloads below append a
    /// char pointer or a single char instead of another native string.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.NativeString* AppendString(std.NativeString* p0, std.NativeString* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe std.NativeString* ConstructString(std.NativeString* p0, sbyte* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe std.NativeString* ConstructString(std.NativeString* p0, uint p1, sbyte p2);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.NativeString* AppendString(std.NativeString* p0, sbyte* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.NativeString* AppendString(std.NativeString* p0, sbyte p1);

    /// <summary>
    /// The wide-string routines mirror the narrow ones, with ushort characters in place of sbyte.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void DestroyWideString(std.NativeWideString* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.NativeWideString* AssignWideString(std.NativeWideString* p0, std.NativeWideString* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe std.NativeWideString* ConstructWideString(std.NativeWideString* p0, std.NativeWideString* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe std.NativeWideString* ConstructWideString(std.NativeWideString* p0, ushort* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe std.NativeWideString* ConstructWideString(std.NativeWideString* p0, uint p1, ushort p2);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.NativeWideString* AssignWideString(std.NativeWideString* p0, ushort* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.NativeWideString* AssignWideString(std.NativeWideString* p0, ushort p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.m* GetOutputStream(std.m* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.m* GetBufferStream(std.ai* p0);

    /// <summary>
    /// MarshalAs U1 reads the native bool as one byte. Without it the default 4-byte Win32 BOOL
    /// would be read, and stray upper bits could turn false into true. Each bool-returning extern
    /// here carries the same attribute for the same reason.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [return: MarshalAs(UnmanagedType.U1)]
    [DllImport(Lib)]
    public static extern unsafe bool IsStreamGood(std.ios_base* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void CompleteOutput(std.m* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [return: MarshalAs(UnmanagedType.U1)]
    [DllImport(Lib)]
    public static extern bool UncaughtException();

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [return: MarshalAs(UnmanagedType.U1)]
    [DllImport(Lib)]
    public static extern unsafe bool PrepareInput(std.o* p0, bool p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [return: MarshalAs(UnmanagedType.U1)]
    [DllImport(Lib)]
    public static extern unsafe bool PrepareInput(std.p* p0, bool p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.n* FlushStream(std.n* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.n* GetTiedStream(std.ah* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void CompleteOutput(std.n* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int StreamWidth(std.ios_base* p0, int p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void __CxxUnregisterExceptionObject(void* p0, int p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SetStreamState(std.ah* p0, int p1, bool p2);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int __CxxRegisterExceptionObject(void* p0, void* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int PeekChar(std.r* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.NativeString* AppendChars(std.NativeString* p0, uint p1, sbyte p2);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe sbyte ToChar(int* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [return: MarshalAs(UnmanagedType.U1)]
    [DllImport(Lib)]
    public static extern unsafe bool IsCharType(std.j* p0, short p1, sbyte p2);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [return: MarshalAs(UnmanagedType.U1)]
    [DllImport(Lib)]
    public static extern unsafe bool EqualsIntType(int* p0, int* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int NextChar(std.r* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe uint StringSize(std.NativeString* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int StreamWidth(std.ios_base* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.NativeString* EraseString(std.NativeString* p0, uint p1, uint p2);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void DestroyLocale(std.locale* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.locale* GetStreamLocale(std.ios_base* p0, std.locale* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern int __CxxQueryExceptionSize();

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int __CxxDetectRethrow(void* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int __CxxExceptionFilter(void* p0, void* p1, int p2, void* p3);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe uint StringLength(std.NativeString* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int TakeChar(std.r* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int ParseInteger(sbyte* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe sbyte* StringCharAt(std.NativeString* p0, uint p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe sbyte GetFillChar(std.ah* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int PutChar(std.r* p0, sbyte p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int GetStreamFlags(std.ios_base* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void InitializeBuffer(std.ai* p0, int p1, bool p2);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe ushort GetWideFill(std.u* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.NativeWideString* AppendWideChars(std.NativeWideString* p0, uint p1, ushort p2);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe ushort ToWideChar(ushort* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [return: MarshalAs(UnmanagedType.U1)]
    [DllImport(Lib)]
    public static extern unsafe bool IsCharType(std.k* p0, short p1, ushort p2);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [return: MarshalAs(UnmanagedType.U1)]
    [DllImport(Lib)]
    public static extern unsafe bool EqualsIntType(ushort* p0, ushort* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe ushort ReadWideChar(std.u* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe uint WideStringSize(std.NativeWideString* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.NativeWideString* EraseWideString(std.NativeWideString* p0, uint p1, uint p2);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe uint WideStringLength(std.NativeWideString* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe ushort PeekWideChar(std.u* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe ushort ToWideIntType(ushort* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe ushort* WideStringCharAt(std.NativeWideString* p0, uint p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe ushort ReadBufferWideChar(std.ai* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe ushort SetWideFill(std.u* p0, ushort p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe sbyte WidenChar(std.ah* p0, sbyte p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe ushort WidenBufferChar(std.ai* p0, sbyte p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe exception* ConstructException(exception* p0);

    /// <summary>
    /// Pane-manager constructor. The 2D manager takes an extra bool, while the other pane managers
    /// take only their storage.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Display.C2DPaneManager* ConstructC2DPaneManager(Rowpro.Realtime.Display.C2DPaneManager* p0, bool p1);

    /// <summary>
    /// Copies p2 bytes from p1 to p0 even when the ranges overlap, and returns p0. CopyBackward
    /// returns that value as the start of the moved block, and UninitializedCopy adds the byte
    /// count to it to get the end.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void* memmove(void* p0, void* p1, uint p2);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Display.C3DPaneManager* ConstructC3DPaneManager(Rowpro.Realtime.Display.C3DPaneManager* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void AttachCourseProfile(Rowpro.Realtime.Display3D.CourseProfile* p0, Rowpro.Realtime.Display3D.Director* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Datasource.CoachBoat* ConstructCoachBoat(Rowpro.Realtime.Datasource.CoachBoat* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Display3D.CoachCourseProfile* ConstructCoachCourseProfile(Rowpro.Realtime.Display3D.CoachCourseProfile* p0);

    /// <summary>
    /// Segment constructors take their storage, a RowSession pointer and, for most kinds, a
    /// SegmentTargetU pointer, followed by kind-specific numbers. ConstructConconiWorkoutSegment
    /// takes three doubles and no target.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Session.CoachSegment* ConstructCoachSegment(Rowpro.Realtime.Session.CoachSegment* p0, Rowpro.Realtime.Session.RowSession* p1, Rowpro.Realtime.Datasource.SegmentTargetU* p2);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Display.ConconiPaneManager* ConstructConconiPaneManager(Rowpro.Realtime.Display.ConconiPaneManager* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Session.ConconiWorkoutSegment* ConstructConconiWorkoutSegment(Rowpro.Realtime.Session.ConconiWorkoutSegment* p0, Rowpro.Realtime.Session.RowSession* p1, double p2, double p3, double p4);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Session.CountUpSegment* ConstructCountUpSegment(Rowpro.Realtime.Session.CountUpSegment* p0, Rowpro.Realtime.Session.RowSession* p1, Rowpro.Realtime.Datasource.SegmentTargetU* p2, double p3);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Display3D.DirectorAerial* ConstructDirectorAerial(Rowpro.Realtime.Display3D.DirectorAerial* p0, bool p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Display3D.DirectorCoach* ConstructDirectorCoach(Rowpro.Realtime.Display3D.DirectorCoach* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Display3D.DirectorInternet* ConstructDirectorInternet(Rowpro.Realtime.Display3D.DirectorInternet* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Display3D.DirectorOarsman* ConstructDirectorOarsman(Rowpro.Realtime.Display3D.DirectorOarsman* p0);

    /// <summary>
    /// The managed name differs from the exported name given in EntryPoint. The C# method can be
    /// renamed freely, but EntryPoint must keep matching the native export, or the first call fails
    /// with EntryPointNotFoundException.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "NativeRoutine1")]
    public static extern void StopDiscovery();

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "NativeRoutine2")]
    public static extern void StartDiscovery();

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern void NativeRoutine3();

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "MediatorProcessCommands")]
    public static extern unsafe void Mediator_ProcessCommands(Rowpro.Realtime.Display.DisplayMediator* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern void NativeRoutine4();

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int _DllMainCRTStartup(void* p0, uint p1, void* p2);

    /// <summary>
    /// Blocks the calling thread, taking milliseconds.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern void Sleep(uint p0);

    /// <summary>
    /// Atomically stores `p1` and returns the previous value. This is the basis for flags shared
    /// between threads.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int InterlockedExchange(int* p0, int p1);

    /// <summary>
    /// Returns the calling thread's identifier as a uint.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern uint GetCurrentThreadId();

    /// <summary>
    /// The Mediator_ declarations take a DisplayMediator pointer first. Their readable managed
    /// names are set here, while the exports they bind to are the generic names in EntryPoint.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "MediatorAction1")]
    public static extern unsafe void Mediator_Show(Rowpro.Realtime.Display.DisplayMediator* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "MediatorAction2")]
    public static extern unsafe void Mediator_Hide(Rowpro.Realtime.Display.DisplayMediator* p0);

    /// <summary>
    /// Returns int rather than bool, so callers test it against zero themselves.
    /// RowSession_IsRunning follows the same convention.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "MediatorQuery1")]
    public static extern unsafe int Mediator_IsVisible(Rowpro.Realtime.Display.DisplayMediator* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "MediatorAction3")]
    public static extern unsafe void Mediator_TakeFocus(Rowpro.Realtime.Display.DisplayMediator* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "MediatorAction4")]
    public static extern unsafe void Mediator_RedrawOn(Rowpro.Realtime.Display.DisplayMediator* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "MediatorAction5")]
    public static extern unsafe void Mediator_RedrawOff(Rowpro.Realtime.Display.DisplayMediator* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "MediatorSetValue")]
    public static extern unsafe void Mediator_SetCommPort(Rowpro.Realtime.Display.DisplayMediator* p0, int p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "MediatorSetIndex1")]
    public static extern unsafe void Mediator_EnableButtons(Rowpro.Realtime.Display.DisplayMediator* p0, uint p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "MediatorSetIndex2")]
    public static extern unsafe void Mediator_DisableButtons(Rowpro.Realtime.Display.DisplayMediator* p0, uint p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "MediatorQuery2")]
    public static extern unsafe int Mediator_QueryFPS(Rowpro.Realtime.Display.DisplayMediator* p0);

    /// <summary>
    /// Takes a narrow char pointer, so a managed string must first be converted to a NUL-terminated
    /// byte buffer that stays alive for the whole call.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "MediatorSetText")]
    public static extern unsafe void Mediator_SetWindowTitle(Rowpro.Realtime.Display.DisplayMediator* p0, sbyte* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "MediatorAction6")]
    public static extern unsafe void Mediator_HideMessagePane(Rowpro.Realtime.Display.DisplayMediator* p0);

    /// <summary>
    /// Both error getters return raw char pointers. A managed string needs its bytes copied out,
    /// for example through Marshal.PtrToStringAnsi.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "MediatorGetText1")]
    public static extern unsafe sbyte* Mediator_GetErrorMessage(Rowpro.Realtime.Display.DisplayMediator* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "MediatorGetText2")]
    public static extern unsafe sbyte* Mediator_GetErrorFileAndLine(Rowpro.Realtime.Display.DisplayMediator* p0);

    /// <summary>
    /// The PM getters take no object argument. The text ones return raw char pointers in the same
    /// form as the mediator error getters.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "GetNativeValue")]
    public static extern int GetPMStatus();

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "GetNativeText1")]
    public static extern unsafe sbyte* GetPMLabel();

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "GetNativeText2")]
    public static extern unsafe sbyte* GetPMHardwareVersion();

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "GetNativeText3")]
    public static extern unsafe sbyte* GetPMFirmwareVersion();

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "GetNativeText4")]
    public static extern unsafe sbyte* GetPMScreenContentVersion();

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "GetNativeText5")]
    public static extern unsafe sbyte* GetPMSerialNumber();

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int ProcessBuffer(byte* p0, int* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "MediatorSetFlag")]
    public static extern unsafe void Mediator_SetChallengeMode(Rowpro.Realtime.Display.DisplayMediator* p0, bool p1);

    /// <summary>
    /// Returns a window handle of the HWND__ type that GetDC takes, which links the mediator to the
    /// wgl setup further down.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe HWND__* MediatorGetWindow(Rowpro.Realtime.Display.DisplayMediator* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "MediatorSetNumber")]
    public static extern unsafe void Mediator_SetDistanceLimit(Rowpro.Realtime.Display.DisplayMediator* p0, double p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Util.Observable* GetObservable(int p0);

    /// <summary>
    /// Returns a pointer of the DisplayMediator type that the Mediator_ calls, MediatorGetWindow,
    /// ShowSession and GetMediatorValue take.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Display.DisplayMediator* GetDisplayMediator();

    /// <summary>
    /// The internet-race constructors have the widest signature. After the session and target they
    /// take two doubles, a bool, an int, a double and a char pointer, in that order. The time
    /// variant further down has the identical list, so both call sites must keep this order.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Session.DistanceInternetRaceSegment* ConstructDistanceInternetRaceSegment(Rowpro.Realtime.Session.DistanceInternetRaceSegment* p0, Rowpro.Realtime.Session.RowSession* p1, Rowpro.Realtime.Datasource.SegmentTargetU* p2, double p3, double p4, bool p5, int p6, double p7, sbyte* p8);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Session.DistancePlaybackSegment* ConstructDistancePlaybackSegment(Rowpro.Realtime.Session.DistancePlaybackSegment* p0, Rowpro.Realtime.Session.RowSession* p1, Rowpro.Realtime.Datasource.SegmentTargetU* p2, double p3, double p4);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Session.DistanceRaceSegment* ConstructDistanceRaceSegment(Rowpro.Realtime.Session.DistanceRaceSegment* p0, Rowpro.Realtime.Session.RowSession* p1, Rowpro.Realtime.Datasource.SegmentTargetU* p2, double p3, double p4, double p5);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Session.DistanceRestSegment* ConstructDistanceRestSegment(Rowpro.Realtime.Session.DistanceRestSegment* p0, Rowpro.Realtime.Session.RowSession* p1, Rowpro.Realtime.Datasource.SegmentTargetU* p2, double p3, int p4);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Session.DistanceWorkoutSegment* ConstructDistanceWorkoutSegment(Rowpro.Realtime.Session.DistanceWorkoutSegment* p0, Rowpro.Realtime.Session.RowSession* p1, Rowpro.Realtime.Datasource.SegmentTargetU* p2, double p3, double p4);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Datasource.Live* ConstructLive(Rowpro.Realtime.Datasource.Live* p0, Rowpro.Realtime.Datasource.Predictor* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Datasource.ErgPredictor2* ConstructErgPredictor2(Rowpro.Realtime.Datasource.ErgPredictor2* p0, Rowpro.Realtime.Datasource.Predictor* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Datasource.Predictor8* ConstructPredictor8(Rowpro.Realtime.Datasource.Predictor8* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Display3D.IniFileCourseProfile* ConstructIniFileCourseProfile(Rowpro.Realtime.Display3D.IniFileCourseProfile* p0, sbyte* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Display.ImagePaneManager* ConstructImagePaneManager(Rowpro.Realtime.Display.ImagePaneManager* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Display3D.MinimalCourseProfile* ConstructMinimalCourseProfile(Rowpro.Realtime.Display3D.MinimalCourseProfile* p0);

    /// <summary>
    /// Same three numbered text and value pairs as the BlockManagerCourseProfile setters, here for
    /// MinimalCourseProfile.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SetMinimalProfileText(Rowpro.Realtime.Display3D.MinimalCourseProfile* p0, sbyte* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SetMinimalProfileValue(Rowpro.Realtime.Display3D.MinimalCourseProfile* p0, double p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SetMinimalProfileText2(Rowpro.Realtime.Display3D.MinimalCourseProfile* p0, sbyte* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SetMinimalProfileValue2(Rowpro.Realtime.Display3D.MinimalCourseProfile* p0, double p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SetMinimalProfileText3(Rowpro.Realtime.Display3D.MinimalCourseProfile* p0, sbyte* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SetMinimalProfileValue3(Rowpro.Realtime.Display3D.MinimalCourseProfile* p0, double p1);

    /// <summary>
    /// Takes a PaceDataList, the list type whose head node and zero size the managed
    /// DefaultConstruct in this class sets up.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Datasource.PaceBoat* ConstructPaceBoat(Rowpro.Realtime.Datasource.PaceBoat* p0, std.PaceDataList* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Datasource.PaceSetter* ConstructPaceSetter(Rowpro.Realtime.Datasource.PaceSetter* p0, double p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Datasource.Peer* ConstructPeer(Rowpro.Realtime.Datasource.Peer* p0, int p1, int p2);

    /// <summary>
    /// Builds the native Observer base. DestroyObserver is the matching teardown, and the managed
    /// observer helpers call it on their own objects cast to Observer.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Util.Observer* ConstructObserver(Rowpro.Realtime.Util.Observer* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SmartCardAction1(Rowpro.Realtime.PM.PM3SmartCard* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SmartCardAction2(Rowpro.Realtime.PM.PM3SmartCard* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SmartCardAction3(Rowpro.Realtime.PM.PM3SmartCard* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SmartCardAction4(Rowpro.Realtime.PM.PM3SmartCard* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void SmartCardAction5(Rowpro.Realtime.PM.PM3SmartCard* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int SmartCardQuery1(Rowpro.Realtime.PM.PM3SmartCard* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int SmartCardQuery2(Rowpro.Realtime.PM.PM3SmartCard* p0);

    /// <summary>
    /// The last two arguments are a buffer and a length pointer. Callers must size the buffer for
    /// the amount they ask to read.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe short ReadCardDataBlock(Rowpro.Realtime.PM.PM3SmartCard* p0, uint p1, uint p2, byte* p3, uint* p4);

    /// <summary>
    /// Same argument order as ReadCardDataBlock, with the same buffer sizing rule.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe short ReadCardDataBlock2(Rowpro.Realtime.PM.PM3SmartCard* p0, uint p1, uint p2, byte* p3, uint* p4);

    /// <summary>
    /// DestroyCallbackObserver and DestroyVoidCallbackObserver call this on their objects cast to
    /// Observer. The GCHandle stored at offset 4 of those objects is not passed in.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void DestroyObserver(Rowpro.Realtime.Util.Observer* p0);

    /// <summary>
    /// The int selector comes before the observer, as in the RaceObserverCall routines. The managed
    /// observer types in this class can be passed once cast to Observer.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void AttachSmartCardObserver(Rowpro.Realtime.PM.PM3SmartCard* p0, int p1, Rowpro.Realtime.Util.Observer* p2);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.PM.PM3SmartCard* ConstructPM3SmartCard(Rowpro.Realtime.PM.PM3SmartCard* p0, uint p1);

    /// <summary>
    /// Called by the state setters after a change, never on an unchanged value.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [return: MarshalAs(UnmanagedType.U1)]
    [DllImport(Lib)]
    public static extern unsafe bool NotifyRowState(Rowpro.Realtime.Race.RaceClient* p0, Rowpro.Realtime.Race.ERowState p1);

    /// <summary>
    /// Returns the client that the race helpers further down read and write at fixed offsets
    /// between 2565 and 2952.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Race.RaceClient* CreateRaceClient();

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void MediatorAction7(Rowpro.Realtime.Display.DisplayMediator* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void RaceObserverCall1(Rowpro.Realtime.Race.RaceClient* p0, int p1, Rowpro.Realtime.Util.Observer* p2);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void RaceObserverCall2(Rowpro.Realtime.Race.RaceClient* p0, int p1, Rowpro.Realtime.Util.Observer* p2);

    /// <summary>
    /// The requests take native strings rather than char pointers, so callers must build
    /// NativeString objects, for example with ConstructString, and destroy them afterwards with
    /// DestroyString. RaceClientRequest2 takes two strings and a bool.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [return: MarshalAs(UnmanagedType.U1)]
    [DllImport(Lib)]
    public static extern unsafe bool RaceClientRequest1(Rowpro.Realtime.Race.RaceClient* p0, std.NativeString* p1, std.NativeString* p2, std.NativeString* p3);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [return: MarshalAs(UnmanagedType.U1)]
    [DllImport(Lib)]
    public static extern unsafe bool RaceClientCheck1(Rowpro.Realtime.Race.RaceClient* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void RaceObserverCall3(Rowpro.Realtime.Race.RaceClient* p0, int p1, Rowpro.Realtime.Util.Observer* p2);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void RaceObserverCall4(Rowpro.Realtime.Race.RaceClient* p0, int p1, Rowpro.Realtime.Util.Observer* p2);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void MediatorAction8(Rowpro.Realtime.Display.DisplayMediator* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [return: MarshalAs(UnmanagedType.U1)]
    [DllImport(Lib)]
    public static extern unsafe bool RaceClientRequest2(Rowpro.Realtime.Race.RaceClient* p0, std.NativeString* p1, std.NativeString* p2, bool p3);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [return: MarshalAs(UnmanagedType.U1)]
    [DllImport(Lib)]
    public static extern unsafe bool RaceClientCheck2(Rowpro.Realtime.Race.RaceClient* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int RaceClientQuery(Rowpro.Realtime.Race.RaceClient* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void RaceClientUpdate(Rowpro.Realtime.Race.RaceClient* p0);

    /// <summary>
    /// The caller passes vector storage as p1 and gets back a pointer of the same type. The
    /// ComputerDataVector helpers below, such as Size, Begin and Tidy, then work on it with 44-byte
    /// elements.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe std.ComputerDataVector* GetComputerDataList(Rowpro.Realtime.Race.RaceClient* p0, std.ComputerDataVector* p1);

    /// <summary>
    /// Releases the client created by CreateRaceClient. Pointers from the GetRaceText helpers
    /// become invalid afterwards.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void DestroyRaceClient(Rowpro.Realtime.Race.RaceClient* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Datasource.PlayerProfile* ConstructPlayerProfile(Rowpro.Realtime.Datasource.PlayerProfile* p0, sbyte* p1, Rowpro.Realtime.Datasource.MovementModel* p2, sbyte* p3, sbyte* p4, sbyte* p5, sbyte* p6, sbyte* p7);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Datasource.MovementModel* GetMovementModel(Rowpro.Realtime.Datasource.PlayerProfile* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void InitializePlayerProfile(Rowpro.Realtime.Datasource.PlayerProfile* p0, sbyte* p1, int p2, int p3, int p4);

    /// <summary>
    /// A RowSession built here is the type every segment constructor takes as its second argument,
    /// and the one ShowSession takes after the mediator.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Session.RowSession* ConstructRowSession(Rowpro.Realtime.Session.RowSession* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void ShowSession(Rowpro.Realtime.Display.DisplayMediator* p0, Rowpro.Realtime.Session.RowSession* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "SessionQuery1")]
    public static extern unsafe int RowSession_IsRunning(Rowpro.Realtime.Session.RowSession* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib, EntryPoint = "SessionQuery2")]
    public static extern unsafe int RowSession_GetStatusCode(Rowpro.Realtime.Session.RowSession* p0);

    /// <summary>
    /// Takes a SingleStrokeVector, the vector with 64-byte elements whose helpers appear at the end
    /// of this class.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Datasource.Stroke* ConstructStroke(Rowpro.Realtime.Datasource.Stroke* p0, std.SingleStrokeVector* p1);

    /// <summary>
    /// The time-based segment constructors match the distance-based ones argument for argument:
    /// internet race, playback, race, rest and workout each have the same parameter list in both
    /// families.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Session.TimeInternetRaceSegment* ConstructTimeInternetRaceSegment(Rowpro.Realtime.Session.TimeInternetRaceSegment* p0, Rowpro.Realtime.Session.RowSession* p1, Rowpro.Realtime.Datasource.SegmentTargetU* p2, double p3, double p4, bool p5, int p6, double p7, sbyte* p8);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Session.TimePlaybackSegment* ConstructTimePlaybackSegment(Rowpro.Realtime.Session.TimePlaybackSegment* p0, Rowpro.Realtime.Session.RowSession* p1, Rowpro.Realtime.Datasource.SegmentTargetU* p2, double p3, double p4);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Session.TimeRaceSegment* ConstructTimeRaceSegment(Rowpro.Realtime.Session.TimeRaceSegment* p0, Rowpro.Realtime.Session.RowSession* p1, Rowpro.Realtime.Datasource.SegmentTargetU* p2, double p3, double p4, double p5);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Session.TimeRestSegment* ConstructTimeRestSegment(Rowpro.Realtime.Session.TimeRestSegment* p0, Rowpro.Realtime.Session.RowSession* p1, Rowpro.Realtime.Datasource.SegmentTargetU* p2, double p3, int p4);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Session.TimeWorkoutSegment* ConstructTimeWorkoutSegment(Rowpro.Realtime.Session.TimeWorkoutSegment* p0, Rowpro.Realtime.Session.RowSession* p1, Rowpro.Realtime.Datasource.SegmentTargetU* p2, double p3, double p4);

    /// <summary>
    /// The OpenGL declarations take enum values as uint, because GLenum is an unsigned 32-bit type.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern void glCullFace(uint p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern void glDepthFunc(uint p0);

    /// <summary>
    /// Capabilities such as depth testing and face culling stay off until enabled, so glDepthFunc
    /// and glCullFace have no visible effect without the matching glEnable.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern void glEnable(uint p0);

    /// <summary>
    /// Colour components are floats from 0 to 1. They set the colour that the next glClear with the
    /// colour bit writes.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern void glClearColor(float p0, float p1, float p2, float p3);

    /// <summary>
    /// The arguments are the vertical field of view in degrees, the aspect ratio, and the near and
    /// far distances. The near distance must be greater than 0. The result is multiplied onto the
    /// current matrix instead of replacing it.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern void gluPerspective(double p0, double p1, double p2, double p3);

    /// <summary>
    /// Replaces the current matrix. When the projection is rebuilt this must come after
    /// glMatrixMode and before gluPerspective, or the new projection is multiplied onto the old
    /// one.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern void glLoadIdentity();

    /// <summary>
    /// Selects which matrix glLoadIdentity, glTranslatef, gluPerspective and the push and pop pair
    /// act on, so it must be called before them.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern void glMatrixMode(uint p0);

    /// <summary>
    /// Must balance an earlier glPushMatrix on the same stack. Popping more than was pushed raises
    /// a stack underflow error and leaves the matrix unchanged.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern void glPopMatrix();

    /// <summary>
    /// Multiplies the current matrix, so translations accumulate until glPopMatrix restores the
    /// saved matrix.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern void glTranslatef(float p0, float p1, float p2);

    /// <summary>
    /// The three float pointers must point at caller storage. Their float type matches what
    /// glTranslatef takes.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void GetEntityPosition(Rowpro.Realtime.Display3D.EntityItem* p0, float* p1, float* p2, float* p3);

    /// <summary>
    /// Saves a copy of the current matrix, so a translation applied for one entity can be undone by
    /// the matching glPopMatrix.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern void glPushMatrix();

    /// <summary>
    /// Takes a bitmask of the buffers to clear, so the colour and depth bits can be ORed into one
    /// call.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern void glClear(uint p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void CameraSetVector1(Rowpro.Realtime.Display3D.Camera* p0, double p1, double p2, double p3);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void CameraSetVector2(Rowpro.Realtime.Display3D.Camera* p0, double p1, double p2, double p3);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe void CameraSetVector3(Rowpro.Realtime.Display3D.Camera* p0, double p1, double p2, double p3);

    /// <summary>
    /// Takes a PlayerProfile of the kind ConstructPlayerProfile builds, and of the kind the
    /// PlayerProfileVector helpers hold pointers to.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Display3D.Player* ConstructPlayer(Rowpro.Realtime.Display3D.Player* p0, Rowpro.Realtime.Datasource.PlayerProfile* p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [SpecialName]
    [DllImport(Lib)]
    public static extern unsafe Rowpro.Realtime.Display3D.Camera* ConstructCamera(Rowpro.Realtime.Display3D.Camera* p0);

    /// <summary>
    /// The GL context must be current on the calling thread before any gl call below takes effect.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int wglMakeCurrent(HDC__* p0, HGLRC__* p1);

    /// <summary>
    /// The device context must already have a pixel format set through SetPixelFormat, or context
    /// creation fails and returns null.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe HGLRC__* wglCreateContext(HDC__* p0);

    /// <summary>
    /// A window's pixel format can be set only once, so choose the index before calling. The
    /// descriptor passed here is the one DescribePixelFormat fills for inspection.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int SetPixelFormat(HDC__* p0, int p1, tagPIXELFORMATDESCRIPTOR* p2);

    /// <summary>
    /// Fills the descriptor for format index p1, with p2 giving the descriptor size in bytes. It
    /// returns the highest available format index, so a call with a null descriptor can count the
    /// formats.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int DescribePixelFormat(HDC__* p0, int p1, uint p2, tagPIXELFORMATDESCRIPTOR* p3);

    /// <summary>
    /// Presents the back buffer. This only applies when the pixel format set through SetPixelFormat
    /// is double-buffered.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int SwapBuffers(HDC__* p0);

    /// <summary>
    /// Returns the device context for a window handle such as the one MediatorGetWindow returns.
    /// SetPixelFormat, wglCreateContext, wglMakeCurrent and SwapBuffers all take this context.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe HDC__* GetDC(HWND__* p0);

    /// <summary>
    /// Frees a context made by wglCreateContext. GL calls after it need another context made
    /// current first.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern unsafe int wglDeleteContext(HGLRC__* p0);

    /// <summary>
    /// Blocks until all earlier GL commands have completed, which is stronger than a flush that
    /// only starts them.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern void glFinish();

    /// <summary>
    /// Maps device coordinates to window pixels. The arguments are the x and y of the lower-left
    /// corner, then the width and height.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    [DllImport(Lib)]
    public static extern void glViewport(int p0, int p1, int p2, int p3);

    /// <summary>
    /// The exception's message string sits 12 bytes into the native object. This offset must match
    /// the native layout exactly.
    /// </summary>
    public static unsafe sbyte* GetLogicErrorMessage(std.logic_error* error)
    {
        return GetStringChars((std.NativeString*)((nint)error + 12));
    }

    /// <summary>
    /// Copy-constructs the exception by duplicating both string fields at offsets 0 and 4. Target
    /// and source then own separate buffers, and destroying one does not free the other's text.
    /// </summary>
    [SpecialName]
    public static unsafe statemap.TransitionUndefinedException* CopyTransitionUndefinedException(statemap.TransitionUndefinedException* target, statemap.TransitionUndefinedException* source)
    {
        *(int*)target = (int)DuplicateString((sbyte*)*(int*)source);
        *(int*)((nint)target + 4) = (int)DuplicateString((sbyte*)*(int*)((nint)source + 4));
        // Each DuplicateString result is stored as a 4-byte int. A null source field stays null,
        // because DuplicateString returns null without allocating.
        return target;
    }

    /// <summary>
    /// Returns a fresh copy of a NUL-terminated string in a block from AllocateBlock. A null source
    /// returns null without allocating. The caller owns the copy and must release it through the
    /// matching native routine.
    /// </summary>
    public static unsafe sbyte* DuplicateString(sbyte* source)
    {
        // `cursor` walks the source, while `copy` stays at the start of the new block and is what
        // the method returns.
        sbyte* cursor;
        sbyte* copy = (sbyte*)0;
        if (source != null)
        {
            // One extra byte is reserved for the terminator, which the loop below copies too.
            copy = (sbyte*)AllocateBlock(strlen(source) + 1);
            // For the source "ab", strlen gives 2 and 3 bytes are allocated. The loop copies 'a',
            // 'b' and the NUL, then stops because `ch` is 0 after the NUL is written.
            cursor = source;
            sbyte ch;
            // `offset` is the distance between the two buffers. Adding it to `cursor` addresses
            // the matching byte in `copy`, so one pointer drives both the read and the write.
            sbyte* offset = (sbyte*)((nint)copy - (nint)source);
            do
            {
                // The terminator is written before the loop tests it, so an empty source still
                // yields a one-byte string holding just the NUL.
                ch = *cursor;
                *(sbyte*)((nint)offset + (nint)cursor) = ch;
                cursor = (sbyte*)((nint)cursor + 1);
            } while (ch != 0);
        }
        return copy;
    }

    /// <summary>
    /// Copy-constructs by copying three 4-byte fields as they are. Unlike the transition exception,
    /// no pointed-to data is duplicated.
    /// </summary>
    [SpecialName]
    public static unsafe statemap.IndexOutOfBoundsException* CopyIndexOutOfBoundsException(statemap.IndexOutOfBoundsException* target, statemap.IndexOutOfBoundsException* source)
    {
        *(int*)target = *(int*)source;
        *(int*)((nint)target + 4) = *(int*)((nint)source + 4);
        *(int*)((nint)target + 8) = *(int*)((nint)source + 8);
        // The three fields are copied as plain 4-byte values. If any of them is a pointer, target
        // and source then refer to the same data.
        return target;
    }

    [SpecialName]
    public static unsafe std.c* CopyConstruct(std.c* @this, std.c* other)
    {
        return @this;
    }

    [SpecialName]
    public static unsafe std.f* CopyConstruct(std.f* @this, std.f* other)
    {
        return @this;
    }

    /// <summary>
    /// Each sentry keeps its "ok" flag as a byte at offset 4. A nonzero byte means the stream was
    /// ready when the sentry was built.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    public static unsafe bool SentryIsOk(std.m.sentry* sentry)
    {
        return *(sbyte*)((nint)sentry + 4) != 0;
    }

    /// <summary>
    /// Same offset-4 byte test as the overload above, for a different sentry type.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    public static unsafe bool SentryIsOk(std.o.sentry* sentry)
    {
        return *(sbyte*)((nint)sentry + 4) != 0;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    public static unsafe bool SentryIsOk(std.p.sentry* sentry)
    {
        return *(sbyte*)((nint)sentry + 4) != 0;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    public static unsafe bool SentryIsOk(std.n.sentry* sentry)
    {
        return *(sbyte*)((nint)sentry + 4) != 0;
    }

    /// <summary>
    /// As with the other empty copy constructors here, no bytes are copied.
    /// </summary>
    [SpecialName]
    public static unsafe std.al* CopyConstruct(std.al* @this, std.al* other)
    {
        return @this;
    }

    [SpecialName]
    public static unsafe std.ao* CopyConstruct(std.ao* @this, std.ao* other)
    {
        return @this;
    }

    /// <summary>
    /// The three pointers start at 0, the state that Size and Capacity treat as unallocated and
    /// report as 0. Offset 0 is not written.
    /// </summary>
    [SpecialName]
    public static unsafe std.PlayerProfileVector* DefaultConstruct(std.PlayerProfileVector* @this)
    {
        *(int*)((nint)@this + 4) = 0;
        *(int*)((nint)@this + 8) = 0;
        *(int*)((nint)@this + 12) = 0;
        return @this;
    }

    /// <summary>
    /// The vector keeps three 4-byte pointers: first at offset 4, last at offset 8, end of storage
    /// at offset 12. The shift by 2 divides the byte span by the 4-byte element size. An
    /// unallocated vector, with first == 0, reports 0.
    /// </summary>
    public static unsafe uint Capacity(std.PlayerProfileVector* @this)
    {
        // Example: first at 4096 and end of storage at 4112 span 16 bytes, and 16 >> 2 gives a
        // capacity of 4.
        uint first = (uint)(*(int*)((nint)@this + 4));
        int count;
        if (first == 0u)
        {
            count = 0;
        }
        else
        {
            // C# gives subtraction higher precedence than the shift, so this is (end − first) >>
            // 2, not end − (first >> 2). The same reading applies to each shifted span in this
            // class.
            count = *(int*)((nint)@this + 12) - (int)first >> 2;
        }
        return (uint)count;
    }

    /// <summary>
    /// Returns an iterator holding the last pointer, one past the final element. On a
    /// default-constructed vector it is 0, the same as Begin.
    /// </summary>
    public static unsafe std.PlayerProfileVector.iterator* End(std.PlayerProfileVector* @this, std.PlayerProfileVector.iterator* result)
    {
        *(int*)result = *(int*)((nint)@this + 8);
        return result;
    }

    /// <summary>
    /// The size is (last − first) / 4. For 3 stored pointers the span is 12 bytes and the result is
    /// 3.
    /// </summary>
    public static unsafe uint Size(std.PlayerProfileVector* @this)
    {
        uint first = (uint)(*(int*)((nint)@this + 4));
        int count;
        if (first == 0u)
        {
            count = 0;
        }
        else
        {
            count = *(int*)((nint)@this + 8) - (int)first >> 2;
        }
        return (uint)count;
    }

    /// <summary>
    /// Resets the vector to empty, then reserves room for `_Capacity` pointers without constructing
    /// any. A capacity of 0 returns false and leaves all three pointers null.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    public static unsafe bool AllocateStorage(std.PlayerProfileVector* @this, uint _Capacity)
    {
        *(int*)((nint)@this + 4) = 0;
        *(int*)((nint)@this + 8) = 0;
        *(int*)((nint)@this + 12) = 0;
        if (_Capacity == 0u)
        {
            return false;
        }
        // 1073741823 is 2³⁰ − 1, the largest count whose byte size, count × 4, still fits in a
        // uint. Above it the length-error path is taken before any multiplication.
        if (1073741823u < _Capacity)
        {
            ThrowTooLong(@this);
        }
        int storage;
        // Example: a capacity of 10 gives 40 bytes. First and last both point at the block start
        // and end of storage at start + 40, so Size reports 0 and Capacity reports 10.
        uint byteCount = _Capacity * 4u;
        storage = (int)@new(byteCount);
        *(int*)((nint)@this + 4) = storage;
        *(int*)((nint)@this + 8) = storage;
        *(int*)((nint)@this + 12) = (int)byteCount + storage;
        return true;
    }

    /// <summary>
    /// Writes `_Count` copies of `*_Val` starting at `_Ptr`, and returns the slot just past the
    /// last one written.
    /// </summary>
    public static unsafe Rowpro.Realtime.Datasource.PlayerProfile** UninitializedFill(std.PlayerProfileVector* @this, Rowpro.Realtime.Datasource.PlayerProfile** _Ptr, uint _Count, Rowpro.Realtime.Datasource.PlayerProfile** _Val)
    {
        // The tag carries no data. Its type only selects the tagged UninitializedFillN overload
        // for raw-pointer elements.
        std._Scalar_ptr_iterator_tag tag;
        tag = default(std._Scalar_ptr_iterator_tag);
        UninitializedFillN(_Ptr, _Count, _Val, (std.PlayerProfileAllocator*)@this, tag);
        // Example: _Count 3 with _Ptr at 4096 returns 4108, the slot just after the three pointers
        // written.
        return (Rowpro.Realtime.Datasource.PlayerProfile**)((int)(_Count * 4u) + (nint)_Ptr);
    }

    [SpecialName]
    public static unsafe std.di* ConstructFromAllocator(std.di* @this, std.PlayerProfileAllocator* _Al)
    {
        return @this;
    }

    [SpecialName]
    public static unsafe std.PlayerProfileAllocator* DefaultConstruct(std.PlayerProfileAllocator* @this)
    {
        return @this;
    }

    /// <summary>
    /// Returns the first pointer. On a default-constructed vector that is 0, equal to End.
    /// </summary>
    public static unsafe std.PlayerProfileVector.iterator* Begin(std.PlayerProfileVector* @this, std.PlayerProfileVector.iterator* result)
    {
        *(int*)result = *(int*)((nint)@this + 4);
        return result;
    }

    /// <summary>
    /// This is the same limit as the allocation check, so MaxSize and AllocateStorage agree.
    /// </summary>
    public static unsafe uint MaxSize(std.PlayerProfileVector* @this)
    {
        return 1073741823u;
    }

    [SpecialName]
    public static unsafe std.PlayerProfileAllocator* CopyConstruct(std.PlayerProfileAllocator* @this, std.PlayerProfileAllocator* other)
    {
        return @this;
    }

    /// <summary>
    /// _Count &lt;&lt; 2 is count × 4 bytes. Callers must keep _Count within MaxSize, because above
    /// 2³⁰ − 1 the shift wraps and too little memory is requested.
    /// </summary>
    public static unsafe Rowpro.Realtime.Datasource.PlayerProfile** Allocate(std.PlayerProfileAllocator* @this, uint _Count)
    {
        return (Rowpro.Realtime.Datasource.PlayerProfile**)@new(_Count << 2);
    }

    /// <summary>
    /// An iterator is only the element pointer, stored as its one 4-byte field.
    /// </summary>
    [SpecialName]
    public static unsafe std.PlayerProfileVector.iterator* ConstructIterator(std.PlayerProfileVector.iterator* @this, Rowpro.Realtime.Datasource.PlayerProfile** _Ptr)
    {
        *(int*)@this = (int)_Ptr;
        return @this;
    }

    /// <summary>
    /// The elements are raw pointers, so destroying them does nothing. The pointed-to profiles are
    /// not owned or freed by the vector.
    /// </summary>
    public static unsafe void DestroyRange(std.PlayerProfileVector* @this, Rowpro.Realtime.Datasource.PlayerProfile** _First, Rowpro.Realtime.Datasource.PlayerProfile** _Last)
    {
    }

    /// <summary>
    /// The element count is ignored, since one delete releases the whole block.
    /// </summary>
    public static unsafe void Deallocate(std.PlayerProfileAllocator* @this, Rowpro.Realtime.Datasource.PlayerProfile** _Ptr, uint count)
    {
        delete((void*)_Ptr);
    }

    public static unsafe uint MaxSize(std.PlayerProfileAllocator* @this)
    {
        return 1073741823u;
    }

    /// <summary>
    /// _Off may be negative: Advance(−2) moves back 8 bytes, two pointer slots.
    /// </summary>
    public static unsafe std.PlayerProfileVector.iterator* Advance(std.PlayerProfileVector.iterator* @this, int _Off)
    {
        *(int*)@this = *(int*)@this + (_Off << 2);
        return @this;
    }

    [SpecialName]
    public static unsafe std.PlayerProfileVector.const_iterator* ConstructIterator(std.PlayerProfileVector.const_iterator* @this, Rowpro.Realtime.Datasource.PlayerProfile** _Ptr)
    {
        *(int*)@this = (int)_Ptr;
        return @this;
    }

    /// <summary>
    /// This is the element distance. The byte difference is shifted by 2, so two iterators 20 bytes
    /// apart give 5.
    /// </summary>
    public static unsafe int Distance(std.PlayerProfileVector.const_iterator* @this, std.PlayerProfileVector.const_iterator* _Right)
    {
        return *(int*)@this - *(int*)_Right >> 2;
    }

    /// <summary>
    /// Forwards to the tagged overload, which does the writing.
    /// </summary>
    public static unsafe void UninitializedFillN(Rowpro.Realtime.Datasource.PlayerProfile** _First, uint _Count, Rowpro.Realtime.Datasource.PlayerProfile** _Val, std.PlayerProfileAllocator* _Al)
    {
        std._Scalar_ptr_iterator_tag tag;
        tag = default(std._Scalar_ptr_iterator_tag);
        UninitializedFillN(_First, _Count, _Val, _Al, tag);
    }

    /// <summary>
    /// The vector itself is cast to its allocator type. The tagged overload never reads its
    /// allocator argument, so the cast only fits the signature.
    /// </summary>
    public static unsafe Rowpro.Realtime.Datasource.PlayerProfile** UninitializedCopy(std.PlayerProfileVector* @this, Rowpro.Realtime.Datasource.PlayerProfile** _First, Rowpro.Realtime.Datasource.PlayerProfile** _Last, Rowpro.Realtime.Datasource.PlayerProfile** _Ptr)
    {
        std._Scalar_ptr_iterator_tag tag;
        tag = default(std._Scalar_ptr_iterator_tag);
        return UninitializedCopy(_First, _Last, _Ptr, (std.PlayerProfileAllocator*)@this, tag);
    }

    /// <summary>
    /// Assigns `*_Val` over the already-initialised range [_First, _Last). An empty range writes
    /// nothing.
    /// </summary>
    public static unsafe void Fill(Rowpro.Realtime.Datasource.PlayerProfile** _First, Rowpro.Realtime.Datasource.PlayerProfile** _Last, Rowpro.Realtime.Datasource.PlayerProfile** _Val)
    {
        // Pointers are compared, not counted, so _Last must lie a whole number of 4-byte steps
        // after _First, or the loop will not stop at it.
        if ((nint)_First != (nint)_Last)
        {
            do
            {
                *(int*)_First = *(int*)_Val;
                _First = (Rowpro.Realtime.Datasource.PlayerProfile**)((nint)_First + 4);
            } while ((nint)_First != (nint)_Last);
        }
    }

    public static unsafe Rowpro.Realtime.Datasource.PlayerProfile** CopyBackward(Rowpro.Realtime.Datasource.PlayerProfile** _First, Rowpro.Realtime.Datasource.PlayerProfile** _Last, Rowpro.Realtime.Datasource.PlayerProfile** _Dest)
    {
        std._Scalar_ptr_iterator_tag tag;
        tag = default(std._Scalar_ptr_iterator_tag);
        return CopyBackward(_First, _Last, _Dest, tag);
    }

    /// <summary>
    /// The hint is ignored. The size is _Count × 4 bytes, as in the allocator-instance overload,
    /// and counts above MaxSize wrap the shift.
    /// </summary>
    public static unsafe Rowpro.Realtime.Datasource.PlayerProfile** Allocate(uint _Count, Rowpro.Realtime.Datasource.PlayerProfile** hint)
    {
        return (Rowpro.Realtime.Datasource.PlayerProfile**)@new(_Count << 2);
    }

    public static unsafe void DestroyRange(Rowpro.Realtime.Datasource.PlayerProfile** _First, Rowpro.Realtime.Datasource.PlayerProfile** _Last, std.PlayerProfileAllocator* _Al)
    {
    }

    /// <summary>
    /// Returns an empty tag whose type, not value, steers overload choice: the scalar tag for
    /// raw-pointer elements here, and the non-scalar tag for ComputerData and SingleStroke.
    /// </summary>
    public static unsafe std._Scalar_ptr_iterator_tag PointerCategory(Rowpro.Realtime.Datasource.PlayerProfile** first, Rowpro.Realtime.Datasource.PlayerProfile** last)
    {
        std._Scalar_ptr_iterator_tag tag;
        tag = default(std._Scalar_ptr_iterator_tag);
        return tag;
    }

    /// <summary>
    /// The count is tested before the do-while, so a count of 0 writes nothing.
    /// </summary>
    public static unsafe void UninitializedFillN(Rowpro.Realtime.Datasource.PlayerProfile** _First, uint _Count, Rowpro.Realtime.Datasource.PlayerProfile** _Val, std.PlayerProfileAllocator* allocator, std._Scalar_ptr_iterator_tag category)
    {
        uint remaining;
        Rowpro.Realtime.Datasource.PlayerProfile** dest = _First;
        if (0u < _Count)
        {
            // Example: _Count 2 writes *_Val into dest and dest + 4. `remaining` goes 2, 1, 0 and
            // the loop ends.
            remaining = _Count;
            do
            {
                *(int*)dest = *(int*)_Val;
                dest = (Rowpro.Realtime.Datasource.PlayerProfile**)((nint)dest + 4);
                remaining = remaining - 1u;
            } while (remaining > 0u);
        }
    }

    public static unsafe Rowpro.Realtime.Datasource.PlayerProfile** UninitializedCopy(Rowpro.Realtime.Datasource.PlayerProfile** _First, Rowpro.Realtime.Datasource.PlayerProfile** _Last, Rowpro.Realtime.Datasource.PlayerProfile** _Dest, std.PlayerProfileAllocator* _Al)
    {
        std._Scalar_ptr_iterator_tag tag;
        tag = default(std._Scalar_ptr_iterator_tag);
        return UninitializedCopy(_First, _Last, _Dest, _Al, tag);
    }

    /// <summary>
    /// `_Dest` is the end of the target range, and the block is placed so that it ends there.
    /// memmove handles overlapping source and target, which inserting inside a vector needs. The
    /// return value is the start of the copied block.
    /// </summary>
    public static unsafe Rowpro.Realtime.Datasource.PlayerProfile** CopyBackward(Rowpro.Realtime.Datasource.PlayerProfile** _First, Rowpro.Realtime.Datasource.PlayerProfile** _Last, Rowpro.Realtime.Datasource.PlayerProfile** _Dest, std._Scalar_ptr_iterator_tag category)
    {
        // The span is rounded down to whole elements and then turned back into bytes.
        uint byteCount = (uint)(int)(((nint)_Last - (nint)_First >> 2) * 4);
        // Example: with _First 4096, _Last 4108 and _Dest 4112, the 12 bytes move to 4100 through
        // 4111 and 4100 is returned.
        return (Rowpro.Realtime.Datasource.PlayerProfile**)memmove((void*)((nint)_Dest - (int)byteCount), (void*)_First, byteCount);
    }

    public static unsafe void DestroyRange(Rowpro.Realtime.Datasource.PlayerProfile** _First, Rowpro.Realtime.Datasource.PlayerProfile** _Last, std.PlayerProfileAllocator* _Al, std._Scalar_ptr_iterator_tag category)
    {
    }

    /// <summary>
    /// Same write loop as UninitializedFillN, but with no allocator or tag and no return value. A
    /// count of 0 writes nothing.
    /// </summary>
    public static unsafe void FillN(Rowpro.Realtime.Datasource.PlayerProfile** _First, uint _Count, Rowpro.Realtime.Datasource.PlayerProfile** _Val)
    {
        if (0u < _Count)
        {
            uint remaining = _Count;
            do
            {
                *(int*)_First = *(int*)_Val;
                _First = (Rowpro.Realtime.Datasource.PlayerProfile**)((nint)_First + 4);
                remaining = remaining - 1u;
            } while (remaining > 0u);
        }
    }

    /// <summary>
    /// Returns the position just past the last copied element. memmove returns `_Dest`, and the
    /// byte count is added to that.
    /// </summary>
    public static unsafe Rowpro.Realtime.Datasource.PlayerProfile** UninitializedCopy(Rowpro.Realtime.Datasource.PlayerProfile** _First, Rowpro.Realtime.Datasource.PlayerProfile** _Last, Rowpro.Realtime.Datasource.PlayerProfile** _Dest, std.PlayerProfileAllocator* allocator, std._Scalar_ptr_iterator_tag category)
    {
        // The shift and multiply drop any byte remainder, so a 14-byte span copies 12 bytes, three
        // whole pointers.
        uint byteCount = (uint)(int)(((nint)_Last - (nint)_First >> 2) * 4);
        // Example: copying 2 pointers to _Dest 8192 returns 8200.
        return (Rowpro.Realtime.Datasource.PlayerProfile**)((nint)memmove((void*)_Dest, (void*)_First, byteCount) + (int)byteCount);
    }

    [SpecialName]
    public static unsafe std.SingleStrokeAllocator* CopyConstruct(std.SingleStrokeAllocator* @this, std.SingleStrokeAllocator* other)
    {
        return @this;
    }

    [SpecialName]
    public static unsafe std.dm* CopyConstruct(std.dm* @this, std.dm* other)
    {
        return @this;
    }

    /// <summary>
    /// Reads a 4-byte value at offset 7644 inside the native mediator. The offset is tied to the
    /// native class layout.
    /// </summary>
    public static unsafe int GetMediatorValue(Rowpro.Realtime.Display.DisplayMediator* @this)
    {
        return *(int*)((nint)@this + 7644);
    }

    /// <summary>
    /// FLTK widget callback. `user` must be an IntPtr form of a GCHandle whose target is a
    /// CommandM. If the target is another type, `as` yields null and Execute throws
    /// NullReferenceException. The handle is not freed here, so whoever allocated it must free it
    /// once the widget can no longer fire.
    /// </summary>
    public static unsafe void DisplayMediatorM_Fl_Callback(Fl_Widget* w, void* user)
    {
        // This cast is GCHandle's explicit conversion from IntPtr. A zero `user` pointer makes it
        // throw InvalidOperationException before Execute is reached.
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)new System.IntPtr(user);
        (handle.Target as Rowpro.Realtime.Callback.CommandM).Execute();
    }

    /// <summary>
    /// Same contract as the widget callback, but for routines that take a single `void*` and return
    /// one. The result is always null.
    /// </summary>
    public static unsafe void* DisplayMediatorMCallback(void* user)
    {
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)new System.IntPtr(user);
        (handle.Target as Rowpro.Realtime.Callback.CommandM).Execute();
        return (void*)0;
    }

    /// <summary>
    /// Placement new: no memory is allocated, and the caller's storage is returned as it is.
    /// </summary>
    public static unsafe void* @new(uint size, void* _Where)
    {
        return _Where;
    }

    /// <summary>
    /// The matching placement delete must not free anything, because the storage belongs to the
    /// caller.
    /// </summary>
    public static unsafe void delete(void* pointer, void* place)
    {
    }

    /// <summary>
    /// The list starts with a head node made by MakeHeadNode and a size of 0 at offset 8. A head node is
    /// always present, even when the list is empty.
    /// </summary>
    [SpecialName]
    public static unsafe std.PaceDataList* DefaultConstruct(std.PaceDataList* @this)
    {
        *(int*)((nint)@this + 4) = (int)MakeHeadNode(@this);
        *(int*)((nint)@this + 8) = 0;
        return @this;
    }

    /// <summary>
    /// Returns the node pointer stored at offset 4 as the iterator's only field.
    /// </summary>
    public static unsafe std.PaceDataList.iterator* Begin(std.PaceDataList* @this, std.PaceDataList.iterator* result)
    {
        *(int*)result = *(int*)((nint)@this + 4);
        return result;
    }

    [SpecialName]
    public static unsafe std.eb* ConstructFromAllocator(std.eb* @this, std.dz* _Al)
    {
        return @this;
    }

    [SpecialName]
    public static unsafe std.dz* DefaultConstruct(std.dz* @this)
    {
        return @this;
    }

    /// <summary>
    /// The node's next pointer is at offset 0 and its prev pointer at offset 4.
    /// </summary>
    public static unsafe std.ea._Node** NextNode(std.ea._Node* _Pnode)
    {
        // Returns the address of the link field, not the neighbouring node, so callers can both
        // read and overwrite the link through it.
        return (std.ea._Node**)_Pnode;
    }

    /// <summary>
    /// Same as NextNode, but for the link stored 4 bytes into the node.
    /// </summary>
    public static unsafe std.ea._Node** PrevNode(std.ea._Node* _Pnode)
    {
        return (std.ea._Node**)((nint)_Pnode + 4);
    }

    [SpecialName]
    public static unsafe std.ed* ConstructFromAllocator(std.ed* @this, std.dz* _Al)
    {
        return @this;
    }

    [SpecialName]
    public static unsafe std.dz* CopyConstruct(std.dz* @this, std.dz* other)
    {
        return @this;
    }

    /// <summary>
    /// The count is ignored, and the node block goes back through one delete.
    /// </summary>
    public static unsafe void Deallocate(std.ee* @this, std.ea._Node* _Ptr, uint count)
    {
        delete((void*)_Ptr);
    }

    /// <summary>
    /// Each list node takes 40 bytes.
    /// </summary>
    public static unsafe std.ea._Node* Allocate(std.ee* @this, uint _Count)
    {
        return (std.ea._Node*)@new(_Count * 40u);
    }

    /// <summary>
    /// Writing through a null slot is skipped, so constructing into a failed allocation does
    /// nothing.
    /// </summary>
    public static unsafe void Construct(std.ef* @this, std.ea._Node** _Ptr, std.ea._Node** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    /// <summary>
    /// Node pointers need no cleanup, so destroying a slot leaves it unchanged.
    /// </summary>
    public static unsafe void Destroy(std.ef* @this, std.ea._Node** _Ptr)
    {
    }

    [SpecialName]
    public static unsafe std.PaceDataList.iterator* ConstructIterator(std.PaceDataList.iterator* @this, std.ea._Node* _Pnode)
    {
        *(int*)@this = (int)_Pnode;
        return @this;
    }

    /// <summary>
    /// Reads the node pointer stored as the iterator's only field.
    /// </summary>
    public static unsafe std.ea._Node* GetNode(std.PaceDataList.const_iterator* @this)
    {
        return (std.ea._Node*)*(int*)@this;
    }

    /// <summary>
    /// The node limit is 134217727 (2²⁷ − 1).
    /// </summary>
    public static unsafe uint MaxSize(std.PaceDataList* @this)
    {
        return 134217727u;
    }

    [SpecialName]
    public static unsafe std.ea* ConstructFromAllocator(std.ea* @this, std.dz* _Al)
    {
        return @this;
    }

    [SpecialName]
    public static unsafe std.PaceDataList.const_iterator* ConstructIterator(std.PaceDataList.const_iterator* @this, std.ea._Node* _Pnode)
    {
        *(int*)@this = (int)_Pnode;
        return @this;
    }

    /// <summary>
    /// Same 2²⁷ − 1 limit as the list's own MaxSize.
    /// </summary>
    public static unsafe uint MaxSize(std.dz* @this)
    {
        return 134217727u;
    }

    [SpecialName]
    public static unsafe std.ef* ConstructFromAllocator(std.ef* @this, std.dz* other)
    {
        return @this;
    }

    /// <summary>
    /// The hint is ignored. The size is 40 bytes per node, as in the allocator-instance overload.
    /// </summary>
    public static unsafe std.ea._Node* Allocate(uint _Count, std.ea._Node* hint)
    {
        return (std.ea._Node*)@new(_Count * 40u);
    }

    /// <summary>
    /// Same null-slot rule as the allocator-instance Construct: a null _Ptr writes nothing.
    /// </summary>
    public static unsafe void Construct(std.ea._Node** _Ptr, std.ea._Node** _Val)
    {
        if (_Ptr != null)
        {
            *(int*)_Ptr = *(int*)_Val;
        }
    }

    public static unsafe void Destroy(std.ea._Node** _Ptr)
    {
    }

    [SpecialName]
    public static unsafe std.ee* ConstructFromAllocator(std.ee* @this, std.dz* other)
    {
        return @this;
    }

    /// <summary>
    /// Returns the raw char pointer stored at offset 40. The card object keeps ownership, so the
    /// caller must not free it.
    /// </summary>
    public static unsafe sbyte* GetSmartCardText(Rowpro.Realtime.PM.PM3SmartCard* @this)
    {
        return (sbyte*)*(int*)((nint)@this + 40);
    }

    /// <summary>
    /// Invokes a VoidCallback held behind a GCHandle passed as `user`. The handle must stay
    /// allocated for as long as native code can call this.
    /// </summary>
    public static unsafe void InvokeVoidCallbackDelegate(void* user)
    {
        // `as` yields null when the target is not a VoidCallback, and Invoke on null then throws
        // NullReferenceException. A zero `user` throws InvalidOperationException at the
        // conversion.
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)new System.IntPtr(user);
        (handle.Target as VoidCallback).Invoke();
    }

    /// <summary>
    /// The GCHandle for the managed delegate is stored as a 4-byte value at offset 4 of the
    /// observer, after the native base part.
    /// </summary>
    public static unsafe void NotifyCallbackObserver(ManagedCallbackObserver* @this)
    {
        InvokeVoidCallbackDelegate((void*)*(int*)((nint)@this + 4));
    }

    /// <summary>
    /// The managed observer adds no owned native state, so it is torn down through the base
    /// Observer destructor. The GCHandle at offset 4 is not released here.
    /// </summary>
    public static unsafe void DestroyCallbackObserver(ManagedCallbackObserver* @this)
    {
        DestroyObserver((Rowpro.Realtime.Util.Observer*)@this);
    }

    /// <summary>
    /// Reads the single byte at offset 2565 and treats any nonzero value as set.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    public static unsafe bool IsRaceFlagSet(Rowpro.Realtime.Race.RaceClient* @this)
    {
        return *(sbyte*)((nint)@this + 2565) != 0;
    }

    public static unsafe int GetRaceValue(Rowpro.Realtime.Race.RaceClient* @this)
    {
        // Reads the 4-byte value at offset 2936, between the flag byte at 2932 and the row state
        // at 2940.
        return *(int*)((nint)@this + 2936);
    }

    /// <summary>
    /// Returns a pointer into the client, not a copy. It stays valid only while the RaceClient
    /// lives and is not reassigned.
    /// </summary>
    public static unsafe std.NativeString* GetRaceText1(Rowpro.Realtime.Race.RaceClient* @this)
    {
        return (std.NativeString*)((nint)@this + 2604);
    }

    public static unsafe std.NativeString* GetRaceText2(Rowpro.Realtime.Race.RaceClient* @this)
    {
        // Same borrowed-pointer rule as GetRaceText1, for the string 28 bytes further on at 2632.
        return (std.NativeString*)((nint)@this + 2632);
    }

    public static unsafe std.NativeString* GetRaceText3(Rowpro.Realtime.Race.RaceClient* @this)
    {
        // The third text field lies first in memory, at 2568, ahead of the other two strings.
        return (std.NativeString*)((nint)@this + 2568);
    }

    /// <summary>
    /// Ready if the flag byte at offset 2932 is set, or if the row state at 2940 equals 1. It
    /// returns false only when both fail.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    public static unsafe bool IsRaceReady(Rowpro.Realtime.Race.RaceClient* @this)
    {
        // Example: flag byte 0 with row state 1 returns true, and flag byte 0 with row state 2
        // returns false. Any nonzero flag byte returns true whatever the state.
        if (*(sbyte*)((nint)@this + 2932) == 0 && 1 != *(int*)((nint)@this + 2940))
        {
            return false;
        }
        return true;
    }

    /// <summary>
    /// The row state at offset 2940 is written and broadcast only on a real change. Repeating the
    /// same state is a no-op, so observers never see duplicate notifications.
    /// </summary>
    public static unsafe void SetRowState(Rowpro.Realtime.Race.RaceClient* @this, int state)
    {
        // `rc` is only a typed alias for the address of the row-state field, not a second client.
        // It is read and written as an int.
        Rowpro.Realtime.Race.RaceClient* rc = (Rowpro.Realtime.Race.RaceClient*)((nint)@this + 2940);
        // Example: with 1 stored, passing 1 does nothing, while passing 3 stores 3 and notifies
        // with 3.
        if (*(int*)rc != state)
        {
            *(int*)rc = state;
            // The notification passes the newly stored value, read back from the field rather than
            // from `state`.
            NotifyRowState(@this, *(Rowpro.Realtime.Race.ERowState*)rc);
        }
    }

    /// <summary>
    /// This status change also fires NotifyRowState, but with the current row state from offset
    /// 2940, not the new status value. Observers learn that something changed and must query the
    /// status getters themselves.
    /// </summary>
    public static unsafe void SetRaceStatus3(Rowpro.Realtime.Race.RaceClient* @this, int state)
    {
        // Example: with 2952 holding 0 and row state 1, SetRaceStatus3(…, 5) stores 5 and calls
        // NotifyRowState with 1.
        if (*(int*)((nint)@this + 2952) != state)
        {
            *(int*)((nint)@this + 2952) = state;
            NotifyRowState(@this, *(Rowpro.Realtime.Race.ERowState*)((nint)@this + 2940));
        }
    }

    /// <summary>
    /// Same change-only rule as SetRaceStatus3, for the field at offset 2948.
    /// </summary>
    public static unsafe void SetRaceStatus2(Rowpro.Realtime.Race.RaceClient* @this, int state)
    {
        // The three status fields sit 4 bytes apart at 2944, 2948 and 2952, just after the row
        // state at 2940.
        if (*(int*)((nint)@this + 2948) != state)
        {
            *(int*)((nint)@this + 2948) = state;
            NotifyRowState(@this, *(Rowpro.Realtime.Race.ERowState*)((nint)@this + 2940));
        }
    }

    /// <summary>
    /// Same change-only rule, for the field at offset 2944.
    /// </summary>
    public static unsafe void SetRaceStatus1(Rowpro.Realtime.Race.RaceClient* @this, int state)
    {
        if (*(int*)((nint)@this + 2944) != state)
        {
            *(int*)((nint)@this + 2944) = state;
            NotifyRowState(@this, *(Rowpro.Realtime.Race.ERowState*)((nint)@this + 2940));
        }
    }

    /// <summary>
    /// Reads the same field that SetRowState writes and IsRaceReady compares with 1.
    /// </summary>
    public static unsafe int GetRowState(Rowpro.Realtime.Race.RaceClient* @this)
    {
        return *(int*)((nint)@this + 2940);
    }

    /// <summary>
    /// Each status getter reads the field its matching setter writes, and reading triggers no
    /// notification.
    /// </summary>
    public static unsafe int GetRaceStatus3(Rowpro.Realtime.Race.RaceClient* @this)
    {
        return *(int*)((nint)@this + 2952);
    }

    public static unsafe int GetRaceStatus2(Rowpro.Realtime.Race.RaceClient* @this)
    {
        return *(int*)((nint)@this + 2948);
    }

    public static unsafe int GetRaceStatus1(Rowpro.Realtime.Race.RaceClient* @this)
    {
        return *(int*)((nint)@this + 2944);
    }

    /// <summary>
    /// Same layout as ManagedCallbackObserver, with the handle at offset 4.
    /// </summary>
    public static unsafe void NotifyVoidCallbackObserver(Rowpro.Realtime.Interop.ManagedVoidCallbackObserver* @this)
    {
        // The handle value read from offset 4 is passed on together with the observer pointer,
        // which InvokeVoidCallback does not use.
        InvokeVoidCallback(@this, (void*)*(int*)((nint)@this + 4));
    }

    public static unsafe void InvokeVoidCallback(Rowpro.Realtime.Interop.ManagedVoidCallbackObserver* @this, void* user)
    {
        // A zero handle makes the conversion throw InvalidOperationException. A target that is not
        // a VoidCallback makes the call throw NullReferenceException.
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)new System.IntPtr(user);
        (handle.Target as Rowpro.Realtime.Interop.VoidCallback).Invoke();
    }

    /// <summary>
    /// Like DestroyCallbackObserver, this leaves freeing the GCHandle to the owner.
    /// </summary>
    public static unsafe void DestroyVoidCallbackObserver(Rowpro.Realtime.Interop.ManagedVoidCallbackObserver* @this)
    {
        DestroyObserver((Rowpro.Realtime.Util.Observer*)@this);
    }

    /// <summary>
    /// Destroys every ComputerData in [first, last), frees the block, then clears all three
    /// pointers, so the vector is reusable and a second call is harmless. An unallocated vector
    /// skips straight to the reset.
    /// </summary>
    public static unsafe void Tidy(std.ComputerDataVector* @this)
    {
        // Example: with elements at 4096 and 4140 and last at 4184, DestroyRange destroys both
        // strings, delete frees the block at 4096, and then all three fields become 0.
        uint first = (uint)(*(int*)((nint)@this + 4));
        if (first != 0u)
        {
            std._Nonscalar_ptr_iterator_tag tag;
            tag = default(std._Nonscalar_ptr_iterator_tag);
            // The vector itself is passed as its allocator. The tagged DestroyRange never reads
            // that argument.
            DestroyRange((Rowpro.Realtime.Race.ComputerData*)first, (Rowpro.Realtime.Race.ComputerData*)*(int*)((nint)@this + 8), (std.ComputerDataAllocator*)@this, tag);
            // The block is freed through the first pointer re-read from the vector, which still
            // holds the value tested above.
            delete((void*)*(int*)((nint)@this + 4));
        }
        *(int*)((nint)@this + 4) = 0;
        *(int*)((nint)@this + 8) = 0;
        *(int*)((nint)@this + 12) = 0;
    }

    /// <summary>
    /// ComputerData elements are 44 bytes. A span of 88 bytes gives 2, which is why this divides
    /// rather than shifts.
    /// </summary>
    public static unsafe uint Size(std.ComputerDataVector* @this)
    {
        uint first = (uint)(*(int*)((nint)@this + 4));
        int count;
        if (first == 0u)
        {
            count = 0;
        }
        else
        {
            // Integer division truncates, so a span that is not a multiple of 44 bytes rounds
            // down.
            count = (*(int*)((nint)@this + 8) - (int)first) / 44;
        }
        return (uint)count;
    }

    public static unsafe std.ComputerDataVector.iterator* Begin(std.ComputerDataVector* @this, std.ComputerDataVector.iterator* result)
    {
        *(int*)result = *(int*)((nint)@this + 4);
        return result;
    }

    /// <summary>
    /// This body matches Tidy: it frees the storage rather than keeping capacity. Capacity is 0
    /// afterwards.
    /// </summary>
    public static unsafe void Clear(std.ComputerDataVector* @this)
    {
        uint first = (uint)(*(int*)((nint)@this + 4));
        if (first != 0u)
        {
            std._Nonscalar_ptr_iterator_tag tag;
            tag = default(std._Nonscalar_ptr_iterator_tag);
            DestroyRange((Rowpro.Realtime.Race.ComputerData*)first, (Rowpro.Realtime.Race.ComputerData*)*(int*)((nint)@this + 8), (std.ComputerDataAllocator*)@this, tag);
            delete((void*)*(int*)((nint)@this + 4));
        }
        *(int*)((nint)@this + 4) = 0;
        *(int*)((nint)@this + 8) = 0;
        *(int*)((nint)@this + 12) = 0;
    }

    /// <summary>
    /// The iterator holds the element address, so dereferencing just returns it as a ComputerData
    /// pointer.
    /// </summary>
    public static unsafe Rowpro.Realtime.Race.ComputerData* Dereference(std.ComputerDataVector.iterator* @this)
    {
        return (Rowpro.Realtime.Race.ComputerData*)*(int*)@this;
    }

    /// <summary>
    /// Unlike the pointer vectors, this range release does real work: the string of each
    /// ComputerData in the range is destroyed.
    /// </summary>
    public static unsafe void DestroyRange(std.ComputerDataVector* @this, Rowpro.Realtime.Race.ComputerData* _First, Rowpro.Realtime.Race.ComputerData* _Last)
    {
        std._Nonscalar_ptr_iterator_tag tag;
        tag = default(std._Nonscalar_ptr_iterator_tag);
        DestroyRange(_First, _Last, (std.ComputerDataAllocator*)@this, tag);
    }

    public static unsafe void Deallocate(std.ComputerDataAllocator* @this, Rowpro.Realtime.Race.ComputerData* _Ptr, uint count)
    {
        delete((void*)_Ptr);
    }

    [SpecialName]
    public static unsafe std.ComputerDataVector.iterator* ConstructIterator(std.ComputerDataVector.iterator* @this, Rowpro.Realtime.Race.ComputerData* _Ptr)
    {
        *(int*)@this = (int)_Ptr;
        return @this;
    }

    /// <summary>
    /// The step is 44 bytes per element, in line with Size.
    /// </summary>
    public static unsafe std.ComputerDataVector.iterator* Advance(std.ComputerDataVector.iterator* @this, int _Off)
    {
        *(int*)@this += _Off * 44;
        return @this;
    }

    public static unsafe Rowpro.Realtime.Race.ComputerData* Dereference(std.ComputerDataVector.const_iterator* @this)
    {
        return (Rowpro.Realtime.Race.ComputerData*)*(int*)@this;
    }

    [SpecialName]
    public static unsafe std.ComputerDataVector.const_iterator* ConstructIterator(std.ComputerDataVector.const_iterator* @this, Rowpro.Realtime.Race.ComputerData* _Ptr)
    {
        *(int*)@this = (int)_Ptr;
        return @this;
    }

    public static unsafe void DestroyRange(Rowpro.Realtime.Race.ComputerData* _First, Rowpro.Realtime.Race.ComputerData* _Last, std.ComputerDataAllocator* _Al)
    {
        std._Nonscalar_ptr_iterator_tag tag;
        tag = default(std._Nonscalar_ptr_iterator_tag);
        DestroyRange(_First, _Last, _Al, tag);
    }

    /// <summary>
    /// The non-scalar tag routes calls to the DestroyRange overload that destroys elements one by
    /// one.
    /// </summary>
    public static unsafe std._Nonscalar_ptr_iterator_tag PointerCategory(Rowpro.Realtime.Race.ComputerData** first, Rowpro.Realtime.Race.ComputerData** last)
    {
        std._Nonscalar_ptr_iterator_tag tag;
        tag = default(std._Nonscalar_ptr_iterator_tag);
        return tag;
    }

    /// <summary>
    /// Each element is destroyed in place while walking in 44-byte steps. An empty range does
    /// nothing.
    /// </summary>
    public static unsafe void DestroyRange(Rowpro.Realtime.Race.ComputerData* _First, Rowpro.Realtime.Race.ComputerData* _Last, std.ComputerDataAllocator* _Al, std._Nonscalar_ptr_iterator_tag category)
    {
        // Pointers are compared for equality, so _Last must be _First plus a whole multiple of 44
        // bytes, or the walk steps past it.
        if ((nint)_First != (nint)_Last)
        {
            do
            {
                DestroyComputerData(_First);
                _First = (Rowpro.Realtime.Race.ComputerData*)((nint)_First + 44);
            } while ((nint)_First != (nint)_Last);
        }
    }

    /// <summary>
    /// Both Destroy overloads tear down one element in place without freeing its memory.
    /// </summary>
    public static unsafe void Destroy(std.ComputerDataAllocator* _Al, Rowpro.Realtime.Race.ComputerData* _Ptr)
    {
        DestroyComputerData(_Ptr);
    }

    public static unsafe void Destroy(Rowpro.Realtime.Race.ComputerData* @this)
    {
        DestroyComputerData(@this);
    }

    /// <summary>
    /// Bit 0 of `flags` decides whether memory is freed after destruction. With the bit clear, only
    /// the string member is destroyed, as needed for storage owned elsewhere. The pointer is
    /// returned in both cases.
    /// </summary>
    public static unsafe void* DeleteComputerData(Rowpro.Realtime.Race.ComputerData* @this, uint flags)
    {
        // Example: flags 1 destroys the string and then frees the element, while flags 0 destroys
        // the string only. Flags 2 behaves like 0, because only bit 0 is tested.
        DestroyComputerData(@this);
        if ((1u & flags) != 0u)
        {
            delete((void*)@this);
        }
        return (void*)@this;
    }

    /// <summary>
    /// The only member needing cleanup is the string at offset 0.
    /// </summary>
    public static unsafe void DestroyComputerData(Rowpro.Realtime.Race.ComputerData* @this)
    {
        DestroyString((std.NativeString*)@this);
    }

    /// <summary>
    /// Converts a pace in seconds per metre to watts with the cube law power = 2.8 / pace³. For a
    /// 2:00 split per 500 m, the pace is 0.24 s/m, 0.24³ = 0.013824, and the result is about 202.5
    /// W. A pace of 0.1 or below returns 0 rather than a huge or infinite figure, so zero and
    /// negative inputs give 0 W.
    /// </summary>
    public static double PaceToWatts(double pace)
    {
        double power = 0;
        // This guard also blocks division by zero when pace is 0. Keep the threshold in step with
        // the identical check inside CaloriesForPiece.
        if (pace > .1)
        {
            // Example: a pace of 0.2 gives 2.8 / 0.008 = 350 W. As the pace falls towards the 0.1
            // guard the result approaches 2.8 / 0.001 = 2800 W, the upper bound the guard allows.
            power = 2.8 / (pace * pace * pace);
        }

        return (power);
    }

    /// <summary>
    /// Converts watts to calories per hour as watts × 3.4416 + 300. The 300 is a fixed resting
    /// allowance, so 0 W still yields 300 cal/h. For 200 W the result is 688.32 + 300 = 988.32
    /// cal/h.
    /// </summary>
    public static double WattsToCaloriesPerHour(double watts)
    {
        // Example: 100 W gives 344.16 + 300 = 644.16 cal/h.
        double wattsForCalories = watts * 3.4416000843048096 + 300d;
        return (wattsForCalories);
    }

    /// <summary>
    /// Estimates the calories burned over a whole piece from its total time in seconds and distance
    /// in metres. For 2000 m in 420 s, the pace is 0.21 s/m and the power is 2.8 / 0.009261 ≈ 302.3
    /// W. That gives 302.3 × 3.4416 + 300 ≈ 1340.5 cal/h, and 1340.5 × 420 / 3600 ≈ 156.4 cal.
    /// </summary>
    public static double CaloriesForPiece(double time, double distance)
    {
        double cal = 0;
        // A distance of 1 m or less returns 0, which also keeps time / distance from dividing by
        // zero or producing an absurd pace at the very start of a piece.
        if (distance > 1d)
        {
            // The pace is seconds per metre, the same unit PaceToWatts expects, not seconds per
            // 500 m.
            double pace = time / distance;
            // When the pace is at or below the guard, power stays 0 and only the 300 cal/h
            // allowance counts. For 100 m in 5 s the pace is 0.05, so the result is 300 × 5 / 3600
            // ≈ 0.42 cal.
            double power = 0;
            // This repeats the PaceToWatts formula inline. If the power model changes there, it
            // must change here too, or the displayed watts and calories will disagree.
            if (pace > .1)
            {
                power = 2.8 / (pace * pace * pace);
            }

            // This repeats WattsToCaloriesPerHour inline, and the same caution about keeping the
            // two copies in step applies.
            double calsPerHour = power * 3.4416000843048096 + 300d;

            // 0.000277… is 1/3600. It turns the hourly rate into calories for `time` seconds.
            cal = calsPerHour * time * 0.0002777777777777778;
        }

        return (cal);
    }

    /// <summary>
    /// SingleSplitVector keeps its first and last pointers at the same offsets 4 and 8 as the other
    /// vectors.
    /// </summary>
    public static unsafe std.SingleSplitVector.iterator* Begin(std.SingleSplitVector* @this, std.SingleSplitVector.iterator* result)
    {
        *(int*)result = *(int*)((nint)@this + 4);
        return result;
    }

    public static unsafe std.SingleSplitVector.iterator* End(std.SingleSplitVector* @this, std.SingleSplitVector.iterator* result)
    {
        *(int*)result = *(int*)((nint)@this + 8);
        return result;
    }

    /// <summary>
    /// SingleSplit elements are 72 bytes, so the span is divided by 72.
    /// </summary>
    public static unsafe uint Size(std.SingleSplitVector* @this)
    {
        uint first = (uint)(*(int*)((nint)@this + 4));
        int count;
        if (first == 0u)
        {
            count = 0;
        }
        else
        {
            // Example: 216 bytes between first and last gives 3 splits.
            count = (*(int*)((nint)@this + 8) - (int)first) / 72;
        }
        return (uint)count;
    }

    public static unsafe std.SingleStrokeVector.iterator* Begin(std.SingleStrokeVector* @this, std.SingleStrokeVector.iterator* result)
    {
        *(int*)result = *(int*)((nint)@this + 4);
        return result;
    }

    public static unsafe std.SingleStrokeVector.iterator* End(std.SingleStrokeVector* @this, std.SingleStrokeVector.iterator* result)
    {
        *(int*)result = *(int*)((nint)@this + 8);
        return result;
    }

    public static unsafe Rowpro.Realtime.Datasource.SingleSplit* Dereference(std.SingleSplitVector.iterator* @this)
    {
        return (Rowpro.Realtime.Datasource.SingleSplit*)*(int*)@this;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    public static unsafe bool IteratorEquals(std.SingleSplitVector.const_iterator* @this, std.SingleSplitVector.const_iterator* _Right)
    {
        return *(int*)@this == *(int*)_Right;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    public static unsafe bool IteratorNotEquals(std.SingleSplitVector.const_iterator* @this, std.SingleSplitVector.const_iterator* _Right)
    {
        // The result is the negation of IteratorEquals, built through an int flag.
        int comp;
        if (*(int*)@this == *(int*)_Right)
        {
            comp = 0;
        }
        else
        {
            comp = 1;
        }
        return comp != 0;
    }

    public static unsafe Rowpro.Realtime.Datasource.SingleStroke* Dereference(std.SingleStrokeVector.iterator* @this)
    {
        return (Rowpro.Realtime.Datasource.SingleStroke*)*(int*)@this;
    }

    /// <summary>
    /// Returns the same address as Dereference for this iterator type.
    /// </summary>
    public static unsafe Rowpro.Realtime.Datasource.SingleStroke* GetPointer(std.SingleStrokeVector.iterator* @this)
    {
        return (Rowpro.Realtime.Datasource.SingleStroke*)*(int*)@this;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    public static unsafe bool IteratorNotEquals(std.SingleStrokeVector.const_iterator* @this, std.SingleStrokeVector.const_iterator* _Right)
    {
        int comp;
        if (*(int*)@this == *(int*)_Right)
        {
            comp = 0;
        }
        else
        {
            comp = 1;
        }
        return comp != 0;
    }

    /// <summary>
    /// Iterators are compared as unsigned addresses. This is valid only for iterators into the same
    /// vector.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    public static unsafe bool IteratorGreaterThan(std.SingleStrokeVector.const_iterator* @this, std.SingleStrokeVector.const_iterator* _Right)
    {
        return (uint)(*(int*)_Right) < (uint)(*(int*)@this);
    }

    [SpecialName]
    public static unsafe std.SingleSplitVector.iterator* ConstructIterator(std.SingleSplitVector.iterator* @this, Rowpro.Realtime.Datasource.SingleSplit* _Ptr)
    {
        *(int*)@this = (int)_Ptr;
        return @this;
    }

    /// <summary>
    /// Each step moves one 72-byte SingleSplit.
    /// </summary>
    public static unsafe std.SingleSplitVector.iterator* Increment(std.SingleSplitVector.iterator* @this)
    {
        *(int*)@this += 72;
        return @this;
    }

    /// <summary>
    /// Moves back one 72-byte SingleSplit, the reverse of Increment.
    /// </summary>
    public static unsafe std.SingleSplitVector.iterator* Decrement(std.SingleSplitVector.iterator* @this)
    {
        *(int*)@this += -72;
        return @this;
    }

    /// <summary>
    /// `_Off` is negated and scaled by 72. Retreat(3) moves back 216 bytes.
    /// </summary>
    public static unsafe std.SingleSplitVector.iterator* Retreat(std.SingleSplitVector.iterator* @this, int _Off)
    {
        *(int*)@this += _Off * -72;
        return @this;
    }

    public static unsafe Rowpro.Realtime.Datasource.SingleSplit* Dereference(std.SingleSplitVector.const_iterator* @this)
    {
        return (Rowpro.Realtime.Datasource.SingleSplit*)*(int*)@this;
    }

    [SpecialName]
    public static unsafe std.SingleStrokeVector.iterator* ConstructIterator(std.SingleStrokeVector.iterator* @this, Rowpro.Realtime.Datasource.SingleStroke* _Ptr)
    {
        *(int*)@this = (int)_Ptr;
        return @this;
    }

    /// <summary>
    /// SingleStroke elements are 64 bytes, matching the shift by 6 in Size, Capacity and Distance.
    /// </summary>
    public static unsafe std.SingleStrokeVector.iterator* Increment(std.SingleStrokeVector.iterator* @this)
    {
        *(int*)@this += 64;
        return @this;
    }

    /// <summary>
    /// Moves back one 64-byte SingleStroke, the reverse of Increment.
    /// </summary>
    public static unsafe std.SingleStrokeVector.iterator* Decrement(std.SingleStrokeVector.iterator* @this)
    {
        *(int*)@this += -64;
        return @this;
    }

    public static unsafe Rowpro.Realtime.Datasource.SingleStroke* Dereference(std.SingleStrokeVector.const_iterator* @this)
    {
        return (Rowpro.Realtime.Datasource.SingleStroke*)*(int*)@this;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    public static unsafe bool IteratorEquals(std.SingleStrokeVector.const_iterator* @this, std.SingleStrokeVector.const_iterator* _Right)
    {
        return *(int*)@this == *(int*)_Right;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    public static unsafe bool IteratorLessThan(std.SingleStrokeVector.const_iterator* @this, std.SingleStrokeVector.const_iterator* _Right)
    {
        // Unsigned comparison, the mirror of IteratorGreaterThan, with the same same-vector rule.
        return (uint)(*(int*)@this) < (uint)(*(int*)_Right);
    }

    /// <summary>
    /// Example: Advance(2) moves forward 144 bytes, two splits.
    /// </summary>
    public static unsafe std.SingleSplitVector.iterator* Advance(std.SingleSplitVector.iterator* @this, int _Off)
    {
        *(int*)@this += _Off * 72;
        return @this;
    }

    [SpecialName]
    public static unsafe std.SingleSplitVector.const_iterator* ConstructIterator(std.SingleSplitVector.const_iterator* @this, Rowpro.Realtime.Datasource.SingleSplit* _Ptr)
    {
        *(int*)@this = (int)_Ptr;
        return @this;
    }

    [SpecialName]
    public static unsafe std.SingleStrokeVector.const_iterator* ConstructIterator(std.SingleStrokeVector.const_iterator* @this, Rowpro.Realtime.Datasource.SingleStroke* _Ptr)
    {
        *(int*)@this = (int)_Ptr;
        return @this;
    }

    /// <summary>
    /// Session callback with the same GCHandle-to-CommandM contract as DisplayMediatorMCallback.
    /// </summary>
    public static unsafe void SessionCallbackC(void* user)
    {
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)new System.IntPtr(user);
        (handle.Target as Rowpro.Realtime.Callback.CommandM).Execute();
    }

    /// <summary>
    /// Placeholder callback for when no managed handler is attached. It deliberately does nothing,
    /// so native code can always call a valid function.
    /// </summary>
    public static unsafe void SessionCallbackNullC(void* user)
    {
    }

    /// <summary>
    /// Same zeroed three-pointer state as the PlayerProfile vector, which Size and Capacity read as
    /// 0.
    /// </summary>
    [SpecialName]
    public static unsafe std.SegmentVector* DefaultConstruct(std.SegmentVector* @this)
    {
        *(int*)((nint)@this + 4) = 0;
        *(int*)((nint)@this + 8) = 0;
        *(int*)((nint)@this + 12) = 0;
        return @this;
    }

    /// <summary>
    /// Segment pointers are 4 bytes, so the shift by 2 turns the end-of-storage span into a count.
    /// For example, 32 bytes gives 8.
    /// </summary>
    public static unsafe uint Capacity(std.SegmentVector* @this)
    {
        uint first = (uint)(*(int*)((nint)@this + 4));
        int count;
        if (first == 0u)
        {
            count = 0;
        }
        else
        {
            count = *(int*)((nint)@this + 12) - (int)first >> 2;
        }
        return (uint)count;
    }

    public static unsafe std.SegmentVector.iterator* End(std.SegmentVector* @this, std.SegmentVector.iterator* result)
    {
        *(int*)result = *(int*)((nint)@this + 8);
        return result;
    }

    /// <summary>
    /// Same 4-byte step as Capacity, applied to the last pointer instead of the end of storage.
    /// </summary>
    public static unsafe uint Size(std.SegmentVector* @this)
    {
        uint first = (uint)(*(int*)((nint)@this + 4));
        int count;
        if (first == 0u)
        {
            count = 0;
        }
        else
        {
            count = *(int*)((nint)@this + 8) - (int)first >> 2;
        }
        return (uint)count;
    }

    /// <summary>
    /// Same contract as the PlayerProfile vector: 0 gives false and an empty vector, and above 2³⁰
    /// − 1 the length-error path runs before count × 4 could overflow.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    public static unsafe bool AllocateStorage(std.SegmentVector* @this, uint _Capacity)
    {
        *(int*)((nint)@this + 4) = 0;
        *(int*)((nint)@this + 8) = 0;
        *(int*)((nint)@this + 12) = 0;
        if (_Capacity == 0u)
        {
            return false;
        }
        if (1073741823u < _Capacity)
        {
            ThrowTooLong(@this);
        }
        int storage;
        // Example: a capacity of 8 gives 32 bytes. Last starts equal to first, so Size is 0 and
        // Capacity is 8.
        uint byteCount = _Capacity * 4;
        storage = (int)@new(byteCount);
        *(int*)((nint)@this + 4) = storage;
        *(int*)((nint)@this + 8) = storage;
        *(int*)((nint)@this + 12) = (int)byteCount + storage;
        return true;
    }

    /// <summary>
    /// Returns _Ptr advanced by _Count slots of 4 bytes, just past the filled pointers.
    /// </summary>
    public static unsafe Rowpro.Realtime.Session.Segment** UninitializedFill(std.SegmentVector* @this, Rowpro.Realtime.Session.Segment** _Ptr, uint _Count, Rowpro.Realtime.Session.Segment** _Val)
    {
        std._Scalar_ptr_iterator_tag tag;
        tag = default(std._Scalar_ptr_iterator_tag);
        UninitializedFillN(_Ptr, _Count, _Val, (std.SegmentAllocator*)@this, tag);
        return (Rowpro.Realtime.Session.Segment**)((int)(_Count * 4) + (nint)_Ptr);
    }

    [SpecialName]
    public static unsafe std.ep* ConstructFromAllocator(std.ep* @this, std.SegmentAllocator* _Al)
    {
        return @this;
    }

    [SpecialName]
    public static unsafe std.SegmentAllocator* DefaultConstruct(std.SegmentAllocator* @this)
    {
        return @this;
    }

    public static unsafe std.SegmentVector.iterator* Begin(std.SegmentVector* @this, std.SegmentVector.iterator* result)
    {
        *(int*)result = *(int*)((nint)@this + 4);
        return result;
    }

    /// <summary>
    /// The same 2³⁰ − 1 limit that AllocateStorage enforces.
    /// </summary>
    public static unsafe uint MaxSize(std.SegmentVector* @this)
    {
        return 1073741823u;
    }

    [SpecialName]
    public static unsafe std.SegmentAllocator* CopyConstruct(std.SegmentAllocator* @this, std.SegmentAllocator* other)
    {
        return @this;
    }

    /// <summary>
    /// Callers must keep _Count within MaxSize, because above it the shift wraps and too little
    /// memory is requested.
    /// </summary>
    public static unsafe Rowpro.Realtime.Session.Segment** Allocate(std.SegmentAllocator* @this, uint _Count)
    {
        return (Rowpro.Realtime.Session.Segment**)@new(_Count << 2);
    }

    [SpecialName]
    public static unsafe std.SegmentVector.iterator* ConstructIterator(std.SegmentVector.iterator* @this, Rowpro.Realtime.Session.Segment** _Ptr)
    {
        *(int*)@this = (int)_Ptr;
        return @this;
    }

    /// <summary>
    /// Segment pointers are not owned here, so no segment is destroyed when the range is released.
    /// </summary>
    public static unsafe void DestroyRange(std.SegmentVector* @this, Rowpro.Realtime.Session.Segment** _First, Rowpro.Realtime.Session.Segment** _Last)
    {
    }

    public static unsafe void Deallocate(std.SegmentAllocator* @this, Rowpro.Realtime.Session.Segment** _Ptr, uint count)
    {
        delete((void*)_Ptr);
    }

    public static unsafe uint MaxSize(std.SegmentAllocator* @this)
    {
        return 1073741823u;
    }

    /// <summary>
    /// Example: Advance(3) adds 12 bytes.
    /// </summary>
    public static unsafe std.SegmentVector.iterator* Advance(std.SegmentVector.iterator* @this, int _Off)
    {
        *(int*)@this += _Off << 2;
        return @this;
    }

    [SpecialName]
    public static unsafe std.SegmentVector.const_iterator* ConstructIterator(std.SegmentVector.const_iterator* @this, Rowpro.Realtime.Session.Segment** _Ptr)
    {
        *(int*)@this = (int)_Ptr;
        return @this;
    }

    public static unsafe int Distance(std.SegmentVector.const_iterator* @this, std.SegmentVector.const_iterator* _Right)
    {
        // Example: iterators 16 bytes apart give 4. In the reversed order they give −4, because
        // the shift on a signed int keeps the sign.
        return *(int*)@this - *(int*)_Right >> 2;
    }

    public static unsafe void UninitializedFillN(Rowpro.Realtime.Session.Segment** _First, uint _Count, Rowpro.Realtime.Session.Segment** _Val, std.SegmentAllocator* _Al)
    {
        std._Scalar_ptr_iterator_tag tag;
        tag = default(std._Scalar_ptr_iterator_tag);
        UninitializedFillN(_First, _Count, _Val, _Al, tag);
    }

    public static unsafe Rowpro.Realtime.Session.Segment** UninitializedCopy(std.SegmentVector* @this, Rowpro.Realtime.Session.Segment** _First, Rowpro.Realtime.Session.Segment** _Last, Rowpro.Realtime.Session.Segment** _Ptr)
    {
        std._Scalar_ptr_iterator_tag tag;
        tag = default(std._Scalar_ptr_iterator_tag);
        return UninitializedCopy(_First, _Last, _Ptr, (std.SegmentAllocator*)@this, tag);
    }

    /// <summary>
    /// Same end-pointer loop as the PlayerProfile Fill, so _Last must lie a whole number of 4-byte
    /// steps after _First.
    /// </summary>
    public static unsafe void Fill(Rowpro.Realtime.Session.Segment** _First, Rowpro.Realtime.Session.Segment** _Last, Rowpro.Realtime.Session.Segment** _Val)
    {
        if ((nint)_First != (nint)_Last)
        {
            do
            {
                *(int*)_First = *(int*)_Val;
                _First = (Rowpro.Realtime.Session.Segment**)((nint)_First + 4);
            } while ((nint)_First != (nint)_Last);
        }
    }

    public static unsafe Rowpro.Realtime.Session.Segment** CopyBackward(Rowpro.Realtime.Session.Segment** _First, Rowpro.Realtime.Session.Segment** _Last, Rowpro.Realtime.Session.Segment** _Dest)
    {
        std._Scalar_ptr_iterator_tag tag;
        tag = default(std._Scalar_ptr_iterator_tag);
        return CopyBackward(_First, _Last, _Dest, tag);
    }

    /// <summary>
    /// The hint is ignored, and each segment pointer takes 4 bytes.
    /// </summary>
    public static unsafe Rowpro.Realtime.Session.Segment** Allocate(uint _Count, Rowpro.Realtime.Session.Segment** hint)
    {
        return (Rowpro.Realtime.Session.Segment**)@new(_Count << 2);
    }

    public static unsafe void DestroyRange(Rowpro.Realtime.Session.Segment** _First, Rowpro.Realtime.Session.Segment** _Last, std.SegmentAllocator* _Al)
    {
    }

    /// <summary>
    /// Scalar tag, so calls with segment pointers reach the raw-pointer overloads.
    /// </summary>
    public static unsafe std._Scalar_ptr_iterator_tag PointerCategory(Rowpro.Realtime.Session.Segment** first, Rowpro.Realtime.Session.Segment** last)
    {
        std._Scalar_ptr_iterator_tag tag;
        tag = default(std._Scalar_ptr_iterator_tag);
        return tag;
    }

    /// <summary>
    /// The count is tested before the loop, so 0 writes nothing. Each step copies the single
    /// pointer *_Val into the next slot.
    /// </summary>
    public static unsafe void UninitializedFillN(Rowpro.Realtime.Session.Segment** _First, uint _Count, Rowpro.Realtime.Session.Segment** _Val, std.SegmentAllocator* allocator, std._Scalar_ptr_iterator_tag category)
    {
        uint count;
        Rowpro.Realtime.Session.Segment** dest = _First;
        if (0u < _Count)
        {
            count = _Count;
            do
            {
                *(int*)dest = *(int*)_Val;
                dest = (Rowpro.Realtime.Session.Segment**)((nint)dest + 4);
                count = count - 1u;
            } while (count > 0u);
        }
    }

    public static unsafe Rowpro.Realtime.Session.Segment** UninitializedCopy(Rowpro.Realtime.Session.Segment** _First, Rowpro.Realtime.Session.Segment** _Last, Rowpro.Realtime.Session.Segment** _Dest, std.SegmentAllocator* _Al)
    {
        std._Scalar_ptr_iterator_tag tag;
        tag = default(std._Scalar_ptr_iterator_tag);
        return UninitializedCopy(_First, _Last, _Dest, _Al, tag);
    }

    /// <summary>
    /// The same end-anchored, overlap-safe move as CopyBackward for PlayerProfile pointers.
    /// </summary>
    public static unsafe Rowpro.Realtime.Session.Segment** CopyBackward(Rowpro.Realtime.Session.Segment** _First, Rowpro.Realtime.Session.Segment** _Last, Rowpro.Realtime.Session.Segment** _Dest, std._Scalar_ptr_iterator_tag category)
    {
        uint byteCount = (uint)(int)(((nint)_Last - (nint)_First >> 2) * 4);
        // Example: with _First 4096, _Last 4104 and _Dest 4120, the 8 bytes move to 4112 and 4112
        // is returned.
        return (Rowpro.Realtime.Session.Segment**)memmove((void*)((nint)_Dest - (int)byteCount), (void*)_First, byteCount);
    }

    public static unsafe void DestroyRange(Rowpro.Realtime.Session.Segment** _First, Rowpro.Realtime.Session.Segment** _Last, std.SegmentAllocator* _Al, std._Scalar_ptr_iterator_tag category)
    {
    }

    /// <summary>
    /// Same count-driven loop as UninitializedFillN, without an allocator or tag.
    /// </summary>
    public static unsafe void FillN(Rowpro.Realtime.Session.Segment** _First, uint _Count, Rowpro.Realtime.Session.Segment** _Val)
    {
        if (0u < _Count)
        {
            uint count = _Count;
            do
            {
                *(int*)_First = *(int*)_Val;
                _First = (Rowpro.Realtime.Session.Segment**)((nint)_First + 4);
                count = count - 1u;
            } while (count > 0u);
        }
    }

    public static unsafe Rowpro.Realtime.Session.Segment** UninitializedCopy(Rowpro.Realtime.Session.Segment** _First, Rowpro.Realtime.Session.Segment** _Last, Rowpro.Realtime.Session.Segment** _Dest, std.SegmentAllocator* allocator, std._Scalar_ptr_iterator_tag category)
    {
        // Example: copying 3 pointers to 8192 returns 8204.
        uint byteCount = (uint)(int)(((nint)_Last - (nint)_First >> 2) * 4);
        return (Rowpro.Realtime.Session.Segment**)((nint)memmove((void*)_Dest, (void*)_First, byteCount) + (int)byteCount);
    }

    /// <summary>
    /// Zeroes the three pointers, the state that Size and Capacity report as 0.
    /// </summary>
    [SpecialName]
    public static unsafe std.SingleStrokeVector* DefaultConstruct(std.SingleStrokeVector* @this)
    {
        *(int*)((nint)@this + 4) = 0;
        *(int*)((nint)@this + 8) = 0;
        *(int*)((nint)@this + 12) = 0;
        return @this;
    }

    /// <summary>
    /// The shift by 6 divides by the 64-byte SingleStroke size. A 640-byte capacity span gives 10.
    /// </summary>
    public static unsafe uint Capacity(std.SingleStrokeVector* @this)
    {
        uint first = (uint)(*(int*)((nint)@this + 4));
        int count;
        if (first == 0u)
        {
            count = 0;
        }
        else
        {
            count = *(int*)((nint)@this + 12) - (int)first >> 6;
        }
        return (uint)count;
    }

    public static unsafe uint Size(std.SingleStrokeVector* @this)
    {
        uint first = (uint)(*(int*)((nint)@this + 4));
        int count;
        if (first == 0u)
        {
            count = 0;
        }
        else
        {
            // Example: 128 bytes between first and last gives 2 strokes.
            count = *(int*)((nint)@this + 8) - (int)first >> 6;
        }
        return (uint)count;
    }

    /// <summary>
    /// Same reset-then-reserve contract, but for 64-byte elements.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    public static unsafe bool AllocateStorage(std.SingleStrokeVector* @this, uint _Capacity)
    {
        *(int*)((nint)@this + 4) = 0;
        *(int*)((nint)@this + 8) = 0;
        *(int*)((nint)@this + 12) = 0;
        if (_Capacity == 0u)
        {
            return false;
        }
        // 67108863 is 2²⁶ − 1, so capacity × 64 stays within a uint: at most 2³² − 64 bytes.
        if (67108863u < _Capacity)
        {
            ThrowTooLong(@this);
        }
        int storage;
        // Example: a capacity of 4 gives 256 bytes, with end of storage at start + 256 and Size
        // still 0.
        uint byteCount = _Capacity * 64;
        storage = (int)@new(byteCount);
        *(int*)((nint)@this + 4) = storage;
        *(int*)((nint)@this + 8) = storage;
        *(int*)((nint)@this + 12) = (int)byteCount + storage;
        return true;
    }

    /// <summary>
    /// Returns the position `_Count` × 64 bytes past `_Ptr`, which is just after the filled
    /// elements.
    /// </summary>
    public static unsafe Rowpro.Realtime.Datasource.SingleStroke* UninitializedFill(std.SingleStrokeVector* @this, Rowpro.Realtime.Datasource.SingleStroke* _Ptr, uint _Count, Rowpro.Realtime.Datasource.SingleStroke* _Val)
    {
        // The non-scalar tag is passed here, where the pointer vectors pass the scalar one.
        std._Nonscalar_ptr_iterator_tag tag;
        tag = default(std._Nonscalar_ptr_iterator_tag);
        UninitializedFillN(_Ptr, _Count, _Val, (std.SingleStrokeAllocator*)@this, tag);
        // Example: _Count 2 returns _Ptr + 128.
        return (Rowpro.Realtime.Datasource.SingleStroke*)((int)(_Count * 64) + (nint)_Ptr);
    }

    [SpecialName]
    public static unsafe std.dp* ConstructFromAllocator(std.dp* @this, std.SingleStrokeAllocator* _Al)
    {
        return @this;
    }

    [SpecialName]
    public static unsafe std.SingleStrokeAllocator* DefaultConstruct(std.SingleStrokeAllocator* @this)
    {
        return @this;
    }

    /// <summary>
    /// The same 2²⁶ − 1 limit that AllocateStorage checks.
    /// </summary>
    public static unsafe uint MaxSize(std.SingleStrokeVector* @this)
    {
        return 67108863u;
    }

    /// <summary>
    /// The SingleStroke elements need no per-element cleanup, so the range release is empty.
    /// </summary>
    public static unsafe void DestroyRange(std.SingleStrokeVector* @this, Rowpro.Realtime.Datasource.SingleStroke* _First, Rowpro.Realtime.Datasource.SingleStroke* _Last)
    {
    }

    public static unsafe void Deallocate(std.SingleStrokeAllocator* @this, Rowpro.Realtime.Datasource.SingleStroke* _Ptr, uint count)
    {
        delete((void*)_Ptr);
    }

    public static unsafe Rowpro.Realtime.Datasource.SingleStroke* Allocate(std.SingleStrokeAllocator* @this, uint _Count)
    {
        // _Count × 64 wraps above MaxSize, so callers must keep the count within it.
        return (Rowpro.Realtime.Datasource.SingleStroke*)@new(_Count * 64);
    }

    public static unsafe uint MaxSize(std.SingleStrokeAllocator* @this)
    {
        return 67108863u;
    }

    /// <summary>
    /// Example: Advance(−1) moves back 64 bytes, one stroke.
    /// </summary>
    public static unsafe std.SingleStrokeVector.iterator* Advance(std.SingleStrokeVector.iterator* @this, int _Off)
    {
        *(int*)@this += _Off * 64;
        return @this;
    }

    /// <summary>
    /// A byte difference of 192 between iterators gives 3 strokes.
    /// </summary>
    public static unsafe int Distance(std.SingleStrokeVector.const_iterator* @this, std.SingleStrokeVector.const_iterator* _Right)
    {
        return *(int*)@this - *(int*)_Right >> 6;
    }

    public static unsafe void UninitializedFillN(Rowpro.Realtime.Datasource.SingleStroke* _First, uint _Count, Rowpro.Realtime.Datasource.SingleStroke* _Val, std.SingleStrokeAllocator* _Al)
    {
        std._Nonscalar_ptr_iterator_tag tag;
        tag = default(std._Nonscalar_ptr_iterator_tag);
        UninitializedFillN(_First, _Count, _Val, _Al, tag);
    }

    public static unsafe void DestroyRange(Rowpro.Realtime.Datasource.SingleStroke* _First, Rowpro.Realtime.Datasource.SingleStroke* _Last, std.SingleStrokeAllocator* _Al)
    {
    }

    public static unsafe Rowpro.Realtime.Datasource.SingleStroke* UninitializedCopy(std.SingleStrokeVector* @this, Rowpro.Realtime.Datasource.SingleStroke* _First, Rowpro.Realtime.Datasource.SingleStroke* _Last, Rowpro.Realtime.Datasource.SingleStroke* _Ptr)
    {
        std._Nonscalar_ptr_iterator_tag tag;
        tag = default(std._Nonscalar_ptr_iterator_tag);
        return UninitializedCopy(_First, _Last, _Ptr, (std.SingleStrokeAllocator*)@this, tag);
    }

    public static unsafe Rowpro.Realtime.Datasource.SingleStroke* CopyBackward(Rowpro.Realtime.Datasource.SingleStroke* _First, Rowpro.Realtime.Datasource.SingleStroke* _Last, Rowpro.Realtime.Datasource.SingleStroke* _Dest)
    {
        std._Nonscalar_ptr_iterator_tag tag;
        tag = default(std._Nonscalar_ptr_iterator_tag);
        return CopyBackward(_First, _Last, _Dest, tag);
    }

    /// <summary>
    /// The hint is ignored, and each stroke takes 64 bytes.
    /// </summary>
    public static unsafe Rowpro.Realtime.Datasource.SingleStroke* Allocate(uint _Count, Rowpro.Realtime.Datasource.SingleStroke* hint)
    {
        return (Rowpro.Realtime.Datasource.SingleStroke*)@new(_Count * 64);
    }

    /// <summary>
    /// Non-scalar tag for SingleStroke elements.
    /// </summary>
    public static unsafe std._Nonscalar_ptr_iterator_tag PointerCategory(Rowpro.Realtime.Datasource.SingleStroke** first, Rowpro.Realtime.Datasource.SingleStroke** last)
    {
        std._Nonscalar_ptr_iterator_tag tag;
        tag = default(std._Nonscalar_ptr_iterator_tag);
        return tag;
    }

    /// <summary>
    /// The tagged overload is empty too, so the SingleStroke range-release paths shown here do no
    /// per-element work.
    /// </summary>
    public static unsafe void DestroyRange(Rowpro.Realtime.Datasource.SingleStroke* _First, Rowpro.Realtime.Datasource.SingleStroke* _Last, std.SingleStrokeAllocator* _Al, std._Nonscalar_ptr_iterator_tag category)
    {
    }

    public static unsafe Rowpro.Realtime.Datasource.SingleStroke* UninitializedCopy(Rowpro.Realtime.Datasource.SingleStroke* _First, Rowpro.Realtime.Datasource.SingleStroke* _Last, Rowpro.Realtime.Datasource.SingleStroke* _Dest, std.SingleStrokeAllocator* _Al)
    {
        std._Nonscalar_ptr_iterator_tag tag;
        tag = default(std._Nonscalar_ptr_iterator_tag);
        return UninitializedCopy(_First, _Last, _Dest, _Al, tag);
    }

    /// <summary>
    /// Destroying one stroke likewise does nothing.
    /// </summary>
    public static unsafe void Destroy(std.SingleStrokeAllocator* @this, Rowpro.Realtime.Datasource.SingleStroke* _Ptr)
    {
    }

    public static unsafe void Destroy(Rowpro.Realtime.Datasource.SingleStroke* _Ptr)
    {
    }
}
