using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Security;
using Rowpro.Realtime.Datasource;
using Rowpro.Realtime.Display;
using Rowpro.Realtime.Display3D;
using Rowpro.Realtime.Session;

/// <summary>
/// The rest of Module: the native entry points the lost members call, the template helpers
/// Module.cs calls, and the engine's delivery that runs what the native engine hands back
/// (commands, observer notifications, enumerated ergs).
/// </summary>
internal partial class Module
{
    /// <summary>The native engine: librowprort.so beside the assembly (Mono maps "rowprort" to it).</summary>
    internal const string Lib = "rowprort";

    [DllImport(Lib)] public static extern void __crt_dll_initialize();
    [DllImport(Lib)] public static extern void __crt_dll_terminate();
    [DllImport(Lib)] public static extern unsafe void* NewArray(uint p0);
    [DllImport(Lib)] public static extern unsafe sbyte* strcpy(sbyte* p0, sbyte* p1);

    // Entry points of the members that the decompile lost.
    [DllImport(Lib)] public static extern unsafe void RowSession_SetStartMessage(RowSession* p0, sbyte* p1);
    [DllImport(Lib)] public static extern unsafe void RowSession_SetTitle(RowSession* p0, sbyte* p1);
    [DllImport(Lib)] public static extern unsafe void RowSession_SetFinishMessage(RowSession* p0, sbyte* p1);
    [DllImport(Lib)] public static extern unsafe void RowSession_SetSessionID(RowSession* p0, int p1);
    [DllImport(Lib)] public static extern unsafe int RowSession_GetSessionID(RowSession* p0);
    [DllImport(Lib)] public static extern unsafe void RowSession_SetFinishedCallback(RowSession* p0, void* p1);
    [DllImport(Lib)] public static extern unsafe void RowSession_SetAbortedCallback(RowSession* p0, void* p1);
    [DllImport(Lib)] public static extern unsafe void RowSession_SetGraphic(RowSession* p0, WidgetManager* p1);
    [DllImport(Lib)] public static extern unsafe void RowSession_ClearPlaylist(RowSession* p0);
    [DllImport(Lib)] public static extern unsafe void RowSession_AddSegment(RowSession* p0, Segment* p1);
    [DllImport(Lib)] public static extern unsafe void RowSession_SetStartCountDown(RowSession* p0, int p1);
    [DllImport(Lib)] public static extern unsafe void RowSession_SetMaxHeartRate(RowSession* p0, int p1);
    [DllImport(Lib)] public static extern unsafe void RowSession_Abort(RowSession* p0);
    [DllImport(Lib)] public static extern unsafe void RowSession_Destroy(RowSession* p0);
    [DllImport(Lib)] public static extern unsafe Segment* ConstructRaceWarmUpSegment(Segment* p0, RowSession* p1, SegmentTargetU* p2, sbyte* p3, double p4);
    [DllImport(Lib)] public static extern unsafe void* Segment_GetResults(Segment* p0, int p1);
    [DllImport(Lib)] public static extern unsafe void* Segment_GetBoatResults(Segment* p0, int p1);
    [DllImport(Lib)] public static extern unsafe void Segment_SetColor(Segment* p0, int p1);
    [DllImport(Lib)] public static extern unsafe void Graphic_ClearField(WidgetManager* p0);
    [DllImport(Lib)] public static extern unsafe void Graphic_AddRower(WidgetManager* p0, int p1, PlayerProfile* p2);
    [DllImport(Lib)] public static extern unsafe void Graphic_RemoveRower(WidgetManager* p0, int p1);
    [DllImport(Lib)] public static extern unsafe void Graphic_SetHeartRateDisplayMode(WidgetManager* p0, int p1);
    [DllImport(Lib)] public static extern unsafe void Graphic_SetScene(WidgetManager* p0, CourseProfile* p1, Director* p2);
    [DllImport(Lib)] public static extern unsafe void SetMinimalProfileIndex(MinimalCourseProfile* p0, int p1);
    [DllImport(Lib)] public static extern unsafe Director* ConstructDirectorInternetAerial(Director* p0, bool p1);
    [DllImport(Lib)] public static extern unsafe Director* ConstructDirectorBroadcast(Director* p0, bool p1);
    [DllImport(Lib)] public static extern unsafe void Live_AddErg(Live* p0, int p1);
    [DllImport(Lib)] public static extern unsafe void Live_SetBoat(Live* p0, int p1);
    [DllImport(Lib)] public static extern unsafe void PaceBoat_AddSplit(PaceBoat* p0, double pace, int strokeRate, double dutyCycle, double distance, double time);
    [DllImport(Lib)] public static extern unsafe void MovementModel_SetDutyCycle(MovementModel* p0, double p1);
    [DllImport(Lib)] public static extern unsafe void PlayerProfile_SetLane(PlayerProfile* p0, int p1);
    [DllImport(Lib)] public static extern unsafe sbyte* PlayerProfile_GetText(PlayerProfile* p0, int p1);
    [DllImport(Lib)] public static extern unsafe void Observable_Attach(Rowpro.Realtime.Util.Observable* p0, Rowpro.Realtime.Util.Observer* p1);
    [DllImport(Lib)] public static extern unsafe void Mediator_StopRow(DisplayMediator* p0);
    [DllImport(Lib)] public static extern unsafe void Mediator_AdjustFPS(DisplayMediator* p0);
    [DllImport(Lib)] public static extern unsafe void* DeviceManager_Instance();
    [DllImport(Lib)] [return: MarshalAs(UnmanagedType.U1)] public static extern unsafe bool IsErgDataSuppressed(void* p0);
    [DllImport(Lib)] public static extern unsafe void DeviceManager_SuppressErgData(void* p0, bool p1);
    [DllImport(Lib)] [return: MarshalAs(UnmanagedType.U1)] public static extern unsafe bool DeviceManager_SetErgNumber(void* p0, sbyte* p1, int p2);
    [DllImport(Lib)] public static extern unsafe void DeviceManager_SetErgToDefault(void* p0, int p1);
    [DllImport(Lib)] public static extern unsafe sbyte* DeviceManager_GetPMLabel(void* p0, int p1);
    [DllImport(Lib)] public static extern unsafe sbyte* DeviceManager_GetFirmwareVersion(void* p0, int p1);
    [DllImport(Lib)] public static extern unsafe void DeviceManager_StartEnumeration(void* p0);
    [DllImport(Lib)] public static extern unsafe void DeviceManager_FinishEnumeration(void* p0);
    [DllImport(Lib)] public static extern unsafe int Engine_NextEvent(EngineEvent* p0);

