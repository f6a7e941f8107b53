// Stands in for the enums and structs of the MPEG-2 capture library (MPEGCAPTURELib) that the preview program uses.
namespace MPEGCAPTURELib
{
	public enum eMGState
	{
		STATE_NULL = 0,
		STATE_INIT = 1,
		STATE_RUNNING = 2,
	}

	public enum eMPEG_StreamType
	{
		MLMUX_PROG_STREAM = 0,
		MLMUX_TRANSP_STREAM = 1,
	}

	public struct MGO_INFO
	{
		public eMGState eState;
	}

	public struct MG_MPEG2_PROPS
	{
		public eMPEG_StreamType eStreamType;
		public int nVideoBitrate;
		public int nAudioBitrate;
	}

	public struct MG_TIMECODE
	{
		public int nHours;
		public int nMinutes;
		public int nSeconds;
		public int nFrames;
	}

	public struct MG_CAPTURE_STAT
	{
		public MG_TIMECODE currentDuration;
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
