// The native types that the wrappers hold pointers to. The interop library only ever reaches
// them through pointers and the native entry points, so most are opaque placeholders; where
// the wrappers or Module's helpers read fields, the layout is spelt out as they read it
// (sizes in bytes, 32-bit offsets where the helpers use them).
using System.Runtime.InteropServices;

/// <summary>Native C++ exception object; internal, so that VB's <c>Exception</c> still finds System.Exception.</summary>
internal struct exception { }
/// <summary>Opaque native value (DeviceManagerM's handle to itself).</summary>
internal struct NativeToken { }
public struct HWND__ { }
public struct HDC__ { }
public struct HGLRC__ { }
[StructLayout(LayoutKind.Sequential, Size = 40)] internal struct tagPIXELFORMATDESCRIPTOR { }
internal struct _s__ThrowInfo { }
internal struct bad_cast { }
internal struct Fl_Widget { }
/// <summary>Native observer whose GC handle sits at +4 (Module.NotifyCallbackObserver).</summary>
internal struct ManagedCallbackObserver { }

namespace Rowpro.Realtime.Interop
{
    /// <summary>Native observer whose GC handle sits at +4 (Module.NotifyVoidCallbackObserver).</summary>
    public struct ManagedVoidCallbackObserver { }
}

namespace Rowpro.Realtime.Datasource
{
    public struct CoachBoat { }
    public struct ErgPredictor2 { }
    public struct Live { }
    public struct MovementModel { }
    public struct PaceBoat { }
    public struct PaceSetter { }
    public struct Peer { }
    public struct PlayerProfile { }
    public struct Predictor { }
    public struct Predictor8 { }
    public struct Stroke { }

    /// <summary>A segment's targets as SegmentM's constructor writes them (56 bytes).</summary>
    [StructLayout(LayoutKind.Sequential)]
    public unsafe struct SegmentTargetU
    {
        public double PaceLo;
        public double PaceHi;
        public double StrokeRateLo;
        public double StrokeRateHi;
        public double HeartRateLo;
        public double HeartRateHi;
        public sbyte* HeartRateText;
    }

    /// <summary>One split of a segment's results: 72 bytes, the size Module's split vector steps by.</summary>
    [StructLayout(LayoutKind.Sequential, Size = 72)]
    public struct SingleSplit
    {
        public long StartTime;
        public long Time;
        public double Distance;
        public double Pace;
        public double Watts;
        public double Calph;
        public double Calories;
        public int StrokeRate;
        public int HeartRate;
        public double DutyCycle;
    }

    /// <summary>One stroke: 64 bytes, the size Module's stroke vector steps by.</summary>
    [StructLayout(LayoutKind.Sequential, Size = 64)]
    public struct SingleStroke
    {
        public long Time;
        public double Distance;
        public double Pace;
        public double Watts;
        public double Calph;
        public double Calories;
        public int StrokeRate;
        public int HeartRate;
        public double DutyCycle;
    }
}

namespace Rowpro.Realtime.Display
{
    public struct C2DPaneManager { }
    public struct C3DPaneManager { }
    public struct ConconiPaneManager { }
    /// <summary>Native mediator; Module.GetMediatorValue reads the help context at +7644.</summary>
    public struct DisplayMediator { }
    public struct ImagePaneManager { }
    public struct WidgetManager { }
}

namespace Rowpro.Realtime.Display3D
{
    public struct BlockManagerCourseProfile { }
    public struct Camera { }
    public struct CoachCourseProfile { }
    public struct CourseProfile { }
    public struct Director { }
    public struct DirectorAerial { }
    public struct DirectorCoach { }
    public struct DirectorInternet { }
    public struct DirectorOarsman { }
    public struct EntityItem { }
    public struct IniFileCourseProfile { }
    public struct MinimalCourseProfile { }
    public struct Player { }
}

namespace Rowpro.Realtime.PM
{
    /// <summary>Native card reader; PM3SmartCardM.GetLastError reads a char* at +40.</summary>
    public struct PM3SmartCard { }
}

namespace Rowpro.Realtime.Session
{
    public struct CoachSegment { }
    public struct ConconiWorkoutSegment { }
    public struct CountUpSegment { }
    public struct DistanceInternetRaceSegment { }
    public struct DistancePlaybackSegment { }
    public struct DistanceRaceSegment { }
    public struct DistanceRestSegment { }
    public struct DistanceWorkoutSegment { }
    public struct RowSession { }
    public struct Segment { }
    public struct TimeInternetRaceSegment { }
    public struct TimePlaybackSegment { }
    public struct TimeRaceSegment { }
    public struct TimeRestSegment { }
    public struct TimeWorkoutSegment { }
}

