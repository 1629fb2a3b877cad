/*
 * Static helpers in one partial class cover three areas: module load and unload bookkeeping for
 * the managed runtime, small wrappers over COM and Win32 resource types, and value copies, image
 * sizes and geometry for Crafty.Types. The startup path stores a progress message in a GCHandle
 * behind a caller-supplied slot before each risky step, so a failure handler can report which
 * stage failed. Shared counters such as handler_domain_unload_count decide which unload path runs
 * native uninitialization last. Lock helpers keep a reference count in __default_lock_count around
 * a shared lock object, and the exit-list setup takes that reference itself. The wrapper and copy
 * helpers read and write fields at fixed byte offsets and hold pointers as 32-bit values, so they
 * depend on those struct layouts and a 32-bit address space.
 */
using System;
using System.Runtime.InteropServices;
using ATL;

internal static partial class Module1
{
    /// <summary>
    /// Reports whether __native_dllmain_reason has been set; the all-ones value is the unset marker
    /// here and in is_primary_initialization.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool vm_decl_check()
    {
        return __native_dllmain_reason != 0xFFFFFFFFu;
    }

    /// <summary>
    /// True only when the stored reason is exactly 1; is_process_or_thread_detach tests for 0
    /// instead.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool is_process_or_thread_attach()
    {
        return __native_dllmain_reason == 1u;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool is_process_or_thread_detach()
    {
        return __native_dllmain_reason == 0u;
    }

    /// <summary>
    /// Same unset test as vm_decl_check, applied to __native_vcclrit_reason.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool vm_decl_check_0()
    {
        return __native_vcclrit_reason != 0xFFFFFFFFu;
    }

    /// <summary>
    /// False only when __native_vcclrit_reason is still unset and __native_dllmain_reason is
    /// exactly 0 or 1. An unset dllmain reason, a set vcclrit reason or any other dllmain reason
    /// makes this call primary. Example: dllmain reason 1 with vcclrit unset gives false; reason 5
    /// gives true.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool is_primary_initialization()
    {
        return __native_dllmain_reason == 0xFFFFFFFFu || __native_vcclrit_reason != 0xFFFFFFFFu || (__native_dllmain_reason != 1u && __native_dllmain_reason != 0u);
    }

    /// <summary>
    /// Ignores the cookie and always returns 0; the KeepAlive call on a constant does not affect
    /// the result.
    /// </summary>
    internal static unsafe int default_exit(void* cookie)
    {
        GC.KeepAlive(2147483647);
        return 0;
    }

    /// <summary>
    /// True in two cases: is_product_ignore_unloading holds and the appdomain is known, or
    /// is_product_uses_unload_events holds, the process is not terminating and native startup is
    /// back at __uninitialized, the state common_process_detach leaves it in.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool is_final_unloading()
    {
        return (is_product_ignore_unloading() && !(__is_appdomain_unknown)) || (is_product_uses_unload_events() && !(__is_process_terminating) && __native_startup_state == __enative_startup_state.__uninitialized);
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool is_appdomain_process_termination_expected()
    {
        return __is_termination_expected;
    }

    /// <summary>
    /// This and the next six helpers each put one shared startup field back to its starting value
    /// (zero, false or Progress.State.NotStarted); they read nothing, so calling one twice has the
    /// same effect as calling it once.
    /// </summary>
    internal static void vm_last_unloading_appdomain_0()
    {
        __is_last_unloading_appdomain = 0;
    }

    internal static void common_initialization_state_0()
    {
        __default_appdomain_unload_fired = 0;
    }

    internal static void vm_has_locked_initialization()
    {
        __initialization_is_locked = false;
    }

    internal static void dependent_libraries_initialization_state()
    {
        __dependent_libraries_initialization_state = Progress.State.NotStarted;
    }

    internal static void vm_lasterror()
    {
        __lasterror_index = Progress.State.NotStarted;
    }

    internal static void vm_fiberdata()
    {
        __fiberdata_index = Progress.State.NotStarted;
    }

    internal static void vm_error_html()
    {
        __error_html_index = Progress.State.NotStarted;
    }

    /// <summary>
    /// The message goes into the GCHandle slot at domain before the step, so if
    /// initialize_default_appdomain throws, a handler reading the slot with globalize(n*) reports
    /// this stage.
    /// </summary>
    internal static unsafe void vm_onexit_list(LanguageSupport* domain)
    {
        globalize((n*)domain, "The C++ module failed to load while attempting to initialize the default appdomain.\n");
        initialize_default_appdomain();
    }

    /// <summary>
    /// Same message-then-step pattern; on success CurrentDomain_ProcessExit is registered through
    /// register_module_uninitializer.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe void common_process_attach(LanguageSupport* domain)
    {
        globalize((n*)domain, "The C++ module failed to load during registration for the unload events.\n");
        register_module_uninitializer(new EventHandler(CurrentDomain_ProcessExit));
    }

    /// <summary>
    /// Runs the application-exit callback; CurrentDomain_UnhandledException uses it as its cleanup
    /// step.
    /// </summary>
    internal static void common_triggerapplicationend()
    {
        _app_exit_callback();
    }

    /// <summary>
    /// Runs the exit callback first, then clears the unknown-appdomain flag. Only the entry domain
    /// runs _cexit and resets native startup to __uninitialized, and clearing __entry_domain makes
    /// a second call skip that block. Always returns 0.
    /// </summary>
    internal static unsafe int common_process_detach(void* cookie)
    {
        _exit_callback();
        __is_appdomain_unknown = false;
        if (__entry_domain)
        {
            _cexit();
            __native_startup_state = __enative_startup_state.__uninitialized;
            __entry_domain = false;
        }

        __is_process_terminating = false;
        return 0;
    }

    /// <summary>
    /// Acts only when __is_last_unloading_appdomain is nonzero. The Interlocked.Exchange lets just
    /// the first caller that finds the fired flag at 0 through, so the body runs once until
    /// common_initialization_state_0 resets the flag.
    /// </summary>
    [System.Runtime.ConstrainedExecution.ReliabilityContract(System.Runtime.ConstrainedExecution.Consistency.WillNotCorruptState, System.Runtime.ConstrainedExecution.Cer.Success)]
    [System.Runtime.ConstrainedExecution.PrePrepareMethod]
    internal static void CurrentDomain_ProcessExit(object source, EventArgs arguments)
    {
        if (__is_last_unloading_appdomain != 0 && System.Threading.Interlocked.Exchange(ref __default_appdomain_unload_fired, 1) == 0)
        {
            // The decrement happens before the callback, and only the caller that takes the count
            // to zero runs uninitialize_native. Example: count 1 becomes 0, so this handler
            // uninitializes; count 2 becomes 1 and leaves it to the remaining holder.
            bool flag = System.Threading.Interlocked.Decrement(ref handler_domain_unload_count) == 0;
            _app_exit_callback();
            if (flag)
            {
                uninitialize_native();
            }
        }
    }

    /// <summary>
    /// Undoes the increment made in AppDomain_UnhandledException: it decrements the count, fires
    /// the app-end callback and uninitializes native state when the count reaches zero. An
    /// exception from that cleanup goes to handler_load_failed_in_body_0 together with the original
    /// innerException. The untyped catch covers non-Exception throws and passes null as the second
    /// argument.
    /// </summary>
    [System.Runtime.ConstrainedExecution.ReliabilityContract(System.Runtime.ConstrainedExecution.Consistency.WillNotCorruptState, System.Runtime.ConstrainedExecution.Cer.Success)]
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe void CurrentDomain_UnhandledException(LanguageSupport* domain, Exception innerException)
    {
        try
        {
            bool flag = System.Threading.Interlocked.Decrement(ref handler_domain_unload_count) == 0;
            common_triggerapplicationend();
            if (flag)
            {
                uninitialize_native();
            }
        }
        catch (Exception arg)
        {
            handler_load_failed_in_body_0(innerException, arg);
        }
        catch
        {
            handler_load_failed_in_body_0(innerException, null);
        }
    }

    /// <summary>
    /// Loads language support for the domain. The message slot is set first so load failures can
    /// report it. The count is incremented in the finally block of an empty try inside a
    /// constrained region, so the increment and setting flag happen together and an asynchronous
    /// abort cannot split them.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    [System.Runtime.ConstrainedExecution.ReliabilityContract(System.Runtime.ConstrainedExecution.Consistency.WillNotCorruptState, System.Runtime.ConstrainedExecution.Cer.Success)]
    internal static unsafe void AppDomain_UnhandledException(LanguageSupport* domain)
    {
        bool flag = false;
        System.Runtime.CompilerServices.RuntimeHelpers.PrepareConstrainedRegions();
        try
        {
            globalize((n*)domain, "The C++ module failed to load.\n");
            System.Runtime.CompilerServices.RuntimeHelpers.PrepareConstrainedRegions();
            try
            {
            }
            finally
            {
                System.Threading.Interlocked.Increment(ref handler_domain_unload_count);
                flag = true;
            }
            initialize_language_support(domain);
        }
        catch (Exception arg)
        {
            // The count is rolled back only if it was actually incremented; otherwise the
            // decrement in CurrentDomain_UnhandledException would leave
            // handler_domain_unload_count unbalanced.
            if (flag)
            {
                CurrentDomain_UnhandledException(domain, arg);
            }

            // The message passed here is the last one stored in the slot, so it names the stage
            // that was running when the failure occurred.
            handler_load_failed_in_preinit(globalize((n*)domain), arg);
        }
        catch
        {
            if (flag)
            {
                CurrentDomain_UnhandledException(domain, null);
            }

            handler_load_failed_in_preinit(globalize((n*)domain), null);
        }
    }

    /// <summary>
    /// Allocates the message slot at domain and returns the same pointer. It must run before any
    /// globalize call and be paired with term_test_not_required.
    /// </summary>
    internal static unsafe LanguageSupport* handler_pending_exit(LanguageSupport* domain)
    {
        __set_atexit_state((n*)domain);
        return domain;
    }

    internal static unsafe void term_test_not_required(LanguageSupport* domain)
    {
        __free_atexit_state((n*)domain);
    }

    /// <summary>
    /// Allocates a GCHandle with no target and stores its value as 32 bits in the first word of
    /// __name; globalize fills in the target later.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe n* __set_atexit_state(n* __name)
    {
        System.IntPtr intPtr = (System.IntPtr)System.Runtime.InteropServices.GCHandle.Alloc(null);
        *(uint*)__name = (uint)intPtr.ToPointer();
        return __name;
    }

    /// <summary>
    /// Frees the handle held in the first word, then zeroes the word so the freed slot reads as
    /// empty.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe void __free_atexit_state(n* __name)
    {
        System.IntPtr intPtr = new System.IntPtr(*(uint*)__name);
        System.Runtime.InteropServices.GCHandle gCHandle = (System.Runtime.InteropServices.GCHandle)intPtr;
        gCHandle.Free();
        *(uint*)__name = 0u;
    }

    /// <summary>
    /// Replaces the handle's target with the message. The slot must already hold a handle from
    /// __set_atexit_state. Returns __name so the call can be chained.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe n* globalize(n* __name, string __legacy)
    {
        System.IntPtr intPtr = new System.IntPtr(*(uint*)__name);
        System.Runtime.InteropServices.GCHandle gCHandle = (System.Runtime.InteropServices.GCHandle)intPtr;
        gCHandle.Target = __legacy;
        return __name;
    }

    /// <summary>
    /// Reads back the stored message; it is null if no message was set since the handle was
    /// allocated.
    /// </summary>
    internal static unsafe string globalize(n* __name)
    {
        System.IntPtr intPtr = new System.IntPtr(*(uint*)__name);
        System.Runtime.InteropServices.GCHandle gCHandle = (System.Runtime.InteropServices.GCHandle)intPtr;
        return (string)gCHandle.Target;
    }

    /// <summary>
    /// Returns the handle held in __over, boxed as a GCHandle, or null when __over is null.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe System.ValueType init_local_atexit_state()
    {
        if (__over != null)
        {
            System.IntPtr intPtr = new System.IntPtr(__over);
            return (System.ValueType)System.Runtime.InteropServices.GCHandle.FromIntPtr(intPtr);
        }

        return null;
    }

    /// <summary>
    /// Clears __over and hands the value to set_termination_handler; acquire_default_lock uses the
    /// same two steps to install a new lock object.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe void set_uncaught_exception_handler(object value)
    {
        __over = null;
        set_termination_handler(value);
    }

    /// <summary>
    /// A lock exists exactly when get_lock_object returns non-null.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool vm_has_lock()
    {
        return get_lock_object() != null;
    }

    /// <summary>
    /// Creates the lock object on first use and restarts the count at 0, then counts this
    /// acquisition. Example: the first call creates the object and leaves the count at 1; a second
    /// call only raises it to 2. No monitor is entered here.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe void acquire_default_lock()
    {
        if (!vm_has_lock())
        {
            object value = new object();
            __over = null;
            set_termination_handler(value);
            __default_lock_count = 0;
        }

        __default_lock_count++;
    }

    /// <summary>
    /// Drops one reference, and the call that brings the count to zero frees the lock object. Calls
    /// must pair with acquire_default_lock or vm_begin_ela_or_lock.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static void release_default_lock()
    {
        __default_lock_count--;
        if (__default_lock_count == 0)
        {
            free_lock_object();
        }
    }

    /// <summary>
    /// Enters the monitor unconditionally, so the lock object must already exist; vm_begin_ela
    /// checks first.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static void begin_enle_lock()
    {
        System.Threading.Monitor.Enter(get_lock_object());
    }

    [System.Diagnostics.DebuggerStepThrough]
    internal static void end_enle_lock()
    {
        System.Threading.Monitor.Exit(get_lock_object());
    }

    /// <summary>
    /// Enters the monitor only when a lock object exists and reports whether it did, so the caller
    /// knows whether to call vm_end_ela.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool vm_begin_ela()
    {
        bool result = false;
        if (vm_has_lock())
        {
            System.Threading.Monitor.Enter(get_lock_object());
            result = true;
        }

        return result;
    }

    /// <summary>
    /// Mirror of vm_begin_ela: it exits only when a lock object exists.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool vm_end_ela()
    {
        bool result = false;
        if (vm_has_lock())
        {
            System.Threading.Monitor.Exit(get_lock_object());
            result = true;
        }

        return result;
    }

    /// <summary>
    /// Takes a counted reference, creating the lock object if needed, and reports whether one now
    /// exists; it does not enter the monitor.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool vm_begin_ela_or_lock()
    {
        acquire_default_lock();
        return vm_has_lock();
    }

    /// <summary>
    /// Same steps as release_default_lock: it drops one reference and frees the lock object at
    /// zero.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static void vm_end_ela_or_unlock()
    {
        __default_lock_count--;
        if (__default_lock_count == 0)
        {
            free_lock_object();
        }
    }

    /// <summary>
    /// Sets up the module exit list: 128 bytes of unmanaged memory give 32 slots of four bytes,
    /// matching the 32-bit pointer values used throughout. The begin pointer is stored encoded, and
    /// end equals begin, which marks the list as empty. Returns 1 on success, and 0 with the list
    /// untouched when no lock object was available.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe int _initatexit_m()
    {
        bool flag = true;
        int result = 0;
        if (vm_begin_ela_or_lock() == flag)
        {
            System.IntPtr intPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(128);
            __onexitbegin_m = (delegate*<void>*)_encode_pointer((void*)intPtr);
            __onexitend_m = __onexitbegin_m;
            __exit_list_size = 32u;
            result = 1;
        }

        return result;
    }

    /// <summary>
    /// Same setup for the per-appdomain exit list, but it returns 1 even when no lock was available
    /// and nothing was allocated.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe int _initatexit_app_domain()
    {
        bool flag = true;
        if (vm_begin_ela_or_lock() == flag)
        {
            System.IntPtr intPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(128);
            __onexitbegin_app_domain = (delegate*<void>*)_encode_pointer((void*)intPtr);
            __onexitend_app_domain = __onexitbegin_app_domain;
            __exit_list_size_app_domain = 32u;
        }

        return 1;
    }

    /// <summary>
    /// Handle of the module that contains ThisModule, used to resolve metadata tokens below.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static System.ModuleHandle get_module_handle()
    {
        return typeof(ThisModule).Module.ModuleHandle;
    }

    /// <summary>
    /// Treats the passed value as a metadata token, not a callable pointer. It resolves that method
    /// in this module and returns the method's native entry point; a token naming no method in the
    /// module makes ResolveMethodHandle throw.
    /// </summary>
    [System.Diagnostics.DebuggerStepThrough]
    internal static unsafe delegate*<void*> vm_metadata_token_begin_initialize_resolve_function_table(delegate*<void*> __metadata_token)
    {
        System.IntPtr intPtr = default(System.IntPtr);
        System.ModuleHandle moduleHandle = get_module_handle();
        System.RuntimeMethodHandle runtimeMethodHandle = moduleHandle.ResolveMethodHandle((int)__metadata_token);
        intPtr = runtimeMethodHandle.GetFunctionPointer();
        return (delegate*<void*>)intPtr.ToPointer();
    }

    /// <summary>
    /// Stores hr in the object's first int and returns the same object.
    /// </summary>
    internal static unsafe CAtlException* vm_hr(CAtlException* __vmthis, int hr)
    {
        *(int*)__vmthis = hr;
        return __vmthis;
    }

    /// <summary>
    /// Deletes the critical section held at the start of the object, which must no longer be in
    /// use. Always returns 0.
    /// </summary>
    internal static unsafe int vm_decl_delete(CComCriticalSection* __vmthis)
    {
        DeleteCriticalSection((_RTL_CRITICAL_SECTION*)__vmthis);
        return 0;
    }

    /// <summary>
    /// Duplicates the source string at the same byte length, so content after an embedded
    /// terminator is kept. A null source gives a null copy without error. A failed allocation
    /// leaves the destination null and then throws through atl_throw.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe CComBSTR* vm_comcopy(CComBSTR* __vmthis, CComBSTR* src)
    {
        char* ptr = ((*(uint*)src != 0) ? SysAllocStringByteLen((char*)(*(uint*)src), SysStringByteLen((char*)(*(uint*)src))) : null);
        *(uint*)__vmthis = (uint)ptr;
        if (*(uint*)src != 0 && ptr == null)
        {
            atl_throw(-2147024882);
        }

        return __vmthis;
    }

    /// <summary>
    /// Returns a new copy that the caller owns, or null when nothing is held. It does not throw, so
    /// a failed allocation also returns null.
    /// </summary>
    internal static unsafe char* Copy(CComBSTR* __vmthis)
    {
        if (*(uint*)__vmthis == 0)
        {
            return null;
        }

        return SysAllocStringByteLen((char*)(*(uint*)__vmthis), SysStringByteLen((char*)(*(uint*)__vmthis)));
    }

    /// <summary>
    /// True when the wrapper holds no string.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static unsafe bool vm_decl_check_2(CComBSTR* __vmthis)
    {
        return *(uint*)__vmthis == 0;
    }

    internal static unsafe void vm_decl_clear(CComBSTR* __vmthis)
    {
        SysFreeString((char*)(*(uint*)__vmthis));
    }

    /// <summary>
    /// The type word is set to 0 first so VariantCopy starts from an empty variant rather than
    /// releasing whatever bytes were there. On failure the destination gets type 10 and the failing
    /// code in the data slot at offset 8 before atl_throw runs, so it holds a defined value.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe CComVariant* vm_comcopy_0(CComVariant* __vmthis, CComVariant* varSrc)
    {
        *(ushort*)__vmthis = 0;
        int num = VariantCopy((tagVARIANT*)__vmthis, (tagVARIANT*)varSrc);
        if (num < 0)
        {
            *(ushort*)__vmthis = 10;
            *(int*)((nint)__vmthis + (nint)8) = num;
            atl_throw(num);
        }

        return __vmthis;
    }

    /// <summary>
    /// Plain copy that returns the result code instead of throwing; the destination is not reset
    /// first.
    /// </summary>
    internal static unsafe int Copy_0(CComVariant* __vmthis, tagVARIANT* pSrc)
    {
        return VariantCopy((tagVARIANT*)__vmthis, pSrc);
    }

    /// <summary>
    /// Copies pSrc rather than taking it over, so the caller still owns its source and must clear
    /// it. Failure handling matches vm_comcopy_0.
    /// </summary>
    internal static unsafe void Attach(CComVariant* __vmthis, tagVARIANT* pSrc)
    {
        int num = VariantCopy((tagVARIANT*)__vmthis, pSrc);
        if (num < 0)
        {
            *(ushort*)__vmthis = 10;
            *(int*)((nint)__vmthis + (nint)8) = num;
            atl_throw(num);
        }
    }

    /// <summary>
    /// Moves the handle: the source is zeroed, so only the destination owns it afterwards. A handle
    /// the destination held before is overwritten.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe CHandle* vm_comcopy_1(CHandle* __vmthis, CHandle* h)
    {
        void* ptr = (void*)(*(uint*)h);
        *(uint*)h = 0u;
        *(uint*)__vmthis = (uint)ptr;
        return __vmthis;
    }

    internal static unsafe void Attach_0(CHandle* __vmthis, void* h)
    {
        *(uint*)__vmthis = (uint)h;
    }

    /// <summary>
    /// Gives up ownership by returning the handle and zeroing the field, so closing it becomes the
    /// caller's job.
    /// </summary>
    internal static unsafe void* Release(CHandle* __vmthis)
    {
        uint num = *(uint*)__vmthis;
        *(uint*)__vmthis = 0u;
        return (void*)num;
    }

    /// <summary>
    /// Constructor that initializes nothing and returns the object.
    /// </summary>
    internal static unsafe CAtlReleaseManagedClassFactories* CAtlReleaseManagedClassFactories(CAtlReleaseManagedClassFactories* __vmthis)
    {
        return __vmthis;
    }

    /// <summary>
    /// Passes the address of release_class_factories to _atexit_m and ignores the result.
    /// </summary>
    internal static unsafe void call_termination_handler()
    {
        _atexit_m(&release_class_factories);
    }

    /// <summary>
    /// Move, as in vm_comcopy_1: the source key is zeroed after the transfer.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe CRegKey* vm_comcopy_2(CRegKey* __vmthis, CRegKey* key)
    {
        uint num = *(uint*)key;
        *(uint*)key = 0u;
        *(uint*)__vmthis = num;
        return __vmthis;
    }

    /// <summary>
    /// Returns the key and zeroes the field, so the wrapper no longer refers to it.
    /// </summary>
    internal static unsafe HKEY__* Detach(CRegKey* __vmthis)
    {
        uint num = *(uint*)__vmthis;
        *(uint*)__vmthis = 0u;
        return (HKEY__*)num;
    }

    internal static unsafe void Attach_1(CRegKey* __vmthis, HKEY__* hKey)
    {
        *(uint*)__vmthis = (uint)hKey;
    }

    /// <summary>
    /// Frees the string held in the entry's first word.
    /// </summary>
    internal static unsafe void __dtor(CComTypeInfoHolder.stringdispid* __vmthis)
    {
        SysFreeString((char*)(*(uint*)__vmthis));
    }

    /// <summary>
    /// Only negative results count as failures: 0 and positive codes pass silently, and negative
    /// ones go to _com_issue_error.
    /// </summary>
    internal static void issue(int hr)
    {
        if (hr < 0)
        {
            _com_issue_error(hr);
        }
    }

    /// <summary>
    /// Shares the data block instead of copying it: both wrappers point at the same block, and its
    /// reference count at offset 8 is raised atomically. A null block is copied as null with no
    /// count change.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe _bstr_t* vm_comcopy_3(_bstr_t* __vmthis, _bstr_t* s)
    {
        uint num = *(uint*)s;
        *(uint*)__vmthis = num;
        if (num != 0)
        {
            InterlockedIncrement((int*)(num + 8));
        }

        return __vmthis;
    }

    /// <summary>
    /// Adds one reference to the shared block, if there is one, without changing the pointer.
    /// </summary>
    internal static unsafe void vm_decl_check_3(_bstr_t* __vmthis)
    {
        uint num = *(uint*)__vmthis;
        if (num != 0)
        {
            InterlockedIncrement((int*)(num + 8));
        }
    }

    /// <summary>
    /// Atomically raises the count at offset 8, then reads it back as the return value.
    /// </summary>
    internal static unsafe uint vm_decl_clear_0(_bstr_t.Data_t* __vmthis)
    {
        _bstr_t.Data_t* num = (_bstr_t.Data_t*)((nint)__vmthis + (nint)8);
        InterlockedIncrement((int*)num);
        return *(uint*)num;
    }

    /// <summary>
    /// The destination is initialized before copying so VariantCopy does not release uninitialized
    /// contents. Failure is reported through _com_issue_error, not atl_throw.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe _variant_t* vm_equals_detach(_variant_t* __vmthis, _variant_t* varSrc)
    {
        VariantInit((tagVARIANT*)__vmthis);
        int num = VariantCopy((tagVARIANT*)__vmthis, (tagVARIANT*)varSrc);
        if (num < 0)
        {
            _com_issue_error(num);
        }

        return __vmthis;
    }

    /// <summary>
    /// Leaves the three components uninitialized.
    /// </summary>
    internal static unsafe Crafty.Types.CVector3* vm_create(Crafty.Types.CVector3* __vmthis)
    {
        return __vmthis;
    }

    /// <summary>
    /// Copies the three floats at offsets 0, 4 and 8.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe Crafty.Types.CVector3* vm_comcopy_4(Crafty.Types.CVector3* __vmthis, Crafty.Types.CVector3* Vector)
    {
        *(float*)__vmthis = *(float*)Vector;
        *(float*)((nint)__vmthis + (nint)4) = *(float*)((nint)Vector + (nint)4);
        *(float*)((nint)__vmthis + (nint)8) = *(float*)((nint)Vector + (nint)8);
        return __vmthis;
    }

    /// <summary>
    /// Copies both corners, the minimum at offsets 0–8 and the maximum at 12–20, the layout
    /// vm_construct writes.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe Crafty.Types.CAlignedBoundingBox* vm_comcopy_5(Crafty.Types.CAlignedBoundingBox* __vmthis, Crafty.Types.CAlignedBoundingBox* BoundingBox)
    {
        *(float*)__vmthis = *(float*)BoundingBox;
        *(float*)((nint)__vmthis + (nint)4) = *(float*)((nint)BoundingBox + (nint)4);
        *(float*)((nint)__vmthis + (nint)8) = *(float*)((nint)BoundingBox + (nint)8);
        *(float*)((nint)__vmthis + (nint)12) = *(float*)((nint)BoundingBox + (nint)12);
        *(float*)((nint)__vmthis + 12 + (nint)4) = *(float*)((nint)BoundingBox + 12 + (nint)4);
        *(float*)((nint)__vmthis + 12 + (nint)8) = *(float*)((nint)BoundingBox + 12 + (nint)8);
        return __vmthis;
    }

    /// <summary>
    /// Copies the center at offsets 0–8 and the radius at 12, the layout vm_construct_0 reads.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe Crafty.Types.CBoundingSphere* vm_comcopy_6(Crafty.Types.CBoundingSphere* __vmthis, Crafty.Types.CBoundingSphere* BoundingSphere)
    {
        *(float*)__vmthis = *(float*)BoundingSphere;
        *(float*)((nint)__vmthis + (nint)4) = *(float*)((nint)BoundingSphere + (nint)4);
        *(float*)((nint)__vmthis + (nint)8) = *(float*)((nint)BoundingSphere + (nint)8);
        *(float*)((nint)__vmthis + (nint)12) = *(float*)((nint)BoundingSphere + (nint)12);
        return __vmthis;
    }

    /// <summary>
    /// Copies three single-byte channels.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe Crafty.Types.CColor3* vm_comcopy_7(Crafty.Types.CColor3* __vmthis, Crafty.Types.CColor3* Color)
    {
        *(byte*)__vmthis = *(byte*)Color;
        *(byte*)((nint)__vmthis + (nint)1) = *(byte*)((nint)Color + (nint)1);
        *(byte*)((nint)__vmthis + (nint)2) = *(byte*)((nint)Color + (nint)2);
        return __vmthis;
    }

    /// <summary>
    /// Copies all four bytes with one 32-bit write.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe Crafty.Types.CColor4* vm_comcopy_8(Crafty.Types.CColor4* __vmthis, Crafty.Types.CColor4* Color)
    {
        *(int*)__vmthis = *(int*)Color;
        return __vmthis;
    }

    /// <summary>
    /// Deep copy. The length at offset 0 goes into both offset 0 and offset 4, a buffer of length
    /// plus one is allocated for the terminator, and the source text at offset 8 is copied into it.
    /// Example: length 5 allocates 6 bytes. The source text must fit in that buffer or strcpy_s
    /// fails.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe Crafty.Types.CString* vm_comcopy_9(Crafty.Types.CString* __vmthis, Crafty.Types.CString* String)
    {
        int num = (*(int*)__vmthis = *(int*)String);
        *(uint*)((nint)__vmthis + (nint)4) = (uint)num;
        void* ptr = malloc((uint)(num + 1));
        *(uint*)((nint)__vmthis + (nint)8) = (uint)ptr;
        strcpy_s((sbyte*)ptr, (uint)(*(int*)((nint)__vmthis + (nint)4) + 1), (sbyte*)(*(uint*)((nint)String + (nint)8)));
        return __vmthis;
    }

    /// <summary>
    /// Returns 1 when the int at offset 16 is nonzero, else 0.
    /// </summary>
    internal static unsafe byte Ready(Crafty.Types.CImageData* __vmthis)
    {
        byte result = (*(int*)((nint)__vmthis + (nint)16) != 0) ? ((byte)1) : ((byte)0);
        return result;
    }

    /// <summary>
    /// Returns 1 when the int at offset 24 is nonzero; Size uses the same field to choose its
    /// formula.
    /// </summary>
    internal static unsafe byte IsCompressed(Crafty.Types.CImageData* __vmthis)
    {
        byte result = (*(int*)((nint)__vmthis + (nint)24) != 0) ? ((byte)1) : ((byte)0);
        return result;
    }

    /// <summary>
    /// Maps the code at offset 4 to bytes per pixel: 0→1, 1→2, 2 and 3→4. Unknown codes give 0,
    /// which also makes Pitch and the matching Size path 0.
    /// </summary>
    internal static unsafe uint BytesPerPixel(Crafty.Types.CImageData* __vmthis)
    {
        switch (*(int*)((nint)__vmthis + (nint)4))
        {
            case 0:
                return 1u;
            case 1:
                return 2u;
            case 2:
                return 4u;
            case 3:
                return 4u;
            default:
                return 0u;
        }
    }

    /// <summary>
    /// Maps the value at offset 20 to a channel count: 0→1, 1→2, anything else→0.
    /// </summary>
    internal static unsafe uint ChannelsPerPixel(Crafty.Types.CImageData* __vmthis)
    {
        if (*(int*)((nint)__vmthis + (nint)20) != 0)
        {
            int num;
            if (*(int*)((nint)__vmthis + (nint)20) == 1)
            {
                num = 2;
            }
            else
            {
                num = 0;
            }

            return (uint)num;
        }

        return 1u;
    }

    /// <summary>
    /// Returns 0 when the offset-16 field is 0; otherwise it multiplies that field by the first int
    /// and by BytesPerPixel. Example: 16 × 2 × 4 = 128.
    /// </summary>
    internal static unsafe uint Pitch(Crafty.Types.CImageData* __vmthis)
    {
        uint num2 = (uint)(*(int*)((nint)__vmthis + (nint)16));
        if (num2 != 0)
        {
            uint num = BytesPerPixel(__vmthis);
            return num2 * (uint)(*(int*)__vmthis) * num;
        }

        return 0u;
    }

    /// <summary>
    /// Three paths, chosen by the compressed field at offset 24 and then by the field at offset 16.
    /// </summary>
    internal static unsafe uint Size(Crafty.Types.CImageData* __vmthis)
    {
        uint num;
        uint num2;
        uint num3;
        uint num5;
        uint num6;
        int num7;
        uint num8;
        int num9 = *(int*)((nint)__vmthis + (nint)24);
        if (num9 == 0)
        {
            // When offset 16 is nonzero, the size is the ints at 12 and 8 times the inlined
            // ChannelsPerPixel. Example: 4 × 3 × 2 = 24.
            if (*(int*)((nint)__vmthis + (nint)16) != 0)
            {
                num7 = *(int*)((nint)__vmthis + (nint)20);
                if (num7 != 0)
                {
                    int num10;
                    if (num7 == 1)
                    {
                        num10 = 2;
                    }
                    else
                    {
                        num10 = 0;
                    }

                    num8 = (uint)num10;
                }
                else
                {
                    num8 = 1u;
                }

                return (uint)(*(int*)((nint)__vmthis + (nint)12) * *(int*)((nint)__vmthis + (nint)8)) * num8;
            }

            // Otherwise the size is the ints at 12, 8 and 0 times the inlined BytesPerPixel.
            // Example: 4 × 3 × 2 × 4 = 96.
            switch (*(int*)((nint)__vmthis + (nint)4))
            {
                case 0:
                    num = 1u;
                    break;
                case 1:
                    num = 2u;
                    break;
                case 2:
                    num = 4u;
                    break;
                case 3:
                    num = 4u;
                    break;
                default:
                    num = 0u;
                    break;
            }

            return (uint)(*(int*)((nint)__vmthis + (nint)12) * *(int*)((nint)__vmthis + (nint)8) * *(int*)((nint)__vmthis + (nint)0)) * num;
        }

        // Compressed path: dimensions from 1 to 3 are raised to 4, while 0 stays 0 and gives a
        // size of 0.
        num6 = (uint)(*(int*)((nint)__vmthis + (nint)8));
        if (num6 > 0 && num6 < 4)
        {
            num5 = 4u;
        }
        else
        {
            num5 = num6;
        }

        num3 = (uint)(*(int*)((nint)__vmthis + (nint)12));
        if (num3 > 0 && num3 < 4)
        {
            num2 = 4u;
        }
        else
        {
            num2 = num3;
        }

        // Counts 4-by-4 tiles by rounding each dimension up to a multiple of four. Compressed
        // codes 1 and 2 take 8 bytes per tile, codes 3 and 4 take 16, and other codes give 0.
        // Example: code 1 with dimensions 10 and 6 gives 3 × 2 tiles × 8 = 48 bytes.
        switch (num9 - 1)
        {
            case 0:
            case 1:
            {
                uint num11 = (((num2 + 3) >> 2) * ((num5 + 3) >> 2)) << 3;
                return num11;
            }
            case 2:
            case 3:
            {
                uint num11 = (((num2 + 3) >> 2) * ((num5 + 3) >> 2)) << 4;
                return num11;
            }
            default:
                return 0u;
        }
    }

    /// <summary>
    /// Field-by-field copy of two bytes, one 32-bit value, five three-float groups and six single
    /// floats. The float at offset 92 is set to 0 instead of copied, so a copy never keeps that
    /// value from the source.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe Crafty.Types.CLight* vm_comcopy_10(Crafty.Types.CLight* __vmthis, Crafty.Types.CLight* Light)
    {
        *(byte*)__vmthis = *(byte*)Light;
        *(byte*)((nint)__vmthis + (nint)1) = *(byte*)((nint)Light + (nint)1);
        *(uint*)((nint)__vmthis + (nint)4) = *(uint*)((nint)Light + (nint)4);
        *(float*)((nint)__vmthis + (nint)8) = *(float*)((nint)Light + (nint)8);
        *(float*)((nint)__vmthis + 8 + (nint)4) = *(float*)((nint)Light + 8 + (nint)4);
        *(float*)((nint)__vmthis + 8 + (nint)8) = *(float*)((nint)Light + 8 + (nint)8);
        *(float*)((nint)__vmthis + (nint)20) = *(float*)((nint)Light + (nint)20);
        *(float*)((nint)__vmthis + 20 + (nint)4) = *(float*)((nint)Light + 20 + (nint)4);
        *(float*)((nint)__vmthis + 20 + (nint)8) = *(float*)((nint)Light + 20 + (nint)8);
        *(float*)((nint)__vmthis + (nint)32) = *(float*)((nint)Light + (nint)32);
        *(float*)((nint)__vmthis + 32 + (nint)4) = *(float*)((nint)Light + 32 + (nint)4);
        *(float*)((nint)__vmthis + 32 + (nint)8) = *(float*)((nint)Light + 32 + (nint)8);
        *(float*)((nint)__vmthis + (nint)44) = *(float*)((nint)Light + (nint)44);
        *(float*)((nint)__vmthis + 44 + (nint)4) = *(float*)((nint)Light + 44 + (nint)4);
        *(float*)((nint)__vmthis + 44 + (nint)8) = *(float*)((nint)Light + 44 + (nint)8);
        *(float*)((nint)__vmthis + (nint)56) = *(float*)((nint)Light + (nint)56);
        *(float*)((nint)__vmthis + 56 + (nint)4) = *(float*)((nint)Light + 56 + (nint)4);
        *(float*)((nint)__vmthis + 56 + (nint)8) = *(float*)((nint)Light + 56 + (nint)8);
        *(float*)((nint)__vmthis + (nint)68) = *(float*)((nint)Light + (nint)68);
        *(float*)((nint)__vmthis + (nint)72) = *(float*)((nint)Light + (nint)72);
        *(float*)((nint)__vmthis + (nint)76) = *(float*)((nint)Light + (nint)76);
        *(float*)((nint)__vmthis + (nint)80) = *(float*)((nint)Light + (nint)80);
        *(float*)((nint)__vmthis + (nint)84) = *(float*)((nint)Light + (nint)84);
        *(float*)((nint)__vmthis + (nint)88) = *(float*)((nint)Light + (nint)88);
        *(float*)((nint)__vmthis + (nint)92) = 0f;
        return __vmthis;
    }

    /// <summary>
    /// Returns the zero value of the enum whatever the object holds.
    /// </summary>
    internal static unsafe Crafty.Types.Proxies.EProxyType type(Crafty.Types.Proxies.CAnimatedTextureProxy* __vmthis)
    {
        return default(Crafty.Types.Proxies.EProxyType);
    }

    /// <summary>
    /// Like type, returns the zero value of the enum.
    /// </summary>
    internal static unsafe Crafty.Types.Proxies.EProxyType type_0(Crafty.Types.Proxies.CTextureScrollProxy* __vmthis)
    {
        return default(Crafty.Types.Proxies.EProxyType);
    }

    /// <summary>
    /// Copies the four floats at offsets 0–12.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe Crafty.Types.CPlane* vm_comcopy_11(Crafty.Types.CPlane* __vmthis, Crafty.Types.CPlane* Plane)
    {
        *(float*)__vmthis = *(float*)Plane;
        *(float*)((nint)__vmthis + (nint)4) = *(float*)((nint)Plane + (nint)4);
        *(float*)((nint)__vmthis + (nint)8) = *(float*)((nint)Plane + (nint)8);
        *(float*)((nint)__vmthis + (nint)12) = *(float*)((nint)Plane + (nint)12);
        return __vmthis;
    }

    /// <summary>
    /// Copies six floats, as two three-float groups at offsets 0 and 12.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe Crafty.Types.CRay* vm_comcopy_12(Crafty.Types.CRay* __vmthis, Crafty.Types.CRay* Ray)
    {
        *(float*)__vmthis = *(float*)Ray;
        *(float*)((nint)__vmthis + (nint)4) = *(float*)((nint)Ray + (nint)4);
        *(float*)((nint)__vmthis + (nint)8) = *(float*)((nint)Ray + (nint)8);
        *(float*)((nint)__vmthis + (nint)12) = *(float*)((nint)Ray + (nint)12);
        *(float*)((nint)__vmthis + 12 + (nint)4) = *(float*)((nint)Ray + 12 + (nint)4);
        *(float*)((nint)__vmthis + 12 + (nint)8) = *(float*)((nint)Ray + 12 + (nint)8);
        return __vmthis;
    }

    /// <summary>
    /// Copies the two floats at offsets 0 and 4.
    /// </summary>
    [System.Runtime.CompilerServices.SpecialName]
    internal static unsafe Crafty.Types.CVector2* vm_comcopy_13(Crafty.Types.CVector2* __vmthis, Crafty.Types.CVector2* Vector)
    {
        *(float*)__vmthis = *(float*)Vector;
        *(float*)((nint)__vmthis + (nint)4) = *(float*)((nint)Vector + (nint)4);
        return __vmthis;
    }

    /// <summary>
    /// Returns the C string of the message stored at offset 12 of the exception object; the pointer
    /// is valid only while that object lives.
    /// </summary>
    internal static unsafe sbyte* what(std.logic_error* __vmthis)
    {
        return c_str((std.string_value*)((nint)__vmthis + 12));
    }

    /// <summary>
    /// This and the next two compute in double and narrow the result to float; a negative argument
    /// gives NaN.
    /// </summary>
    internal static float sqrtf(float _X)
    {
        return (float)Math.Sqrt(_X);
    }

    internal static float sqrt(float _X)
    {
        return (float)Math.Sqrt(_X);
    }

    internal static float sqrt_2(float sValue)
    {
        return (float)Math.Sqrt(sValue);
    }

    /// <summary>
    /// Stores NegBound as the minimum corner and PosBound as the maximum, without checking that
    /// each NegBound component is the smaller.
    /// </summary>
    internal static unsafe Crafty.Types.CAlignedBoundingBox* vm_construct(Crafty.Types.CAlignedBoundingBox* __vmthis, Crafty.Types.CVector3* NegBound, Crafty.Types.CVector3* PosBound)
    {
        *(float*)__vmthis = *(float*)NegBound;
        *(float*)((nint)__vmthis + (nint)4) = *(float*)((nint)NegBound + (nint)4);
        *(float*)((nint)__vmthis + (nint)8) = *(float*)((nint)NegBound + (nint)8);
        *(float*)((nint)__vmthis + (nint)12) = *(float*)PosBound;
        *(float*)((nint)__vmthis + 12 + (nint)4) = *(float*)((nint)PosBound + (nint)4);
        *(float*)((nint)__vmthis + 12 + (nint)8) = *(float*)((nint)PosBound + (nint)8);
        return __vmthis;
    }

    /// <summary>
    /// Grows the box to contain the point, testing each axis on its own against both corners; a
    /// point already inside changes nothing. Example: box (0,0,0)–(1,1,1) with point (2,−1,0.5)
    /// becomes (0,−1,0)–(2,1,1). A NaN component fails every comparison and leaves its axis
    /// unchanged.
    /// </summary>
    internal static unsafe void vm_append(Crafty.Types.CAlignedBoundingBox* __vmthis, Crafty.Types.CVector3* Vector)
    {
        if (*(float*)Vector < *(float*)__vmthis)
        {
            *(float*)__vmthis = *(float*)Vector;
        }

        if (*(float*)((nint)Vector + (nint)4) < *(float*)((nint)__vmthis + (nint)4))
        {
            *(float*)((nint)__vmthis + (nint)4) = *(float*)((nint)Vector + (nint)4);
        }

        if (*(float*)((nint)Vector + (nint)8) < *(float*)((nint)__vmthis + (nint)8))
        {
            *(float*)((nint)__vmthis + (nint)8) = *(float*)((nint)Vector + (nint)8);
        }

        if (*(float*)Vector > *(float*)((nint)__vmthis + (nint)12))
        {
            *(float*)((nint)__vmthis + (nint)12) = *(float*)Vector;
        }

        if (*(float*)((nint)Vector + (nint)4) > *(float*)((nint)__vmthis + (nint)16))
        {
            *(float*)((nint)__vmthis + (nint)16) = *(float*)((nint)Vector + (nint)4);
        }

        if (*(float*)((nint)Vector + (nint)8) > *(float*)((nint)__vmthis + (nint)20))
        {
            *(float*)((nint)__vmthis + (nint)20) = *(float*)((nint)Vector + (nint)8);
        }
    }

    /// <summary>
    /// Builds a box around the sphere with half-size sqrt(2·r²), which is r·√2, on every axis.
    /// Example: center (0,0,0) and radius 1 give about −1.414 to 1.414 on each axis.
    /// </summary>
    internal static unsafe Crafty.Types.CAlignedBoundingBox* vm_construct_0(Crafty.Types.CAlignedBoundingBox* __vmthis, Crafty.Types.CBoundingSphere* BoundingSphere)
    {
        float num = (float)Math.Sqrt((double)(float)((double)(*(float*)((nint)BoundingSphere + (nint)12)) * (double)(*(float*)((nint)BoundingSphere + (nint)12)) * 2.0));
        *(float*)__vmthis = (float)((double)(*(float*)BoundingSphere) - (double)num);
        *(float*)((nint)__vmthis + (nint)4) = (float)((double)(*(float*)((nint)BoundingSphere + (nint)4)) - (double)num);
        *(float*)((nint)__vmthis + (nint)8) = (float)((double)(*(float*)((nint)BoundingSphere + (nint)8)) - (double)num);
        *(float*)((nint)__vmthis + (nint)12) = (float)((double)(*(float*)BoundingSphere) + (double)num);
        *(float*)((nint)__vmthis + (nint)16) = (float)((double)num + (double)(*(float*)((nint)BoundingSphere + (nint)4)));
        *(float*)((nint)__vmthis + (nint)20) = (float)((double)num + (double)(*(float*)((nint)BoundingSphere + (nint)8)));
        return __vmthis;
    }

    /// <summary>
    /// Writes X, Y and Z in order and returns the same pointer.
    /// </summary>
    internal static unsafe Crafty.Types.CVector3* vm_construct_1(Crafty.Types.CVector3* __vmthis, float X, float Y, float Z)
    {
        *(float*)__vmthis = X;
        *(float*)((nint)__vmthis + (nint)4) = Y;
        *(float*)((nint)__vmthis + (nint)8) = Z;
        return __vmthis;
    }
}
