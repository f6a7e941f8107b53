// Stands in for the Windows Media capture (MLCAPTUREASFLib.CoMLCaptureASFClass), which encodes the mixer's output to a
// WMV file and/or streams it over HTTP or pushes it to a server. Nothing is encoded and no network address is contacted:
// it keeps the publish and encoding settings, the source and name from Init and its run state; with file capture on,
// Start creates the (empty) file so that it shows; the statistics report the time since Start.
using System;
using System.IO;
using Stubs;

namespace MLCAPTUREASFLib
{
	public class CoMLCaptureASFClass : StubCapture
	{
		PUBLISH_PROPS m_publishProps;
		ASF_PROPS m_asfProps;

		public CoMLCaptureASFClass() : base("Windows Media capture")
		{
			m_publishProps.bsFileName = "";
			m_publishProps.bsServerURL = "";
			m_asfProps.bsASFProfile = "";
			m_asfProps.nBitrate = 500 * 1024;
		}

		public void SetPublishProps(ref PUBLISH_PROPS pProps)
		{
			m_publishProps = pProps;
		}

		public void GetASFProps(out ASF_PROPS pProps)
		{
			pProps = m_asfProps;
		}

		public void SetASFProps(ref ASF_PROPS pProps)
		{
			m_asfProps = pProps;
		}

		protected override void Starting()
		{
			if (m_publishProps.bFileCapture != 0 && !string.IsNullOrEmpty(m_publishProps.bsFileName))
				File.Create(m_publishProps.bsFileName).Close();
		}

		/// <summary>The duration is the time since Start (kept at Stop), in frames of 25 a second.</summary>
		public void GetStatistics(out MG_CAPTURE_STAT pStat)
		{
			pStat = new MG_CAPTURE_STAT();
			TimeCode(Duration, out pStat.currentDuration.nHours, out pStat.currentDuration.nMinutes, out pStat.currentDuration.nSeconds, out pStat.currentDuration.nFrames);
		}
	}
}