    /// <summary>What the native engine hands back to managed code (Engine_NextEvent).</summary>
    [StructLayout(LayoutKind.Sequential)]
    internal unsafe struct EngineEvent
    {
        public int kind;
        public uint handle;
        public int number;
        public fixed sbyte text1[40];
        public fixed sbyte text2[24];
    }

    internal const int EventCommand = 1, EventObserver = 2, EventDeviceEnumerated = 3, EventMediator = 4, EventStartForm = 5;

    static System.Windows.Forms.Control deliveryTarget;
    static System.Threading.Timer deliveryTimer;
    static int deliveryWaiting;

    /// <summary>
    /// The engine's own delivery, started by the first wrapper that reaches it (the mediator, a card
    /// reader) on the program's UI thread: every 20 ms the engine's worker has its work run and its
    /// events handed on through that thread's message loop (BeginInvoke), as the program's handlers
    /// need, whatever window is modal and with or without a display control. One delivery waits at
    /// a time; one that runs a modal dialog lets the next ones run within it. When its domain
    /// unloads (a test run's; the program's never does) the timer stops and the timer scheduler is
    /// given time to drop it: the unload aborts the scheduler's thread, and an abort that lands in
    /// its sort of the timers (this one with the test runner's last) leaves the unload never ending.
    /// </summary>
    internal static void StartDelivery()
    {
        if (deliveryTarget != null)
            return;
        deliveryTarget = new System.Windows.Forms.Control();
        _ = deliveryTarget.Handle;   // made on this thread: BeginInvoke runs there
        deliveryTimer = new System.Threading.Timer(delegate
        {
            if (System.Threading.Interlocked.Exchange(ref deliveryWaiting, 1) == 0)
                deliveryTarget.BeginInvoke(new System.Windows.Forms.MethodInvoker(Deliver));
        }, null, 20, 20);
        AppDomain.CurrentDomain.DomainUnload += delegate { deliveryTimer.Dispose(); System.Threading.Thread.Sleep(100); };
    }

