// Stands in for the RTMP output (RTMPCAPTURELib.CoRTMPCaptureClass), which streams the mixer's output to an RTMP server.
// No network address is contacted: it keeps the URL, the source and name from Init and its run state.
using System;
using Stubs;

namespace RTMPCAPTURELib
{
	public class CoRTMPCaptureClass
	{
		string m_strURL;
		int m_nMode;
		object m_objSource;
		string m_strName;
		bool m_bRunning;
		DateTime m_dtStart;

		/// <summary>The library names the URL a file name.</summary>
		public void SetFileName(string bsURL, int nMode)
		{
			m_strURL = bsURL;
			m_nMode = nMode;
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
				throw new InvalidOperationException("The RTMP output is not initialised");
			if (string.IsNullOrEmpty(m_strURL))
				throw new InvalidOperationException("No URL is set");
			m_bRunning = true;
			m_dtStart = DateTime.UtcNow;
			StubObjects.SetRunning(this, m_strName, true);
		}

		public void Stop()
		{
			m_bRunning = false;
			StubObjects.SetRunning(this, m_strName, false);
		}

		public void Close()
		{
			Stop();
			m_objSource = null;
			m_strName = null;
		}
	}
}
