/*
 * Declares managed views of native COM interfaces: mixer configuration, per-stream audio control,
 * key adjustment and device configuration, plus a dispatch-based event sink and a delegate with
 * the same parameters. A caller reaches an interface by casting a COM object to it. The CLR then
 * calls QueryInterface with the interface's Guid and routes each call through interop stubs. Those
 * stubs convert strings to and from BSTRs, pass object parameters as IUnknown pointers and pass
 * structs by pointer. No member uses PreserveSig, so a failing native HRESULT is raised as an
 * exception instead of being returned, and out arguments hold results only after a successful
 * call.
 */
namespace VelneLor
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// As an InterfaceIsIUnknown interface it is called through the vtable and not through
    /// IDispatch. The order of the members below therefore has to match the native slot order
    /// exactly. .NET does not lay out slots for an inherited COM interface, so any members of the
    /// base interface have to be declared again at the top, in their native order. Reordering,
    /// inserting or removing a declaration shifts every later call onto the wrong native method.
    /// </summary>
    [ComImport, Guid("A76006D2-515A-4A97-AFCC-9EE042FF2E61"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IMGMixerConfig : IMGObject
    {
        /// <summary>
        /// MethodImpl with InternalCall and the Runtime code type means there is no managed body;
        /// the CLR supplies a stub that forwards to the matching native slot. Here the source
        /// object goes out as an IUnknown pointer and the name as a BSTR that the marshaler
        /// allocates for the call and frees afterwards.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Init([In, MarshalAs(UnmanagedType.IUnknown)] object _pMGSource, [In, MarshalAs(UnmanagedType.BStr)] string _bsName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ConnectToObject([In, MarshalAs(UnmanagedType.IUnknown)] object _pMGSource);
        /// <summary>
        /// The native method writes into the MGO_INFO pointer, so the managed struct's layout must
        /// match the native one field for field.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetInfo(out MGO_INFO _pInfo);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Close();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowProps([In] int _lHwnd);
        /// <summary>
        /// Flag-like arguments throughout these interfaces are plain int values, not bool, so no
        /// BOOL or VARIANT_BOOL conversion happens; the native side decides how a value is read.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Start([In] int _nDirectConnect);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Pause();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Stop();
        /// <summary>
        /// The callback object crosses as an IUnknown pointer and the cookie int is passed through
        /// unchanged; under COM rules the callee must AddRef the pointer if it keeps it after the
        /// call returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetNotifyInterface([In, MarshalAs(UnmanagedType.IUnknown)] object _pMGNotifyCallback, [In] int _lNotifyCookie);
        /// <summary>
        /// The message code is declared uint to match an unsigned native message identifier; the
        /// cookie is the same kind of int as in SetNotifyInterface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetNotifyWindow([In] int _lWndHandle, [In] uint _nMessageCode, [In] int _lNotifyCookie);
        /// <summary>
        /// Each ref struct marked [In] is passed as a pointer to the caller's data and is marshaled
        /// inbound only; GetOutputProps below reads the same pair back through out pointers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetOutputProps([In] ref MG_VID_PROPS _pVidProps, [In] ref MG_AUD_PROPS _pAudProps);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetOutputProps(out MG_VID_PROPS _pVidProps, out MG_AUD_PROPS _pAudProps);
        /// <summary>
        /// The first and third out arguments share the MG_VID_PROPS type, so swapping them at a
        /// call site still compiles but reads the wrong set; OverrideInitialVideoProps takes the
        /// same struct type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetInitialProps(out MG_VID_PROPS _pVidProps, out MG_AUD_PROPS _pAudProps, out MG_VID_PROPS _pVidPropsOverridden);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OverrideInitialVideoProps([In] ref MG_VID_PROPS _pVidProps);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CaptureVideoFrame(out int _phBitmap, [In] eMGCaptureFields _eFields);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetAvailableDeviceCount([In] int _bAudio, out int _pnCount);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetDeviceName([In] int _bAudio, [In] int _nIndex, [MarshalAs(UnmanagedType.BStr)] out string _pbsName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AddInputDevice([In, MarshalAs(UnmanagedType.BStr)] string _bsVideoName, [In, MarshalAs(UnmanagedType.BStr)] string _bsAudioName, out int _pnStream);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AddExternalSource([In, MarshalAs(UnmanagedType.BStr)] string _bsName, out int _pnStream);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AddExternalSourcePtr([In, MarshalAs(UnmanagedType.IUnknown)] object _pObject, [In, MarshalAs(UnmanagedType.BStr)] string _bsName, out int _pnStream);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetInputStreamCount(out int _pnStreams);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetInputDevice([In] int _nStream, [MarshalAs(UnmanagedType.BStr)] out string _pbsVideoName, [MarshalAs(UnmanagedType.BStr)] out string _pbsAudioName, [MarshalAs(UnmanagedType.IUnknown)] out object _ppExtObject);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void RemoveDevice([In] int _nStream);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Reset();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowDeviceProps([In] int _nStream, [In] int _hWndParent);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowVideoProps([In] int _nStream, [In] int _hWndParent);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void QueryStreamInterface([In] int _nStream, [In] ref Guid _guidFilter, [In] ref Guid _riid, [MarshalAs(UnmanagedType.IUnknown)] out object _ppRes);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetInputStreamProps([In] int _nStream, [In] ref VM_VIDEO_PROPS _pVMProps);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetInputStreamProps([In] int _nStream, out VM_VIDEO_PROPS _pVMProps);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void UseStreamPreview([In] int _bUse);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void IsUseStreamPreview(out int _pbUse);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void EnableStreamPreview([In] int _nStream, [In] int _bEnable);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void IsStreamPreviewEnabled([In] int _nStream, out int _pbEnable);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetStreamPreviewWindow([In] int _nStream, [In] int _lHwndWindow);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetStreamRotate([In] int _nStream, [In] int _nDegree, [In] int _bTurnUp);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetStreamRotate([In] int _nStream, out int _pnDegree, out int _pbTurnUp);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveToFile([In, MarshalAs(UnmanagedType.BStr)] string _bsFileName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void LoadFromFile([In, MarshalAs(UnmanagedType.BStr)] string _bsFileName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetOutputBuffering([In] int _nMsecBuffer);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetOutputBuffering(out int _pnMsecBuffer);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetInputStreamCount([In] int _nCount);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void PrepareDevice([In] int _nStream, [In, MarshalAs(UnmanagedType.BStr)] string _bsVideoName, [In, MarshalAs(UnmanagedType.BStr)] string _bsAudioName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetPreparedDevice([In] int _nStream, [In] int _bSet);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetTargetStream([In] int _nStream);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetStreamType([In] int _nStream, out eMGStreamType _peStreamType);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void FlushBuffers([In] int _nStream);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetBufferingStat([In] int _nStream, out MGVM_BUFFER_STAT _pVMBufStat);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetStreamTimeOffset([In] int _nStream, [In] double _dblOffsetSec);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetStreamTimeOffset([In] int _nStream, out double _pdblOffsetSec);
    }

    /// <summary>
    /// With no base interface, the first declared member sits directly after the three IUnknown
    /// slots that the runtime supplies, and every later slot depends on this declaration order.
    /// </summary>
    [ComImport, Guid("A76006E2-515A-4A97-AFCC-9EE042FF2E61"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IMGMixerAudio
    {
        /// <summary>
        /// Level, gain and mute calls are all addressed by stream and, where present, by channel;
        /// levels and gains cross as doubles.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetAudioLevel([In] int _nStream, [In] int _nChannel, out double _pdblLevel);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetAudioGain([In] int _nStream, [In] int _nChannel, [In] double _dblGain);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetAudioGain([In] int _nStream, [In] int _nChannel, out double _pdblGain);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MuteAudio([In] int _nStream, [In] int _bMute);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void IsAudioMute([In] int _nStream, out int _pbMute);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void IsAudioSupported(out int _pbSupported);
        /// <summary>
        /// SetAudioGain2 and MuteAudio2 repeat the arguments of SetAudioGain and MuteAudio with one
        /// extra int, but they occupy their own later slots; moving them next to the originals
        /// would shift every call after them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetAudioGain2([In] int _nStream, [In] int _nChannel, [In] double _dblGain, [In] int _nMSecToChange);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MuteAudio2([In] int _nStream, [In] int _bMute, [In] int _nMSecToChange);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetAudioRate([In] int _nAudioRate);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetAudioRate(out int _pnAudioRate);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void RarrangeAudioWithVideo([In] int _bRearrange);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void IsRarrangeAudioWithVideo(out int _pbRearrange);
    }

    /// <summary>
    /// This is also an IUnknown-based vtable interface, so declaration order alone decides which
    /// native method each member reaches.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIUnknown), Guid("B957AF37-D68E-4237-822B-DCE7E6B691A6")]
    public interface IKeyAdjust
    {
        /// <summary>
        /// The bitmap and both window handles are passed as int values straight to the native
        /// method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Init([In] int _hBitmap, [In] int _hWndPreview, [In] int _hWndNotify);
        /// <summary>
        /// VM_CHROMA_KEY3 goes in by pointer here and is filled by GetChromaKey, so both calls
        /// depend on the same struct layout.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetChromaKey([In] ref VM_CHROMA_KEY3 _pvmKey);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetChromaKey(out VM_CHROMA_KEY3 _pvmKey);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AddPointToKey([In] int _nX, [In] int _nY, [In] int _nKey, [In] int _nMaxDeltaAdd);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StepBack([In] int _nKey);
        /// <summary>
        /// Scale crosses as a double and origin as two ints; each setter has a getter that returns
        /// the same values through out arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetScale([In] double _dblScale);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetScale(out double _pdblScale);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetOrigin([In] int _nX, [In] int _nY);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetOrigin(out int _pnX, out int _pnY);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetPreviewBackground([In, MarshalAs(UnmanagedType.BStr)] string _bsFileName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetPreviewBackground([MarshalAs(UnmanagedType.BStr)] out string _pbsFileName);
        /// <summary>
        /// This sets the preview background from a bitmap handle passed as an int, while
        /// SetPreviewBackground takes a file name as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetPreviewBackgroundHandle([In] int _hBitmap);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Close();
        /// <summary>
        /// Init2 is the last slot, after Close, so declaring it beside Init would move both Close
        /// and Init2 onto the wrong native methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Init2([In] int _hBitmap, [In] double _dblFPS, [In] int _hWndPreview, [In] int _hWndNotify);
    }

    /// <summary>
    /// ComVisible(false) keeps the delegate out of what COM sees, and its four int parameters match
    /// IMGEvents.OnEvent one for one, so a handler can take the same values.
    /// </summary>
    [ComVisible(false)]
    public delegate void IMGEvents_OnEventEventHandler([In] int lEventCode, [In] int lParam1, [In] int lParam2, [In] int lExtParam);

    /// <summary>
    /// As an InterfaceIsIDispatch interface, this sink is called by the source through
    /// IDispatch.Invoke and not through a vtable.
    /// </summary>
    [ComImport, Guid("4F367970-473F-4AD5-A5C2-428FE0C8E03E"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IMGEvents
    {
        /// <summary>
        /// IDispatch.Invoke selects a method by DISPID, not by name, so OnEvent must keep DispId 1;
        /// its four arguments are matched by position, so their order cannot change.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        void OnEvent([In] int lEventCode, [In] int lParam1, [In] int lParam2, [In] int lExtParam);
    }

    /// <summary>
    /// Each method takes an eMGDeviceType as its last argument, and the members form count, name,
    /// set and get groups for devices, lines and formats.
    /// </summary>
    [ComImport, Guid("4D4C7950-473F-4AD5-A5C2-428FE0C8E03E"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IMGDeviceConfig
    {
        /// <summary>
        /// Unlike IMGMixerConfig.GetAvailableDeviceCount, the out count comes first here; the two
        /// belong to separate interfaces, so the shared name causes no conflict.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetAvailableDeviceCount(out int _pnDeviceCount, [In] eMGDeviceType _eDeviceType);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetDeviceName([In] int _nDevice, [MarshalAs(UnmanagedType.BStr)] out string _pbsName, [In] eMGDeviceType _eDeviceType);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetDevice([In, MarshalAs(UnmanagedType.BStr)] string _bsDevice, [In] eMGDeviceType _eDeviceType);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetDevice([MarshalAs(UnmanagedType.BStr)] out string _pbsDevice, [In] eMGDeviceType _eDeviceType);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowDeviceProps([In] eMGDeviceProps _eDeviceProps, [In] eMGDeviceType _eDeviceType);
        /// <summary>
        /// Lines follow the same count, then by-index name, then set and get pattern as devices,
        /// using a plain int index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetLinesCount(out int _pnCount, [In] eMGDeviceType _eDeviceType);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetLineName([In] int _nIndex, [MarshalAs(UnmanagedType.BStr)] out string _pbsName, [In] eMGDeviceType _eDeviceType);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetLine([In] int _nIndex, [In] eMGDeviceType _eDeviceType);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetLine(out int _pnIndex, [In] eMGDeviceType _eDeviceType);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetFormatCount(out int _pnCount, [In] eMGDeviceType _eDeviceType);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetFormatName([In] int _nIndex, [MarshalAs(UnmanagedType.BStr)] out string _pbsName, [In] eMGDeviceType _eDeviceType);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetFormat([In] int _nIndex, [In] eMGDeviceType _eDeviceType);
        /// <summary>
        /// GetFormat returns both the current format index and its name, so one call gives what
        /// GetFormatCount and GetFormatName would otherwise need to be combined for.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetFormat(out int _pnIndex, [MarshalAs(UnmanagedType.BStr)] out string _pbsName, [In] eMGDeviceType _eDeviceType);
        /// <summary>
        /// GetFormatProps fills both property structs for a given index, while GetCurFormatProps
        /// reports the current index and its structs through out pointers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetFormatProps([In] int _nIndex, out MG_VID_PROPS _pVidProps, out MG_AUD_PROPS _pAudProps, [In] eMGDeviceType _eDeviceType);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GetCurFormatProps(out int _pnIndex, out MG_VID_PROPS _pVidProps, out MG_AUD_PROPS _pAudProps, [In] eMGDeviceType _eDeviceType);
        /// <summary>
        /// A custom format is passed as two [In] ref structs, the same pair that GetFormatProps
        /// returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetCustomFormat([In] ref MG_VID_PROPS _pVidProps, [In] ref MG_AUD_PROPS _pAudProps, [In] eMGDeviceType _eDeviceType);
    }
}