    /// <summary>A handler's exception reaches the program as one in its message loop does (BeginInvoke would keep it).</summary>
    static unsafe void Deliver()
    {
        deliveryWaiting = 0;
        try
        {
            NativeRoutine4();
            Mediator_ProcessCommands(null);
            NativeRoutine3();
            RunEngineEvents();
        }
        catch (Exception e)
        {
            System.Windows.Forms.Application.OnThreadException(e);
        }
    }

    /// <summary>
    /// Runs what the native engine queued while it worked: session and mediator commands (through
    /// the same GCHandle helpers the native callbacks use), observer notifications, enumerated
    /// ergs and start-form changes. Each entry is taken off the queue before it runs, so a command
    /// that pumps messages (a modal dialog) can run the next ones.
    /// </summary>
    internal static unsafe void RunEngineEvents()
    {
        EngineEvent e;
        while (Engine_NextEvent(&e) != 0)
        {
            void* user = (void*)(IntPtr)(int)e.handle;
            switch (e.kind)
            {
                case EventCommand:
                    SessionCallbackC(user);
                    break;
                case EventObserver:
                    void* gch = (void*)(IntPtr)(*(int*)((byte*)user + 4));
                    if (((GCHandle)(IntPtr)gch).Target is Rowpro.Realtime.Interop.VoidCallback)
                        NotifyVoidCallbackObserver((Rowpro.Realtime.Interop.ManagedVoidCallbackObserver*)user);
                    else
                        NotifyCallbackObserver((ManagedCallbackObserver*)user);
                    break;
                case EventDeviceEnumerated:
                    Rowpro.Realtime.Interop.DeviceManagerM.Instance().PrivateOnDeviceEnumerated(
                        new string(e.text1), new string(e.text2), e.number);
                    break;
                case EventMediator:
                    Rowpro.Realtime.Interop.DisplayMediatorM.Instance().RunCallback(e.number);
                    break;
                case EventStartForm:
                    Rowpro.Realtime.Interop.DisplayMediatorM.Instance().RaiseStartForm(e.handle != 0, e.number);
                    break;
            }
        }
    }

