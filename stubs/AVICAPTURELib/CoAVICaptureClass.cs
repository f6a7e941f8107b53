// Stands in for the AVI file capture (AVICAPTURELib.CoAVICaptureClass), which encodes the mixer's output with a named
// video codec into an AVI file. Nothing is encoded: it keeps the file name, codec, source and name from Init and its
// run state; Start creates the (empty) file so that it shows.
using System;
using System.IO;
using Stubs;

namespace AVICAPTURELib
{
	public class CoAVICaptureClass : StubCapture
	{
		string m_strFileName;
		int m_nFileMode;
		string m_strVideoCodec;

		public CoAVICaptureClass() : base("AVI capture")
		{
		}

		public void SetFileName(string bsFileName, int nMode)
		{
			m_strFileName = bsFileName;
			m_nFileMode = nMode;
		}

		public void SetVideoCodec(string bsCodec)
		{
			m_strVideoCodec = bsCodec;
		}

		protected override void Starting()
		{
			if (string.IsNullOrEmpty(m_strFileName))
				throw new InvalidOperationException("No file name is set");
			File.Create(m_strFileName).Close();
		}
	}
}
