// Stands in for the AVI file capture (AVICAPTURELib.CoAVICaptureClass), which encodes the mixer's output with a named
// video codec into an AVI file. Nothing is encoded: it keeps the file name, codec, source and name from Init and its
// run state; Start creates the (empty) file so that it shows.
using System;
using System.IO;
using Stubs;

namespace AVICAPTURELib
{
	public class CoAVICaptureClass
	{
		string m_strFileName;
		int m_nFileMode;
		string m_strVideoCodec;
		object m_objSource;
		string m_strName;
		bool m_bRunning;
		DateTime m_dtStart;

		public void SetFileName(string bsFileName, int nMode)
		{
			m_strFileName = bsFileName;
			m_nFileMode = nMode;
		}

		public void SetVideoCodec(string bsCodec)
		{
			m_strVideoCodec = bsCodec;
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
				throw new InvalidOperationException("The AVI capture is not initialised");
			if (string.IsNullOrEmpty(m_strFileName))
				throw new InvalidOperationException("No file name is set");
			File.Create(m_strFileName).Close();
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
