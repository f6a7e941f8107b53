// Stands in for the structs of the Windows Media capture library (MLCAPTUREASFLib) that the vision mixer programs name.
// This library has its own MG_TIMECODE, distinct from VelneLor's and DVCAPTURELib's (the programs overload TC2Str on it).
namespace MLCAPTUREASFLib
{
	public struct MG_TIMECODE
	{
		public int nHours;
		public int nMinutes;
		public int nSeconds;
		public int nFrames;
	}

	public struct MG_CAPTURE_STAT
	{
		/// <summary>Time since the capture started, at 25 frames a second.</summary>
		public MG_TIMECODE currentDuration;
	}

	/// <summary>Where the output goes: a file, an HTTP port that players pull from, and/or a server that it is pushed to.</summary>
	public struct PUBLISH_PROPS
	{
		public short bFileCapture;
		public short bHTTPStreaming;
		public short bPushStreaming;
		public string bsFileName;
		public string bsServerURL;
		public int nHTTPPort;
	}

	/// <summary>How the output is encoded: a profile file, or else the bitrate in bits a second.</summary>
	public struct ASF_PROPS
	{
		public string bsASFProfile;
		public int nBitrate;
	}
}
