/*
 * Declares the managed shapes of the mixer's COM types that the programs use. One interface joins
 * the mixer's default interface with its event source. Many enums give one value two or three
 * names, so programs written against either naming compile against the same type. The structs use
 * sequential layout with explicit packing, so their fields line up with the native ones when
 * marshaled.
 */
namespace VelneLor {
    using System.Runtime.InteropServices;

    /// <summary>
    /// The coclass interface of the mixer: the default interface and its event source.
    /// </summary>
    public interface CoIxteVex : IMGMixerConfig, IMGEvents_Event {
    }

    /// <summary>
    /// The managed side of the IMGEvents source interface: a handler added to OnEvent receives each
    /// notification the mixer fires.
    /// </summary>
    [ComVisible(false)]
    public interface IMGEvents_Event {
        event IMGEvents_OnEventEventHandler OnEvent;
    }

    /// <summary>
    /// The C# and VB vision mixers name several values differently; each enum holds both names with
    /// the same value.
    /// </summary>
    public enum eMGState {
        /// <summary>
        /// Init and running share the value 2 here, while MGCORELib.eMGState gives init its own
        /// value, 1. Comparing a state with eMGSTATE_INIT or with eMGRunning therefore gives the
        /// same result.
        /// </summary>
        eMGSTATE_NULL = 0,
        eStop = 0,
        eMGSTATE_INIT = 2,
        eMGRunning = 2,
    }

    public enum eMGFCC {
        /// <summary>
        /// MGFCC_Unknown and eMG_FCC_RGB share 0, while every other value pairs one name from each
        /// naming. ToString on a duplicated value may show either of its names.
        /// </summary>
        MGFCC_Unknown = 0,
        eMG_FCC_RGB = 0,
        MGFCC_UYVY = 1,
        eMG_FCC_UYVY = 1,
        MGFCC_HDYC = 2,
        eMG_FCC_HDYC = 2,
        MGFCC_YUY2 = 3,
        eMG_FCC_YUY2 = 3,
        MGFCC_RGB32 = 4,
        eMG_FCC_RGB32 = 4,
        MGFCC_ARGB32 = 5,
        eMG_FCC_ARGB32 = 5,
    }

    public enum eMGInterlace {
        eMGI_PROGRESSIVE = 0,
        eMGI_TOP_FIRST = 1,
        eMGI_BOTTOM_FIRST = 2,
    }

    public enum eMGKeepAspect {
        eMGKA_NONE = 0,
        eMGKA_KEEP = 1,
    }

    public enum eMGPreviewDeinterlace {
        eMGPD_NONE = 0,
        eMGPD_TOP = 1,
        eMGPD_BOTTOM = 2,
        eMGPD_SMART = 3,
    }

    public enum eMGCaptureFields {
        MGCAPTURE_FIELDS_AUTO = 0,
    }

    public enum eMGStreamType {
        eMGStreamManualDevice = 0,
        eMGDeviceStream = 0,
        eMGStreamManualFile = 1,
        eMGFileStream = 1,
        eMGStreamRTMP = 2,
        eMGActionStream = 2,
    }

    public enum eMGFilterType {
        eMGFILTER_OUTPUT = 1,
    }

    /// <summary>
    /// Video and audio are 0 and 1: the programs cast them to the bAudio flag of GetAvailableDeviceCount.
    /// </summary>
    public enum eMGDeviceType {
        eMGDEVICE_TYPE_VIDEO = 0,
        eMGDeviceVideoIn = 0,
        eMGVideoDevice = 0,
        eMGDEVICE_TYPE_AUDIO = 1,
        eMGDeviceAudioIn = 1,
        eMGAudioDevice = 1,
    }

    public enum eMGDeviceProps {
        eMGDevicePropsDriver = 0,
        eMGDevProps = 0,
        eMGDevicePropsCrossbar = 1,
        eMGStreamProps = 1,
    }

    public enum eVM_Background {
        /// <summary>
        /// Only 0 has two names here; ePrimaryImage, VM_BACKGROUND_COLOR and VM_BACKGROUND_PICTURE
        /// have one each.
        /// </summary>
        VM_BACKGROUND_NONE = 0,
        VM_BACKGROUND_DISABLED = 0,
        ePrimaryImage = 1,
        VM_BACKGROUND_COLOR = 2,
        VM_BACKGROUND_PICTURE = 3,
    }

    public enum eVM_ChromaKey {
        vm_Chroma_NONE = 0,
        vmCKTYPE_NONE = 0,
        vm_Chroma_RGB = 1,
        vmCKTYPE_RGB = 1,
        vm_Chroma_HLS = 2,
        vmCKTYPE_HLS = 2,
        vm_Chroma_YUV = 3,
        vmCKTYPE_YUV = 3,
        vm_Chroma_Alpha = 4,
        vmCKTYPE_ALPHA = 4,
    }

