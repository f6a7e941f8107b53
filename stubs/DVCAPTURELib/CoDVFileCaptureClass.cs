// Stands in for the DV file capture (DVCAPTURELib.CoDVFileCaptureClass), which writes the mixer's output to an AVI DV file.
// Nothing is encoded: Start creates the (empty) file so that it shows, and the statistics report the time since Start.
using System;
using System.IO;
using Stubs;

namespace DVCAPTURELib
{
	public class CoDVFileCaptureClass : StubCapture
	{
		string m_strFileName;
		int m_nFileMode;

		public CoDVFileCaptureClass() : base("DV file capture")
		{
		}

		public void SetFileName(string bsFileName, int nMode)
		{
			m_strFileName = bsFileName;
			m_nFileMode = nMode;
		}

		protected override void Starting()
		{
			if (string.IsNullOrEmpty(m_strFileName))
				throw new InvalidOperationException("No file name is set");
			File.Create(m_strFileName).Close();
		}

		/// <summary>The duration is the time since Start (kept at Stop), in frames of 25 a second.</summary>
		public void GetStatistics(out MG_CAPTURE_STAT pStat)
		{
			pStat = new MG_CAPTURE_STAT();
			TimeCode(Duration, out pStat.currentDuration.nHours, out pStat.currentDuration.nMinutes, out pStat.currentDuration.nSeconds, out pStat.currentDuration.nFrames);
		}
	}
}
