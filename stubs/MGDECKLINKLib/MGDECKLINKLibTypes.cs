// Stands in for the enums and structs of the DeckLink output library (MGDECKLINKLib) that the vision mixer programs name.
// Only these names: the programs import VelneLor beside this namespace and use the VelneLor names unqualified.
namespace MGDECKLINKLib
{
	/// <summary>The device kind passed with every device call: the C# vision mixer names it MGDEVICE_OUTPUT, the VB one eMG_DECKLINK_SINK.</summary>
	public enum eMGDeviceType
	{
		MGDEVICE_OUTPUT = 1,
		eMG_DECKLINK_SINK = 1,
	}

	/// <summary>The input whose video is keyed over the output; the programs list these values in a combo box.</summary>
	public enum eMGDeckLinkVidInput
	{
		SDI = 0,
		HDMI = 1,
		Component = 2,
		Composite = 3,
	}

	/// <summary>Muxer buffer figures; the programs read none of them.</summary>
	public struct MG_MLMUX_BUFFERS
	{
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
