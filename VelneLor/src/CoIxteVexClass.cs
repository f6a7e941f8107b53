/*
 * Declares a creatable COM class with no C# logic and no fields: every member is extern with
 * InternalCall, so each call is carried by the runtime's COM interop layer to the native object
 * registered under the class Guid, and all state lives in that object. A caller creates it with
 * new and then works through its many interfaces. Methods that add a source write an int through
 * _pnStream, and that int is what the per-stream members take as _nStream or _nStreamNo. Settings
 * can be persisted through IPersistStream, plain files or XML. Casting an instance to another
 * listed interface reaches the same native object, not a copy.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace VelneLor
{
	/// <summary>
	/// ComImport with this Guid makes new CoIxteVexClass() ask COM to create the object registered
	/// under that class id, and a COMException is thrown if none is registered.
	/// ClassInterfaceType.None means no class interface is produced, so COM clients reach the
	/// object only through the interfaces listed after the colon. ComSourceInterfaces names
	/// IMGEvents as its outgoing interface. Several interfaces share member names, which is why
	/// some methods appear twice below: once public, and once as an explicit interface member.
	/// </summary>
	[ComImport]
	[Guid("E9CBB555-2A37-4A6C-9E17-AE8CE8225CE1")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComSourceInterfaces(typeof(IMGEvents))]
	public class CoIxteVexClass : IMGMixerConfig, CoIxteVex, IMGEvents_Event, IMGMixerAudio, IMGObject, IMGPreview, IMGPlugins, IMLVideoMixer, IMLChromaKey, IKeyAdjust, IMLVideoMixerScene, IPersistStream, IMGMixerFiles, IMGVideo, IMGDeviceConfig, IMediaSeeking, IMGObjectGraph, IServiceProvider, IMLXMLPersist
	{
		/// <summary>
		/// _pMGSource is marshalled as a bare IUnknown, so any COM object or RCW may be passed, and
		/// the name travels as a BSTR. A call on a CoIxteVexClass reference binds here. A call
		/// through an IMGObject reference goes to the explicit IMGObject.Init further down. C#
		/// tells this overload from the three-int Init by argument types: Init(src, "name") lands
		/// here, and Init(0, 0, 0) lands on the other.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Init([In] [MarshalAs(UnmanagedType.IUnknown)] object _pMGSource, [In] [MarshalAs(UnmanagedType.BStr)] string _bsName);

		/// <summary>
		/// The parameter carries no interface type, only IUnknown, so the declaration leaves it to
		/// the native side to decide which interfaces it asks the passed object for.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ConnectToObject([In] [MarshalAs(UnmanagedType.IUnknown)] object _pMGSource);

		/// <summary>
		/// [Out] out means none of the caller's MGO_INFO is sent in; the struct is written on
		/// return.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetInfo([Out] out MGO_INFO _pInfo);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Close();

		/// <summary>
		/// Window handles in this class are 32-bit ints, and C# has no implicit conversion from
		/// IntPtr to int, so a Handle from Windows Forms or WPF must be converted explicitly before
		/// it can be passed.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ShowProps([In] int _lHwnd);

		/// <summary>
		/// The int is passed through unchanged. There is no bool marshalling, so which values mean
		/// what is decided by the native object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Start([In] int _nDirectConnect);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Pause();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Stop();

		/// <summary>
		/// The callback object goes over as IUnknown together with an int cookie. The declaration
		/// passes the cookie through untouched and says nothing about how the callee uses it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetNotifyInterface([In] [MarshalAs(UnmanagedType.IUnknown)] object _pMGNotifyCallback, [In] int _lNotifyCookie);

		/// <summary>
		/// _nMessageCode is a uint, so a message id above int.MaxValue fits without a cast, while
		/// the window handle and the cookie stay ints.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetNotifyWindow([In] int _lWndHandle, [In] uint _nMessageCode, [In] int _lNotifyCookie);

		/// <summary>
		/// This overload takes the MG_VID_PROPS and MG_AUD_PROPS pair by [In] ref. The one-argument
		/// form further down takes VM_VIDEO_PROPS instead. C# picks between them by the count and
		/// struct types of the ref arguments, so passing the wrong struct type fails at compile
		/// time.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetOutputProps([In] ref MG_VID_PROPS _pVidProps, [In] ref MG_AUD_PROPS _pAudProps);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetOutputProps([Out] out MG_VID_PROPS _pVidProps, [Out] out MG_AUD_PROPS _pAudProps);

		/// <summary>
		/// Three out structs are filled in one call; the third is a second MG_VID_PROPS, so keep
		/// the two video variables apart by position.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetInitialProps([Out] out MG_VID_PROPS _pVidProps, [Out] out MG_AUD_PROPS _pAudProps, [Out] out MG_VID_PROPS _pVidPropsOverridden);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void OverrideInitialVideoProps([In] ref MG_VID_PROPS _pVidProps);

		/// <summary>
		/// The bitmap comes back as a raw int, with no SafeHandle or other wrapper around it, so
		/// nothing in this declaration manages the lifetime of what it refers to.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void CaptureVideoFrame([Out] out int _phBitmap, [In] eMGCaptureFields _eFields);

		/// <summary>
		/// This overload takes the int first and writes the count second. The overload further down
		/// takes out int first and eMGDeviceType last. Because the positions of out and in differ,
		/// C# never confuses the two.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetAvailableDeviceCount([In] int _bAudio, [Out] out int _pnCount);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetDeviceName([In] int _bAudio, [In] int _nIndex, [Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsName);

		/// <summary>
		/// Both device names travel as BSTRs. The int written to _pnStream is the stream number
		/// that later per-stream calls such as RemoveDevice or SetInputStreamProps expect.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddInputDevice([In] [MarshalAs(UnmanagedType.BStr)] string _bsVideoName, [In] [MarshalAs(UnmanagedType.BStr)] string _bsAudioName, [Out] out int _pnStream);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddExternalSource([In] [MarshalAs(UnmanagedType.BStr)] string _bsName, [Out] out int _pnStream);

		/// <summary>
		/// Like AddExternalSource, but it also hands over an already created object as IUnknown.
		/// The resulting stream number comes back through _pnStream.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddExternalSourcePtr([In] [MarshalAs(UnmanagedType.IUnknown)] object _pObject, [In] [MarshalAs(UnmanagedType.BStr)] string _bsName, [Out] out int _pnStream);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetInputStreamCount([Out] out int _pnStreams);

		/// <summary>
		/// _ppExtObject arrives as a plain object (an RCW). Casting it to a specific interface
		/// makes the runtime call QueryInterface, and the cast throws InvalidCastException if the
		/// object lacks that interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetInputDevice([In] int _nStream, [Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsVideoName, [Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsAudioName, [Out] [MarshalAs(UnmanagedType.IUnknown)] out object _ppExtObject);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RemoveDevice([In] int _nStream);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Reset();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ShowDeviceProps([In] int _nStream, [In] int _hWndParent);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ShowVideoProps([In] int _nStream, [In] int _hWndParent);

		/// <summary>
		/// Both Guids go by ref, which passes them by pointer as COM's REFGUID and REFIID expect.
		/// The result is typed object, so cast it to the interface that matches _riid.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void QueryStreamInterface([In] int _nStream, [In] ref Guid _guidFilter, [In] ref Guid _riid, [Out] [MarshalAs(UnmanagedType.IUnknown)] out object _ppRes);

		/// <summary>
		/// The VM_VIDEO_PROPS struct is read by the callee. GetInputStreamProps below returns the
		/// same struct type for the same stream number, so a read, modify and write round trip uses
		/// one variable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetInputStreamProps([In] int _nStream, [In] ref VM_VIDEO_PROPS _pVMProps);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetInputStreamProps([In] int _nStream, [Out] out VM_VIDEO_PROPS _pVMProps);

		/// <summary>
		/// The int flag here and the out int from IsUseStreamPreview are plain 32-bit values with
		/// no bool conversion. Read the answer from the out variable, not from a return value,
		/// since these methods return void.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void UseStreamPreview([In] int _bUse);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsUseStreamPreview([Out] out int _pbUse);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void EnableStreamPreview([In] int _nStream, [In] int _bEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsStreamPreviewEnabled([In] int _nStream, [Out] out int _pbEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetStreamPreviewWindow([In] int _nStream, [In] int _lHwndWindow);

		/// <summary>
		/// Three positional ints. The compiler cannot catch a swapped degree and flag, so named
		/// arguments make calls here easier to check.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetStreamRotate([In] int _nStream, [In] int _nDegree, [In] int _bTurnUp);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetStreamRotate([In] int _nStream, [Out] out int _pnDegree, [Out] out int _pbTurnUp);

		/// <summary>
		/// SaveToFile and LoadFromFile both take only a path as a BSTR. They are separate from the
		/// IStream-based Save and Load and from the XML members at the end of the class.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SaveToFile([In] [MarshalAs(UnmanagedType.BStr)] string _bsFileName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void LoadFromFile([In] [MarshalAs(UnmanagedType.BStr)] string _bsFileName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetOutputBuffering([In] int _nMsecBuffer);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetOutputBuffering([Out] out int _pnMsecBuffer);

		/// <summary>
		/// PrepareDevice and SetPreparedDevice take the same _nStream index that
		/// SetInputStreamCount sizes, so a stream number outside that count is not covered by
		/// anything in this declaration.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetInputStreamCount([In] int _nCount);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void PrepareDevice([In] int _nStream, [In] [MarshalAs(UnmanagedType.BStr)] string _bsVideoName, [In] [MarshalAs(UnmanagedType.BStr)] string _bsAudioName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetPreparedDevice([In] int _nStream, [In] int _bSet);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetTargetStream([In] int _nStream);

		/// <summary>
		/// eMGStreamType is marshalled as its underlying integer. If the native side writes a value
		/// that is not a named member, it still arrives, and a switch over the enum needs a default
		/// branch to handle it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetStreamType([In] int _nStream, [Out] out eMGStreamType _peStreamType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void FlushBuffers([In] int _nStream);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetBufferingStat([In] int _nStream, [Out] out MGVM_BUFFER_STAT _pVMBufStat);

		/// <summary>
		/// The offset is a double. GetStreamTimeOffset returns it through an out double for the
		/// same stream number.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetStreamTimeOffset([In] int _nStream, [In] double _dblOffsetSec);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetStreamTimeOffset([In] int _nStream, [Out] out double _pdblOffsetSec);

		/// <summary>
		/// Level, gain and volume are addressed by stream and channel number, both ints, and
		/// carried as doubles in both directions.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetAudioLevel([In] int _nStream, [In] int _nChannel, [Out] out double _pdblLevel);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetAudioGain([In] int _nStream, [In] int _nChannel, [In] double _dblGain);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetAudioGain([In] int _nStream, [In] int _nChannel, [Out] out double _pdblGain);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void MuteAudio([In] int _nStream, [In] int _bMute);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsAudioMute([In] int _nStream, [Out] out int _pbMute);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsAudioSupported([Out] out int _pbSupported);

		/// <summary>
		/// SetAudioGain2 takes the same arguments as SetAudioGain plus a trailing int named for
		/// milliseconds. MuteAudio2, SetInputRect2, RemoveInputRect2, SetBackground2 and
		/// SelectScene2 add a final int to their counterparts in the same way.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetAudioGain2([In] int _nStream, [In] int _nChannel, [In] double _dblGain, [In] int _nMSecToChange);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void MuteAudio2([In] int _nStream, [In] int _bMute, [In] int _nMSecToChange);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetAudioRate([In] int _nAudioRate);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetAudioRate([Out] out int _pnAudioRate);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RarrangeAudioWithVideo([In] int _bRearrange);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsRarrangeAudioWithVideo([Out] out int _pbRearrange);

		/// <summary>
		/// From here through CaptureVideoFrame, each member is an explicit IMGObject
		/// implementation. It is reached only through an IMGObject-typed reference, for example
		/// ((IMGObject)obj).Init(src, "name"). Explicit members cannot be virtual, so a subclass
		/// can override the public versions above but not these.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMGObject.Init([In] [MarshalAs(UnmanagedType.IUnknown)] object _pMGSource, [In] [MarshalAs(UnmanagedType.BStr)] string _bsName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMGObject.ConnectToObject([In] [MarshalAs(UnmanagedType.IUnknown)] object _pMGSource);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMGObject.GetInfo([Out] out MGO_INFO _pInfo);

		/// <summary>
		/// obj.Close() on a CoIxteVexClass reference binds to the public virtual Close. Only a cast
		/// to IMGObject, or to IKeyAdjust for that interface's own explicit Close, reaches the
		/// other slots.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMGObject.Close();

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMGObject.ShowProps([In] int _lHwnd);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMGObject.Start([In] int _nDirectConnect);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMGObject.Pause();

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMGObject.Stop();

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMGObject.SetNotifyInterface([In] [MarshalAs(UnmanagedType.IUnknown)] object _pMGNotifyCallback, [In] int _lNotifyCookie);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMGObject.SetNotifyWindow([In] int _lWndHandle, [In] uint _nMessageCode, [In] int _lNotifyCookie);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMGObject.SetOutputProps([In] ref MG_VID_PROPS _pVidProps, [In] ref MG_AUD_PROPS _pAudProps);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMGObject.GetOutputProps([Out] out MG_VID_PROPS _pVidProps, [Out] out MG_AUD_PROPS _pAudProps);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMGObject.GetInitialProps([Out] out MG_VID_PROPS _pVidProps, [Out] out MG_AUD_PROPS _pAudProps, [Out] out MG_VID_PROPS _pVidPropsOverridden);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMGObject.OverrideInitialVideoProps([In] ref MG_VID_PROPS _pVidProps);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMGObject.CaptureVideoFrame([Out] out int _phBitmap, [In] eMGCaptureFields _eFields);

		/// <summary>
		/// The members in this block are addressed by _nIndex rather than by a stream number. The
		/// declarations do not tie the two ranges together, so do not assume one can stand in for
		/// the other.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void EnableVideo([In] int _nIndex, [In] int _bEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsVideoEnabled([In] int _nIndex, [Out] out int _pbEnable);

		/// <summary>
		/// The preview and notify handles are separate int parameters. GetOutputWindow returns both
		/// through out ints in the same order.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetOutputWindow([In] int _nIndex, [In] int _hWndPreview, [In] int _hWndNotify);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetOutputWindow([In] int _nIndex, [Out] out int _phWndPreview, [Out] out int _phWndNotify);

		/// <summary>
		/// tagRECT goes in by [In] ref. GetWindowRect writes it back through out for the same
		/// index.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetWindowRect([In] int _nIndex, [In] ref tagRECT _rcOutput);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetWindowRect([In] int _nIndex, [Out] out tagRECT _rcOutput);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void KeepAspect([In] int _nIndex, [In] int _bKeep);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsAspectKeeped([In] int _nIndex, [Out] out int _pbKeep);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void FullScreen([In] int _nIndex, [In] int _bFullScreen);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsFullScreen([In] int _nIndex, [Out] out int _pbFullScreen);

		/// <summary>
		/// The deinterlace mode is an enum marshalled as its integer value. GetPreviewDeinterlace
		/// returns the same enum type for the same index.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetPreviewDeinterlace([In] int _nIndex, [In] eMGPreviewDeinterlace _eDeinterlace);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetPreviewDeinterlace([In] int _nIndex, [Out] out eMGPreviewDeinterlace _peDeinterlace);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void EnableAudio([In] int _nIndex, [In] int _bEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsAudioEnabled([In] int _nIndex, [Out] out int _pbEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetAudioVolume([In] int _nIndex, [In] int _nChannel, [In] double _dblLevel);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetAudioVolume([In] int _nIndex, [In] int _nChannel, [Out] out double _pdblLevel);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetPreviewVideoProps([In] int _nIndex, [In] ref MG_PREVIEW_VID_PROPS _pVideoProps);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetPreviewVideoProps([In] int _nIndex, [Out] out MG_PREVIEW_VID_PROPS _pVideoProps);

		/// <summary>
		/// AddFilter registers a filter object under a BSTR name for a given eMGFilterType.
		/// FindFilter turns that name back into the int index that RemoveFilter and GetFilter take,
		/// so the name is the stable handle and the index is looked up when needed.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddFilter([In] eMGFilterType _eType, [In] [MarshalAs(UnmanagedType.IUnknown)] object _pFilter, [In] [MarshalAs(UnmanagedType.BStr)] string _bsName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RemoveFilter([In] eMGFilterType _eType, [In] int _nIndex);

		/// <summary>
		/// This overload is keyed by eMGFilterType, and the one further down by an int chain. A
		/// literal 0 converts implicitly to any enum, so GetFiltersCount(0, out n) fits both. C#
		/// prefers the identity conversion, so it calls the int overload. Pass a named enum member
		/// to reach this one.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetFiltersCount([In] eMGFilterType _eType, [Out] out int _pnCount);

		/// <summary>
		/// Two outs come back at once: the filter as an RCW object and its name as a BSTR that the
		/// marshaller turns into a managed string.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetFilter([In] eMGFilterType _eType, [In] int _nIndex, [Out] [MarshalAs(UnmanagedType.IUnknown)] out object _ppFilter, [Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void FindFilter([In] eMGFilterType _eType, [In] [MarshalAs(UnmanagedType.BStr)] string _bsName, [Out] out int _pnIndex);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ShowFilterProps([In] eMGFilterType _eType, [In] [MarshalAs(UnmanagedType.BStr)] string _bsName, [In] int _lHwnd);

		/// <summary>
		/// The background kind, an int color and a file name are all passed each time.
		/// GetBackground later returns the same three values through outs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetBackground([In] eVM_Background _eBackGround, [In] int _nColor, [In] [MarshalAs(UnmanagedType.BStr)] string _bsFileName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetOutputProps([In] ref VM_VIDEO_PROPS _pProps);

		/// <summary>
		/// The int _bGivenProps comes first, so the compiler tells this overload from the
		/// MG_VID_PROPS and MG_AUD_PROPS form by count and type alone.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetOutputProps([In] int _bGivenProps, [Out] out VM_VIDEO_PROPS _pProps);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetStreamCount([Out] out int _pnCount);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetInputProps([In] int _nStreamNo, [Out] out VM_VIDEO_PROPS _pProps);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetInputRectCount([In] int _nStreamNo, [Out] out int _pnCount);

		/// <summary>
		/// _pnRectNo is in and out: the caller's number is sent, and the callee may write a
		/// different one back. Pass a variable and read it after the call. That value is what
		/// GetInputRect, RemoveInputRect, SetRectMask and GetRectMask take as the rect number.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetInputRect([In] int _nStreamNo, [In] [Out] ref int _pnRectNo, [In] ref VM_MIXING_RECT _pVMRect);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetInputRect([In] int _nStreamNo, [In] int _nRectNo, [Out] out VM_MIXING_RECT _pVMRect);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RemoveInputRect([In] int _nStreamNo, [In] int _nRectNo);

		/// <summary>
		/// RemoveAllRects takes only the stream number, where RemoveInputRect also needs a rect
		/// number.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RemoveAllRects([In] int _nStreamNo);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void EnableStream([In] int _nStreamNo, [In] int _bEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsStreamEnabled([In] int _nStreamNo, [Out] out int _pbEnabled);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IgnoreTime([In] int _nStreamNo, [In] int _bIgnore);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsIgnoreTime([In] int _nStreamNo, [Out] out int _pbIgnore);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void KeepStreamRate([In] int _nStreamNo, [In] int _bKeep);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsKeepStreamRate([In] int _nStreamNo, [Out] out int _pbKeeped);

		/// <summary>
		/// The mask is given by file path here and as an int handle plus name in SetRectMaskHandle.
		/// GetRectMask only returns a file string.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetRectMask([In] int _nStream, [In] int _nRect, [In] [MarshalAs(UnmanagedType.BStr)] string _bsFile);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetRectMaskHandle([In] int _nStream, [In] int _nRect, [In] int _lHandle, [In] [MarshalAs(UnmanagedType.BStr)] string _bsMaskName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetInputRect2([In] int _nStreamNo, [In] [Out] ref int _pnRectNo, [In] ref VM_MIXING_RECT _pVMRect, [In] int _nMSecToChange);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RemoveInputRect2([In] int _nStreamNo, [In] int _nRectNo, [In] int _nMSecToChange);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetRectMask([In] int _nStream, [In] int _nRect, [Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsFile);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetBackground([Out] out eVM_Background _peBackGround, [Out] out int _pnColor, [Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsFileName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetBackground2([In] eVM_Background _eBackGround, [In] int _nColor, [In] [MarshalAs(UnmanagedType.BStr)] string _bsFileName, [In] int _nMSecToChange);

		/// <summary>
		/// Two int flags in a fixed order after the stream number. As with the other all-int
		/// signatures, the compiler cannot catch them being swapped.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void LoopStream([In] int _nStreamNo, [In] int _bLoop, [In] int _bStopAllForEOS);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsStreamLooped([In] int _nStreamNo, [Out] out int _pbLooped, [Out] out int _pbStopAllForEOS);

		/// <summary>
		/// Returns a raw int handle, as CaptureVideoFrame does, with an int option instead of an
		/// enum.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void CaptureBitmap([Out] out int _phBitmap, [In] int _bOnlyOneField);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetStreamLost([In] int _nStreamNo, [In] eVM_LostShow _eLostShow);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsStreamLost([In] int _nStreamNo, [In] ref int _pbLost, [Out] out eVM_LostShow _peLostShow);

		/// <summary>
		/// The wait limit and the eVM_LostShow mode are set together. GetStreamMaxWait returns both
		/// through outs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetStreamMaxWait([In] int _nStreamNo, [In] int _nMaxWaitFrames, [In] eVM_LostShow _eLostShow);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetStreamMaxWait([In] int _nStreamNo, [Out] out int _pnMaxWaitFrames, [Out] out eVM_LostShow _peLostShow);

		/// <summary>
		/// The stream number set here is what GetStreamForChromaKey reports back through its out
		/// int.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetStreamForChromaKey([In] int _nStreamNo);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetStreamForChromaKey([Out] out int _pnStreamNo);

		/// <summary>
		/// An explicit IMLVideoMixer slot, reached only through that interface type.
		/// obj.FlushBuffers(n) on the class binds to the public FlushBuffers instead.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IMLVideoMixer.FlushBuffers([In] int _nStream);

		/// <summary>
		/// A public SetChromaKey on the class. The same signature called through an IKeyAdjust
		/// reference goes to the explicit IKeyAdjust.SetChromaKey below.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetChromaKey([In] ref VM_CHROMA_KEY3 _pvmKey);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetChromaKey([Out] out VM_CHROMA_KEY3 _pvmKey);

		/// <summary>
		/// The key adjuster comes back already typed as IKeyAdjust. ApplyKey takes that same
		/// interface type, so an object produced here can be passed straight back in.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void CreateKeyAdjust([MarshalAs(UnmanagedType.Interface)] [Out] out IKeyAdjust _ppKeyAdjust, [In] int _hWndPreview, [In] int _hWndNotify);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ApplyKey([In] [MarshalAs(UnmanagedType.Interface)] IKeyAdjust _pKeyAdjust);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetPreviewBackground([In] [MarshalAs(UnmanagedType.BStr)] string _bsFileName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetPreviewBackground([Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsFileName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetPreviewBackgroundHandle([In] int _hBitmap);

		/// <summary>
		/// Returns the adjuster as a bare object instead. Cast it to IKeyAdjust before calling its
		/// members; the cast performs the QueryInterface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void CreateKeyAdjustVB([Out] [MarshalAs(UnmanagedType.IUnknown)] out object _ppKeyAdjustUnk, [In] int _hWndPreview, [In] int _hWndNotify);

		/// <summary>
		/// Like CreateKeyAdjustVB, but it also passes a width, height and a double rate, and
		/// likewise returns an untyped object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void CreateKeyAdjust2([Out] [MarshalAs(UnmanagedType.IUnknown)] out object _ppKeyAdjustUnk, [In] int _nWidth, [In] int _nHeight, [In] double _dblFPS, [In] int _hWndPreview, [In] int _hWndNotify);

		/// <summary>
		/// An int-only overload of Init. Passing int handles binds here, while an object plus a
		/// string binds to the first Init.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Init([In] int _hBitmap, [In] int _hWndPreview, [In] int _hWndNotify);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IKeyAdjust.SetChromaKey([In] ref VM_CHROMA_KEY3 _pvmKey);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IKeyAdjust.GetChromaKey([Out] out VM_CHROMA_KEY3 _pvmKey);

		/// <summary>
		/// Four positional ints for the point, the key number and a delta. Named arguments guard
		/// against misordering.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddPointToKey([In] int _nX, [In] int _nY, [In] int _nKey, [In] int _nMaxDeltaAdd);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void StepBack([In] int _nKey);

		/// <summary>
		/// Scale travels as a double and origin as two ints. Each setter has a matching getter that
		/// writes through out parameters.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetScale([In] double _dblScale);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetScale([Out] out double _pdblScale);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetOrigin([In] int _nX, [In] int _nY);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetOrigin([Out] out int _pnX, [Out] out int _pnY);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IKeyAdjust.SetPreviewBackground([In] [MarshalAs(UnmanagedType.BStr)] string _bsFileName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IKeyAdjust.GetPreviewBackground([Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsFileName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IKeyAdjust.SetPreviewBackgroundHandle([In] int _hBitmap);

		/// <summary>
		/// Reached only through an IKeyAdjust-typed reference. A call on the class reference goes
		/// to the public Close, so the two are not interchangeable in C#.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IKeyAdjust.Close();

		/// <summary>
		/// Init2 differs from Init(int, int, int) by a double placed second, so the two never
		/// collide in overload resolution.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Init2([In] int _hBitmap, [In] double _dblFPS, [In] int _hWndPreview, [In] int _hWndNotify);

		/// <summary>
		/// Scenes are stored by name with a description. GetSceneCount gives a count, and
		/// GetSceneInfo takes an index and returns the name that SelectScene, SelectScene2,
		/// UpdateScene and RemoveScene accept.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddCurrentScene([In] [MarshalAs(UnmanagedType.BStr)] string _bsName, [In] [MarshalAs(UnmanagedType.BStr)] string _bsDesc);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SelectScene([In] [MarshalAs(UnmanagedType.BStr)] string _bsScene);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSceneCount([Out] out int _pnCount);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSceneInfo([In] int _nIndex, [Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsName, [Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsDesc);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RemoveScene([In] [MarshalAs(UnmanagedType.BStr)] string _bsName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SelectScene2([In] [MarshalAs(UnmanagedType.BStr)] string _bsScene, [In] int _nMSecToChange);

		/// <summary>
		/// Every parameter here is an int. SetStreamOrder2 inserts a _bSwapStreams flag before
		/// _bRearrangeScene, so moving code from one method to the other shifts the meaning of
		/// positional arguments without any compiler error.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetStreamOrder([In] int _nStream, [In] int _nOrder, [In] int _bRearrangeScene, [In] int _nMSecToChange);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetStreamOrder([In] int _nStream, [Out] out int _pnOrder);

		/// <summary>
		/// GetStreamOrder and GetStreamByOrder look up in opposite directions between a stream
		/// number and an order number.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetStreamByOrder([In] int _nOrder, [Out] out int _pnStream);

		/// <summary>
		/// The from and to values are order numbers, not stream numbers. Convert a stream number
		/// with GetStreamOrder first.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void MakeTransition([In] int _nOrderFrom, [In] int _nOrderTo, [In] [MarshalAs(UnmanagedType.BStr)] string _bsTransitionInfo, [In] int _bBothStreams, [In] int _bKeepInput, [In] int _nMSecToChange);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetStreamOrder2([In] int _nStream, [In] int _nOrder, [In] int _bSwapStreams, [In] int _bRearrangeScene, [In] int _nMSecToChange);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void UpdateScene([In] [MarshalAs(UnmanagedType.BStr)] string _bsScene);

		/// <summary>
		/// The IPersistStream members follow that standard COM interface: Save writes the object's
		/// state to an IStream, Load reads it back from one, and GetSizeMax reports an upper bound
		/// on the bytes Save needs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID([Out] out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm);

		/// <summary>
		/// fClearDirty is a plain int here rather than a bool.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

		/// <summary>
		/// A file source is added with start and stop given as doubles. The new stream number comes
		/// back through _pnStream.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddFile([In] [MarshalAs(UnmanagedType.BStr)] string _bsName, [In] double _dblStart, [In] double _dblStop, [Out] out int _pnStream);

		/// <summary>
		/// The file and range are queued for an existing stream. GetPreLoadedFile later reports the
		/// queued file, its range and an auto-switch flag.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void PreLoadFile([In] int _nStream, [In] [MarshalAs(UnmanagedType.BStr)] string _bsFileName, [In] double _dblStart, [In] double _dblStop, [In] int _lSwitchType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ChangeFile([In] int _nStream, [In] [MarshalAs(UnmanagedType.BStr)] string _bsFileName, [In] double _dblStart, [In] double _dblStop);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetSeekingFile([In] int _nStream);

		/// <summary>
		/// SoftPause, SoftPlay, IsSoftPause and RewindToStart take a stream number, unlike Pause
		/// and Stop, which take no arguments.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SoftPause([In] int _nStream);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SoftPlay([In] int _nStream);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsSoftPause([In] int _nStream, [Out] out int _pbPaused);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetFileName([In] int _nStream, [Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsFileName, [Out] out double _pdblStart, [Out] out double _pdblStop);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetPreLoadedFile([In] int _nStream, [Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsFileName, [Out] out double _pdblStart, [Out] out double _pdblStop, [Out] out int _pbAutoSwitch);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RewindToStart([In] int _nStream);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void EnableColorCorrection([In] int _bEnable);

		/// <summary>
		/// The parameter struct, an enable flag and a millisecond-named int are passed together.
		/// GetBrightContParam returns only the struct and the flag.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetBrightContParam([In] ref MG_BRIGHT_CONT_PARAM _pParam, [In] int _bEnable, [In] int _nMSecForChange);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetBrightContParam([Out] out MG_BRIGHT_CONT_PARAM _pParam, [Out] out int _pbEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetColorParam([In] ref MG_COLOR_PARAM _pParam, [In] int _bEnable, [In] int _nMSecForChange);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetColorParam([Out] out MG_COLOR_PARAM _pParam, [Out] out int _pbEnable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetVideoOriginalTimes([In] int _nUpStreamIndex, [Out] out double _pdblTime, [Out] out int _pnMediaTime);

		/// <summary>
		/// Three positional ints, including an untyped _nType. Named arguments make calls easier to
		/// check.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SkipFrames([In] int _nStreamIndex, [In] int _nFramesToSkip, [In] int _nType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetVideoCropping([In] ref tagRECT _prcCrop, [In] int _bCorrectAR);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetVideoCropping([Out] out tagRECT _prcCrop, [Out] out int _pbCorrectAR);

		/// <summary>
		/// A hex color literal above 0x7FFFFFFF, such as 0xFF000000, is a uint in C#. It needs
		/// unchecked((int)0xFF000000) to fit this int parameter.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetBorders([In] ref tagRECT _prcBorders, [In] int _nARGBColor);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetBorders([Out] out tagRECT _prcBorders, [Out] out int _pnARGBColor);

		/// <summary>
		/// Throughout this block, eMGDeviceType comes last and selects which device kind the call
		/// applies to. The device name from GetDeviceName is the string SetDevice takes.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetAvailableDeviceCount([Out] out int _pnDeviceCount, [In] eMGDeviceType _eDeviceType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetDeviceName([In] int _nDevice, [Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsName, [In] eMGDeviceType _eDeviceType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetDevice([In] [MarshalAs(UnmanagedType.BStr)] string _bsDevice, [In] eMGDeviceType _eDeviceType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetDevice([Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsDevice, [In] eMGDeviceType _eDeviceType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ShowDeviceProps([In] eMGDeviceProps _eDeviceProps, [In] eMGDeviceType _eDeviceType);

		/// <summary>
		/// Lines follow the same pattern as devices: count, name by index, then set or get by index
		/// for the given device type.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetLinesCount([Out] out int _pnCount, [In] eMGDeviceType _eDeviceType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetLineName([In] int _nIndex, [Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsName, [In] eMGDeviceType _eDeviceType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetLine([In] int _nIndex, [In] eMGDeviceType _eDeviceType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetLine([Out] out int _pnIndex, [In] eMGDeviceType _eDeviceType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetFormatCount([Out] out int _pnCount, [In] eMGDeviceType _eDeviceType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetFormatName([In] int _nIndex, [Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsName, [In] eMGDeviceType _eDeviceType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetFormat([In] int _nIndex, [In] eMGDeviceType _eDeviceType);

		/// <summary>
		/// Returns both the current format index and its name. GetFormatProps and GetCurFormatProps
		/// return the matching video and audio structs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetFormat([Out] out int _pnIndex, [Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsName, [In] eMGDeviceType _eDeviceType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetFormatProps([In] int _nIndex, [Out] out MG_VID_PROPS _pVidProps, [Out] out MG_AUD_PROPS _pAudProps, [In] eMGDeviceType _eDeviceType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetCurFormatProps([Out] out int _pnIndex, [Out] out MG_VID_PROPS _pVidProps, [Out] out MG_AUD_PROPS _pAudProps, [In] eMGDeviceType _eDeviceType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetCustomFormat([In] ref MG_VID_PROPS _pVidProps, [In] ref MG_AUD_PROPS _pAudProps, [In] eMGDeviceType _eDeviceType);

		/// <summary>
		/// The capabilities come back as a uint bit mask. In CheckCapabilities the caller's mask
		/// goes in and a result is written back into the same variable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetCapabilities([Out] out uint pCapabilities);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void CheckCapabilities([In] [Out] ref uint pCapabilities);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsFormatSupported([In] ref Guid pFormat);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void QueryPreferredFormat([Out] out Guid pFormat);

		/// <summary>
		/// The time format is identified by a Guid, passed by ref or out. The long positions and
		/// durations below are expressed in whichever format is current.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetTimeFormat([Out] out Guid pFormat);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsUsingTimeFormat([In] ref Guid pFormat);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetTimeFormat([In] ref Guid pFormat);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetDuration([Out] out long pDuration);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetStopPosition([Out] out long pStop);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetCurrentPosition([Out] out long pCurrent);

		/// <summary>
		/// The output comes first and the source value third, with each format Guid after its
		/// value. Keep that order in mind, since it differs from the usual source-then-target
		/// order.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ConvertTimeFormat([Out] out long pTarget, [In] ref Guid pTargetFormat, [In] long Source, [In] ref Guid pSourceFormat);

		/// <summary>
		/// Both positions are in and out: the caller's values are sent with their uint flags, and
		/// the callee may write values back into the same variables.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetPositions([In] [Out] ref long pCurrent, [In] uint dwCurrentFlags, [In] [Out] ref long pStop, [In] uint dwStopFlags);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetPositions([Out] out long pCurrent, [Out] out long pStop);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetAvailable([Out] out long pEarliest, [Out] out long pLatest);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetRate([In] double dRate);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetRate([Out] out double pdRate);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetPreroll([Out] out long pllPreroll);

		/// <summary>
		/// An overload keyed by an int chain number. A literal 0 binds here rather than to the
		/// eMGFilterType form.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetFiltersCount([In] int _nChain, [Out] out int _pnCount);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetFilterName([In] int _nChain, [In] int _nIndex, [Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsName);

		/// <summary>
		/// This GetFilter takes the chain and a name and returns only the object, unlike the
		/// enum-keyed GetFilter, which takes an index and also returns a name.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetFilter([In] int _nChain, [In] [MarshalAs(UnmanagedType.BStr)] string _bsName, [Out] [MarshalAs(UnmanagedType.IUnknown)] out object _ppFilter);

		/// <summary>
		/// Both Guids go by ref. The service object comes back untyped, to be cast to the interface
		/// that matches riid.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RemoteQueryService([In] ref Guid guidService, [In] ref Guid riid, [Out] [MarshalAs(UnmanagedType.IUnknown)] out object ppvObject);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SaveToXMLFile([In] [MarshalAs(UnmanagedType.BStr)] string _bsFileName, [In] int _bUnicode);

		/// <summary>
		/// The XML description is returned as a BSTR string. _nTabs is passed as an int with no
		/// constraint in the declaration.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SaveToXMLString([Out] [MarshalAs(UnmanagedType.BStr)] out string _pbsXMLDesc, [In] int _nTabs);

		/// <summary>
		/// Pairs with SaveToXMLFile and SaveToXMLString. The string goes in as a BSTR with an
		/// explicit int length alongside it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void LoadFromXML([In] [MarshalAs(UnmanagedType.BStr)] string _bsXMLDescOrFile, [In] int _nLength);
	}
}
