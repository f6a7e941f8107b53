// Stands in for the structs of the DV capture library (DVCAPTURELib) that the vision mixer programs name. This library
// has its own MG_TIMECODE, distinct from VelneLor's and MLCAPTUREASFLib's (the programs overload TC2Str on it).
namespace DVCAPTURELib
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
}
