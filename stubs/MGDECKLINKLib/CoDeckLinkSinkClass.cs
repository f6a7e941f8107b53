// Stands in for the DeckLink output sink (MGDECKLINKLib.CoDeckLinkSinkClass), which plays the mixer's output out of a
// DeckLink card, optionally keyed over one of the card's inputs. No card is driven: it keeps the chosen device and line,
// the source and name from Init, the keying settings and its run state. Devices come from MG_DECKLINK_DEVICES, lines
// (the same for every device) from MG_DECKLINK_LINES (';'-separated; unset: one stand-in device and line).
using System;
using Stubs;

namespace MGDECKLINKLib
{
	public class CoDeckLinkSinkClass : StubCapture
	{
		string m_strDevice;
		int m_nLine;

		bool m_bAlphaBlend;
		int m_nAlphaBlendMode;
		int m_nAlphaLevel = 255;
		eMGDeckLinkVidInput m_eVideoInput = eMGDeckLinkVidInput.SDI;

		public CoDeckLinkSinkClass() : base("DeckLink sink")
		{
		}

		static string[] Devices()
		{
			return StubObjects.Names("MG_DECKLINK_DEVICES", "Stand-in DeckLink Output");
		}

		static string[] Lines()
		{
			return StubObjects.Names("MG_DECKLINK_LINES", "Stand-in Output Line");
		}

		public void GetAvailableDeviceCount(out int pnCount, eMGDeviceType eType)
		{
			pnCount = Devices().Length;
		}

		public void GetDeviceName(int nIndex, out string pbsName, eMGDeviceType eType)
		{
			string[] arrDevices = Devices();
			if (nIndex < 0 || nIndex >= arrDevices.Length)
				throw new ArgumentOutOfRangeException("nIndex", "No DeckLink device " + nIndex);
			pbsName = arrDevices[nIndex];
		}

		public void SetDevice(string bsName, eMGDeviceType eType)
		{
			if (Array.IndexOf(Devices(), bsName) < 0)
				throw new ArgumentException("No DeckLink device named '" + bsName + "'", "bsName");
			m_strDevice = bsName;
			m_nLine = 0;
		}

		public void GetLinesCount(out int pnCount, eMGDeviceType eType)
		{
			if (m_strDevice == null)
				throw new InvalidOperationException("No DeckLink device is selected");
			pnCount = Lines().Length;
		}

		public void GetLineName(int nIndex, out string pbsName, eMGDeviceType eType)
		{
			if (m_strDevice == null)
				throw new InvalidOperationException("No DeckLink device is selected");
			string[] arrLines = Lines();
			if (nIndex < 0 || nIndex >= arrLines.Length)
				throw new ArgumentOutOfRangeException("nIndex", "No output line " + nIndex);
			pbsName = arrLines[nIndex];
		}

		public void SetLine(int nIndex, eMGDeviceType eType)
		{
			if (m_strDevice == null)
				throw new InvalidOperationException("No DeckLink device is selected");
			if (nIndex < 0 || nIndex >= Lines().Length)
				throw new ArgumentOutOfRangeException("nIndex", "No output line " + nIndex);
			m_nLine = nIndex;
		}

		protected override void Starting()
		{
			if (m_strDevice == null)
				throw new InvalidOperationException("No DeckLink device is selected");
		}

		/// <summary>Turns keying off (a method: the library has no AlphaBlendModeOff property).</summary>
		public void set_AlphaBlendModeOff()
		{
			m_bAlphaBlend = false;
		}

		/// <summary>Turns keying on in the given blend mode.</summary>
		public int AlphaBlendModeOn
		{
			get { return m_nAlphaBlendMode; }
			set { m_nAlphaBlendMode = value; m_bAlphaBlend = true; }
		}

		public int AlphaLevel
		{
			get { return m_nAlphaLevel; }
			set { m_nAlphaLevel = value; }
		}

		public eMGDeckLinkVidInput VideoInput
		{
			get { return m_eVideoInput; }
			set { m_eVideoInput = value; }
		}

		/// <summary>Fixed figures while running; a sink that is not running has no buffers and throws.</summary>
		public void GetBufferingInfo(out MG_MLMUX_BUFFERS pMuxBuffers, out MG_MLSOURCE_BUFFERS pSourceBuffers)
		{
			if (!m_bRunning)
				throw new InvalidOperationException("The DeckLink sink is not running");
			pMuxBuffers = new MG_MLMUX_BUFFERS();
			pSourceBuffers = new MG_MLSOURCE_BUFFERS();
			pSourceBuffers.nVideoBuffers = 8;
			pSourceBuffers.nVideoBuffered = 2;
			pSourceBuffers.nVideoBuffersUsed = 2;
			pSourceBuffers.nAudioBuffers = 8;
			pSourceBuffers.nAudioBuffered = 2;
			pSourceBuffers.nAudioBuffersUsed = 2;
		}
	}
}
