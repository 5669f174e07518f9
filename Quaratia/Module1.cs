internal partial class Module1
{
    /// <summary>
    /// A value of uint.MaxValue means no reason has been recorded. Any other value, including 0,
    /// counts as present, so this returns false only for that one value.
    /// </summary>
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static bool HasDllMainReason()
    {
        int result;
        if (__native_dllmain_reason == uint.MaxValue)
        {
            result = 0;
        }
        else
        {
            result = 1;
        }
        // The int-to-byte step keeps 0 or 1 unchanged, so this is simply result != 0.
        return (byte)result != 0;
    }

    /// <summary>
    /// True only when the recorded reason is exactly 1, the Windows DLL_PROCESS_ATTACH code. The
    /// no-reason value and every other code give false.
    /// </summary>
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static bool IsDllMainProcessAttach()
    {
        return (byte)(__native_dllmain_reason == 1u ? 1 : 0) != 0;
    }

    /// <summary>
    /// True only for reason 0, the Windows DLL_PROCESS_DETACH code. Because the no-reason value is
    /// uint.MaxValue, an unset field never matches here.
    /// </summary>
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static bool IsDllMainProcessDetach()
    {
        return (byte)(__native_dllmain_reason == 0u ? 1 : 0) != 0;
    }

    /// <summary>
    /// Applies the same uint.MaxValue test to the second reason field, independently of the first.
    /// </summary>
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static bool HasVcclrItReason()
    {
        int result;
        if (__native_vcclrit_reason == uint.MaxValue)
        {
            result = 0;
        }
        else
        {
            result = 1;
        }
        return (byte)result != 0;
    }

    /// <summary>
    /// Combines both reason fields. The result is true when no loader reason is recorded, or when
    /// the second reason is recorded. Otherwise it is true only when the loader reason is neither
    /// attach (1) nor detach (0). Example: loader reason 1 with the second field unset gives false.
    /// Loader reason 2 with the second field unset gives true.
    /// </summary>
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static bool IsNativeStateIdle()
    {
        int hasDllMainReason;
        if (__native_dllmain_reason == uint.MaxValue)
        {
            hasDllMainReason = 0;
        }
        else
        {
            hasDllMainReason = 1;
        }
        // No loader reason at all: exit early, before the second field is read.
        if ((byte)hasDllMainReason == 0)
        {
            return true;
        }
        int hasVcclrItReason;
        if (__native_vcclrit_reason == uint.MaxValue)
        {
            hasVcclrItReason = 0;
        }
        else
        {
            hasVcclrItReason = 1;
        }
        // A recorded second reason overrides whatever loader reason is present.
        if ((byte)hasVcclrItReason != 0)
        {
            return true;
        }
        int result;
        // Reached only with a loader reason present and no second reason. Codes other than 0 and
        // 1, such as 2 or 3, count as idle.
        if ((byte)(__native_dllmain_reason == 1u ? 1 : 0) == 0
            && (byte)(__native_dllmain_reason == 0u ? 1 : 0) == 0)
        {
            result = 1;
        }
        else
        {
            result = 0;
        }
        return (byte)result != 0;
    }

    /// <summary>
    /// Ignores its cookie and always returns 0. The KeepAlive call on a boxed constant does not
    /// affect the result. The signature matches RunExitCleanup, so either can be used where a
    /// cookie-taking cleanup returning int is expected.
    /// </summary>
    internal static unsafe int ReturnZeroCookie(void* cookie)
    {
        System.GC.KeepAlive((object)int.MaxValue);
        return 0;
    }

    /// <summary>
    /// Returns true when per-process initialization is reported but not yet done. It also returns
    /// true when native initialization is reported, not yet done, and the native startup state is
    /// still 0. Both parts of the second condition must hold together with the report.
    /// </summary>
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static bool ShouldRunExitHandlers()
    {
        int result;
        if (HasPerProcessInitialization() && !perProcessInitialized
            || HasNativeInitialization() && !nativeInitialized && (int)__native_startup_state == 0)
        {
            result = 1;
        }
        else
        {
            result = 0;
        }
        return (byte)result != 0;
    }

    /// <summary>
    /// Only reads moduleInitialized; nothing in this class sets it.
    /// </summary>
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static bool IsInitialized()
    {
        return moduleInitialized;
    }

    /// <summary>
    /// Clearing appExitFlag makes OnDomainUnload skip its body until the flag is set nonzero again.
    /// </summary>
    internal static void ResetAppExitFlag()
    {
        appExitFlag = 0;
    }

    /// <summary>
    /// Setting exitGuard back to 0 re-arms OnDomainUnload's once-only Interlocked.Exchange check.
    /// </summary>
    internal static void ResetExitGuard()
    {
        exitGuard = 0;
    }

    internal static void ClearExitPending()
    {
        exitPending = false;
    }

    /// <summary>
    /// Casting 0 yields the enum's zero value, whether or not Progress.State names a member with
    /// that value. The three resetters below do the same for their own fields.
    /// </summary>
    internal static void ResetLoadProgress()
    {
        loadProgress = (CrtImplementationDetails.Progress.State)0;
    }

    internal static void ResetSaveProgress()
    {
        saveProgress = (CrtImplementationDetails.Progress.State)0;
    }

    internal static void ResetExportProgress()
    {
        exportProgress = (CrtImplementationDetails.Progress.State)0;
    }

    internal static void ResetScanProgress()
    {
        scanProgress = (CrtImplementationDetails.Progress.State)0;
    }

    /// <summary>
    /// The message is stored in the GC handle before InitializeDefaultDomain runs. If that call
    /// throws, a catch that reads the handle, as InitializeNativeModule does through
    /// GetGcHandleString, reports this step's text instead of the generic one.
    /// </summary>
    internal static unsafe void ReportDefaultAppDomainLoadFailure(CrtImplementationDetails.LanguageSupport* self)
    {
        SetGcHandleTarget((NativeHandle*)self, "The C++ module failed to load while attempting to initialize the default appdomain.\n");
        InitializeDefaultDomain();
    }

    /// <summary>
    /// Same order as the default-domain step: set the failure message first, then register
    /// OnDomainUnload through RegisterModuleUninitializer.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe void ReportUnloadRegistrationFailure(CrtImplementationDetails.LanguageSupport* self)
    {
        SetGcHandleTarget((NativeHandle*)self, "The C++ module failed to load during registration for the unload events.\n");
        RegisterModuleUninitializer(new System.EventHandler(OnDomainUnload));
    }

    /// <summary>
    /// Thin wrapper so HandleUnloadFailure can run the app exit callback as one call inside its try
    /// block.
    /// </summary>
    internal static void RunAppExitCallback()
    {
        _app_exit_callback();
    }

    /// <summary>
    /// Runs the exit callback first, then clears the state flags. _cexit runs only when
    /// nativeStartupDone is set. In that case the startup state goes back to 0 and the flag is
    /// cleared, so a second call skips _cexit. nativeInitialized is cleared on every call. The
    /// cookie is ignored and 0 is always returned.
    /// </summary>
    internal static unsafe int RunExitCleanup(void* cookie)
    {
        _exit_callback();
        perProcessInitialized = false;
        if (nativeStartupDone)
        {
            _cexit();
            __native_startup_state = (__enative_startup_state)0;
            nativeStartupDone = false;
        }
        nativeInitialized = false;
        return 0;
    }

    [System.Runtime.ConstrainedExecution.ReliabilityContract(System.Runtime.ConstrainedExecution.Consistency.WillNotCorruptState, System.Runtime.ConstrainedExecution.Cer.Success)]
    [System.Runtime.ConstrainedExecution.PrePrepareMethod]
    internal static void OnDomainUnload(object source, System.EventArgs arguments)
    {
        // Interlocked.Exchange returns the old value, so only the first caller that sees exitGuard
        // at 0 enters the body. Repeated or concurrent unload events do nothing until
        // ResetExitGuard runs. The body is also skipped while appExitFlag is 0.
        if (appExitFlag != 0 && System.Threading.Interlocked.Exchange(ref exitGuard, 1) == 0)
        {
            // Only the caller that takes domainCount to zero tears down the default domain.
            // Example: 2 becomes 1 and only the callback runs; 1 becomes 0 and
            // UninitializeDefaultDomain also runs.
            bool lastDomain = System.Threading.Interlocked.Decrement(ref domainCount) == 0;
            _app_exit_callback();
            if ((byte)(lastDomain ? 1 : 0) != 0)
            {
                UninitializeDefaultDomain();
            }
        }
    }

    /// <summary>
    /// Rolls back a failed load after domainCount was raised. It decrements the count, runs the app
    /// exit callback, and uninitializes the default domain if the count reached zero. Any failure
    /// during this rollback is raised through ThrowNestedModuleLoadException, with the original
    /// load exception as the first argument.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    [System.Runtime.ConstrainedExecution.ReliabilityContract(System.Runtime.ConstrainedExecution.Consistency.WillNotCorruptState, System.Runtime.ConstrainedExecution.Cer.Success)]
    internal static unsafe void HandleUnloadFailure(CrtImplementationDetails.LanguageSupport* self,
                                                    System.Exception innerException)
    {
        try
        {
            // Whether this was the last domain is decided from the decrement itself, before the
            // callback runs, so the callback cannot change the decision.
            bool lastDomain = (byte)(System.Threading.Interlocked.Decrement(ref domainCount) == 0 ? 1 : 0) != 0;
            RunAppExitCallback();
            if (lastDomain)
            {
                UninitializeDefaultDomain();
            }
        }
        catch (System.Exception nestedException)
        {
            ThrowNestedModuleLoadException(innerException, nestedException);
        }
        catch
        {
            ThrowNestedModuleLoadException(innerException, null);
        }
    }

    [System.Runtime.ConstrainedExecution.ReliabilityContract(System.Runtime.ConstrainedExecution.Consistency.WillNotCorruptState, System.Runtime.ConstrainedExecution.Cer.Success)]
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe void InitializeNativeModule(CrtImplementationDetails.LanguageSupport* self)
    {
        // Records whether domainCount was actually raised, so the catch blocks roll back only an
        // increment that happened.
        bool countIncremented = false;
        System.Runtime.CompilerServices.RuntimeHelpers.PrepareConstrainedRegions();
        try
        {
            // The generic message goes in first, so a failure before any more specific step still
            // has text to report.
            SetGcHandleTarget((NativeHandle*)self, "The C++ module failed to load.\n");
            System.Runtime.CompilerServices.RuntimeHelpers.PrepareConstrainedRegions();
            // The empty try with a finally keeps the increment and the flag assignment together
            // inside a constrained region. A thread abort cannot land between them, so the flag
            // always matches the count.
            try
            {
            }
            finally
            {
                System.Threading.Interlocked.Increment(ref domainCount);
                countIncremented = true;
            }
            // Steps run from here may overwrite the message in the handle with their own text
            // before doing work, as ReportDefaultAppDomainLoadFailure does.
            RunModuleInitialization(self);
        }
        catch (System.Exception exception)
        {
            if (countIncremented)
            {
                // HandleUnloadFailure may itself throw a nested load exception. In that case the
                // ThrowModuleLoadException call below is never reached.
                HandleUnloadFailure(self, exception);
            }
            // The message is read from the handle after rollback. It names the last step that
            // stored a message before the failure.
            ThrowModuleLoadException(GetGcHandleString((NativeHandle*)self), exception);
        }
        catch
        {
            if (countIncremented)
            {
                HandleUnloadFailure(self, null);
            }
            ThrowModuleLoadException(GetGcHandleString((NativeHandle*)self), (System.Exception)null);
        }
    }

    /// <summary>
    /// Casts the language-support record to NativeHandle*, so the handle slot is its first four
    /// bytes. Call this before SetGcHandleTarget or GetGcHandleString, and pair it with
    /// ReleaseNativeHandle.
    /// </summary>
    internal static unsafe CrtImplementationDetails.LanguageSupport* AllocateNativeModuleHandle(CrtImplementationDetails.LanguageSupport* self)
    {
        AllocateGcHandle((NativeHandle*)self);
        return self;
    }

    internal static unsafe void ReleaseNativeHandle(CrtImplementationDetails.LanguageSupport* self)
    {
        FreeGcHandle((NativeHandle*)self);
    }

    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe NativeHandle* AllocateGcHandle(NativeHandle* self)
    {
        // The handle starts with a null target. SetGcHandleTarget fills it later without
        // allocating a new handle.
        System.IntPtr pointer = (System.IntPtr)System.Runtime.InteropServices.GCHandle.Alloc((object)null);
        *(int*)self = (int)pointer.ToPointer();
        return self;
    }

    /// <summary>
    /// Rebuilds the GCHandle from the stored int, frees it, and zeroes the slot so the stale handle
    /// value is not kept.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe void FreeGcHandle(NativeHandle* self)
    {
        System.IntPtr pointer = new System.IntPtr(*(int*)self);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        handle.Free();
        *(int*)self = 0;
    }

    /// <summary>
    /// Replaces only the target, so the handle value in the slot stays the same. Returns self so
    /// calls can be chained.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe NativeHandle* SetGcHandleTarget(NativeHandle* self, string target)
    {
        System.IntPtr pointer = new System.IntPtr(*(int*)self);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        handle.Target = (object)target;
        return self;
    }

    /// <summary>
    /// A null target returns null. A target that is not a string makes the cast throw
    /// InvalidCastException.
    /// </summary>
    internal static unsafe string GetGcHandleString(NativeHandle* self)
    {
        System.IntPtr pointer = new System.IntPtr(*(int*)self);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        return (string)handle.Target;
    }

    /// <summary>
    /// Passes the address of OnAppDomainExit as a managed function pointer. No delegate object is
    /// created.
    /// </summary>
    internal static unsafe void RegisterAppDomainAtExit()
    {
        _atexit_m_appdomain((delegate*<void>)&OnAppDomainExit);
    }

    /// <summary>
    /// Creates the lock only when it is missing, then queries again. The result therefore reports
    /// whether the lock really exists after the attempt, not whether creation was tried.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
    internal static bool EnsureAtexitTable()
    {
        if (!IsAtexitLockReady())
        {
            CreateAtexitLock();
        }
        return IsAtexitLockReady();
    }

    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe int _initatexit_m()
    {
        // Comparing against true is the same as testing EnsureAtexitTable() directly. The lists
        // are set up only when the lock is available.
        bool expected = true;
        int result = 0;
        if (EnsureAtexitTable() == expected)
        {
            // 128 bytes for a list size of 32 gives 4 bytes per entry. The stored begin pointer is
            // the encoded form returned by _encode_pointer, not the raw block address.
            System.IntPtr block = System.Runtime.InteropServices.Marshal.AllocHGlobal(128);
            atexitListBegin = (delegate*<void>*)_encode_pointer(block.ToPointer());
            // Begin equal to end marks the list as empty.
            atexitListEnd = atexitListBegin;
            atexitListSize = 32u;
            result = 1;
        }
        // Returns 1 after allocating and 0 when the lock is unavailable. In the 0 case the list
        // fields are left as they were.
        return result;
    }

    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe int _initatexit_app_domain()
    {
        bool expected = true;
        if (EnsureAtexitTable() == expected)
        {
            // Sets up the per-domain list the same way: 32 entries in a 128-byte block, stored
            // encoded, with begin equal to end meaning empty.
            System.IntPtr block = System.Runtime.InteropServices.Marshal.AllocHGlobal(128);
            __onexitbegin_app_domain = (delegate*<void>*)_encode_pointer(block.ToPointer());
            __onexitend_app_domain = __onexitbegin_app_domain;
            __exit_list_size_app_domain = 32u;
        }
        return 1;
    }

    /// <summary>
    /// Zeroes the slot first, so SetGcHandleValue starts from an empty slot rather than whatever
    /// bytes the memory already held.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe void AssignGcHandle(CrtImplementationDetails.GcRoot* self, object value)
    {
        *(int*)self = 0;
        SetGcHandleValue(self, value);
    }

    /// <summary>
    /// A zero slot means no handle and returns null. Otherwise the GCHandle struct is returned
    /// boxed as ValueType, and the caller must unbox it to use it.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe System.ValueType GetGcHandleValue(CrtImplementationDetails.GcRoot* self)
    {
        uint value = (uint)(*(int*)self);
        if (value != 0u)
        {
            System.IntPtr pointer = new System.IntPtr(value);
            return (System.ValueType)System.Runtime.InteropServices.GCHandle.FromIntPtr(pointer);
        }
        return null;
    }

    [System.Diagnostics.DebuggerStepThrough]
    internal static System.ModuleHandle GetThisModuleHandle()
    {
        // The module containing ThisModule is the one whose metadata tokens ResolveMethodPointer
        // resolves.
        return typeof(CrtImplementationDetails.ThisModule).Module.ModuleHandle;
    }

    /// <summary>
    /// Treats the pointer's numeric value as a method metadata token, not as an address. The token
    /// is resolved within this module and the method's native entry point is returned. A token not
    /// defined in this module makes ResolveMethodHandle throw.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe delegate*<void*> ResolveMethodPointer(delegate*<void*> methodToken)
    {
        System.IntPtr address;
        System.RuntimeMethodHandle methodHandle;
        System.ModuleHandle module = GetThisModuleHandle();
        methodHandle = module.ResolveMethodHandle((int)(void*)methodToken);
        address = methodHandle.GetFunctionPointer();
        return (delegate*<void*>)address.ToPointer();
    }

    internal static void ResetBgiInterval()
    {
        // Each Interval resetter in this class sets its field to 1/1000, which is 0.001.
        BgiInterval = 1d / 1000d;
    }

    internal static unsafe rprt.core.CRPTime* CopyTime(rprt.core.CRPTime* self, rprt.core.CRPTime* other)
    {
        return self;
    }

    /// <summary>
    /// Each Complement resetter computes 1 minus its weight in double, then narrows the result to
    /// float. Example: a weight of 0.25 gives 0.75f.
    /// </summary>
    internal static void ResetBfuComplement()
    {
        BfuComplement = (float)(1d - BfuWeight);
    }

    internal static void ResetBukComplement()
    {
        BukComplement = (float)(1d - BukWeight);
    }

    internal static void ResetBugInterval()
    {
        // Same 0.001 reset as BgiInterval. The intervals are independent fields and do not share
        // storage.
        BugInterval = 1d / 1000d;
    }

    internal static void ResetBvgComplement()
    {
        BvgComplement = (float)(1d - BvgWeight);
    }

    internal static void ResetBvdInterval()
    {
        BvdInterval = 1d / 1000d;
    }

    internal static void ResetBwcComplement()
    {
        BwcComplement = (float)(1d - BwcWeight);
    }

    internal static void ResetBvzInterval()
    {
        BvzInterval = 1d / 1000d;
    }

    internal static void ResetBxaComplement()
    {
        BxaComplement = (float)(1d - BxaWeight);
    }

    internal static void ResetBwxInterval()
    {
        BwxInterval = 1d / 1000d;
    }

    internal static void ResetByiComplement()
    {
        ByiComplement = (float)(1d - ByiWeight);
    }

    internal static void ResetByfInterval()
    {
        ByfInterval = 1d / 1000d;
    }

    internal static void ResetBzeComplement()
    {
        BzeComplement = (float)(1d - BzeWeight);
    }

    internal static void ResetBzbInterval()
    {
        BzbInterval = 1d / 1000d;
    }

    internal static void ResetCaaComplement()
    {
        CaaComplement = (float)(1d - CaaWeight);
    }

    internal static void ResetBzxInterval()
    {
        BzxInterval = 1d / 1000d;
    }

    internal static void ResetCbiComplement()
    {
        CbiComplement = (float)(1d - CbiWeight);
    }

    internal static void ResetCbfInterval()
    {
        CbfInterval = 1d / 1000d;
    }

    internal static void ResetCcmComplement()
    {
        CcmComplement = (float)(1d - CcmWeight);
    }

    internal static void ResetCcjInterval()
    {
        CcjInterval = 1d / 1000d;
    }

    /// <summary>
    /// Zeroes two 4-byte fields at offsets 0 and 4, eight bytes in all. Nothing they pointed to is
    /// released here.
    /// </summary>
    internal static unsafe void ClearStateEntry(statemap.FSMContext.StateEntry* self)
    {
        *(int*)self = 0;
        *(int*)((byte*)self + 4) = 0;
    }

    /// <summary>
    /// Clears the fields, then frees the memory only when bit 0 of flags is set. Example: flags 1
    /// deletes; flags 0 or 2 leaves the memory in place. The same address is returned either way,
    /// and it must not be used after a delete.
    /// </summary>
    internal static unsafe void* DestroyStateEntry(statemap.FSMContext.StateEntry* self, uint flags)
    {
        ClearStateEntry(self);
        if ((flags & 1u) != 0u)
        {
            delete((void*)self);
        }
        return (void*)self;
    }

    /// <summary>
    /// Each of the two C-string fields, at offsets 0 and 4, gets its own copy through
    /// DuplicateCString. Self and ex therefore do not share buffers, and a null field stays null.
    /// </summary>
    internal static unsafe statemap.TransitionUndefinedException* AssignTransitionException(
        statemap.TransitionUndefinedException* self,
        statemap.TransitionUndefinedException* ex)
    {
        *(sbyte**)self = DuplicateCString(*(sbyte**)ex);
        *(sbyte**)((byte*)self + 4) = DuplicateCString(*(sbyte**)((byte*)ex + 4));
        return self;
    }

    internal static unsafe sbyte* DuplicateCString(sbyte* s)
    {
        sbyte* copy = null;
        if (s != null)
        {
            // One extra byte holds the terminating zero, so "abc" needs 4 bytes.
            copy = (sbyte*)AllocateNative(strlen(s) + 1u);
            strcpy(copy, s);
        }
        return copy;
    }

    /// <summary>
    /// Copies 12 bytes as three ints at offsets 0, 4 and 8. Unlike AssignTransitionException,
    /// nothing is allocated or duplicated.
    /// </summary>
    internal static unsafe statemap.IndexOutOfBoundsException* AssignIndexOutOfBounds(
        statemap.IndexOutOfBoundsException* self,
        statemap.IndexOutOfBoundsException* ex)
    {
        *(int*)self = *(int*)ex;
        *(int*)((byte*)self + 4) = *(int*)((byte*)ex + 4);
        *(int*)((byte*)self + 8) = *(int*)((byte*)ex + 8);
        return self;
    }

    internal static unsafe Rowpro.Realtime.Datasource.PlayerProfile* GetPlayerProfile(Rowpro.Realtime.Display3D.Player* self)
    {
        // The pointer member sits at byte offset 1768 of the native Player layout. If that layout
        // changes, this offset must change with it.
        Rowpro.Realtime.Datasource.PlayerProfile* profile = GetPlayerProfilePointer((boost.PlayerProfilePtr*)((byte*)self + 1768));
        return profile;
    }

    internal static void ResetCdiComplement()
    {
        // Same 1 − weight narrowing as the other Complement resetters. A weight of 1 gives 0f, and
        // a weight above 1 gives a negative value.
        CdiComplement = (float)(1d - CdiWeight);
    }

    internal static void ResetCdfInterval()
    {
        CdfInterval = 1d / 1000d;
    }

    internal static void ResetCeeComplement()
    {
        CeeComplement = (float)(1d - CeeWeight);
    }

    internal static void ResetCebInterval()
    {
        CebInterval = 1d / 1000d;
    }

    internal static void ResetCkiInterval()
    {
        CkiInterval = 1d / 1000d;
    }

    internal static void ResetCkaComplement()
    {
        CkaComplement = (float)(1d - CkaWeight);
    }

    /// <summary>
    /// Frees the GC handle before any delete, so the managed target is released even when only the
    /// native memory's contents are being destroyed.
    /// </summary>
    internal static unsafe void* DestroyDeviceManagerHandle(NativeToken* self, uint flags)
    {
        FreeDeviceManagerHandle(self);
        if ((flags & 1u) != 0u)
        {
            delete((void*)self);
        }
        return (void*)self;
    }

    internal static unsafe NativeToken* AllocDeviceManagerHandle(NativeToken* self, Rowpro.Realtime.Interop.DeviceManagerM target)
    {
        // A normal GCHandle keeps the target alive while native code holds the handle value. It
        // stays allocated until FreeDeviceManagerHandle runs.
        System.IntPtr pointer = (System.IntPtr)System.Runtime.InteropServices.GCHandle.Alloc((object)target);
        *(int*)self = (int)pointer.ToPointer();
        return self;
    }

    /// <summary>
    /// Allocates a new handle to the same target instead of copying the int. Each copy can then be
    /// freed on its own without invalidating the other.
    /// </summary>
    internal static unsafe NativeToken* CopyDeviceManagerHandle(NativeToken* self, NativeToken* other)
    {
        System.IntPtr otherPointer = new System.IntPtr(*(int*)other);
        System.IntPtr pointer;
        System.Runtime.InteropServices.GCHandle otherHandle = (System.Runtime.InteropServices.GCHandle)otherPointer;
        pointer = (System.IntPtr)System.Runtime.InteropServices.GCHandle.Alloc(otherHandle.Target);
        *(int*)self = (int)pointer.ToPointer();
        return self;
    }

    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe void FreeDeviceManagerHandle(NativeToken* self)
    {
        // After freeing, the slot is set to zero so the freed handle value is not kept.
        System.IntPtr pointer = new System.IntPtr(*(int*)self);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        handle.Free();
        *(int*)self = 0;
    }

    /// <summary>
    /// The explicit cast throws InvalidCastException if the handle's target is of another type. A
    /// null target returns null.
    /// </summary>
    internal static unsafe Rowpro.Realtime.Interop.DeviceManagerM GetDeviceManager(NativeToken* self)
    {
        Rowpro.Realtime.Interop.DeviceManagerM deviceManager;
        System.IntPtr pointer = new System.IntPtr(*(int*)self);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        deviceManager = (Rowpro.Realtime.Interop.DeviceManagerM)handle.Target;
        return deviceManager;
    }

    internal static void ResetClhComplement()
    {
        ClhComplement = (float)(1d - ClhWeight);
    }

    internal static void ResetCleInterval()
    {
        CleInterval = 1d / 1000d;
    }

    internal static void ResetCmeComplement()
    {
        CmeComplement = (float)(1d - CmeWeight);
    }

    internal static void ResetCmbInterval()
    {
        CmbInterval = 1d / 1000d;
    }

    internal static void ResetCnbComplement()
    {
        CnbComplement = (float)(1d - CnbWeight);
    }

    internal static void ResetCmyInterval()
    {
        CmyInterval = 1d / 1000d;
    }

    internal static void ResetCnxComplement()
    {
        CnxComplement = (float)(1d - CnxWeight);
    }

    internal static void ResetCnuInterval()
    {
        CnuInterval = 1d / 1000d;
    }

    internal static void ResetCotComplement()
    {
        CotComplement = (float)(1d - CotWeight);
    }

    internal static void ResetCoqInterval()
    {
        CoqInterval = 1d / 1000d;
    }

    internal static void ResetCppComplement()
    {
        CppComplement = (float)(1d - CppWeight);
    }

    internal static void ResetCpmInterval()
    {
        CpmInterval = 1d / 1000d;
    }

    internal static void ResetCqlComplement()
    {
        CqlComplement = (float)(1d - CqlWeight);
    }

    internal static void ResetCqiInterval()
    {
        CqiInterval = 1d / 1000d;
    }

    internal static void ResetCscInterval()
    {
        CscInterval = 1d / 1000d;
    }

    internal static void ResetCrzComplement()
    {
        CrzComplement = (float)(1d - CrzWeight);
    }

    /// <summary>
    /// The widget argument is ignored, and user carries a GCHandle value. The `as` cast gives null
    /// for any target that is not a CommandM, and Execute then throws NullReferenceException.
    /// </summary>
    internal static unsafe void DisplayMediatorM_Fl_Callback(Fl_Widget* widget, void* user)
    {
        Rowpro.Realtime.Interop.CommandM command = null;
        System.IntPtr pointer = new System.IntPtr(user);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        command = handle.Target as Rowpro.Realtime.Interop.CommandM;
        command.Execute();
    }

    /// <summary>
    /// Same dispatch with a one-argument signature that returns a pointer. The return value is
    /// always null.
    /// </summary>
    internal static unsafe void* DisplayMediatorMCallback(void* user)
    {
        Rowpro.Realtime.Interop.CommandM command = null;
        void* result;
        System.IntPtr pointer = new System.IntPtr(user);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        command = handle.Target as Rowpro.Realtime.Interop.CommandM;
        command.Execute();
        result = null;
        return result;
    }

    internal static unsafe DisplayMediatorHandle* AllocDisplayMediatorHandle(DisplayMediatorHandle* self, Rowpro.Realtime.Interop.DisplayMediatorM target)
    {
        // Works like AllocDeviceManagerHandle, for a DisplayMediatorM target.
        System.IntPtr pointer = (System.IntPtr)System.Runtime.InteropServices.GCHandle.Alloc((object)target);
        *(int*)self = (int)pointer.ToPointer();
        return self;
    }

    internal static unsafe DisplayMediatorHandle* CopyDisplayMediatorHandle(DisplayMediatorHandle* self, DisplayMediatorHandle* other)
    {
        System.IntPtr otherPointer = new System.IntPtr(*(int*)other);
        System.IntPtr pointer;
        System.Runtime.InteropServices.GCHandle otherHandle = (System.Runtime.InteropServices.GCHandle)otherPointer;
        // A second, independent handle to the shared target. Both handles must be freed
        // separately.
        pointer = (System.IntPtr)System.Runtime.InteropServices.GCHandle.Alloc(otherHandle.Target);
        *(int*)self = (int)pointer.ToPointer();
        return self;
    }

    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe void FreeDisplayMediatorHandle(DisplayMediatorHandle* self)
    {
        System.IntPtr pointer = new System.IntPtr(*(int*)self);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        handle.Free();
        *(int*)self = 0;
    }

    internal static unsafe Rowpro.Realtime.Interop.DisplayMediatorM GetDisplayMediator(DisplayMediatorHandle* self)
    {
        Rowpro.Realtime.Interop.DisplayMediatorM mediator;
        System.IntPtr pointer = new System.IntPtr(*(int*)self);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        // The cast throws InvalidCastException if the handle holds anything other than a
        // DisplayMediatorM.
        mediator = (Rowpro.Realtime.Interop.DisplayMediatorM)handle.Target;
        return mediator;
    }

    internal static void ResetCtaComplement()
    {
        CtaComplement = (float)(1d - CtaWeight);
    }

    internal static void ResetCsxInterval()
    {
        CsxInterval = 1d / 1000d;
    }

    internal static void ResetCtwComplement()
    {
        CtwComplement = (float)(1d - CtwWeight);
    }

    internal static void ResetCttInterval()
    {
        CttInterval = 1d / 1000d;
    }

    internal static void ResetCusComplement()
    {
        CusComplement = (float)(1d - CusWeight);
    }

    internal static void ResetCupInterval()
    {
        CupInterval = 1d / 1000d;
    }

    internal static void ResetCvoComplement()
    {
        CvoComplement = (float)(1d - CvoWeight);
    }

    internal static void ResetCvlInterval()
    {
        CvlInterval = 1d / 1000d;
    }

    internal static void ResetCwlComplement()
    {
        CwlComplement = (float)(1d - CwlWeight);
    }

    internal static void ResetCwiInterval()
    {
        CwiInterval = 1d / 1000d;
    }

    internal static void ResetCxhComplement()
    {
        CxhComplement = (float)(1d - CxhWeight);
    }

    internal static void ResetCxeInterval()
    {
        CxeInterval = 1d / 1000d;
    }

    internal static void ResetCyjComplement()
    {
        CyjComplement = (float)(1d - CyjWeight);
    }

    internal static void ResetCygInterval()
    {
        CygInterval = 1d / 1000d;
    }

    internal static void ResetCzgComplement()
    {
        CzgComplement = (float)(1d - CzgWeight);
    }

    internal static void ResetCzdInterval()
    {
        CzdInterval = 1d / 1000d;
    }

    internal static void ResetDacComplement()
    {
        DacComplement = (float)(1d - DacWeight);
    }

    internal static void ResetCzzInterval()
    {
        CzzInterval = 1d / 1000d;
    }

    internal static void ResetDayComplement()
    {
        DayComplement = (float)(1d - DayWeight);
    }

    internal static void ResetDavInterval()
    {
        DavInterval = 1d / 1000d;
    }

    internal static void ResetDbuComplement()
    {
        DbuComplement = (float)(1d - DbuWeight);
    }

    internal static void ResetDbrInterval()
    {
        DbrInterval = 1d / 1000d;
    }

    internal static void ResetDlrInterval()
    {
        // Same 0.001 reset. None of these Interval resetters depends on a weight, unlike the
        // Complement ones.
        DlrInterval = 1d / 1000d;
    }

    internal static unsafe string ReadNativeString(std.NativeString* s)
    {
        string text;
        // PtrToStringAnsi copies bytes up to the first zero into a new managed string, using the
        // system ANSI code page. A null pointer yields null.
        System.IntPtr pointer = new System.IntPtr((void*)GetCString(s));
        text = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(pointer);
        return text;
    }

    internal static void ResetDleComplement()
    {
        DleComplement = (float)(1d - DleWeight);
    }

    /// <summary>
    /// Same destroy pattern as DestroyDeviceManagerHandle: free the handle, then delete only if bit
    /// 0 of flags is set.
    /// </summary>
    internal static unsafe void* DestroyNetClientHandle(NetClientHandle* self, uint flags)
    {
        FreeNetClientHandle(self);
        if ((flags & 1u) != 0u)
        {
            delete((void*)self);
        }
        return (void*)self;
    }

    internal static unsafe void ConvertRowerVisual(netrow.RowerVisual* visual,
                                                   com_solvonixwww.RowerVisual @out)
    {
        @out.Boat = *(long*)visual;
        @out.Hair = *(long*)((byte*)visual + 8);
        @out.Skin = *(long*)((byte*)visual + 16);
        @out.shirt = *(long*)((byte*)visual + 24);
        @out.shorts = *(long*)((byte*)visual + 32);
        System.IntPtr emblem = new System.IntPtr((void*)GetCString((std.NativeString*)((byte*)visual + 40)));
        @out.oarEmblem = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(emblem);
    }

    internal static unsafe void ConvertBoatInfo(netrow.BoatInfo* boat, com_solvonixwww.InternetBoat @out)
    {
        uint index;
        com_solvonixwww.InternetRower[] rowers = null;
        // BoatNo is always set to -1 here. Every other field comes from the native record.
        @out.BoatNo = -1;
        // Native layout: the name string is at offset 0, Id at 28, Lane at 32, OwnerUserId at 36,
        // a check-in byte at 48, and the rower vector at 52.
        @out.Lane = *(int*)((byte*)boat + 32);
        @out.Id = *(int*)((byte*)boat + 28);
        @out.OwnerUserId = *(int*)((byte*)boat + 36);
        netrow.RowerInfoVector* rowerInfos;
        netrow.RowerInfo* rowerInfo;
        System.IntPtr name = new System.IntPtr((void*)GetCString((std.NativeString*)boat));
        @out.Name = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(name);
        // Any nonzero byte means checked in, for example 1 or 255. Zero means ready.
        if (*((byte*)boat + 48) != 0)
        {
            @out.State = com_solvonixwww.boatState.checkedIn;
        }
        else
        {
            @out.State = com_solvonixwww.boatState.ready;
        }
        rowerInfos = (netrow.RowerInfoVector*)((byte*)boat + 52);
        // The array is sized once from the vector. An empty vector gives a zero-length array, not
        // null.
        rowers = new com_solvonixwww.InternetRower[(int)GetVectorSize((std.RowerInfoList*)rowerInfos)];
        // The loop reads the size again on each pass, so it assumes the vector does not change
        // while being converted.
        for (index = 0u; index < GetVectorSize((std.RowerInfoList*)rowerInfos); index = index + 1u)
        {
            rowerInfo = GetVectorItem((std.RowerInfoList*)rowerInfos, index);
            // Each rower object is created before ConvertRowerInfo fills it in place.
            rowers[(int)index] = new com_solvonixwww.InternetRower();
            ConvertRowerInfo(rowerInfo, rowers[(int)index]);
        }
        @out.rowers = rowers;
    }

    internal static unsafe NetClientHandle* AllocNetClientHandle(NetClientHandle* self, Rowpro.Realtime.Interop.NetClientM target)
    {
        // Works like the other Alloc*Handle helpers: a normal handle to the NetClientM, stored in
        // the first four bytes.
        System.IntPtr pointer = (System.IntPtr)System.Runtime.InteropServices.GCHandle.Alloc((object)target);
        *(int*)self = (int)pointer.ToPointer();
        return self;
    }

    internal static unsafe NetClientHandle* CopyNetClientHandle(NetClientHandle* self, NetClientHandle* other)
    {
        System.IntPtr otherPointer = new System.IntPtr(*(int*)other);
        System.IntPtr pointer;
        System.Runtime.InteropServices.GCHandle otherHandle = (System.Runtime.InteropServices.GCHandle)otherPointer;
        // Gives the copy its own handle, so freeing one NetClientHandle does not affect the other.
        pointer = (System.IntPtr)System.Runtime.InteropServices.GCHandle.Alloc(otherHandle.Target);
        *(int*)self = (int)pointer.ToPointer();
        return self;
    }

    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe void FreeNetClientHandle(NetClientHandle* self)
    {
        System.IntPtr pointer = new System.IntPtr(*(int*)self);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        handle.Free();
        *(int*)self = 0;
    }

    /// <summary>
    /// The explicit cast makes a wrong target type fail with InvalidCastException.
    /// </summary>
    internal static unsafe Rowpro.Realtime.Interop.NetClientM GetNetClient(NetClientHandle* self)
    {
        Rowpro.Realtime.Interop.NetClientM client;
        System.IntPtr pointer = new System.IntPtr(*(int*)self);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        client = (Rowpro.Realtime.Interop.NetClientM)handle.Target;
        return client;
    }

    internal static unsafe SessionListHandle* AllocSessionListHandle(SessionListHandle* self, Rowpro.Realtime.Interop.NetClientM.SessionListHandler target)
    {
        // The handler object stays alive until FreeSessionListHandle releases the handle.
        System.IntPtr pointer = (System.IntPtr)System.Runtime.InteropServices.GCHandle.Alloc((object)target);
        *(int*)self = (int)pointer.ToPointer();
        return self;
    }

    internal static unsafe SessionListHandle* CopySessionListHandle(SessionListHandle* self, SessionListHandle* other)
    {
        System.IntPtr otherPointer = new System.IntPtr(*(int*)other);
        System.IntPtr pointer;
        System.Runtime.InteropServices.GCHandle otherHandle = (System.Runtime.InteropServices.GCHandle)otherPointer;
        // An independent handle to the same handler, so each copy is freed separately.
        pointer = (System.IntPtr)System.Runtime.InteropServices.GCHandle.Alloc(otherHandle.Target);
        *(int*)self = (int)pointer.ToPointer();
        return self;
    }

    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe void FreeSessionListHandle(SessionListHandle* self)
    {
        System.IntPtr pointer = new System.IntPtr(*(int*)self);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        handle.Free();
        *(int*)self = 0;
    }

    /// <summary>
    /// Returns the handler stored by AllocSessionListHandle or CopySessionListHandle.
    /// </summary>
    internal static unsafe Rowpro.Realtime.Interop.NetClientM.SessionListHandler GetSessionListHandler(SessionListHandle* self)
    {
        Rowpro.Realtime.Interop.NetClientM.SessionListHandler handler;
        System.IntPtr pointer = new System.IntPtr(*(int*)self);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        handler = (Rowpro.Realtime.Interop.NetClientM.SessionListHandler)handle.Target;
        return handler;
    }

    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe void FreeCheckInHandle(CheckInHandle* self)
    {
        // Frees the check-in handler's handle and then zeroes the slot.
        System.IntPtr pointer = new System.IntPtr(*(int*)self);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        handle.Free();
        *(int*)self = 0;
    }

    /// <summary>
    /// Returns the handler the handle points to, cast to CheckInHandler.
    /// </summary>
    internal static unsafe Rowpro.Realtime.Interop.NetClientM.CheckInHandler GetCheckInHandler(CheckInHandle* self)
    {
        Rowpro.Realtime.Interop.NetClientM.CheckInHandler handler;
        System.IntPtr pointer = new System.IntPtr(*(int*)self);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        handler = (Rowpro.Realtime.Interop.NetClientM.CheckInHandler)handle.Target;
        return handler;
    }

    internal static unsafe CreateQuickSessionHandle* AllocCreateQuickSessionHandle(CreateQuickSessionHandle* self, Rowpro.Realtime.Interop.NetClientM.CreateQuickSessionHandler target)
    {
        // Keeps the quick-session handler reachable from native code until the matching Free call.
        System.IntPtr pointer = (System.IntPtr)System.Runtime.InteropServices.GCHandle.Alloc((object)target);
        *(int*)self = (int)pointer.ToPointer();
        return self;
    }

    internal static unsafe CreateQuickSessionHandle* CopyCreateQuickSessionHandle(CreateQuickSessionHandle* self, CreateQuickSessionHandle* other)
    {
        System.IntPtr otherPointer = new System.IntPtr(*(int*)other);
        System.IntPtr pointer;
        System.Runtime.InteropServices.GCHandle otherHandle = (System.Runtime.InteropServices.GCHandle)otherPointer;
        // Allocates a new handle rather than sharing the source handle value.
        pointer = (System.IntPtr)System.Runtime.InteropServices.GCHandle.Alloc(otherHandle.Target);
        *(int*)self = (int)pointer.ToPointer();
        return self;
    }

    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe void FreeCreateQuickSessionHandle(CreateQuickSessionHandle* self)
    {
        System.IntPtr pointer = new System.IntPtr(*(int*)self);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        handle.Free();
        *(int*)self = 0;
    }

    /// <summary>
    /// The cast throws InvalidCastException if the target is not a CreateQuickSessionHandler.
    /// </summary>
    internal static unsafe Rowpro.Realtime.Interop.NetClientM.CreateQuickSessionHandler GetCreateQuickSessionHandler(CreateQuickSessionHandle* self)
    {
        Rowpro.Realtime.Interop.NetClientM.CreateQuickSessionHandler handler;
        System.IntPtr pointer = new System.IntPtr(*(int*)self);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        handler = (Rowpro.Realtime.Interop.NetClientM.CreateQuickSessionHandler)handle.Target;
        return handler;
    }

    internal static void ResetDnxComplement()
    {
        DnxComplement = (float)(1d - DnxWeight);
    }

    internal static void ResetDnuInterval()
    {
        DnuInterval = 1d / 1000d;
    }

    internal static void ResetDpmComplement()
    {
        DpmComplement = (float)(1d - DpmWeight);
    }

    internal static void ResetDpjInterval()
    {
        DpjInterval = 1d / 1000d;
    }

    internal static void ResetDqiComplement()
    {
        DqiComplement = (float)(1d - DqiWeight);
    }

    internal static void ResetDqfInterval()
    {
        DqfInterval = 1d / 1000d;
    }

    internal static void ResetDreComplement()
    {
        DreComplement = (float)(1d - DreWeight);
    }

    internal static void ResetDrbInterval()
    {
        DrbInterval = 1d / 1000d;
    }

    internal static unsafe void DestroyRowerVector(netrow.RowerInfoVector* self)
    {
        // The vector wrapper is passed as its underlying list type, so destruction is handled
        // entirely by DestroyRowerInfoList.
        DestroyRowerInfoList((std.RowerInfoList*)self);
    }

    internal static unsafe void DestroyBoatVector(netrow.BoatInfoVector* self)
    {
        DestroyBoatInfoList((std.BoatInfoList*)self);
    }

    internal static unsafe void DestroySessionVector(netrow.SessionInfoVector* self)
    {
        DestroySessionInfoList((std.SessionInfoList*)self);
    }

    internal static unsafe byte GetBoatLaneField(netrow.BoatData* self)
    {
        // The mask 1044480 is 0xFF000, bits 12 to 19, so the result ranges from 0 to 255. Example:
        // a field of 0x0003A000 masks to 0x3A000, which shifts to 0x3A, or 58.
        byte lane = (byte)((*(int*)((byte*)self + 16) & 1044480) >> 12);
        return lane;
    }

    internal static void ResetDxmInterval()
    {
        DxmInterval = 1d / 1000d;
    }

    internal static void ResetDxjComplement()
    {
        DxjComplement = (float)(1d - DxjWeight);
    }

    /// <summary>
    /// Frees the race client handle, then deletes the memory only when bit 0 of flags is set.
    /// </summary>
    internal static unsafe void* DestroyRaceClientHandle(RaceClientHandle* self, uint flags)
    {
        FreeRaceClientHandle(self);
        if ((flags & 1u) != 0u)
        {
            delete((void*)self);
        }
        return (void*)self;
    }

    /// <summary>
    /// Destroys the session's fields first and frees the object itself only when bit 0 of flags is
    /// set.
    /// </summary>
    internal static unsafe void* DestroySessionInfo(netrow.SessionInfo* self, uint flags)
    {
        DestroySessionInfoFields(self);
        if ((flags & 1u) != 0u)
        {
            delete((void*)self);
        }
        return (void*)self;
    }

    internal static unsafe netrow.BoatInfoVector* AssignBoatVector(netrow.BoatInfoVector* self, netrow.BoatInfoVector* other)
    {
        // Delegates to the list assignment and returns self, so assignments can be chained.
        AssignBoatInfoList((std.BoatInfoList*)self, (std.BoatInfoList*)other);
        return self;
    }

    internal static unsafe netrow.SessionInfoVector* AssignSessionVector(netrow.SessionInfoVector* self, netrow.SessionInfoVector* other)
    {
        AssignSessionInfoList((std.SessionInfoList*)self, (std.SessionInfoList*)other);
        return self;
    }

    internal static unsafe RaceClientHandle* AllocRaceClientHandle(RaceClientHandle* self, Rowpro.Realtime.Interop.RaceClientM target)
    {
        // A normal handle keeps the RaceClientM alive until FreeRaceClientHandle runs.
        System.IntPtr pointer = (System.IntPtr)System.Runtime.InteropServices.GCHandle.Alloc((object)target);
        *(int*)self = (int)pointer.ToPointer();
        return self;
    }

    internal static unsafe RaceClientHandle* CopyRaceClientHandle(RaceClientHandle* self, RaceClientHandle* other)
    {
        System.IntPtr otherPointer = new System.IntPtr(*(int*)other);
        System.IntPtr pointer;
        System.Runtime.InteropServices.GCHandle otherHandle = (System.Runtime.InteropServices.GCHandle)otherPointer;
        // The copy gets its own handle to the same RaceClientM.
        pointer = (System.IntPtr)System.Runtime.InteropServices.GCHandle.Alloc(otherHandle.Target);
        *(int*)self = (int)pointer.ToPointer();
        return self;
    }

    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe void FreeRaceClientHandle(RaceClientHandle* self)
    {
        System.IntPtr pointer = new System.IntPtr(*(int*)self);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        handle.Free();
        *(int*)self = 0;
    }

    internal static unsafe Rowpro.Realtime.Interop.RaceClientM GetRaceClient(RaceClientHandle* self)
    {
        Rowpro.Realtime.Interop.RaceClientM client;
        System.IntPtr pointer = new System.IntPtr(*(int*)self);
        System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
        // The cast throws InvalidCastException if the target is not a RaceClientM.
        client = (Rowpro.Realtime.Interop.RaceClientM)handle.Target;
        return client;
    }

    internal static unsafe int GetKeyIteratorValue(rprt.core.IdMap.key_iterator* self)
    {
        // The key iterator wraps an int set iterator at offset 4. Dereferencing gives a pointer to
        // the key, which is read as an int.
        int key = *(int*)DereferenceSetIterator((std.IntSet.iterator*)((byte*)self + 4));
        return key;
    }

    internal static unsafe rprt.core.IdMap.key_iterator* AdvanceKeyIterator(rprt.core.IdMap.key_iterator* self)
    {
        // Advances the wrapped set iterator in place and returns self, as a pre-increment does.
        IncrementSetIterator((std.IntSet.iterator*)((byte*)self + 4));
        return self;
    }
}
