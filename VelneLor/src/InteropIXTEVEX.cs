/*
 * Declares the managed shapes used to drive a native video mixing component through COM:
 * fixed-layout structs whose field order and Pack values set the native offsets, and ComImport
 * interfaces whose method order sets the native vtable slots. A caller gets a COM object elsewhere
 * and casts it to one of these interfaces. The cast makes the runtime call QueryInterface with
 * that interface's GuidAttribute, and it throws InvalidCastException if the object does not
 * support it. Every method is declared void without PreserveSig, so the runtime turns a failing
 * HRESULT into an exception, and out arguments hold results only when no exception was thrown.
 */
namespace VelneLor {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// With Pack=4 and nine int fields there is no padding, so the struct is 36 bytes, from nValue
    /// at offset 0 to nCancelAlpha at offset 32. Because it holds only ints it is blittable, and
    /// its layout is what VM_CHROMA_KEY3 repeats inline for each key.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct VM_KEY3 {
        
        public int nValue;
        
        public int nDelta;
        
        public int nSmoothRange;
        
        public int nAlpha;
        
        public int nCancelRange;
        
        public int nCancelPower;
        
        public int nCancelChroma;
        
        public int nCancelLuma;
        
        public int nCancelAlpha;
    }
    
    /// <summary>
    /// The inline key array makes this struct non-blittable, so the marshaler converts it into a
    /// separate native copy instead of pinning it.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct VM_CHROMA_KEY3 {
        
        public eVM_ChromaKey eType;
        
        public int nKeysUsed;
        
        /// <summary>
        /// ByValArray with SizeConst=16 embeds the keys directly in the struct rather than as a
        /// pointer, taking 16 × 36 = 576 bytes. When marshaling to native, a managed array shorter
        /// than 16 elements makes the marshaler throw. Allocate new VM_KEY3[16] even when nKeysUsed
        /// is smaller.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst=16, ArraySubType=((System.Runtime.InteropServices.UnmanagedType)(80)))]
        public VM_KEY3[] arrKeys;
        
        public int nEdgesSmooth;
        
        /// <summary>
        /// Flags in these structs are int rather than bool, so each one takes exactly four native
        /// bytes and the offsets of the fields after it stay fixed.
        /// </summary>
        public int bColorCancel;
        
        public int nInterlacedVideo;
        
        public int nInverseKey;
    }
    
    /// <summary>
    /// Four ints make 16 bytes with no padding. fccType is a plain int here, while MGO_INFO and
    /// MG_VID_PROPS declare a field of the same name as eMGFCC.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct PIC_PROPS {
        
        public int fccType;
        
        public int nWidth;
        
        public int nHeight;
        
        public int nRowWidth;
    }
    
    /// <summary>
    /// Eight ints make 32 bytes under Pack=4, with nFrameBuffers at offset 0 and nMsecAudioBuffered
    /// at offset 28.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct MGVM_BUFFER_STAT {
        
        public int nFrameBuffers;
        
        public int nFramesBuffered;
        
        public int nFramesDropped;
        
        public int nFramesSkipped;
        
        public int nFramesDubbed;
        
        public int nFramesReset;
        
        public int nMsecAudioBuffer;
        
        public int nMsecAudioBuffered;
    }
    
    /// <summary>
    /// Pack=8 lets dblFPS sit on an 8-byte boundary, so padding may be inserted before it. How much
    /// depends on the fields before it, including the pointer-sized pInputSink, which is 4 bytes in
    /// a 32-bit process and 8 in a 64-bit one. The object and string fields make the struct
    /// non-blittable.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=8)]
    public struct MGO_INFO {
        
        /// <summary>
        /// This field crosses the boundary as a raw IUnknown pointer. Reading the struct back from
        /// native memory wraps that pointer in a runtime callable wrapper, which holds a COM
        /// reference until the wrapper is released or collected.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
        public object pInputSink;
        
        public eMGState eState;
        
        public int nWidth;
        
        public int nHeight;
        
        public double dblFPS;
        
        public eMGFCC fccType;
        
        public int nFreq;
        
        public int nChannels;
        
        public int nBits;
        
        /// <summary>
        /// As a BSTR field, the text is copied into a managed string when the struct is read from
        /// native memory, and a null BSTR becomes null. A native copy made with
        /// Marshal.StructureToPtr owns its BSTR, which Marshal.DestroyStructure frees.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public string bsObjectName;
    }
    
    /// <summary>
    /// Five doubles make 40 bytes at offsets 0, 8, 16, 24 and 32. Pack=8 matches their natural
    /// alignment, so no padding is added.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=8)]
    public struct MG_BRIGHT_CONT_PARAM {
        
        public double dblColorGain;
        
        public double dblBrightness;
        
        public double dblContrast;
        
        public double dblBlackLevel;
        
        public double dblWhiteLevel;
    }
    
    /// <summary>
    /// The layout matches MG_BRIGHT_CONT_PARAM: five doubles in 40 bytes with no padding.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=8)]
    public struct MG_COLOR_PARAM {
        
        public double dblYlevel;
        
        public double dblUlevel;
        
        public double dblVlevel;
        
        public double dblUVGain;
        
        public double dblYGain;
    }
    
    /// <summary>
    /// rcCropInput and rcOutputBorders are embedded by value, so their full size lies inline
    /// between nApsectY and nBorderColor. Pack=4 caps the alignment of everything here at four
    /// bytes.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct MG_PREVIEW_VID_PROPS {
        
        public eMGPreviewDeinterlace eDeinterlace;
        
        public eMGKeepAspect eKeepAR;
        
        public int nApsectX;
        
        public int nApsectY;
        
        public tagRECT rcCropInput;
        
        public tagRECT rcOutputBorders;
        
        public int nBorderColor;
    }
    
    /// <summary>
    /// dblRate comes last, and under Pack=8 it is aligned to an 8-byte offset. Padding goes in
    /// before it whenever the earlier fields end off such a boundary.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=8)]
    public struct MG_VID_PROPS {
        
        public int nWidth;
        
        public int nHeight;
        
        public eMGFCC fccType;
        
        public eMGInterlace eInterlace;
        
        /// <summary>
        /// nAspectX and nAspectY are 16-bit shorts that together fill one 4-byte slot. Widening
        /// either to int would shift eKeepAspect and dblRate to new offsets.
        /// </summary>
        public short nAspectX;
        
        public short nAspectY;
        
        public eMGKeepAspect eKeepAspect;
        
        public double dblRate;
    }
    
    /// <summary>
    /// Three ints make 12 bytes under Pack=4.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct MG_AUD_PROPS {
        
        public int nChannels;
        
        public int nSamplesPerSec;
        
        public int nBitsPerSample;
    }
}
namespace VelneLor {
    
    
    /// <summary>
    /// InterfaceIsIUnknown means the interface derives from IUnknown only; methods are called through
    /// the vtable in declaration order, so methods must never be reordered, inserted or removed.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("01643025-810D-42CF-8D2B-2E3110A2194E")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface IMLVideoMixerScene {
        
