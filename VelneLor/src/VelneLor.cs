/*
 * Declares managed views of native COM interfaces so .NET code can drive a native object that
 * handles source files, video, audio, preview windows, filter plug-ins and chroma keying. No type
 * here holds state or has a managed body: each call goes through the runtime callable wrapper to
 * the native object, and all state lives there. Every interface derives from IUnknown, so its
 * methods fill the vtable slots after the three IUnknown slots in exactly the declared order. The
 * Guid on each interface is the IID the runtime asks for when an object is cast to it. No method
 * carries PreserveSig, so a failing HRESULT from the native side is thrown as an exception, and
 * the void return hides the HRESULT.
 */
namespace VelneLor {
    
    
    /// <summary>
    /// Binding is by IID and slot position, so inserting, removing or reordering a member shifts
    /// every later slot and sends calls to the wrong native method. Changing the Guid makes the
    /// cast that yields this interface fail.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("A76006F2-515A-4A97-AFCC-9EE042FF2E61")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    public interface IMGMixerFiles {
        
        /// <summary>
        /// The name goes across as a newly allocated BSTR and the two doubles pass by value. The
        /// native side writes an int to _pnStream, and the other methods of this interface pick
        /// their target by an int stream argument.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AddFile(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsName, 
                    [System.Runtime.InteropServices.InAttribute()] double _dblStart, 
                    [System.Runtime.InteropServices.InAttribute()] double _dblStop, 
                    out int _pnStream);
        
        /// <summary>
        /// Takes the same name, start and stop values as ChangeFile, plus an int switch type.
        /// GetPreLoadedFile reads a matching set back, with an int auto-switch value in place of
        /// the switch type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void PreLoadFile(
                    [System.Runtime.InteropServices.InAttribute()] int _nStream, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFileName, 
                    [System.Runtime.InteropServices.InAttribute()] double _dblStart, 
                    [System.Runtime.InteropServices.InAttribute()] double _dblStop, 
                    [System.Runtime.InteropServices.InAttribute()] int _lSwitchType);
        
        /// <summary>
        /// Same name, start and stop triple as AddFile, but addressed to an existing stream number
        /// and with no output value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ChangeFile(
                    [System.Runtime.InteropServices.InAttribute()] int _nStream, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFileName, 
                    [System.Runtime.InteropServices.InAttribute()] double _dblStart, 
                    [System.Runtime.InteropServices.InAttribute()] double _dblStop);
        
        /// <summary>
        /// Like the next three methods, this takes only the stream number, so the native object
        /// resolves which stream it means.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetSeekingFile([System.Runtime.InteropServices.InAttribute()] int _nStream);
        
        /// <summary>
        /// SoftPause and SoftPlay form a pair on one stream number; IsSoftPause reads the matching
        /// state back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SoftPause([System.Runtime.InteropServices.InAttribute()] int _nStream);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SoftPlay([System.Runtime.InteropServices.InAttribute()] int _nStream);
        
        /// <summary>
        /// The result arrives as an int rather than a bool, so no bool marshaling conversion
        /// happens and the caller interprets the value itself.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void IsSoftPause(
                    [System.Runtime.InteropServices.InAttribute()] int _nStream, 
                    out int _pbPaused);
        
        /// <summary>
        /// The marshaler turns the returned BSTR into a managed string and frees the native BSTR.
        /// The start and stop come back as doubles, the same form AddFile and ChangeFile accept.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetFileName(
                    [System.Runtime.InteropServices.InAttribute()] int _nStream, 
                    [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string _pbsFileName, 
                    out double _pdblStart, 
                    out double _pdblStop);
        
        /// <summary>
        /// Reads back the values that PreLoadFile sets for a stream, with the flag delivered as an
        /// int through _pbAutoSwitch. Parameter order is part of the binary contract and must match
        /// the native method.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetPreLoadedFile(
                    [System.Runtime.InteropServices.InAttribute()] int _nStream, 
                    [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string _pbsFileName, 
                    out double _pdblStart, 
                    out double _pdblStop, 
                    out int _pbAutoSwitch);
        
        /// <summary>
        /// Takes only the stream number and returns nothing; any failure shows up as the HRESULT
        /// exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RewindToStart([System.Runtime.InteropServices.InAttribute()] int _nStream);
    }
    
    /// <summary>
    /// Carries the object's lifecycle (Init, Start, Pause, Stop, Close), notification setup, output
    /// properties and frame capture. Its Guid differs from IMGObjectGraph's only in one group of
    /// digits, so copying a declaration between the two needs care to keep the right IID.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("4D4C7920-473F-4AD5-A5C2-428FE0C8E03E")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    public interface IMGObject {
        
        /// <summary>
        /// Both the source object and the name cross the boundary: the object as a raw IUnknown
        /// pointer, so any COM-visible object is accepted without a typed cast, and the name as a
        /// BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Init(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object _pMGSource, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsName);
        
        /// <summary>
        /// Takes another object as a plain IUnknown, the same way Init takes its source. Any
        /// QueryInterface for a narrower interface happens on the native side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ConnectToObject([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object _pMGSource);
        
        /// <summary>
        /// The native side fills the whole MGO_INFO struct. The marshaler copies it into the
        /// managed out variable when the call returns.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetInfo(out VelneLor.MGO_INFO _pInfo);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Close();
        
        /// <summary>
        /// The window handle is declared as a 32-bit int. A caller holding an IntPtr handle must
        /// convert it, for example with ToInt32, before passing it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ShowProps([System.Runtime.InteropServices.InAttribute()] int _lHwnd);
        
        /// <summary>
        /// The only argument is an int named _nDirectConnect. Its meaning is defined by the native
        /// implementation and is not interpreted by this declaration.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Start([System.Runtime.InteropServices.InAttribute()] int _nDirectConnect);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Pause();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Stop();
        
        /// <summary>
        /// The callback object travels as IUnknown, and the int cookie passes through unchanged.
        /// SetNotifyWindow takes the same kind of cookie alongside a window handle and message
        /// code.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetNotifyInterface(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object _pMGNotifyCallback, 
                    [System.Runtime.InteropServices.InAttribute()] int _lNotifyCookie);
        
        /// <summary>
        /// The message code is the only uint in this interface. The window handle and cookie are
        /// ints, so a handle held as an IntPtr must be narrowed to fit.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetNotifyWindow(
                    [System.Runtime.InteropServices.InAttribute()] int _lWndHandle, 
                    [System.Runtime.InteropServices.InAttribute()] uint _nMessageCode, 
                    [System.Runtime.InteropServices.InAttribute()] int _lNotifyCookie);
        
        /// <summary>
        /// Both structs are passed by reference and marked In, so the callee receives pointers to
        /// read. GetOutputProps fills the same two struct types as outputs.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetOutputProps(
                    [System.Runtime.InteropServices.InAttribute()] ref VelneLor.MG_VID_PROPS _pVidProps, 
                    [System.Runtime.InteropServices.InAttribute()] ref VelneLor.MG_AUD_PROPS _pAudProps);
        
        /// <summary>
        /// Mirror of SetOutputProps: both structs are outputs, written by the native side and
        /// copied back by the marshaler.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetOutputProps(
                    out VelneLor.MG_VID_PROPS _pVidProps, 
                    out VelneLor.MG_AUD_PROPS _pAudProps);
        
        /// <summary>
        /// Returns three structs, two of them MG_VID_PROPS. OverrideInitialVideoProps takes that
        /// same video struct type as its single input.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetInitialProps(
                    out VelneLor.MG_VID_PROPS _pVidProps, 
                    out VelneLor.MG_AUD_PROPS _pAudProps, 
                    out VelneLor.MG_VID_PROPS _pVidPropsOverridden);
        
        /// <summary>
        /// Takes one MG_VID_PROPS by reference, marked In, the struct type that GetInitialProps
        /// also returns in its third output.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OverrideInitialVideoProps([System.Runtime.InteropServices.InAttribute()] ref VelneLor.MG_VID_PROPS _pVidProps);
        
        /// <summary>
        /// The bitmap handle comes back as an int, not an IntPtr. The output parameter comes before
        /// the enum input, and this order must match the native signature.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void CaptureVideoFrame(
                    out int _phBitmap, 
                    [System.Runtime.InteropServices.InAttribute()] VelneLor.eMGCaptureFields _eFields);
    }
    
    /// <summary>
    /// Lookups are scoped by an int chain number. A caller can enumerate by getting the count for a
    /// chain, reading each filter's name by index, and then fetching the filter object by that
    /// name.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("4D4C7980-473F-4AD5-A5C2-428FE0C8E03E")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    public interface IMGObjectGraph {
        
        /// <summary>
        /// Writes the filter count for the given chain into _pnCount.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetFiltersCount(
                    [System.Runtime.InteropServices.InAttribute()] int _nChain, 
                    out int _pnCount);
        
        /// <summary>
        /// Maps a chain and index to a name. The name arrives as a BSTR that the marshaler converts
        /// to a string and then frees.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetFilterName(
                    [System.Runtime.InteropServices.InAttribute()] int _nChain, 
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string _pbsName);
        
        /// <summary>
        /// Looks a filter up by chain and name rather than by index. The object comes back as a
        /// plain IUnknown-backed object, so the caller casts it to whatever interface it needs,
        /// which makes the runtime call QueryInterface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetFilter(
                    [System.Runtime.InteropServices.InAttribute()] int _nChain, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsName, 
                    [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] out object _ppFilter);
    }
    
    /// <summary>
    /// Filters are grouped by eMGFilterType; every method takes the type first. Within a type,
    /// AddFilter and FindFilter work by name, while RemoveFilter and GetFilter work by index.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("4D4C7960-473F-4AD5-A5C2-428FE0C8E03E")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    public interface IMGPlugins {
        
        /// <summary>
        /// The filter goes in as an IUnknown pointer together with the name that FindFilter and
        /// ShowFilterProps later use to locate it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AddFilter(
                    [System.Runtime.InteropServices.InAttribute()] VelneLor.eMGFilterType _eType, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object _pFilter, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsName);
        
        /// <summary>
        /// Removal is by index within the type. FindFilter converts a name into that index.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RemoveFilter(
                    [System.Runtime.InteropServices.InAttribute()] VelneLor.eMGFilterType _eType, 
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex);
        
        /// <summary>
        /// Same method name as in IMGObjectGraph, but keyed by filter type instead of chain number.
        /// Each interface has its own slot, so the two are not interchangeable.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetFiltersCount(
                    [System.Runtime.InteropServices.InAttribute()] VelneLor.eMGFilterType _eType, 
                    out int _pnCount);
        
        /// <summary>
        /// Returns both the filter object and its name for one index, so a single call serves
        /// enumeration without a separate name lookup.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetFilter(
                    [System.Runtime.InteropServices.InAttribute()] VelneLor.eMGFilterType _eType, 
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] out object _ppFilter, 
                    [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string _pbsName);
        
        /// <summary>
        /// Converts a name to the index that RemoveFilter and GetFilter take; the index is written
        /// to _pnIndex.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void FindFilter(
                    [System.Runtime.InteropServices.InAttribute()] VelneLor.eMGFilterType _eType, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsName, 
                    out int _pnIndex);
        
        /// <summary>
        /// Addresses the filter by type and name, and takes the window handle as a 32-bit int like
        /// ShowProps.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ShowFilterProps(
                    [System.Runtime.InteropServices.InAttribute()] VelneLor.eMGFilterType _eType, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsName, 
                    [System.Runtime.InteropServices.InAttribute()] int _lHwnd);
    }
    
    /// <summary>
    /// Every method takes an int _nIndex first, so each setting applies to one numbered preview.
    /// Most settings come in Set/Get or Enable/Is pairs that use the same value types.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.GuidAttribute("4D4C7940-473F-4AD5-A5C2-428FE0C8E03E")]
    public interface IMGPreview {
        
        /// <summary>
        /// The enable value is an int rather than a bool; IsVideoEnabled returns it in the same int
        /// form.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void EnableVideo(
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    [System.Runtime.InteropServices.InAttribute()] int _bEnable);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void IsVideoEnabled(
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    out int _pbEnable);
        
        /// <summary>
        /// Takes two window handles, one for the preview and one for notifications, both as ints.
        /// GetOutputWindow returns the same pair.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetOutputWindow(
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    [System.Runtime.InteropServices.InAttribute()] int _hWndPreview, 
                    [System.Runtime.InteropServices.InAttribute()] int _hWndNotify);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetOutputWindow(
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    out int _phWndPreview, 
                    out int _phWndNotify);
        
        /// <summary>
        /// The rectangle is passed by reference and marked In, so the native side reads it through
        /// a pointer. GetWindowRect fills a tagRECT as output.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetWindowRect(
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    [System.Runtime.InteropServices.InAttribute()] ref VelneLor.tagRECT _rcOutput);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetWindowRect(
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    out VelneLor.tagRECT _rcOutput);
        
        /// <summary>
        /// Pairs with IsAspectKeeped, which reports the same int setting for the index.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void KeepAspect(
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    [System.Runtime.InteropServices.InAttribute()] int _bKeep);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void IsAspectKeeped(
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    out int _pbKeep);
        
        /// <summary>
        /// The full-screen setting is an int; IsFullScreen returns the matching int for the same
        /// index.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void FullScreen(
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    [System.Runtime.InteropServices.InAttribute()] int _bFullScreen);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void IsFullScreen(
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    out int _pbFullScreen);
        
        /// <summary>
        /// Uses the eMGPreviewDeinterlace enum, which marshals as its underlying integer value.
        /// GetPreviewDeinterlace returns the same enum type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetPreviewDeinterlace(
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    [System.Runtime.InteropServices.InAttribute()] VelneLor.eMGPreviewDeinterlace _eDeinterlace);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetPreviewDeinterlace(
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    out VelneLor.eMGPreviewDeinterlace _peDeinterlace);
        
        /// <summary>
        /// Audio enabling is separate from video enabling for the same index; both use int values.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void EnableAudio(
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    [System.Runtime.InteropServices.InAttribute()] int _bEnable);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void IsAudioEnabled(
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    out int _pbEnable);
        
        /// <summary>
        /// Volume is addressed by preview index and channel number and set as a double.
        /// GetAudioVolume reads it back per index and channel.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetAudioVolume(
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    [System.Runtime.InteropServices.InAttribute()] int _nChannel, 
                    [System.Runtime.InteropServices.InAttribute()] double _dblLevel);
        
        /// <summary>
        /// Writes the double level for one channel of one preview into _pdblLevel.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetAudioVolume(
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    [System.Runtime.InteropServices.InAttribute()] int _nChannel, 
                    out double _pdblLevel);
        
        /// <summary>
        /// Takes an MG_PREVIEW_VID_PROPS by reference as input; GetPreviewVideoProps fills the same
        /// struct type for the given index.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetPreviewVideoProps(
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    [System.Runtime.InteropServices.InAttribute()] ref VelneLor.MG_PREVIEW_VID_PROPS _pVideoProps);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetPreviewVideoProps(
                    [System.Runtime.InteropServices.InAttribute()] int _nIndex, 
                    out VelneLor.MG_PREVIEW_VID_PROPS _pVideoProps);
    }
    
    /// <summary>
    /// Works on the object as a whole, with no preview index. Colour settings, cropping and borders
    /// follow a Set/Get pattern, and two calls address a stream by number instead.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("4D4C79A0-473F-4AD5-A5C2-428FE0C8E03E")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    public interface IMGVideo {
        
        /// <summary>
        /// Takes a single int enable value for colour correction. SetBrightContParam and
        /// SetColorParam each carry their own enable value as well.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void EnableColorCorrection([System.Runtime.InteropServices.InAttribute()] int _bEnable);
        
        /// <summary>
        /// The struct goes in by reference with an int enable value and an int millisecond count,
        /// as the parameter name states. GetBrightContParam returns the struct and enable value but
        /// no time.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetBrightContParam(
                    [System.Runtime.InteropServices.InAttribute()] ref VelneLor.MG_BRIGHT_CONT_PARAM _pParam, 
                    [System.Runtime.InteropServices.InAttribute()] int _bEnable, 
                    [System.Runtime.InteropServices.InAttribute()] int _nMSecForChange);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetBrightContParam(
                    out VelneLor.MG_BRIGHT_CONT_PARAM _pParam, 
                    out int _pbEnable);
        
        /// <summary>
        /// Same shape as SetBrightContParam, but with the MG_COLOR_PARAM struct.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetColorParam(
                    [System.Runtime.InteropServices.InAttribute()] ref VelneLor.MG_COLOR_PARAM _pParam, 
                    [System.Runtime.InteropServices.InAttribute()] int _bEnable, 
                    [System.Runtime.InteropServices.InAttribute()] int _nMSecForChange);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetColorParam(
                    out VelneLor.MG_COLOR_PARAM _pParam, 
                    out int _pbEnable);
        
        /// <summary>
        /// For one upstream index, returns a double time and an int media time, as two separate
        /// outputs.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetVideoOriginalTimes(
                    [System.Runtime.InteropServices.InAttribute()] int _nUpStreamIndex, 
                    out double _pdblTime, 
                    out int _pnMediaTime);
        
        /// <summary>
        /// Takes a stream index, a frame count and an int type. Its meaning is defined natively;
        /// this declaration only passes the three ints.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SkipFrames(
                    [System.Runtime.InteropServices.InAttribute()] int _nStreamIndex, 
                    [System.Runtime.InteropServices.InAttribute()] int _nFramesToSkip, 
                    [System.Runtime.InteropServices.InAttribute()] int _nType);
        
        /// <summary>
        /// The crop rectangle goes in by reference with an int aspect-ratio value. GetVideoCropping
        /// returns both.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetVideoCropping(
                    [System.Runtime.InteropServices.InAttribute()] ref VelneLor.tagRECT _prcCrop, 
                    [System.Runtime.InteropServices.InAttribute()] int _bCorrectAR);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetVideoCropping(
                    out VelneLor.tagRECT _prcCrop, 
                    out int _pbCorrectAR);
        
        /// <summary>
        /// The border rectangle goes in by reference and the colour as one int.
        /// System.Drawing.Color.ToArgb produces an int in ARGB packing if a caller starts from a
        /// Color.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetBorders(
                    [System.Runtime.InteropServices.InAttribute()] ref VelneLor.tagRECT _prcBorders, 
                    [System.Runtime.InteropServices.InAttribute()] int _nARGBColor);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetBorders(
                    out VelneLor.tagRECT _prcBorders, 
                    out int _pnARGBColor);
    }
    
    /// <summary>
    /// SetChromaKey and GetChromaKey handle the key struct directly. The three Create methods
    /// produce a key-adjust object, which ApplyKey accepts as a typed IKeyAdjust.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.GuidAttribute("AF349947-731A-48CA-A4A3-ED059882BDDA")]
    public interface IMLChromaKey {
        
        /// <summary>
        /// The VM_CHROMA_KEY3 struct is passed by reference as input; GetChromaKey fills the same
        /// struct type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetChromaKey([System.Runtime.InteropServices.InAttribute()] ref VelneLor.VM_CHROMA_KEY3 _pvmKey);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetChromaKey(out VelneLor.VM_CHROMA_KEY3 _pvmKey);
        
        /// <summary>
        /// Returns the key-adjust object already typed as IKeyAdjust, so it can go straight to
        /// ApplyKey. Both window handles are ints.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void CreateKeyAdjust(
                    [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out VelneLor.IKeyAdjust _ppKeyAdjust, 
                    [System.Runtime.InteropServices.InAttribute()] int _hWndPreview, 
                    [System.Runtime.InteropServices.InAttribute()] int _hWndNotify);
        
        /// <summary>
        /// Requires a typed IKeyAdjust. An object from CreateKeyAdjustVB or CreateKeyAdjust2 must
        /// first be cast to IKeyAdjust, which makes the runtime call QueryInterface and throws
        /// InvalidCastException if that interface is not supported.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ApplyKey([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] VelneLor.IKeyAdjust _pKeyAdjust);
        
        /// <summary>
        /// The background is named by a file name sent as a BSTR. SetPreviewBackgroundHandle is an
        /// alternative that takes a bitmap handle.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetPreviewBackground([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFileName);
        
        /// <summary>
        /// Returns the file name as a BSTR, which the marshaler converts to a string and then
        /// frees.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetPreviewBackground([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string _pbsFileName);
        
        /// <summary>
        /// Takes the bitmap handle as a 32-bit int, in the same form CaptureVideoFrame returns one.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetPreviewBackgroundHandle([System.Runtime.InteropServices.InAttribute()] int _hBitmap);
        
        /// <summary>
        /// Same inputs as CreateKeyAdjust, but the result is an untyped IUnknown object, so the
        /// caller casts it before calling ApplyKey.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void CreateKeyAdjustVB(
                    [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] out object _ppKeyAdjustUnk, 
                    [System.Runtime.InteropServices.InAttribute()] int _hWndPreview, 
                    [System.Runtime.InteropServices.InAttribute()] int _hWndNotify);
        
        /// <summary>
        /// Like CreateKeyAdjustVB, but also takes a width, height and frame rate. The result again
        /// comes back as IUnknown and must be cast to IKeyAdjust for ApplyKey.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void CreateKeyAdjust2(
                    [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] out object _ppKeyAdjustUnk, 
                    [System.Runtime.InteropServices.InAttribute()] int _nWidth, 
                    [System.Runtime.InteropServices.InAttribute()] int _nHeight, 
                    [System.Runtime.InteropServices.InAttribute()] double _dblFPS, 
                    [System.Runtime.InteropServices.InAttribute()] int _hWndPreview, 
                    [System.Runtime.InteropServices.InAttribute()] int _hWndNotify);
    }
}
