// Stands in for the enums and structs of the MultiGraph core library (MGCORELib) that the preview program and
// the vision mixers' preview windows (FormPreview) use. tagRECT is not defined here: SetVideoCropping takes
// VelneLor.tagRECT, so a file that imports both namespaces can name it unqualified.
namespace MGCORELib
{
	/// <summary>The kinds of MG objects that CoMGObjectInfoClass.GetObjectsCount counts; 0 counts all.</summary>
	public enum eObjType
	{
		eOBJTYPE_SINK = 1,
	}

	/// <summary>Run state of an MG object. The preview program names the stopped state STATE_NULL, the vision mixers name it eStop.</summary>
	public enum eMGState
	{
		STATE_NULL = 0,
		eStop = 0,
		STATE_INIT = 1,
		STATE_RUNNING = 2,
	}

	/// <summary>The preview's output devices. The preview program names them DEVTYPE_*, the vision mixers eDevice*Output.</summary>
	public enum eMGDeviceType
	{
		DEVTYPE_VIDEO = 0,
		eDeviceVideoOutput = 0,
		DEVTYPE_AUDIO = 1,
		eDeviceAudioOutput = 1,
	}

	public enum eMGPreviewDeinterlace
	{
		eMGPD_NONE = 0,
		eMGPD_TOP = 1,
		eMGPD_BOTTOM = 2,
		eMGPD_SMART = 3,
	}

	public struct MGO_INFO
	{
		public eMGState eState;
	}

	public struct MG_VID_PROPS
	{
		public int nWidth;
		public int nHeight;
		public double dblRate;
	}

	public struct MG_AUD_PROPS
	{
		public int nChannels;
		public int nSamplesPerSec;
		public int nBitsPerSample;
	}

	public struct MG_VID_QUALITY
	{
		public double dblAvgFrameRate;
		public double dblFramesDrawn;
		public double dblJitter;
		public double dblAvgSyncOffset;
		public double dblDevSyncOffset;
		public double dblFramesDroppedInRenderer;
	}

	public struct MG_AUD_QUALITY
	{
		public int nBufferDuration;
		public int nBreakCount;
		public int nDiscontinuities;
		public int nSilenceDup;
		public int nMode;
		public int nBufferFullness;
	}

	public struct MG_MLMUX_BUFFERS
	{
		public int nVideoBuffered;
		public int nAudioBuffered;
	}

	public struct MG_MLSOURCE_BUFFERS
	{
		public int nVideoBuffered;
		public int nVideoBuffers;
		public int nVideoBuffersUsed;
		public int nAudioBuffered;
		public int nAudioBuffers;
		public int nAudioBuffersUsed;
	}
}
