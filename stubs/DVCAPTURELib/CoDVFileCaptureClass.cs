// Stands in for the DV file capture (DVCAPTURELib.CoDVFileCaptureClass), which writes the mixer's output to an AVI DV file.
// Nothing is encoded: Start creates the (empty) file so that it shows, and the statistics report the time since Start.
using System;
using System.IO;
using Stubs;

namespace DVCAPTURELib
{
	public class CoDVFileCaptureClass
	{
		string m_strFileName;
		int m_nFileMode;
		object m_objSource;
		string m_strName;
		bool m_bRunning;
		DateTime m_dtStart;
		TimeSpan m_tsDuration;

		public void SetFileName(string bsFileName, int nMode)
		{
			m_strFileName = bsFileName;
			m_nFileMode = nMode;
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
				throw new InvalidOperationException("The DV file capture is not initialised");
			if (string.IsNullOrEmpty(m_strFileName))
				throw new InvalidOperationException("No file name is set");
			File.Create(m_strFileName).Close();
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
