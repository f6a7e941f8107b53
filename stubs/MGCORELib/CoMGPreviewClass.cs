// Stands in for MGCORELib's preview object (CoMGPreviewClass), which renders an MG object's video and audio to a window
// and to output devices. Nothing is rendered: it keeps the connected object, the settings, the output window and
// devices and its run state. The output devices come from MG_VIDEO_OUTPUTS / MG_AUDIO_OUTPUTS (';'-separated; unset:
// one stand-in device each).
using System;
using System.Diagnostics;
using Stubs;

namespace MGCORELib
{
	public class CoMGPreviewClass
	{
		eMGState m_eState = eMGState.STATE_NULL;
		object m_objSource;
		string m_strName;
		int m_nStartMode;
		readonly Stopwatch m_watchRun = new Stopwatch();

		bool m_bVideo = true;
		bool m_bAudio = true;
		bool m_bKeepAspect;
		bool m_bFullScreen;
		readonly double[] m_arrVolume = new double[] { 1.0, 1.0 };
		int m_hwndOutput;
		int m_hwndNotify;
		string m_strVideoDevice;
		string m_strAudioDevice;
		eMGPreviewDeinterlace m_eDeinterlace = eMGPreviewDeinterlace.eMGPD_NONE;
		VelneLor.tagRECT m_rcCrop;

#pragma warning disable 67 // no renderer, so no events are fired
		public event VelneLor.IMGEvents_OnEventEventHandler OnEvent;
#pragma warning restore 67

		static string[] Devices(eMGDeviceType eType)
		{
			return eType == eMGDeviceType.DEVTYPE_AUDIO
				? StubObjects.Names("MG_AUDIO_OUTPUTS", "Stand-in Audio Output")
				: StubObjects.Names("MG_VIDEO_OUTPUTS", "Stand-in Video Output");
		}

		public void GetAvailableDeviceCount(out int pnCount, eMGDeviceType eType)
		{
			pnCount = Devices(eType).Length;
		}

		public void GetDeviceName(int nIndex, out string pbsName, eMGDeviceType eType)
		{
			pbsName = Devices(eType)[nIndex];
		}

		public void SetDevice(string bsName, eMGDeviceType eType)
		{
			if (Array.IndexOf(Devices(eType), bsName) < 0)
				throw new ArgumentException("No output device named '" + bsName + "'");
			if (eType == eMGDeviceType.DEVTYPE_AUDIO)
				m_strAudioDevice = bsName;
			else
				m_strVideoDevice = bsName;
		}

		public void GetInfo(out MGO_INFO pInfo)
		{
			pInfo = new MGO_INFO();
			pInfo.eState = m_eState;
		}

		public void SetOutputWindow(int nIndex, int hwndOutput, int hwndNotify)
		{
			m_hwndOutput = hwndOutput;
			m_hwndNotify = hwndNotify;
		}

		public void Init(object pSource, string bsName)
		{
			if (pSource == null)
				throw new ArgumentNullException("pSource");
			m_objSource = pSource;
			m_strName = bsName;
			m_eState = eMGState.STATE_INIT;
		}

		public void Start(int nMode)
		{
			if (m_eState == eMGState.STATE_NULL)
				throw new InvalidOperationException("The preview is not initialised");
			m_nStartMode = nMode;
			m_eState = eMGState.STATE_RUNNING;
			m_watchRun.Restart();
		}

		public void ConnectToObject(object pSource)
		{
			if (m_eState == eMGState.STATE_NULL)
				throw new InvalidOperationException("The preview is not initialised");
			if (pSource == null)
				throw new ArgumentNullException("pSource");
			m_objSource = pSource;
		}

		/// <summary>Disconnects and resets the run state; the settings stay.</summary>
		public void Close()
		{
			m_eState = eMGState.STATE_NULL;
			m_objSource = null;
			m_nStartMode = 0;
			m_bFullScreen = false;
			m_watchRun.Reset();
		}

		public void EnableVideo(int nIndex, int bEnable)
		{
			m_bVideo = bEnable != 0;
		}

		public void EnableAudio(int nIndex, int bEnable)
		{
			m_bAudio = bEnable != 0;
		}

		public void KeepAspect(int nIndex, int bKeep)
		{
			m_bKeepAspect = bKeep != 0;
		}

		public void SetAudioVolume(int nIndex, int nChannel, double dblVolume)
		{
			m_arrVolume[nChannel] = dblVolume;
		}

		public void FullScreen(int nIndex, int bFullScreen)
		{
			m_bFullScreen = bFullScreen != 0;
		}

		public void IsFullScreen(int nIndex, out int pbFullScreen)
		{
			pbFullScreen = m_bFullScreen ? 1 : 0;
		}

		public void SetPreviewDeinterlace(int nIndex, eMGPreviewDeinterlace eDeinterlace)
		{
			m_eDeinterlace = eDeinterlace;
		}

		public void SetVideoCropping(VelneLor.tagRECT rcSource, int nIndex)
		{
			m_rcCrop = rcSource;
		}

		public void GetInitialProps(out MG_VID_PROPS pVidProps, out MG_AUD_PROPS pAudProps, out MG_VID_PROPS pInitialProps)
		{
			pVidProps = new MG_VID_PROPS();
			pVidProps.nWidth = 720;
			pVidProps.nHeight = 576;
			pVidProps.dblRate = 25.0;
			pInitialProps = pVidProps;
			pAudProps = new MG_AUD_PROPS();
			pAudProps.nChannels = 2;
			pAudProps.nSamplesPerSec = 48000;
			pAudProps.nBitsPerSample = 16;
		}

		bool Running { get { return m_eState == eMGState.STATE_RUNNING; } }

		public void GetVideoOriginalTimes(int nIndex, out double pdblTime, out int pbPresent)
		{
			pdblTime = m_watchRun.Elapsed.TotalSeconds;
			pbPresent = Running ? 1 : 0;
		}

		/// <summary>Fixed buffer figures while running, zeros otherwise.</summary>
		public void GetBufferingInfo(out MG_MLMUX_BUFFERS pMuxBuffers, out MG_MLSOURCE_BUFFERS pSourceBuffers)
		{
			pMuxBuffers = new MG_MLMUX_BUFFERS();
			pSourceBuffers = new MG_MLSOURCE_BUFFERS();
			if (!Running)
				return;
			pSourceBuffers.nVideoBuffered = 2;
			pSourceBuffers.nVideoBuffers = 10;
			pSourceBuffers.nVideoBuffersUsed = 2;
			pSourceBuffers.nAudioBuffered = 2;
			pSourceBuffers.nAudioBuffers = 10;
			pSourceBuffers.nAudioBuffersUsed = 2;
		}

		public void GetVideoQuality(out MG_VID_QUALITY pQuality)
		{
			pQuality = new MG_VID_QUALITY();
			if (!Running)
				return;
			pQuality.dblAvgFrameRate = 25.0;
			pQuality.dblFramesDrawn = Math.Floor(m_watchRun.Elapsed.TotalSeconds * 25.0);
		}

		public void GetAudioQuality(out MG_AUD_QUALITY pQuality)
		{
			pQuality = new MG_AUD_QUALITY();
			if (!Running)
				return;
			pQuality.nBufferDuration = 80;
			pQuality.nBufferFullness = 50;
		}
	}
}
