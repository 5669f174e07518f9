// The native exports that the wrappers call by their namespace's ExportsModule and that no
// file declared. Where a descriptive extern in Module.cs stands for the same routine, the
// export binds to its entry point.
using System.Runtime.InteropServices;

namespace Rowpro.Realtime.Display3D
{
    /// <summary>
    /// Declares the native exports used from the Display3D namespace. Where no EntryPoint is given,
    /// the method's own name is the symbol looked up in Module.Lib.
    /// </summary>
    internal static class ExportsModule
    {
        /// <summary>
        /// Binds the same symbol as Module.__crt_dll_initialize, so either declaration reaches one
        /// native routine.
        /// </summary>
        [DllImport(Module.Lib)] public static extern void __crt_dll_initialize();
        [DllImport(Module.Lib)] public static extern void __crt_dll_terminate();
        /// <summary>
        /// The view goes across as an untyped pointer, and nothing on the managed side checks what
        /// it points to.
        /// </summary>
        [DllImport(Module.Lib)] public static extern unsafe void DetachRaceView(void* view);
    }
}

namespace Rowpro.Realtime.PM
{
    internal static class ExportsModule
    {
        /// <summary>
        /// EntryPoint overrides the name: the call goes to the export named in the attribute, while
        /// managed callers use the descriptive name. Each card-reader call takes the native reader
        /// as its only argument.
        /// </summary>
        [DllImport(Module.Lib, EntryPoint = "SmartCardAction1")] public static extern unsafe void PM3SmartCard_Initialise(PM3SmartCard* p0);
        [DllImport(Module.Lib, EntryPoint = "SmartCardAction2")] public static extern unsafe void PM3SmartCard_Shutdown(PM3SmartCard* p0);
        [DllImport(Module.Lib, EntryPoint = "SmartCardAction3")] public static extern unsafe void PM3SmartCard_ReInit(PM3SmartCard* p0);
        [DllImport(Module.Lib, EntryPoint = "SmartCardAction4")] public static extern unsafe void PM3SmartCard_RestartPolling(PM3SmartCard* p0);
        [DllImport(Module.Lib, EntryPoint = "SmartCardAction5")] public static extern unsafe void PM3SmartCard_StopPolling(PM3SmartCard* p0);
        /// <summary>
        /// Both queries pass the native int back unchanged, with no mapping to a managed type here.
        /// </summary>
        [DllImport(Module.Lib, EntryPoint = "SmartCardQuery1")] public static extern unsafe int PM3SmartCard_GetDriverState(PM3SmartCard* p0);
        [DllImport(Module.Lib, EntryPoint = "SmartCardQuery2")] public static extern unsafe int PM3SmartCard_GetCardState(PM3SmartCard* p0);
    }
}

namespace Rowpro.Realtime.OpenGL
{
    internal static class ExportsModule
    {
        [DllImport(Module.Lib)] public static extern unsafe void* GetActiveView();
        /// <summary>
        /// HDC__ and HGLRC__ are empty structs, so these pointers cross only as opaque addresses.
        /// </summary>
        [DllImport(Module.Lib)] public static extern unsafe int SwapBuffers(HDC__* p0);
        [DllImport(Module.Lib)] public static extern unsafe int wglDeleteContext(HGLRC__* p0);
        /// <summary>
        /// The parameter names carry no meaning, so callers must pass the four floats in the order
        /// the native signature expects.
        /// </summary>
        [DllImport(Module.Lib)] public static extern void glClearColor(float p0, float p1, float p2, float p3);
        [DllImport(Module.Lib)] public static extern void glCullFace(uint p0);
        [DllImport(Module.Lib)] public static extern void glDepthFunc(uint p0);
        [DllImport(Module.Lib)] public static extern void glEnable(uint p0);
        [DllImport(Module.Lib)] public static extern void glFinish();
        [DllImport(Module.Lib)] public static extern void glLoadIdentity();
        [DllImport(Module.Lib)] public static extern void glMatrixMode(uint p0);
        [DllImport(Module.Lib)] public static extern void glViewport(int p0, int p1, int p2, int p3);
        /// <summary>
        /// The parameters are doubles, unlike glClearColor's floats, so float arguments widen
        /// implicitly.
        /// </summary>
        [DllImport(Module.Lib)] public static extern void gluPerspective(double p0, double p1, double p2, double p3);
    }
}

namespace Rowpro.Realtime.Interop
{
    /// <summary>
    /// Race-client exports, each reached under a descriptive name through EntryPoint.
    /// </summary>
    internal static class ExportsModule
    {
        [DllImport(Module.Lib, EntryPoint = "CreateRaceClient")] public static extern unsafe Rowpro.Realtime.Race.RaceClient* RaceClient_GetInstance();
        [DllImport(Module.Lib, EntryPoint = "RaceClientQuery")] public static extern unsafe int RaceClient_GetCurrentState(Rowpro.Realtime.Race.RaceClient* p0);
        [DllImport(Module.Lib, EntryPoint = "RaceObserverCall2")] public static extern unsafe void RaceClient_RemoveMessageObserver(Rowpro.Realtime.Race.RaceClient* p0, int p1, Rowpro.Realtime.Util.Observer* p2);
        [DllImport(Module.Lib, EntryPoint = "RaceObserverCall4")] public static extern unsafe void RaceClient_RemoveStateObserver(Rowpro.Realtime.Race.RaceClient* p0, int p1, Rowpro.Realtime.Util.Observer* p2);
        /// <summary>
        /// UnmanagedType.U1 reads the native return as a single byte, where nonzero means true. The
        /// default four-byte bool marshalling would also read bytes the native routine need not
        /// set.
        /// </summary>
        [DllImport(Module.Lib, EntryPoint = "RaceClientCheck1")] [return: MarshalAs(UnmanagedType.U1)] public static extern unsafe bool RaceClient_Disconnect(Rowpro.Realtime.Race.RaceClient* p0);
        [DllImport(Module.Lib, EntryPoint = "RaceClientCheck2")] [return: MarshalAs(UnmanagedType.U1)] public static extern unsafe bool RaceClient_SendRequestComputerList(Rowpro.Realtime.Race.RaceClient* p0);
    }
}

namespace Rowpro.Realtime.Util
{
    internal static class ExportsModule
    {
        /// <summary>
        /// Takes a pointer to a 28-byte NativeString and returns a char pointer into native memory,
        /// not a managed copy.
        /// </summary>
        [DllImport(Module.Lib, EntryPoint = "GetStringChars")] public static extern unsafe sbyte* String_CStr(std.NativeString* p0);
    }
}