namespace Rowpro.Realtime.Util
{
    public struct Observable { }
    public struct Observer { }
}

namespace Rowpro.Realtime.Race
{
    /// <summary>The local row state, four ints from +2940 of the client (Module.GetRowState, GetRaceStatus1-3).</summary>
    [StructLayout(LayoutKind.Sequential)]
    public struct ERowState
    {
        public int chat;
        public int race;
        public int idle;
        public int type;
    }

    /// <summary>One computer of the race server's list: a name and its row state (44 bytes).</summary>
    [StructLayout(LayoutKind.Sequential, Size = 44)]
    public struct ComputerData
    {
        public std.NativeString name;
        public ERowState state;
    }

    /// <summary>The native race client at the offsets Module's race helpers read.</summary>
    [StructLayout(LayoutKind.Explicit, Size = 2960)]
    public struct RaceClient
    {
        [FieldOffset(2565)] public bool m_active;
        [FieldOffset(2568)] public std.NativeString m_lastError;
        [FieldOffset(2604)] public std.NativeString m_privateChatMessage;
        [FieldOffset(2632)] public std.NativeString m_publicChatMessage;
        [FieldOffset(2936)] public int m_currentState;
        [FieldOffset(2940)] public ERowState m_localRowState;
    }
}

namespace statemap
{
    public struct TransitionUndefinedException { }
    public struct IndexOutOfBoundsException { }
}

namespace boost.signals
{
    public struct connection { }
}

namespace rprt.core
{
    public struct HostBoatMap { }
}

namespace std
{
    // Strings, streams and locale pieces.
    [StructLayout(LayoutKind.Sequential, Size = 28)] public struct NativeString { }
    public struct NativeWideString { }
    public struct logic_error { }
    public struct u { }
    public struct r { }
    public struct ai { }
    public struct ah { }
    public struct ios_base { }
    public struct j { }
    public struct k { }
    public struct m { public struct sentry { } }
    public struct n { public struct sentry { } }
    public struct o { public struct sentry { } }
    public struct p { public struct sentry { } }
    public struct locale
    {
        public struct facet { }
        public struct id { }
    }
    public struct _Lockit { }
    public struct _Scalar_ptr_iterator_tag { }
    public struct _Nonscalar_ptr_iterator_tag { }
    public struct c { }
    public struct f { }
    public struct al { }
    public struct ao { }
    public struct ConnectionList { }

    // Vectors: allocator at +0, first/last/end of storage as 32-bit pointers at +4/+8/+12. The
    // sizes are given where a vector or an iterator is held by value (RaceClientM's computer
    // list, ToSegmentResults' iterators and its step over the split vector).
    public struct PlayerProfileVector
    {
        public struct iterator { }
        public struct const_iterator { }
    }
    public struct SingleStrokeVector
    {
        [StructLayout(LayoutKind.Sequential, Size = 4)] public struct iterator { }
        public struct const_iterator { }
    }
    [StructLayout(LayoutKind.Sequential, Size = 16)]
    public struct ComputerDataVector
    {
        [StructLayout(LayoutKind.Sequential, Size = 4)] public struct iterator { }
        public struct const_iterator { }
    }
    [StructLayout(LayoutKind.Sequential, Size = 16)]
    public struct SingleSplitVector
    {
        [StructLayout(LayoutKind.Sequential, Size = 4)] public struct iterator { }
        public struct const_iterator { }
    }
    public struct SegmentVector
    {
        public struct iterator { }
        public struct const_iterator { }
    }
    public struct PlayerProfileAllocator { }
    public struct di { }
    public struct SingleStrokeAllocator { }
    public struct dm { }
    public struct dp { }
    public struct ComputerDataAllocator { }
    public struct SegmentAllocator { }
    public struct ep { }

    // List: allocator at +0, head node at +4, size at +8; nodes hold next at +0, prev at +4.
    public struct PaceDataList
    {
        public struct iterator { }
        public struct const_iterator { }
    }
    public struct dz { }
    public struct ea { public struct _Node { } }
    public struct eb { }
    public struct ed { }
    public struct ee { }
    public struct ef { }
}
