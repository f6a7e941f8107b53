// Stands in for the Windows Media capture (MLCAPTUREASFLib.CoMLCaptureASFClass), which encodes the mixer's output to a
// WMV file and/or streams it over HTTP or pushes it to a server. Nothing is encoded and no network address is contacted:
// it keeps the publish and encoding settings, the source and name from Init and its run state; with file capture on,
// Start creates the (empty) file so that it shows; the statistics report the time since Start.
using System;
using System.IO;
using Stubs;

namespace MLCAPTUREASFLib
{
	public class CoMLCaptureASFClass
	{
		PUBLISH_PROPS m_publishProps;
		ASF_PROPS m_asfProps;
		object m_objSource;
		string m_strName;
		bool m_bRunning;
		DateTime m_dtStart;
		TimeSpan m_tsDuration;

		public CoMLCaptureASFClass()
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

		public void Init(object pSource, string bsName)
		{
			if (pSource == null)
				throw new ArgumentNullException("pSource");
			m_objSource = pSource;
			m_strName = bsName;
		}

		public void Start(int nMode)
		{
			if (m_objSource == null)
				throw new InvalidOperationException("The Windows Media capture is not initialised");
			if (m_publishProps.bFileCapture != 0 && !string.IsNullOrEmpty(m_publishProps.bsFileName))
				File.Create(m_publishProps.bsFileName).Close();
			m_bRunning = true;
			m_dtStart = DateTime.UtcNow;
			m_tsDuration = TimeSpan.Zero;
			StubObjects.SetRunning(this, m_strName, true);
		}

		public void Stop()
		{
			if (m_bRunning)
				m_tsDuration = DateTime.UtcNow - m_dtStart;
			m_bRunning = false;
			StubObjects.SetRunning(this, m_strName, false);
		}

		public void Close()
		{
			Stop();
			m_objSource = null;
			m_strName = null;
			m_tsDuration = TimeSpan.Zero;
		}

		/// <summary>The duration is the time since Start (kept at Stop), in frames of 25 a second.</summary>
		public void GetStatistics(out MG_CAPTURE_STAT pStat)
		{
			TimeSpan tsDuration = m_bRunning ? DateTime.UtcNow - m_dtStart : m_tsDuration;
			pStat = new MG_CAPTURE_STAT();
			pStat.currentDuration.nHours = (int)tsDuration.TotalHours;
			pStat.currentDuration.nMinutes = tsDuration.Minutes;
			pStat.currentDuration.nSeconds = tsDuration.Seconds;
			pStat.currentDuration.nFrames = tsDuration.Milliseconds * 25 / 1000;
		}
	}
}
