/*
 * Lets managed code drive a native media graph component and receive its events. CoDSGraphClass is
 * activated by the runtime from its GUID, and every call to the 26 IDSGraph members or the
 * IMediaSeeking members is forwarded to the native object, either through the vtable or through
 * dispatch by DispId. Events travel the other way: the component calls OnGraphEvent by DispId 1 on
 * an IDSGraphEvents_SinkHelper, which passes the three integers unchanged to the delegate stored
 * in its public field. The sink's handler field and connection cookie are the only managed state
 * declared here. A failure HRESULT from any call to the component becomes an exception on the
 * managed side, while every success code returns normally.
 */
namespace DSUTILS2Lib {
    /// <summary>
    /// Hidden from type library browsers. Instances receive the component's event calls and forward
    /// them to the managed delegate.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class IDSGraphEvents_SinkHelper : IDSGraphEvents {
        /// <summary>
        /// When this is null, an incoming OnGraphEvent call is dropped without error. Nothing here
        /// queues events raised before a handler is attached.
        /// </summary>
        public IDSGraphEvents_OnGraphEventEventHandler m_OnGraphEventDelegate;
        /// <summary>
        /// Holds the connection point cookie for this sink. It starts at 0, and the same value must
        /// be handed back when the sink is disconnected, or the component keeps calling a sink
        /// nobody listens to.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// The parameter names differ from the interface's, which is harmless because dispatch
        /// calls bind by DispId 1, not by name. The handler runs on whatever thread the component
        /// raises the event from, so UI code must marshal back to its own thread.
        /// </summary>
        public void OnGraphEvent(int eventCode, int param1, int param2) {
            // The check matters because the field is public and starts null, so a handler can be
            // attached or removed at any time. Invoking a null delegate would throw
            // NullReferenceException, and the runtime would hand that back to the component as a
            // failure HRESULT instead of quietly dropping the event.
            if (m_OnGraphEventDelegate != null) {
                // Invoke runs each handler in the delegate's invocation list in order with the
                // same three values, so a call with 5, 10 and 20 reaches every handler as 5, 10
                // and 20. If one handler throws, the handlers after it do not run and the
                // exception leaves OnGraphEvent toward the component.
                m_OnGraphEventDelegate.Invoke(eventCode, param1, param2);
            }
        }
        /// <summary>
        /// The constructor is internal, so only this assembly can create sinks. It begins with no
        /// cookie and no handler.
        /// </summary>
        internal IDSGraphEvents_SinkHelper() {
            // Both assignments restate the field defaults, so a new sink does nothing with events:
            // any event takes the null branch and returns, and the cookie holds no connection
            // until one is stored.
            m_dwCookie = 0;
            // Code outside the class can overwrite this public field. A plain assignment replaces
            // any existing handler, whereas Delegate.Combine appends to the invocation list.
            m_OnGraphEventDelegate = null;
        }
    }
    /// <summary>
    /// The runtime creates the native component from this GUID. Every extern member below is routed
    /// to the COM object rather than to managed code, so these bodies cannot be given managed
    /// logic.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfaces("DSUTILS2Lib.IDSGraphEvents\0\0")]
    [System.Runtime.InteropServices.Guid("6A99349A-6571-46DF-A445-E1A39534755C")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class CoDSGraphClass : IDSGraph, CoDSGraph, IDSGraphEvents_Event, IMediaSeeking {
        /// <summary>
        /// A failed HRESULT from any of these calls surfaces as a COMException, because no member
        /// uses PreserveSig. Callers should wrap calls that depend on files or devices.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1)]
        public virtual extern void LoadGraph([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsGraphName);
        /// <summary>
        /// The filter object is passed as an IUnknown pointer. A managed object is exposed to the
        /// component through a COM callable wrapper, while a runtime wrapper passes the pointer of
        /// the native object it wraps. The name is converted to a BSTR for the call and freed
        /// afterwards.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(2)]
        public virtual extern void AddFilter([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object _pFilter, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterName);
        /// <summary>
        /// The class identifier travels as a string rather than a Guid, so its text format is
        /// whatever the component parses. A malformed string surfaces as a COMException only if the
        /// component returns a failure code.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(3)]
        public virtual extern void AddFilterCLSID([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterCLSID, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterName);
        /// <summary>
        /// The out object comes back as a runtime wrapper around the returned IUnknown, or as null
        /// when the component returns a null pointer. The caller holds that reference until the
        /// wrapper is released, for example with Marshal.ReleaseComObject.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(4)]
        public virtual extern void FindFilter([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] out object _ppFilter);
        /// <summary>
        /// The path is marshalled as a BSTR, and a null string reaches the component as a null
        /// BSTR. What happens with a null or empty path is decided on the native side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(5)]
        public virtual extern void RenderMediaFile([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFile);
        /// <summary>
        /// Both parameters are plain 32-bit integers. The count reaches the caller's variable only
        /// when the call succeeds, because a failure HRESULT throws before the out value is copied
        /// back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(6)]
        public virtual extern void GetDeviceCount([System.Runtime.InteropServices.In] int _bAudio, out int _pnCount);
        /// <summary>
        /// The returned BSTR is converted to a managed string and the native copy is freed by the
        /// marshaller, so the caller owns only the managed string. The two integer arguments are
        /// passed by value and are not changed by the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(7)]
        public virtual extern void GetDeviceName([System.Runtime.InteropServices.In] int _bAudio, [System.Runtime.InteropServices.In] int _nIndex, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string _pbsName);
        /// <summary>
        /// Shares its leading int parameter with GetDeviceCount and GetDeviceName. The name string
        /// is converted to a BSTR only for the duration of the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(8)]
        public virtual extern void AddDevice([System.Runtime.InteropServices.In] int _bAudio, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterName);
        /// <summary>
        /// Takes no arguments and returns nothing, so its effect is visible only through later
        /// calls such as GetState, or as a COMException on failure.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(9)]
        public virtual extern void RenderDevices();
        /// <summary>
        /// Play, Pause and Stop return nothing, so the resulting state has to be read back with
        /// GetState. A call the component rejects with a failure code throws a COMException.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(10)]
        public virtual extern void Play();
        /// <summary>
        /// Like Play, this takes no parameters. If the component lives in a single-threaded
        /// apartment, calling from the thread that created the object avoids cross-apartment
        /// marshalling.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(11)]
        public virtual extern void Pause();
        /// <summary>
        /// Whether stopping moves the position is up to the component, and GetCurrentPosition can
        /// confirm it afterwards.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(12)]
        public virtual extern void Stop();
        /// <summary>
        /// Reports the state twice: as an integer, and as a BSTR that the marshaller turns into a
        /// managed string and then frees. The caller cannot read either out value if the call
        /// throws.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(13)]
        public virtual extern void GetState(out int _pnState, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string _pbsState);
        /// <summary>
        /// After Close the wrapper object still exists on the managed side. Releasing the native
        /// object is a separate step, done through Marshal.ReleaseComObject or by garbage
        /// collection of the wrapper.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(14)]
        public virtual extern void Close();
        /// <summary>
        /// The window handle is passed as a 32-bit int, so an IntPtr handle has to be converted
        /// before the call. Nothing on this side checks that the value names a window.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(15)]
        public virtual extern void SetPreviewWindow([System.Runtime.InteropServices.In] int _lHwndPreview);
        /// <summary>
        /// The setting travels as a 32-bit int rather than a bool, so the caller chooses the
        /// integer itself. IsKeepAspect reads it back through an out int.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(16)]
        public virtual extern void KeepAspect([System.Runtime.InteropServices.In] int _bKeepAspect);
        /// <summary>
        /// The out int is assigned only on success and holds the raw integer the component wrote.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(17)]
        public virtual extern void IsKeepAspect(out int _pbKeep);
        /// <summary>
        /// Pairs with IsFullScreen the same way KeepAspect pairs with IsKeepAspect: an int goes in
        /// here, and the current value comes back there.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(18)]
        public virtual extern void FullScreen([System.Runtime.InteropServices.In] int _bFullScreen);
        /// <summary>
        /// Returns the value the component reports, independent of what the caller last passed to
        /// FullScreen.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(19)]
        public virtual extern void IsFullScreen(out int _pbFullScreen);
        /// <summary>
        /// Takes a filter name and a parent window handle as a 32-bit int. Any dialog shown belongs
        /// to the native side, and the call returns only when the component's method returns.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(20)]
        public virtual extern void ShowFilterProps([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilter, [System.Runtime.InteropServices.In] int _lHwndParent);
        /// <summary>
        /// The returned IUnknown arrives wrapped as a managed object. Casting it to an imported
        /// interface performs a QueryInterface and throws InvalidCastException if the object lacks
        /// that interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(21)]
        public virtual extern void GetFilterGraph([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] out object _ppGraph);
        /// <summary>
        /// Identifies both filters by BSTR name rather than by object, so no interface pointers
        /// cross here. _bsNameOut comes first and _bsNameIn second, and swapping them still
        /// compiles.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(22)]
        public virtual extern void ConnectFilters([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsNameOut, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsNameIn);
        /// <summary>
        /// Also name-based. A FindFilter result obtained earlier for the same name stays a live
        /// wrapper on the managed side until it is released.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(23)]
        public virtual extern void RemoveFilter([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterName);
        /// <summary>
        /// Path first, name second, both as BSTRs. Because both are strings, swapping them
        /// compiles, and only the component can reject the mistake.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(24)]
        public virtual extern void AddSourceFilter([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilePath, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterName);
        /// <summary>
        /// Like RemoveFilter, this identifies its target only by a BSTR name.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(25)]
        public virtual extern void RenderFilter([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterName);
        /// <summary>
        /// Takes three BSTRs in the order identifier, path, name. It combines the string identifier
        /// of AddFilterCLSID with the path-then-name order of AddSourceFilter.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(26)]
        public virtual extern void AddSourceFilterCLSID([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterCLSID, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilePath, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterName);
        /// <summary>
        /// From here on the members belong to IMediaSeeking, which has no DispIds. They are
        /// reachable only through its vtable and not by late binding.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetCapabilities(out uint pCapabilities);
        /// <summary>
        /// On entry this holds the capabilities being asked about. On return it holds only the
        /// subset actually supported.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void CheckCapabilities([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Out] ref uint pCapabilities);
        /// <summary>
        /// The Guid is passed by reference so that a pointer reaches the component, and the In
        /// attribute means it is not copied back. Any success HRESULT, not just zero, returns
        /// normally, and only a failure throws.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void IsFormatSupported([System.Runtime.InteropServices.In] ref System.Guid pFormat);
        /// <summary>
        /// The Guid written here can be passed straight to SetTimeFormat or IsFormatSupported,
        /// since all three take the same Guid type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void QueryPreferredFormat(out System.Guid pFormat);
        /// <summary>
        /// Positions and durations below are expressed in the current time format. In the default
        /// media time format they count 100-nanosecond units, so 10,000,000 means one second and
        /// 1,500,000,000 means 2 minutes 30 seconds.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetTimeFormat(out System.Guid pFormat);
        /// <summary>
        /// The Guid goes in by reference and, being marked In, comes back unchanged. The comparison
        /// itself happens on the native side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void IsUsingTimeFormat([System.Runtime.InteropServices.In] ref System.Guid pFormat);
        /// <summary>
        /// A format change affects how every later position value is read, so the graph's positions
        /// should be reread after setting it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetTimeFormat([System.Runtime.InteropServices.In] ref System.Guid pFormat);
        /// <summary>
        /// The value is in the current time format. In the default format a duration of 600,000,000
        /// is 60 seconds.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetDuration(out long pDuration);
        /// <summary>
        /// Reads only the stop position. GetPositions returns it together with the current
        /// position.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetStopPosition(out long pStop);
        /// <summary>
        /// With a current position of 50,000,000 and a duration of 200,000,000 in the default
        /// format, playback is 5 seconds into 20, or 25 percent. Computing such a ratio in double
        /// avoids integer truncation when the values do not divide evenly.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetCurrentPosition(out long pCurrent);
        /// <summary>
        /// Converts a value from one time format to another. The target is written first in the
        /// argument list even though it is the result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ConvertTimeFormat(out long pTarget, [System.Runtime.InteropServices.In] ref System.Guid pTargetFormat, [System.Runtime.InteropServices.In] long Source, [System.Runtime.InteropServices.In] ref System.Guid pSourceFormat);
        /// <summary>
        /// Both positions are passed by reference because the component can write back the
        /// positions it actually used. Each flags value tells how its position is interpreted and
        /// may say to leave that position unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetPositions([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Out] ref long pCurrent, [System.Runtime.InteropServices.In] uint dwCurrentFlags, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.Out] ref long pStop, [System.Runtime.InteropServices.In] uint dwStopFlags);
        /// <summary>
        /// Fills both longs from a single native call rather than two, in the same time format as
        /// the other position members.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetPositions(out long pCurrent, out long pStop);
        /// <summary>
        /// Returns a pair of positions in the current time format, the same units that SetPositions
        /// takes.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetAvailable(out long pEarliest, out long pLatest);
        /// <summary>
        /// A rate of 1.0 is normal speed and 2.0 is double speed. Whether other values, such as
        /// negative ones, are accepted depends on the component.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetRate([System.Runtime.InteropServices.In] double dRate);
        /// <summary>
        /// Reads the rate back as a double. A comparison with the value given to SetRate should
        /// allow for floating-point representation, although 1.0 and 2.0 are exact.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetRate(out double pdRate);
        /// <summary>
        /// The preroll is a long in the current time format, so it compares directly with the
        /// position values. In the default format 5,000,000 is half a second.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetPreroll(out long pllPreroll);
    }
    /// <summary>
    /// This is a dual interface, so calls can bind through the vtable as well as through dispatch.
    /// Members must stay in this exact order and signature, because vtable slots follow declaration
    /// order. Adding, removing or reordering a member misroutes every call after it.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("48F3E029-D264-4925-AB38-5AE5B6B1A1A3")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FDual)]
    public interface IDSGraph {
        /// <summary>
        /// IUnknown and IDispatch fill the first seven vtable slots, so LoadGraph sits in slot 7
        /// counting from zero, and each following member takes the next slot.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1)]
        void LoadGraph([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsGraphName);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(2)]
        void AddFilter([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object _pFilter, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterName);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(3)]
        void AddFilterCLSID([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterCLSID, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterName);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(4)]
        void FindFilter([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] out object _ppFilter);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(5)]
        void RenderMediaFile([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFile);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(6)]
        void GetDeviceCount([System.Runtime.InteropServices.In] int _bAudio, out int _pnCount);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(7)]
        void GetDeviceName([System.Runtime.InteropServices.In] int _bAudio, [System.Runtime.InteropServices.In] int _nIndex, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string _pbsName);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(8)]
        void AddDevice([System.Runtime.InteropServices.In] int _bAudio, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterName);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(9)]
        void RenderDevices();
        /// <summary>
        /// Play is the tenth member and sits in slot 16. Its DispId 10 is used instead when the
        /// call goes through IDispatch.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(10)]
        void Play();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(11)]
        void Pause();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(12)]
        void Stop();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(13)]
        void GetState(out int _pnState, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string _pbsState);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(14)]
        void Close();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(15)]
        void SetPreviewWindow([System.Runtime.InteropServices.In] int _lHwndPreview);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(16)]
        void KeepAspect([System.Runtime.InteropServices.In] int _bKeepAspect);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(17)]
        void IsKeepAspect(out int _pbKeep);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(18)]
        void FullScreen([System.Runtime.InteropServices.In] int _bFullScreen);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(19)]
        void IsFullScreen(out int _pbFullScreen);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(20)]
        void ShowFilterProps([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilter, [System.Runtime.InteropServices.In] int _lHwndParent);
        /// <summary>
        /// GetFilterGraph, the twenty-first member, occupies slot 27. Its out object is marshalled
        /// as IUnknown, so the caller queries for whatever interface it needs.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(21)]
        void GetFilterGraph([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] out object _ppGraph);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(22)]
        void ConnectFilters([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsNameOut, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsNameIn);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(23)]
        void RemoveFilter([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterName);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(24)]
        void AddSourceFilter([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilePath, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterName);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(25)]
        void RenderFilter([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterName);
        /// <summary>
        /// As the twenty-sixth member, AddSourceFilterCLSID takes the last slot, number 32. A
        /// member appended after it would get slot 33 without moving any existing binding.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(26)]
        void AddSourceFilterCLSID([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterCLSID, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilePath, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFilterName);
    }
    /// <summary>
    /// A dispatch-only event interface. The component calls into it by DispId through IDispatch, so
    /// the method's name and order matter less than its DispId and parameter types.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("D9EE6CC2-1502-4517-9D69-8A91BFC003F0")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface IDSGraphEvents {
        /// <summary>
        /// The meaning of the two parameters depends on the event code. They arrive as 32-bit
        /// integers.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1)]
        void OnGraphEvent([System.Runtime.InteropServices.In] int _lEventCode, [System.Runtime.InteropServices.In] int _lParam1, [System.Runtime.InteropServices.In] int _lParam2);
    }
    /// <summary>
    /// Kept out of COM so that only managed code subscribes. Its parameters mirror OnGraphEvent, so
    /// the sink can forward them unchanged.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void IDSGraphEvents_OnGraphEventEventHandler([System.Runtime.InteropServices.In] int _lEventCode, [System.Runtime.InteropServices.In] int _lParam1, [System.Runtime.InteropServices.In] int _lParam2);
}
