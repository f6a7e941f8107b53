// Stands in for the RTMP output (RTMPCAPTURELib.CoRTMPCaptureClass), which streams the mixer's output to an RTMP server.
// No network address is contacted: it keeps the URL, the source and name from Init and its run state.
using System;
using Stubs;

namespace RTMPCAPTURELib
{
	public class CoRTMPCaptureClass : StubCapture
	{
		string m_strURL;
		int m_nMode;

		public CoRTMPCaptureClass() : base("RTMP output")
		{
		}

		/// <summary>The library names the URL a file name.</summary>
		public void SetFileName(string bsURL, int nMode)
		{
			m_strURL = bsURL;
			m_nMode = nMode;
		}

		protected override void Starting()
		{
			if (string.IsNullOrEmpty(m_strURL))
				throw new InvalidOperationException("No URL is set");
		}
	}
}