    public enum eVM_LostShow {
    }

    /// <summary>
    /// PAL rows use VIDEO_INTERLACE, NTSC rows VIDEO_INTERLACE_UPPERFIELD; 2 and 3 are read back as
    /// "i (Top)" and "i (Bottom)".
    /// </summary>
    public enum eVM_Interlace {
        /// <summary>
        /// Value 3 carries three names (VIDEO_INTERLACE_UPPERFIELD, eVM_INTERLACE_FIELDS_INVERSE
        /// and eVMI_BOTTOM_FIRST), while 2 has only eVMI_TOP_FIRST. A switch may use just one name
        /// per value, since duplicate case values do not compile in C#.
        /// </summary>
        VIDEO_PROGRESSIVE = 0,
        eVM_INTERLACE_PROGRESSIVE = 0,
        VIDEO_INTERLACE = 1,
        eVM_INTERLACE_FIELDS = 1,
        eVMI_TOP_FIRST = 2,
        VIDEO_INTERLACE_UPPERFIELD = 3,
        eVM_INTERLACE_FIELDS_INVERSE = 3,
        eVMI_BOTTOM_FIRST = 3,
    }

    /// <summary>
    /// With Flags, ePROCESS_FLIP_VERT | ePROCESS_FLIP_HORZ is 3, and ToString shows it as
    /// "ePROCESS_FLIP_VERT, ePROCESS_FLIP_HORZ".
    /// </summary>
    [System.Flags]
    public enum eVM_Process {
        ePROCESS_FLIP_VERT = 1,
        ePROCESS_FLIP_HORZ = 2,
    }

    public enum AM_SEEKING_SeekingFlags {
        /// <summary>
        /// The values match DirectShow's seeking flags: 0 leaves that position unchanged, and 2
        /// adds the given value to the current position.
        /// </summary>
        AM_SEEKING_NoPositioning = 0,
        AM_SEEKING_RelativePositioning = 2,
    }

    /// <summary>
    /// Four 32-bit ints make 16 bytes with no padding, in the order of the Win32 RECT. Width is
    /// right minus left, so left 0 and right 720 give 720.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct tagRECT {
        public int left;
        public int top;
        public int right;
        public int bottom;
    }

    /// <summary>
    /// Pack=8 lets the double sit on an 8-byte boundary, as native code built with default packing
    /// expects. Any gap before dblStreamFPS depends on the size of picProps.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=8)]
    public struct VM_VIDEO_PROPS {
        public PIC_PROPS picProps;
        public int nAspectX;
        public int nAspectY;
        public double dblStreamFPS;
        public eVM_Interlace eInterlace;
    }

    /// <summary>
    /// Traced with Pack=8, the two rects take bytes 0 to 32 and dblAlpha sits at 32. The two ints
    /// follow at 40 and 44, the five angle and offset doubles at 48 to 88, and eProcess at 88. The
    /// struct is then padded to 96 bytes.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack=8)]
    public struct VM_MIXING_RECT {
        public tagRECT rcSource;
        public tagRECT rcTarget;
        public double dblAlpha;
        public int nBorderWidth;
        public int nBorderColor;
        public double dblViewAngle;
        public double dblHorzAngle;
        public double dblVertAngle;
        public double dblHorzOffset;
        public double dblVertOffset;
        public eVM_Process eProcess;
    }

    [StructLayout(LayoutKind.Sequential, Pack=8)]
    public struct _LARGE_INTEGER {
        public long QuadPart;
    }

    [StructLayout(LayoutKind.Sequential, Pack=8)]
    public struct _ULARGE_INTEGER {
        public ulong QuadPart;
    }

    [StructLayout(LayoutKind.Sequential, Pack=8)]
    public struct tagSTATSTG {
        /// <summary>
        /// Marshaled as a pointer to a null-terminated UTF-16 string, not as an inline character
        /// buffer.
        /// </summary>
        [MarshalAs(UnmanagedType.LPWStr)]
        public string pwcsName;
        /// <summary>
        /// As in the COM STATSTG structure, type holds an STGTY value and grfMode holds STGM access
        /// flags.
        /// </summary>
        public uint type;
        public _ULARGE_INTEGER cbSize;
        /// <summary>
        /// Each FILETIME holds a count of 100-nanosecond intervals, split into two 32-bit halves.
        /// </summary>
        public System.Runtime.InteropServices.ComTypes.FILETIME mtime;
        public System.Runtime.InteropServices.ComTypes.FILETIME ctime;
        public System.Runtime.InteropServices.ComTypes.FILETIME atime;
        public uint grfMode;
        public uint grfLocksSupported;
        public System.Guid clsid;
        public uint grfStateBits;
        public uint reserved;
    }
}