        /// <summary>
        /// For each call the marshaler allocates a BSTR from every string argument and frees it
        /// afterwards. A null string is passed as a null BSTR.
        /// </summary>
        void AddCurrentScene([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsDesc);
        
        void SelectScene([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsScene);
        
        /// <summary>
        /// GetSceneCount gives the count, and GetSceneInfo reads the name and description of the
        /// scene at a given index, so the two together enumerate scenes.
        /// </summary>
        void GetSceneCount(out int _pnCount);
        
        /// <summary>
        /// Both out strings come back as BSTRs, which the marshaler copies into managed strings and
        /// then frees, so the caller owns nothing native.
        /// </summary>
        void GetSceneInfo([System.Runtime.InteropServices.InAttribute()] int _nIndex, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string _pbsName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string _pbsDesc);
        
        void RemoveScene([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsName);
        
        /// <summary>
        /// Same arguments as SelectScene plus an int _nMSecToChange. The two methods are separate
        /// vtable entries, so neither can stand in for the other.
        /// </summary>
        void SelectScene2([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsScene, [System.Runtime.InteropServices.InAttribute()] int _nMSecToChange);
        
        /// <summary>
        /// _bRearrangeScene, like every b-prefixed argument in these interfaces, is a 32-bit int.
        /// It matches a four-byte native flag rather than a one-byte bool.
        /// </summary>
        void SetStreamOrder([System.Runtime.InteropServices.InAttribute()] int _nStream, [System.Runtime.InteropServices.InAttribute()] int _nOrder, [System.Runtime.InteropServices.InAttribute()] int _bRearrangeScene, [System.Runtime.InteropServices.InAttribute()] int _nMSecToChange);
        
        /// <summary>
        /// GetStreamOrder maps a stream number to its order, and GetStreamByOrder below maps an
        /// order back to a stream number.
        /// </summary>
        void GetStreamOrder([System.Runtime.InteropServices.InAttribute()] int _nStream, out int _pnOrder);
        
        void GetStreamByOrder([System.Runtime.InteropServices.InAttribute()] int _nOrder, out int _pnStream);
        
        void MakeTransition([System.Runtime.InteropServices.InAttribute()] int _nOrderFrom, [System.Runtime.InteropServices.InAttribute()] int _nOrderTo, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsTransitionInfo, [System.Runtime.InteropServices.InAttribute()] int _bBothStreams, [System.Runtime.InteropServices.InAttribute()] int _bKeepInput, [System.Runtime.InteropServices.InAttribute()] int _nMSecToChange);
        
        /// <summary>
        /// Extends SetStreamOrder with _bSwapStreams, inserted between _nOrder and
        /// _bRearrangeScene. Argument order must follow the native signature exactly.
        /// </summary>
        void SetStreamOrder2([System.Runtime.InteropServices.InAttribute()] int _nStream, [System.Runtime.InteropServices.InAttribute()] int _nOrder, [System.Runtime.InteropServices.InAttribute()] int _bSwapStreams, [System.Runtime.InteropServices.InAttribute()] int _bRearrangeScene, [System.Runtime.InteropServices.InAttribute()] int _nMSecToChange);
        
        void UpdateScene([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsScene);
    }
    
    [System.Runtime.InteropServices.GuidAttribute("3D8D5BCD-714F-4E15-B74B-ECB20D6A1134")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface IMLXMLPersist {
        
        /// <summary>
        /// _bUnicode is an int flag passed by value as four bytes.
        /// </summary>
        void SaveToXMLFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFileName, [System.Runtime.InteropServices.InAttribute()] int _bUnicode);
        
        /// <summary>
        /// The XML text comes back as a BSTR that the marshaler turns into a managed string and
        /// frees. _nTabs is passed in by value.
        /// </summary>
        void SaveToXMLString([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string _pbsXMLDesc, [System.Runtime.InteropServices.InAttribute()] int _nTabs);
        
        void LoadFromXML([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsXMLDescOrFile, [System.Runtime.InteropServices.InAttribute()] int _nLength);
    }
    
    /// <summary>
    /// Because it is declared in namespace VelneLor, this name hides System.IServiceProvider for
    /// code in that namespace. An unqualified IServiceProvider there means this COM interface, not
    /// the .NET one.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("6D5140C1-7436-11CE-8034-00AA006009FA")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface IServiceProvider {
        
        /// <summary>
        /// The two GUIDs are passed by reference, so the callee receives pointers to them. The
        /// result arrives as a plain IUnknown wrapper that must be cast to the interface named by
        /// riid before use.
        /// </summary>
        void RemoteQueryService([System.Runtime.InteropServices.InAttribute()] ref System.Guid guidService, [System.Runtime.InteropServices.InAttribute()] ref System.Guid riid, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IUnknown)] out object ppvObject);
    }
    
    /// <summary>
    /// The runtime does not lay out a ComImport base interface's methods in front of the derived
    /// interface's own. So RemoteRead and RemoteWrite are redeclared first, to fill the two vtable
    /// slots after IUnknown that ISequentialStream's methods fill natively. Removing them would
    /// shift every later method by two slots.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("0000000C-0000-0000-C000-000000000046")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface IStream : ISequentialStream {
        
        void RemoteRead(out byte pv, [System.Runtime.InteropServices.InAttribute()] uint cb, out uint pcbRead);
        
        void RemoteWrite([System.Runtime.InteropServices.InAttribute()] ref byte pv, [System.Runtime.InteropServices.InAttribute()] uint cb, out uint pcbWritten);
        
        void RemoteSeek([System.Runtime.InteropServices.InAttribute()] _LARGE_INTEGER dlibMove, [System.Runtime.InteropServices.InAttribute()] uint dwOrigin, out _ULARGE_INTEGER plibNewPosition);
        
        void SetSize([System.Runtime.InteropServices.InAttribute()] _ULARGE_INTEGER libNewSize);
        
        void RemoteCopyTo([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream pstm, [System.Runtime.InteropServices.InAttribute()] _ULARGE_INTEGER cb, out _ULARGE_INTEGER pcbRead, out _ULARGE_INTEGER pcbWritten);
        
        /// <summary>
        /// grfCommitFlags and the other uint arguments carry native bit flags unchanged.
        /// </summary>
        void Commit([System.Runtime.InteropServices.InAttribute()] uint grfCommitFlags);
        
        void Revert();
        
        void LockRegion([System.Runtime.InteropServices.InAttribute()] _ULARGE_INTEGER libOffset, [System.Runtime.InteropServices.InAttribute()] _ULARGE_INTEGER cb, [System.Runtime.InteropServices.InAttribute()] uint dwLockType);
        
        void UnlockRegion([System.Runtime.InteropServices.InAttribute()] _ULARGE_INTEGER libOffset, [System.Runtime.InteropServices.InAttribute()] _ULARGE_INTEGER cb, [System.Runtime.InteropServices.InAttribute()] uint dwLockType);
        
        void Stat(out tagSTATSTG pstatstg, [System.Runtime.InteropServices.InAttribute()] uint grfStatFlag);
        
        /// <summary>
        /// The clone is returned as a separate IStream wrapper over whatever object the callee
        /// hands back.
        /// </summary>
        void Clone([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] out IStream ppstm);
    }
    
    /// <summary>
    /// The two methods here are the ones IStream repeats at the start of its own declaration.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("0C733A30-2A1C-11CE-ADE5-00AA0044773D")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface ISequentialStream {
        
        void RemoteRead(out byte pv, [System.Runtime.InteropServices.InAttribute()] uint cb, out uint pcbRead);
        
        void RemoteWrite([System.Runtime.InteropServices.InAttribute()] ref byte pv, [System.Runtime.InteropServices.InAttribute()] uint cb, out uint pcbWritten);
    }
}
namespace VelneLor {
    
    
    /// <summary>
    /// Positions, durations, stop times and preroll are 64-bit values whose unit is the time format
    /// chosen with SetTimeFormat. ConvertTimeFormat translates a value from one format into
    /// another.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("36B73880-C2C8-11CF-8B46-00805F6CEF60")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface IMediaSeeking {
        
        void GetCapabilities(out uint pCapabilities);
        
        /// <summary>
        /// The capability bits are passed in and written back into the same variable, so the caller
        /// reads the result from the argument it passed.
        /// </summary>
        void CheckCapabilities([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref uint pCapabilities);
        
        void IsFormatSupported([System.Runtime.InteropServices.InAttribute()] ref System.Guid pFormat);
        
        void QueryPreferredFormat(out System.Guid pFormat);
        
        void GetTimeFormat(out System.Guid pFormat);
        
        void IsUsingTimeFormat([System.Runtime.InteropServices.InAttribute()] ref System.Guid pFormat);
        
        void SetTimeFormat([System.Runtime.InteropServices.InAttribute()] ref System.Guid pFormat);
        
        void GetDuration(out long pDuration);
        
        void GetStopPosition(out long pStop);
        
        void GetCurrentPosition(out long pCurrent);
        
        void ConvertTimeFormat(out long pTarget, [System.Runtime.InteropServices.InAttribute()] ref System.Guid pTargetFormat, [System.Runtime.InteropServices.InAttribute()] long Source, [System.Runtime.InteropServices.InAttribute()] ref System.Guid pSourceFormat);
        
        /// <summary>
        /// pCurrent and pStop are both in and out, so the callee may overwrite the caller's
        /// variables. dwCurrentFlags and dwStopFlags are passed alongside each position.
        /// </summary>
        void SetPositions([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref long pCurrent, [System.Runtime.InteropServices.InAttribute()] uint dwCurrentFlags, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref long pStop, [System.Runtime.InteropServices.InAttribute()] uint dwStopFlags);
        
        void GetPositions(out long pCurrent, out long pStop);
        
        void GetAvailable(out long pEarliest, out long pLatest);
        
        void SetRate([System.Runtime.InteropServices.InAttribute()] double dRate);
        
        void GetRate(out double pdRate);
        
        void GetPreroll(out long pllPreroll);
    }
    
    /// <summary>
    /// Streams are addressed by number, and each stream can hold several mixing rects addressed by
    /// rect number. GetStreamCount and GetInputRectCount give the counts for iterating them.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("01643024-810D-42CF-8D2B-2E3110A2194E")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface IMLVideoMixer {
        
        void SetBackground([System.Runtime.InteropServices.InAttribute()] eVM_Background _eBackGround, [System.Runtime.InteropServices.InAttribute()] int _nColor, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFileName);
        
        void SetOutputProps([System.Runtime.InteropServices.InAttribute()] ref VM_VIDEO_PROPS _pProps);
        
        void GetOutputProps([System.Runtime.InteropServices.InAttribute()] int _bGivenProps, out VM_VIDEO_PROPS _pProps);
        
        void GetStreamCount(out int _pnCount);
        
        void GetInputProps([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, out VM_VIDEO_PROPS _pProps);
        
        void GetInputRectCount([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, out int _pnCount);
        
        /// <summary>
        /// _pnRectNo goes in and the callee may write a value back, so read the variable after the
        /// call. _pVMRect is marked In only, so if the marshaler has to copy the struct, the
        /// callee's changes are not copied back.
        /// </summary>
        void SetInputRect([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.Out()] ref int _pnRectNo, [System.Runtime.InteropServices.InAttribute()] ref VM_MIXING_RECT _pVMRect);
        
        void GetInputRect([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, [System.Runtime.InteropServices.InAttribute()] int _nRectNo, out VM_MIXING_RECT _pVMRect);
        
        void RemoveInputRect([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, [System.Runtime.InteropServices.InAttribute()] int _nRectNo);
        
        void RemoveAllRects([System.Runtime.InteropServices.InAttribute()] int _nStreamNo);
        
        void EnableStream([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, [System.Runtime.InteropServices.InAttribute()] int _bEnable);
        
        void IsStreamEnabled([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, out int _pbEnabled);
        
        void IgnoreTime([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, [System.Runtime.InteropServices.InAttribute()] int _bIgnore);
        
        void IsIgnoreTime([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, out int _pbIgnore);
        
        void KeepStreamRate([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, [System.Runtime.InteropServices.InAttribute()] int _bKeep);
        
        void IsKeepStreamRate([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, out int _pbKeeped);
        
        void SetRectMask([System.Runtime.InteropServices.InAttribute()] int _nStream, [System.Runtime.InteropServices.InAttribute()] int _nRect, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFile);
        
        void SetRectMaskHandle([System.Runtime.InteropServices.InAttribute()] int _nStream, [System.Runtime.InteropServices.InAttribute()] int _nRect, [System.Runtime.InteropServices.InAttribute()] int _lHandle, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsMaskName);
        
        /// <summary>
        /// Same arguments as SetInputRect plus _nMSecToChange. _pnRectNo keeps its in-and-out
        /// behavior.
        /// </summary>
        void SetInputRect2([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.Out()] ref int _pnRectNo, [System.Runtime.InteropServices.InAttribute()] ref VM_MIXING_RECT _pVMRect, [System.Runtime.InteropServices.InAttribute()] int _nMSecToChange);
        
        void RemoveInputRect2([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, [System.Runtime.InteropServices.InAttribute()] int _nRectNo, [System.Runtime.InteropServices.InAttribute()] int _nMSecToChange);
        
        void GetRectMask([System.Runtime.InteropServices.InAttribute()] int _nStream, [System.Runtime.InteropServices.InAttribute()] int _nRect, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string _pbsFile);
        
        /// <summary>
        /// Returns the three values SetBackground takes, with the file name as a BSTR that the
        /// marshaler copies and frees.
        /// </summary>
        void GetBackground(out eVM_Background _peBackGround, out int _pnColor, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string _pbsFileName);
        
        void SetBackground2([System.Runtime.InteropServices.InAttribute()] eVM_Background _eBackGround, [System.Runtime.InteropServices.InAttribute()] int _nColor, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string _bsFileName, [System.Runtime.InteropServices.InAttribute()] int _nMSecToChange);
        
        /// <summary>
        /// Two independent int flags, _bLoop and _bStopAllForEOS, each passed as four bytes.
        /// IsStreamLooped reads both back.
        /// </summary>
        void LoopStream([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, [System.Runtime.InteropServices.InAttribute()] int _bLoop, [System.Runtime.InteropServices.InAttribute()] int _bStopAllForEOS);
        
        void IsStreamLooped([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, out int _pbLooped, out int _pbStopAllForEOS);
        
        void CaptureBitmap(out int _phBitmap, [System.Runtime.InteropServices.InAttribute()] int _bOnlyOneField);
        
        void SetStreamLost([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, [System.Runtime.InteropServices.InAttribute()] eVM_LostShow _eLostShow);
        
        void IsStreamLost([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, [System.Runtime.InteropServices.InAttribute()] ref int _pbLost, out eVM_LostShow _peLostShow);
        
        /// <summary>
        /// Pairs a frame count with an eVM_LostShow value, which GetStreamMaxWait returns together.
        /// </summary>
        void SetStreamMaxWait([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, [System.Runtime.InteropServices.InAttribute()] int _nMaxWaitFrames, [System.Runtime.InteropServices.InAttribute()] eVM_LostShow _eLostShow);
        
        void GetStreamMaxWait([System.Runtime.InteropServices.InAttribute()] int _nStreamNo, out int _pnMaxWaitFrames, out eVM_LostShow _peLostShow);
        
        void SetStreamForChromaKey([System.Runtime.InteropServices.InAttribute()] int _nStreamNo);
        
        void GetStreamForChromaKey(out int _pnStreamNo);
        
        void FlushBuffers([System.Runtime.InteropServices.InAttribute()] int _nStream);
    }
    
    /// <summary>
    /// IPersist has one method, so its vtable is IUnknown's three slots plus GetClassID.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("0000010C-0000-0000-C000-000000000046")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface IPersist {
        
        void GetClassID(out System.Guid pClassID);
    }
    
    [System.Runtime.InteropServices.GuidAttribute("00000109-0000-0000-C000-000000000046")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface IPersistStream : IPersist {
        
        /// <summary>
        /// The new modifier redeclares GetClassID so it takes the first slot after IUnknown, where
        /// IPersist's method sits natively. Without it, IsDirty would move into that slot.
        /// </summary>
        new void GetClassID(out System.Guid pClassID);
        
        /// <summary>
        /// The return value is not preserved, so a success code other than S_OK cannot be seen.
        /// Only a failure code surfaces, as an exception.
        /// </summary>
        void IsDirty();
        
        void Load([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream pstm);
        
        /// <summary>
        /// The stream is passed as a COM interface pointer. fClearDirty is an int flag passed by
        /// value.
        /// </summary>
        void Save([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream pstm, [System.Runtime.InteropServices.InAttribute()] int fClearDirty);
        
        /// <summary>
        /// The size is returned through the _ULARGE_INTEGER struct rather than as a plain long.
        /// </summary>
        void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }
}