    /// <summary>Copies a segment's native results (Segment_GetResults) into their managed form.</summary>
    internal static unsafe Rowpro.Realtime.Interop.SegmentM.SegmentResults ToSegmentResults(void* block)
    {
        var results = new Rowpro.Realtime.Interop.SegmentM.SegmentResults();
        results.SplitList = new ArrayList();
        results.StrokeList = new ArrayList();
        if (block == null)
            return results;
        // The totals have the layout of one split; the split and stroke vectors follow them.
        SingleSplit* totals = (SingleSplit*)block;
        results.StartTime = totals->StartTime;
        results.Time = totals->Time;
        results.Distance = totals->Distance;
        results.Pace = totals->Pace;
        results.Watts = totals->Watts;
        results.Calph = totals->Calph;
        results.Calories = totals->Calories;
        results.StrokeRate = totals->StrokeRate;
        results.HeartRate = totals->HeartRate;
        results.DutyCycle = totals->DutyCycle;

        std.SingleSplitVector* splits = (std.SingleSplitVector*)((byte*)block + sizeof(SingleSplit));
        std.SingleSplitVector.iterator si, send;
        Begin(splits, &si);
        End(splits, &send);
        while (IteratorNotEquals((std.SingleSplitVector.const_iterator*)&si, (std.SingleSplitVector.const_iterator*)&send))
        {
            SingleSplit* sp = Dereference(&si);
            results.SplitList.Add(new Rowpro.Realtime.Interop.SegmentM.SegmentSplit
            {
                StartTime = sp->StartTime, Time = sp->Time, Distance = sp->Distance, Pace = sp->Pace,
                Watts = sp->Watts, Calph = sp->Calph, Calories = sp->Calories,
                StrokeRate = sp->StrokeRate, HeartRate = sp->HeartRate, DutyCycle = sp->DutyCycle
            });
            Increment(&si);
        }

        std.SingleStrokeVector* strokes = (std.SingleStrokeVector*)((byte*)splits + sizeof(std.SingleSplitVector));
        std.SingleStrokeVector.iterator ki, kend;
        Begin(strokes, &ki);
        End(strokes, &kend);
        while (IteratorNotEquals((std.SingleStrokeVector.const_iterator*)&ki, (std.SingleStrokeVector.const_iterator*)&kend))
        {
            SingleStroke* st = Dereference(&ki);
            results.StrokeList.Add(new Rowpro.Realtime.Interop.SegmentM.SegmentStroke
            {
                Time = st->Time, Distance = st->Distance, Pace = st->Pace, Watts = st->Watts,
                Calph = st->Calph, Calories = st->Calories, StrokeRate = st->StrokeRate,
                HeartRate = st->HeartRate, DutyCycle = st->DutyCycle
            });
            Increment(&ki);
        }
        return results;
    }

    // Template helpers that Module.cs's vector and list code calls.

    /// <summary>vector&lt;PlayerProfile*&gt; asked for more than MaxSize elements.</summary>
    public static unsafe void ThrowTooLong(std.PlayerProfileVector* @this) { throw new InvalidOperationException("vector<T> too long"); }
    /// <summary>vector&lt;Segment*&gt; asked for more than MaxSize elements.</summary>
    public static unsafe void ThrowTooLong(std.SegmentVector* @this) { throw new InvalidOperationException("vector<T> too long"); }
    /// <summary>vector&lt;SingleStroke&gt; asked for more than MaxSize elements.</summary>
    public static unsafe void ThrowTooLong(std.SingleStrokeVector* @this) { throw new InvalidOperationException("vector<T> too long"); }

    /// <summary>The list's head node: one node whose next and prev point at itself.</summary>
    public static unsafe std.ea._Node* MakeHeadNode(std.PaceDataList* @this)
    {
        std.ea._Node* node = Allocate((std.ee*)@this, 1u);
        *(int*)NextNode(node) = (int)node;
        *(int*)PrevNode(node) = (int)node;
        return node;
    }

    /// <summary>Copies *_Val into _Count uninitialised 64-byte strokes from _First.</summary>
    public static unsafe void UninitializedFillN(SingleStroke* _First, uint _Count, SingleStroke* _Val, std.SingleStrokeAllocator* _Al, std._Nonscalar_ptr_iterator_tag tag)
    {
        for (uint i = 0; i < _Count; i++)
            _First[i] = *_Val;
    }

    /// <summary>Moves [_First, _Last) so that it ends at _Dest, and returns its new start.</summary>
    public static unsafe SingleStroke* CopyBackward(SingleStroke* _First, SingleStroke* _Last, SingleStroke* _Dest, std._Nonscalar_ptr_iterator_tag tag)
    {
        uint byteCount = (uint)((byte*)_Last - (byte*)_First);
        return (SingleStroke*)memmove((byte*)_Dest - byteCount, _First, byteCount);
    }

    /// <summary>Copies [_First, _Last) to _Dest and returns the end of the copy.</summary>
    public static unsafe SingleStroke* UninitializedCopy(SingleStroke* _First, SingleStroke* _Last, SingleStroke* _Dest, std.SingleStrokeAllocator* _Al, std._Nonscalar_ptr_iterator_tag tag)
    {
        uint byteCount = (uint)((byte*)_Last - (byte*)_First);
        return (SingleStroke*)((byte*)memmove(_Dest, _First, byteCount) + byteCount);
    }
}
