// Stands in for the native vision mixing engine (the COM class VelneLor.CoIxteVexClass): plain managed state that the programs read back, no rendering.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;

namespace VelneLor
{
	/// <summary>
	/// Keeps input streams (devices, files, "bars", MG objects), their order, enabled flags, mixing
	/// rectangles, masks, audio gains and mutes, chroma keys and device settings, the scenes, the
	/// background, the output properties and the run state. File streams play on the wall clock
	/// while the mixer runs and they are not paused; a stream that reaches its end fires OnEvent 1.
	/// Failures are thrown as COMException, as the native object's failing HRESULTs would be.
	/// </summary>
	public class CoIxteVexClass : CoIxteVex, IMGMixerConfig, IMGObject, IMGEvents_Event, IMGMixerAudio, IMLVideoMixer, IMLVideoMixerScene, IMGMixerFiles, IMGDeviceConfig, IMLChromaKey, IMediaSeeking
	{
		const int E_FAIL = unchecked((int)0x80004005);
		/// <summary>
		/// Through COM interop, a native call that fails with E_INVALIDARG reaches managed callers
		/// as System.ArgumentException. This stub throws a COMException carrying that code instead.
		/// So a catch for ArgumentException misses these failures here, and a catch for
		/// COMException catches them.
		/// </summary>
		const int E_INVALIDARG = unchecked((int)0x80070057);
		const double REFTIME = 10000000.0;
		/// <summary>Seconds a file plays when it has no out point: the stand-in does not read files.</summary>
		const double FILE_LENGTH = 60.0;
		const string FILE_HEADER = "mixer-stand-in 1";

		enum Kind { Device = 0, File = 1, Source = 2 }

		class Format
		{
			public string m_sName; public int m_nWidth; public int m_nHeight; public double m_dblFps; public eVM_Interlace m_eInterlace; public int m_nAspectX; public int m_nAspectY;
			public Format(string _sName, int _nWidth, int _nHeight, double _dblFps, eVM_Interlace _eInterlace, int _nAspectX, int _nAspectY)
			{
				m_sName = _sName; m_nWidth = _nWidth; m_nHeight = _nHeight; m_dblFps = _dblFps; m_eInterlace = _eInterlace; m_nAspectX = _nAspectX; m_nAspectY = _nAspectY;
			}
		}

		static readonly Format[] s_arrVideoFormats = {
			new Format("720x576 25.00i UYVY", 720, 576, 25.0, eVM_Interlace.eVMI_TOP_FIRST, 4, 3),
			new Format("720x480 29.97i UYVY", 720, 480, 29.97, eVM_Interlace.eVMI_BOTTOM_FIRST, 4, 3),
			new Format("1280x720 50.00p UYVY", 1280, 720, 50.0, eVM_Interlace.VIDEO_PROGRESSIVE, 16, 9),
			new Format("1920x1080 25.00i UYVY", 1920, 1080, 25.0, eVM_Interlace.eVMI_TOP_FIRST, 16, 9) };
		static readonly string[] s_arrAudioFormats = { "48000 Hz 16 bit stereo", "44100 Hz 16 bit stereo" };
		static readonly string[][] s_arrLines = { new string[] { "Composite", "S-Video", "Component" }, new string[] { "Line In", "Microphone" } };

		/// <summary>Device, line and format of a device stream; index 0 is video, 1 is audio. Format -1 is the custom one.</summary>
		class DeviceSettings
		{
			public string[] m_arrNames = { "", "" };
			public int[] m_arrLines = { 0, 0 };
			public int[] m_arrFormats = { 0, 0 };
			public MG_VID_PROPS m_vidCustom;
			public DeviceSettings Clone()
			{
				DeviceSettings dev = (DeviceSettings)MemberwiseClone();
				dev.m_arrNames = (string[])m_arrNames.Clone();
				dev.m_arrLines = (int[])m_arrLines.Clone();
				dev.m_arrFormats = (int[])m_arrFormats.Clone();
				return dev;
			}
		}

		class MixRect
		{
			public VM_MIXING_RECT m_rect;
			public string m_sMask = "";
		}

		/// <summary>What a scene stores for one stream (and, gains and mute only, for the output).</summary>
		class Arrangement
		{
			public int m_bEnabled = 1;
			public int m_nOrder;
			public List<MixRect> m_listRects = new List<MixRect>();
			public double[] m_arrGain = { 0.0, 0.0 };
			public int m_bMute;
			public Arrangement Clone()
			{
				Arrangement arr = (Arrangement)MemberwiseClone();
				arr.m_arrGain = (double[])m_arrGain.Clone();
				arr.m_listRects = new List<MixRect>();
				foreach (MixRect rect in m_listRects)
					arr.m_listRects.Add(new MixRect { m_rect = rect.m_rect, m_sMask = rect.m_sMask });
				return arr;
			}
		}

		class Stream
		{
			public Kind m_eKind;
			/// <summary>The file name ("bars" for test bars) or the MG object's name.</summary>
			public string m_sName = "";
			public double m_dblStart;
			public double m_dblStop;
			public string m_sPreName;
			public double m_dblPreStart;
			public double m_dblPreStop;
			public DeviceSettings m_dev;
			public DeviceSettings m_devPrepared;
			public object m_pSource;
			public Arrangement m_arr = new Arrangement();
			public int m_bLoop;
			public int m_bStopAll;
			public int m_bPaused;
			/// <summary>Play position in seconds from the in point, as of m_dtBase.</summary>
			public double m_dblPos;
			public DateTime m_dtBase = DateTime.Now;
			public bool m_bEnded;
			public bool m_bEventPending;
			public int m_nReset;
			public int m_nSkipped;
			public VM_CHROMA_KEY3 m_vmKey = CoKeyAdjust.NewKey();
		}

		class Scene
		{
			public string m_sName;
			public string m_sDesc;
			public eVM_Background m_eBackground;
			public int m_nBackgroundColor;
			public string m_sBackgroundFile = "";
			public Arrangement m_arrOut = new Arrangement();
			public List<Arrangement> m_listStreams = new List<Arrangement>();
		}

		class Filter
		{
			public int m_nStream; public eMGFilterType m_eType; public string m_sName; public object m_pFilter;
		}

		string m_sName = "";
		eMGState m_eState = eMGState.eMGSTATE_NULL;
		DateTime m_dtStart = DateTime.Now;
		VM_VIDEO_PROPS m_vmOut;
		MG_AUD_PROPS m_audOut;
		eVM_Background m_eBackground = eVM_Background.VM_BACKGROUND_NONE;
		int m_nBackgroundColor;
		string m_sBackgroundFile = "";
		Arrangement m_arrOut = new Arrangement();
		List<Stream> m_listStreams = new List<Stream>();
		List<Scene> m_listScenes = new List<Scene>();
		List<Filter> m_listFilters = new List<Filter>();
		int m_nTargetStream = -1;
		int m_nSeekingFile = -1;
		int m_nChromaStream = -1;
		string m_sLastTransition = "";
		// Output preview (one set for every preview index)
		int m_bAudioEnabled = 1;
		double[] m_arrVolume = { 1.0, 1.0 };
		int m_bVideoEnabled = 1;
		int m_bKeepAspect = 1;
		int m_bFullScreen;
		eMGPreviewDeinterlace m_eDeinterlace = eMGPreviewDeinterlace.eMGPD_NONE;
		int m_hWndPreview;
		int m_hWndNotify;
		int m_bUseStreamPreview = 1;
		Dictionary<int, int> m_mapStreamPreview = new Dictionary<int, int>();
		Dictionary<int, int> m_mapStreamWindow = new Dictionary<int, int>();
		System.Windows.Forms.Timer m_timer;

		public event IMGEvents_OnEventEventHandler OnEvent;

		public CoIxteVexClass()
		{
			m_vmOut.picProps.fccType = (int)eMGFCC.MGFCC_UYVY;
			m_vmOut.picProps.nWidth = 720;
			m_vmOut.picProps.nHeight = 576;
			m_vmOut.nAspectX = 4;
			m_vmOut.nAspectY = 3;
			m_vmOut.dblStreamFPS = 25.0;
			m_vmOut.eInterlace = eVM_Interlace.VIDEO_INTERLACE;
			m_audOut.nChannels = 2;
			m_audOut.nSamplesPerSec = 48000;
			m_audOut.nBitsPerSample = 16;
		}

		#region Helpers

		static Exception Fail(string _sText)
		{
			return new COMException(_sText, E_FAIL);
		}

		Stream GetStream(int _nStream)
		{
			if (_nStream < 0 || _nStream >= m_listStreams.Count)
				throw new COMException("No input stream " + _nStream, E_INVALIDARG);
			return m_listStreams[_nStream];
		}

		static string[] DeviceNames(int _nType)
		{
			return _nType == 0 ? Stubs.StubObjects.Names("MG_VIDEO_DEVICES", "Stand-in Video Input")
				: Stubs.StubObjects.Names("MG_AUDIO_DEVICES", "Stand-in Audio Input");
		}

		static int TypeIndex(eMGDeviceType _eType)
		{
			return _eType == eMGDeviceType.eMGDEVICE_TYPE_AUDIO ? 1 : 0;
		}

		static void CheckDevice(int _nType, string _sName, bool _bAllowEmpty)
		{
			if (string.IsNullOrEmpty(_sName) ? !_bAllowEmpty : Array.IndexOf(DeviceNames(_nType), _sName) < 0)
				throw Fail("Cannot open " + (_nType == 0 ? "video" : "audio") + " device '" + _sName + "'");
		}

		/// <summary>"bars", URLs and existing files can be played; anything else fails as the native open would.</summary>
		static void CheckFile(string _sName)
		{
			if (string.IsNullOrEmpty(_sName))
				throw Fail("No file name");
			if (_sName == "bars" || _sName.Contains("://") || _sName.StartsWith("mms:") || _sName.StartsWith("http:"))
				return;
			if (!File.Exists(_sName))
				throw new COMException("Cannot open file '" + _sName + "'", unchecked((int)0x80070002));
		}

		static bool HasMask(string _sMask)
		{
			return _sMask == "" || _sMask == "RECT" || _sMask == "CIRCLE" || _sMask == "ROUNDED RECT" || File.Exists(_sMask);
		}

		double Fps()
		{
			return m_vmOut.dblStreamFPS > 0 ? m_vmOut.dblStreamFPS : 25.0;
		}

		VM_VIDEO_PROPS StreamProps(Stream _s)
		{
			if (_s.m_eKind != Kind.Device || _s.m_dev == null)
				return m_vmOut;
			VM_VIDEO_PROPS props = new VM_VIDEO_PROPS();
			props.picProps.fccType = (int)eMGFCC.MGFCC_UYVY;
			int nFormat = _s.m_dev.m_arrFormats[0];
			if (nFormat < 0 || nFormat >= s_arrVideoFormats.Length)
			{
				props.picProps.nWidth = _s.m_dev.m_vidCustom.nWidth;
				props.picProps.nHeight = _s.m_dev.m_vidCustom.nHeight;
				props.dblStreamFPS = _s.m_dev.m_vidCustom.dblRate;
				props.eInterlace = eVM_Interlace.VIDEO_PROGRESSIVE;
			}
			else
			{
				Format fmt = s_arrVideoFormats[nFormat];
				props.picProps.nWidth = fmt.m_nWidth;
				props.picProps.nHeight = fmt.m_nHeight;
				props.dblStreamFPS = fmt.m_dblFps;
				props.eInterlace = fmt.m_eInterlace;
				props.nAspectX = fmt.m_nAspectX;
				props.nAspectY = fmt.m_nAspectY;
			}
			props.picProps.nRowWidth = props.picProps.nWidth * 2;
			return props;
		}

		/// <summary>A new stream is shown whole over the whole output, below the streams already there.</summary>
		int AddStream(Stream _s)
		{
			VM_VIDEO_PROPS props = StreamProps(_s);
			MixRect rect = new MixRect();
			rect.m_rect.rcSource.right = props.picProps.nWidth;
			rect.m_rect.rcSource.bottom = Math.Abs(props.picProps.nHeight);
			rect.m_rect.rcTarget.right = m_vmOut.picProps.nWidth;
			rect.m_rect.rcTarget.bottom = Math.Abs(m_vmOut.picProps.nHeight);
			rect.m_rect.dblAlpha = 1.0;
			_s.m_arr.m_listRects.Add(rect);
			_s.m_arr.m_nOrder = m_listStreams.Count;
			_s.m_dtBase = DateTime.Now;
			m_listStreams.Add(_s);
			return m_listStreams.Count - 1;
		}

		List<Stream> ByOrder()
		{
			List<Stream> list = new List<Stream>(m_listStreams);
			list.Sort((a, b) => a.m_arr.m_nOrder != b.m_arr.m_nOrder ? a.m_arr.m_nOrder.CompareTo(b.m_arr.m_nOrder)
				: m_listStreams.IndexOf(a).CompareTo(m_listStreams.IndexOf(b)));
			return list;
		}

		static void Renumber(List<Stream> _listOrdered)
		{
			for (int i = 0; i < _listOrdered.Count; i++)
				_listOrdered[i].m_arr.m_nOrder = i;
		}

		static double Duration(Stream _s)
		{
			return _s.m_dblStop > _s.m_dblStart ? _s.m_dblStop - _s.m_dblStart : FILE_LENGTH;
		}

		bool Playing(Stream _s)
		{
			return _s.m_eKind == Kind.File && m_eState == eMGState.eMGRunning && _s.m_bPaused == 0 && !_s.m_bEnded;
		}

		/// <summary>
		/// Brings the play position up to now. At the end a looped file starts again, a preloaded
		/// file takes over, and any other file stops there; the last two fire OnEvent 1.
		/// </summary>
		void Settle(Stream _s)
		{
			DateTime dtNow = DateTime.Now;
			if (Playing(_s))
				_s.m_dblPos += (dtNow - _s.m_dtBase).TotalSeconds;
			_s.m_dtBase = dtNow;
			if (_s.m_eKind != Kind.File || _s.m_bEnded)
				return;
			double dblDuration = Duration(_s);
			if (_s.m_dblPos < dblDuration)
				return;
			if (_s.m_bLoop != 0)
			{
				_s.m_dblPos %= dblDuration;
			}
			else if (_s.m_sPreName != null)
			{
				SwitchFile(_s, _s.m_sPreName, _s.m_dblPreStart, _s.m_dblPreStop);
				_s.m_bEventPending = true;
			}
			else
			{
				_s.m_dblPos = dblDuration;
				_s.m_bEnded = true;
				_s.m_bEventPending = true;
			}
		}

		void SettleAll()
		{
			foreach (Stream s in m_listStreams)
				Settle(s);
		}

		static void SwitchFile(Stream _s, string _sName, double _dblStart, double _dblStop)
		{
			_s.m_eKind = Kind.File;
			_s.m_sName = _sName;
			_s.m_dblStart = _dblStart;
			_s.m_dblStop = _dblStop;
			_s.m_sPreName = null;
			_s.m_dev = null;
			_s.m_devPrepared = null;
			_s.m_pSource = null;
			_s.m_dblPos = 0;
			_s.m_bEnded = false;
			_s.m_dtBase = DateTime.Now;
		}

		/// <summary>Seconds into the stream: the file time for files, the time since Start for the others.</summary>
		double StreamTime(Stream _s)
		{
			if (_s.m_eKind == Kind.File)
			{
				Settle(_s);
				return _s.m_dblStart + _s.m_dblPos;
			}
			return m_eState == eMGState.eMGRunning ? (DateTime.Now - m_dtStart).TotalSeconds : 0.0;
		}

		bool HasAudio(Stream _s)
		{
			return _s.m_eKind != Kind.Device || (_s.m_dev != null && _s.m_dev.m_arrNames[1] != "");
		}

		void Timer_Tick(object sender, EventArgs e)
		{
			List<int> listEnded = new List<int>();
			for (int n = 0; n < m_listStreams.Count; n++)
			{
				Settle(m_listStreams[n]);
				if (m_listStreams[n].m_bEventPending)
				{
					m_listStreams[n].m_bEventPending = false;
					listEnded.Add(n);
				}
			}
			IMGEvents_OnEventEventHandler handler = OnEvent;
			if (handler != null)
			{
				// 1: the input streams have changed; the low 16 bits name the stream.
				foreach (int n in listEnded)
					handler(1, 0, 0, n);
			}
		}

		/// <summary>The device settings that IMGDeviceConfig addresses: the prepared device of the target stream, else its own.</summary>
		DeviceSettings TargetDevice()
		{
			Stream s = GetStream(m_nTargetStream);
			if (s.m_devPrepared != null)
				return s.m_devPrepared;
			if (s.m_eKind != Kind.Device || s.m_dev == null)
				throw Fail("Stream " + m_nTargetStream + " has no device");
			return s.m_dev;
		}

		static string FormatName(DeviceSettings _dev, int _nType)
		{
			int nFormat = _dev.m_arrFormats[_nType];
			if (_nType == 0 && nFormat < 0)
				return "Custom " + _dev.m_vidCustom.nWidth + "x" + _dev.m_vidCustom.nHeight + " " + _dev.m_vidCustom.dblRate.ToString("0.00", CultureInfo.InvariantCulture);
			return _nType == 0 ? s_arrVideoFormats[nFormat].m_sName : s_arrAudioFormats[nFormat];
		}

		string Describe(int _nStream)
		{
			Stream s = GetStream(_nStream);
			StringBuilder sb = new StringBuilder();
			sb.Append("Stream " + (_nStream + 1) + ": " + s.m_eKind + "\n");
			if (s.m_eKind == Kind.Device && s.m_dev != null)
			{
				sb.Append("Video device: " + s.m_dev.m_arrNames[0] + "\nLine: " + s_arrLines[0][s.m_dev.m_arrLines[0]] + "\nFormat: " + FormatName(s.m_dev, 0) + "\n");
				sb.Append("Audio device: " + s.m_dev.m_arrNames[1] + "\n");
			}
			else
				sb.Append("Name: " + s.m_sName + "\n");
			if (s.m_eKind == Kind.File)
				sb.Append("In: " + s.m_dblStart + " s, out: " + s.m_dblStop + " s, loop: " + s.m_bLoop + ", paused: " + s.m_bPaused + "\n");
			VM_VIDEO_PROPS props = StreamProps(s);
			sb.Append("Video: " + props.picProps.nWidth + "x" + props.picProps.nHeight + " " + props.dblStreamFPS + " fps\n");
			sb.Append("Enabled: " + s.m_arr.m_bEnabled + ", order: " + s.m_arr.m_nOrder + ", rectangles: " + s.m_arr.m_listRects.Count + "\n");
			sb.Append("Audio gain: " + s.m_arr.m_arrGain[0] + " / " + s.m_arr.m_arrGain[1] + " dB, mute: " + s.m_arr.m_bMute + "\n");
			foreach (Filter f in m_listFilters)
				if (f.m_nStream == _nStream)
					sb.Append("Filter: " + f.m_sName + "\n");
			return sb.ToString();
		}

		#endregion

		#region IMGObject, IMGMixerConfig

		public void Init(object _pMGSource, string _bsName)
		{
			m_sName = _bsName ?? "";
			if (m_eState == eMGState.eMGRunning)
				Stubs.StubObjects.SetRunning(this, m_sName, true);
		}

		public void GetInfo(out MGO_INFO _pInfo)
		{
			_pInfo = new MGO_INFO();
			_pInfo.eState = m_eState;
			_pInfo.nWidth = m_vmOut.picProps.nWidth;
			_pInfo.nHeight = m_vmOut.picProps.nHeight;
			_pInfo.dblFPS = m_vmOut.dblStreamFPS;
			_pInfo.fccType = (eMGFCC)m_vmOut.picProps.fccType;
			_pInfo.nFreq = m_audOut.nSamplesPerSec;
			_pInfo.nChannels = m_audOut.nChannels;
			_pInfo.nBits = m_audOut.nBitsPerSample;
			_pInfo.bsObjectName = m_sName;
		}

		public void Start(int _nDirectConnect)
		{
			SettleAll();
			if (m_eState != eMGState.eMGRunning)
				m_dtStart = DateTime.Now;
			m_eState = eMGState.eMGRunning;
			Stubs.StubObjects.SetRunning(this, m_sName, true);
			if (m_timer == null)
			{
				m_timer = new System.Windows.Forms.Timer();
				m_timer.Interval = 250;
				m_timer.Tick += Timer_Tick;
			}
			m_timer.Enabled = true;
		}

		public void Stop()
		{
			SettleAll();
			m_eState = eMGState.eMGSTATE_NULL;
			Stubs.StubObjects.SetRunning(this, m_sName, false);
			if (m_timer != null)
				m_timer.Enabled = false;
		}

		/// <summary>Stops mixing so that the inputs and the output format can change; the streams stay.</summary>
		public void Reset()
		{
			Stop();
		}

		/// <summary>Stops and drops everything but the output format and the preview settings.</summary>
		public void Close()
		{
			Stop();
			m_sName = "";
			m_listStreams.Clear();
			m_listScenes.Clear();
			m_listFilters.Clear();
			m_eBackground = eVM_Background.VM_BACKGROUND_NONE;
			m_nBackgroundColor = 0;
			m_sBackgroundFile = "";
			m_arrOut = new Arrangement();
			m_nTargetStream = -1;
			m_nSeekingFile = -1;
			m_nChromaStream = -1;
			m_sLastTransition = "";
		}

		public void SetOutputProps(ref MG_VID_PROPS _pVidProps, ref MG_AUD_PROPS _pAudProps)
		{
			if (_pVidProps.nWidth > 0 && _pVidProps.nHeight != 0)
			{
				m_vmOut.picProps.nWidth = _pVidProps.nWidth;
				m_vmOut.picProps.nHeight = _pVidProps.nHeight;
			}
			if (_pVidProps.dblRate > 0)
				m_vmOut.dblStreamFPS = _pVidProps.dblRate;
			if (_pVidProps.nAspectX > 0 && _pVidProps.nAspectY > 0)
			{
				m_vmOut.nAspectX = _pVidProps.nAspectX;
				m_vmOut.nAspectY = _pVidProps.nAspectY;
			}
			m_vmOut.picProps.fccType = (int)_pVidProps.fccType;
			if (ToMG(m_vmOut.eInterlace) != _pVidProps.eInterlace)
				m_vmOut.eInterlace = _pVidProps.eInterlace == eMGInterlace.eMGI_PROGRESSIVE ? eVM_Interlace.VIDEO_PROGRESSIVE
					: _pVidProps.eInterlace == eMGInterlace.eMGI_BOTTOM_FIRST ? eVM_Interlace.eVMI_BOTTOM_FIRST : eVM_Interlace.VIDEO_INTERLACE;
			m_audOut = _pAudProps;
		}

		static eMGInterlace ToMG(eVM_Interlace _eInterlace)
		{
			return _eInterlace == eVM_Interlace.VIDEO_PROGRESSIVE ? eMGInterlace.eMGI_PROGRESSIVE
				: _eInterlace == eVM_Interlace.eVMI_BOTTOM_FIRST ? eMGInterlace.eMGI_BOTTOM_FIRST : eMGInterlace.eMGI_TOP_FIRST;
		}

		public void GetOutputProps(out MG_VID_PROPS _pVidProps, out MG_AUD_PROPS _pAudProps)
		{
			_pVidProps = new MG_VID_PROPS();
			_pVidProps.nWidth = m_vmOut.picProps.nWidth;
			_pVidProps.nHeight = m_vmOut.picProps.nHeight;
			_pVidProps.fccType = (eMGFCC)m_vmOut.picProps.fccType;
			_pVidProps.eInterlace = ToMG(m_vmOut.eInterlace);
			_pVidProps.nAspectX = (short)m_vmOut.nAspectX;
			_pVidProps.nAspectY = (short)m_vmOut.nAspectY;
			_pVidProps.eKeepAspect = m_bKeepAspect != 0 ? eMGKeepAspect.eMGKA_KEEP : eMGKeepAspect.eMGKA_NONE;
			_pVidProps.dblRate = m_vmOut.dblStreamFPS;
			_pAudProps = m_audOut;
		}

		public void CaptureVideoFrame(out int _phBitmap, eMGCaptureFields _eFields)
		{
			CaptureBitmap(out _phBitmap, 0);
		}

		public void ConnectToObject(object _pMGSource) => throw new NotImplementedException();
		public void ShowProps(int _lHwnd) => throw new NotImplementedException();
		public void Pause() => throw new NotImplementedException();
		public void SetNotifyInterface(object _pMGNotifyCallback, int _lNotifyCookie) => throw new NotImplementedException();
		public void SetNotifyWindow(int _lWndHandle, uint _nMessageCode, int _lNotifyCookie) => throw new NotImplementedException();
		public void GetInitialProps(out MG_VID_PROPS _pVidProps, out MG_AUD_PROPS _pAudProps, out MG_VID_PROPS _pVidPropsOverridden) => throw new NotImplementedException();
		public void OverrideInitialVideoProps(ref MG_VID_PROPS _pVidProps) => throw new NotImplementedException();

		public void GetAvailableDeviceCount(int _bAudio, out int _pnCount)
		{
			_pnCount = DeviceNames(_bAudio != 0 ? 1 : 0).Length;
		}

		public void GetDeviceName(int _bAudio, int _nIndex, out string _pbsName)
		{
			string[] arrNames = DeviceNames(_bAudio != 0 ? 1 : 0);
			if (_nIndex < 0 || _nIndex >= arrNames.Length)
				throw new COMException("No device " + _nIndex, E_INVALIDARG);
			_pbsName = arrNames[_nIndex];
		}

		public void AddInputDevice(string _bsVideoName, string _bsAudioName, out int _pnStream)
		{
			CheckDevice(0, _bsVideoName, false);
			CheckDevice(1, _bsAudioName, true);
			Stream s = new Stream();
			s.m_eKind = Kind.Device;
			s.m_dev = new DeviceSettings();
			s.m_dev.m_arrNames[0] = _bsVideoName;
			s.m_dev.m_arrNames[1] = _bsAudioName ?? "";
			_pnStream = AddStream(s);
		}

		/// <summary>Adds an MG object by name; a stand-in object of that name running in this process is kept with it.</summary>
		public void AddExternalSource(string _bsName, out int _pnStream)
		{
			if (string.IsNullOrEmpty(_bsName))
				throw Fail("No MG object name");
			Stream s = new Stream();
			s.m_eKind = Kind.Source;
			s.m_sName = _bsName;
			foreach (KeyValuePair<string, object> obj in Stubs.StubObjects.Running())
				if (obj.Key == _bsName && !ReferenceEquals(obj.Value, this))
					s.m_pSource = obj.Value;
			_pnStream = AddStream(s);
		}

		public void GetInputStreamCount(out int _pnStreams)
		{
			_pnStreams = m_listStreams.Count;
		}

		public void GetInputDevice(int _nStream, out string _pbsVideoName, out string _pbsAudioName, out object _ppExtObject)
		{
			Stream s = GetStream(_nStream);
			_ppExtObject = s.m_pSource;
			if (s.m_eKind == Kind.Device)
			{
				_pbsVideoName = s.m_dev.m_arrNames[0];
				_pbsAudioName = s.m_dev.m_arrNames[1];
			}
			else
			{
				_pbsVideoName = s.m_eKind == Kind.File ? "file://" + s.m_sName : s.m_sName;
				_pbsAudioName = "";
			}
		}

		public void RemoveDevice(int _nStream)
		{
			GetStream(_nStream);
			m_listStreams.RemoveAt(_nStream);
			Renumber(ByOrder());
			foreach (Scene scene in m_listScenes)
				if (_nStream < scene.m_listStreams.Count)
					scene.m_listStreams.RemoveAt(_nStream);
			m_listFilters.RemoveAll(f => f.m_nStream == _nStream);
			foreach (Filter f in m_listFilters)
				if (f.m_nStream > _nStream)
					f.m_nStream--;
			if (m_nSeekingFile == _nStream) m_nSeekingFile = -1; else if (m_nSeekingFile > _nStream) m_nSeekingFile--;
			if (m_nChromaStream == _nStream) m_nChromaStream = -1; else if (m_nChromaStream > _nStream) m_nChromaStream--;
			if (m_nTargetStream == _nStream) m_nTargetStream = -1; else if (m_nTargetStream > _nStream) m_nTargetStream--;
		}

		public void ShowDeviceProps(int _nStream, int _hWndParent)
		{
			Stubs.StubObjects.ShowText(_hWndParent, "Stream " + (_nStream + 1) + " properties", Describe(_nStream));
		}

		public void GetInputStreamProps(int _nStream, out VM_VIDEO_PROPS _pVMProps)
		{
			_pVMProps = StreamProps(GetStream(_nStream));
		}

		public void UseStreamPreview(int _bUse)
		{
			m_bUseStreamPreview = _bUse;
		}

		public void EnableStreamPreview(int _nStream, int _bEnable)
		{
			m_mapStreamPreview[_nStream] = _bEnable;
		}

		public void SetStreamPreviewWindow(int _nStream, int _lHwndWindow)
		{
			m_mapStreamWindow[_nStream] = _lHwndWindow;
		}

		public void PrepareDevice(int _nStream, string _bsVideoName, string _bsAudioName)
		{
			Stream s = GetStream(_nStream);
			CheckDevice(0, _bsVideoName, false);
			CheckDevice(1, _bsAudioName, true);
			s.m_devPrepared = new DeviceSettings();
			s.m_devPrepared.m_arrNames[0] = _bsVideoName;
			s.m_devPrepared.m_arrNames[1] = _bsAudioName ?? "";
		}

		/// <summary>1 makes the prepared device the stream's input (a file stream becomes a device stream); 0 drops it.</summary>
		public void SetPreparedDevice(int _nStream, int _bSet)
		{
			Stream s = GetStream(_nStream);
			if (_bSet != 0 && s.m_devPrepared != null)
			{
				DeviceSettings dev = s.m_devPrepared;
				s.m_eKind = Kind.Device;
				s.m_sName = "";
				s.m_sPreName = null;
				s.m_pSource = null;
				s.m_dev = dev;
			}
			s.m_devPrepared = null;
		}

		public void SetTargetStream(int _nStream)
		{
			m_nTargetStream = _nStream;
		}

		public void GetStreamType(int _nStream, out eMGStreamType _peStreamType)
		{
			_peStreamType = GetStream(_nStream).m_eKind == Kind.File ? eMGStreamType.eMGStreamManualFile : eMGStreamType.eMGStreamManualDevice;
		}

		/// <summary>Counts the frames held at the time as reset frames.</summary>
		public void FlushBuffers(int _nStream)
		{
			Stream s = GetStream(_nStream);
			if (m_eState == eMGState.eMGRunning)
				s.m_nReset += 2;
		}

		public void GetBufferingStat(int _nStream, out MGVM_BUFFER_STAT _pVMBufStat)
		{
			Stream s = GetStream(_nStream);
			bool bRunning = m_eState == eMGState.eMGRunning;
			_pVMBufStat = new MGVM_BUFFER_STAT();
			_pVMBufStat.nFrameBuffers = 8;
			_pVMBufStat.nFramesBuffered = bRunning ? 2 : 0;
			_pVMBufStat.nFramesDropped = s.m_nSkipped;
			_pVMBufStat.nFramesSkipped = s.m_nSkipped;
			_pVMBufStat.nFramesReset = s.m_nReset;
			_pVMBufStat.nMsecAudioBuffer = 500;
			_pVMBufStat.nMsecAudioBuffered = bRunning && HasAudio(s) ? 40 : 0;
		}

		public void SaveToFile(string _bsFileName)
		{
			File.WriteAllText(_bsFileName, Save(), Encoding.UTF8);
		}

		/// <summary>Replaces the whole state with the file's; a missing or bad file throws and changes nothing.</summary>
		public void LoadFromFile(string _bsFileName)
		{
			CoIxteVexClass loaded = new CoIxteVexClass();
			try
			{
				loaded.Load(File.ReadAllLines(_bsFileName, Encoding.UTF8));
			}
			catch (Exception exp)
			{
				throw Fail("Cannot load '" + _bsFileName + "': " + exp.Message);
			}
			Stop();
			m_sName = loaded.m_sName;
			m_vmOut = loaded.m_vmOut;
			m_audOut = loaded.m_audOut;
			m_eBackground = loaded.m_eBackground;
			m_nBackgroundColor = loaded.m_nBackgroundColor;
			m_sBackgroundFile = loaded.m_sBackgroundFile;
			m_arrOut = loaded.m_arrOut;
			m_listStreams = loaded.m_listStreams;
			m_listScenes = loaded.m_listScenes;
			m_listFilters.Clear();
			m_bAudioEnabled = loaded.m_bAudioEnabled;
			m_arrVolume = loaded.m_arrVolume;
			m_bVideoEnabled = loaded.m_bVideoEnabled;
			m_bKeepAspect = loaded.m_bKeepAspect;
			m_eDeinterlace = loaded.m_eDeinterlace;
			m_bUseStreamPreview = loaded.m_bUseStreamPreview;
			m_nTargetStream = m_nSeekingFile = m_nChromaStream = -1;
			foreach (Stream s in m_listStreams)
				s.m_dtBase = DateTime.Now;
		}

		void IMGMixerConfig.AddExternalSourcePtr(object _pObject, string _bsName, out int _pnStream) => throw new NotImplementedException();
		void IMGMixerConfig.ShowVideoProps(int _nStream, int _hWndParent) => throw new NotImplementedException();
		void IMGMixerConfig.QueryStreamInterface(int _nStream, ref Guid _guidFilter, ref Guid _riid, out object _ppRes) => throw new NotImplementedException();
		void IMGMixerConfig.SetInputStreamProps(int _nStream, ref VM_VIDEO_PROPS _pVMProps) => throw new NotImplementedException();
		void IMGMixerConfig.IsUseStreamPreview(out int _pbUse) => throw new NotImplementedException();
		void IMGMixerConfig.IsStreamPreviewEnabled(int _nStream, out int _pbEnable) => throw new NotImplementedException();
		void IMGMixerConfig.SetStreamRotate(int _nStream, int _nDegree, int _bTurnUp) => throw new NotImplementedException();
		void IMGMixerConfig.GetStreamRotate(int _nStream, out int _pnDegree, out int _pbTurnUp) => throw new NotImplementedException();
		void IMGMixerConfig.SetOutputBuffering(int _nMsecBuffer) => throw new NotImplementedException();
		void IMGMixerConfig.GetOutputBuffering(out int _pnMsecBuffer) => throw new NotImplementedException();
		void IMGMixerConfig.SetInputStreamCount(int _nCount) => throw new NotImplementedException();
		void IMGMixerConfig.SetStreamTimeOffset(int _nStream, double _dblOffsetSec) => throw new NotImplementedException();
		void IMGMixerConfig.GetStreamTimeOffset(int _nStream, out double _pdblOffsetSec) => throw new NotImplementedException();

		#endregion

		#region IMGMixerAudio

		Arrangement AudioOf(int _nStream, int _nChannel)
		{
			if (_nChannel < 0 || _nChannel > 1)
				throw new COMException("No audio channel " + _nChannel, E_INVALIDARG);
			return _nStream == -1 ? m_arrOut : GetStream(_nStream).m_arr;
		}

		/// <summary>A plain level in dB: -20 plus the gain for a stream that sounds, -60 (silence) otherwise.</summary>
		public void GetAudioLevel(int _nStream, int _nChannel, out double _pdblLevel)
		{
			Arrangement arr = AudioOf(_nStream, _nChannel);
			double dblLevel = -60.0;
			if (m_eState == eMGState.eMGRunning && arr.m_bMute == 0)
			{
				if (_nStream == -1)
				{
					if (m_audOut.nChannels > 0)
					{
						for (int n = 0; n < m_listStreams.Count; n++)
						{
							double dblStream;
							GetAudioLevel(n, _nChannel, out dblStream);
							dblLevel = Math.Max(dblLevel, dblStream);
						}
						if (dblLevel > -60.0)
							dblLevel += arr.m_arrGain[_nChannel];
					}
				}
				else
				{
					Stream s = GetStream(_nStream);
					Settle(s);
					if (HasAudio(s) && s.m_arr.m_bEnabled != 0 && s.m_bPaused == 0 && !s.m_bEnded)
						dblLevel = -20.0 + arr.m_arrGain[_nChannel];
				}
			}
			_pdblLevel = Math.Max(-60.0, Math.Min(0.0, dblLevel));
		}

		public void SetAudioGain(int _nStream, int _nChannel, double _dblGain)
		{
			AudioOf(_nStream, _nChannel).m_arrGain[_nChannel] = _dblGain;
		}

		public void GetAudioGain(int _nStream, int _nChannel, out double _pdblGain)
		{
			_pdblGain = AudioOf(_nStream, _nChannel).m_arrGain[_nChannel];
		}

		public void MuteAudio(int _nStream, int _bMute)
		{
			AudioOf(_nStream, 0).m_bMute = _bMute != 0 ? 1 : 0;
		}

		public void IsAudioMute(int _nStream, out int _pbMute)
		{
			_pbMute = AudioOf(_nStream, 0).m_bMute;
		}

		public void IsAudioSupported(out int _pbSupported)
		{
			_pbSupported = 1;
		}

		/// <summary>The change is made at once.</summary>
		public void MuteAudio2(int _nStream, int _bMute, int _nMSecToChange)
		{
			MuteAudio(_nStream, _bMute);
		}

		void IMGMixerAudio.SetAudioGain2(int _nStream, int _nChannel, double _dblGain, int _nMSecToChange) => throw new NotImplementedException();
		void IMGMixerAudio.SetAudioRate(int _nAudioRate) => throw new NotImplementedException();
		void IMGMixerAudio.GetAudioRate(out int _pnAudioRate) => throw new NotImplementedException();
		void IMGMixerAudio.RarrangeAudioWithVideo(int _bRearrange) => throw new NotImplementedException();
		void IMGMixerAudio.IsRarrangeAudioWithVideo(out int _pbRearrange) => throw new NotImplementedException();

		#endregion

		#region IMGPreview, IMGPlugins, IMGVideo members that the programs call (one preview state for every index)

		public void EnableVideo(int _nIndex, int _bEnable)
		{
			m_bVideoEnabled = _bEnable != 0 ? 1 : 0;
		}

		public void SetOutputWindow(int _nIndex, int _hWndPreview, int _hWndNotify)
		{
			m_hWndPreview = _hWndPreview;
			m_hWndNotify = _hWndNotify;
		}

		public void KeepAspect(int _nIndex, int _bKeep)
		{
			m_bKeepAspect = _bKeep != 0 ? 1 : 0;
		}

		public void FullScreen(int _nIndex, int _bFullScreen)
		{
			m_bFullScreen = _bFullScreen != 0 ? 1 : 0;
		}

		public void SetPreviewDeinterlace(int _nIndex, eMGPreviewDeinterlace _eDeinterlace)
		{
			m_eDeinterlace = _eDeinterlace;
		}

		public void EnableAudio(int _nIndex, int _bEnable)
		{
			m_bAudioEnabled = _bEnable != 0 ? 1 : 0;
		}

		public void IsAudioEnabled(int _nIndex, out int _pbEnable)
		{
			_pbEnable = m_bAudioEnabled;
		}

		/// <summary>Volume 0..1 per channel (0 left, 1 right).</summary>
		public void SetAudioVolume(int _nIndex, int _nChannel, double _dblLevel)
		{
			if (_nChannel < 0 || _nChannel > 1)
				throw new COMException("No audio channel " + _nChannel, E_INVALIDARG);
			m_arrVolume[_nChannel] = Math.Max(0.0, Math.Min(1.0, _dblLevel));
		}

		public void GetAudioVolume(int _nIndex, int _nChannel, out double _pdblLevel)
		{
			if (_nChannel < 0 || _nChannel > 1)
				throw new COMException("No audio channel " + _nChannel, E_INVALIDARG);
			_pdblLevel = m_arrVolume[_nChannel];
		}

		/// <summary>Attaches a filter to the stream chosen by SetTargetStream; one of the same name there is replaced.</summary>
		public void AddFilter(eMGFilterType _eType, object _pFilter, string _bsName)
		{
			m_listFilters.RemoveAll(f => f.m_nStream == m_nTargetStream && f.m_eType == _eType && f.m_sName == _bsName);
			m_listFilters.Add(new Filter { m_nStream = m_nTargetStream, m_eType = _eType, m_sName = _bsName ?? "", m_pFilter = _pFilter });
		}

		public void GetVideoOriginalTimes(int _nUpStreamIndex, out double _pdblTime, out int _pnMediaTime)
		{
			_pdblTime = StreamTime(GetStream(_nUpStreamIndex));
			_pnMediaTime = (int)(_pdblTime * 1000.0);
		}

		/// <summary>The skipped frames count as dropped; a file stream moves on by them.</summary>
		public void SkipFrames(int _nStreamIndex, int _nFramesToSkip, int _nType)
		{
			Stream s = GetStream(_nStreamIndex);
			s.m_nSkipped += _nFramesToSkip;
			if (s.m_eKind == Kind.File && !s.m_bEnded)
			{
				Settle(s);
				s.m_dblPos += _nFramesToSkip / Fps();
				Settle(s);
			}
		}

		/// <summary>The stream's time (as GetVideoOriginalTimes) as a timecode at the output rate.</summary>
		public void GetStreamOrgTimeLocal(int _nStream, out MG_TIMECODE _pTimecode)
		{
			double dblTime = StreamTime(GetStream(_nStream));
			long nSeconds = (long)dblTime;
			_pTimecode = new MG_TIMECODE();
			_pTimecode.nHours = (int)(nSeconds / 3600);
			_pTimecode.nMinutes = (int)(nSeconds % 3600 / 60);
			_pTimecode.nSeconds = (int)(nSeconds % 60);
			_pTimecode.nFrames = (int)((dblTime - nSeconds) * Fps());
		}

		#endregion

		#region IMLVideoMixer

		public void SetBackground(eVM_Background _eBackGround, int _nColor, string _bsFileName)
		{
			if (_eBackGround == eVM_Background.VM_BACKGROUND_PICTURE && !File.Exists(_bsFileName))
				throw Fail("Cannot load background picture '" + _bsFileName + "'");
			m_eBackground = _eBackGround;
			m_nBackgroundColor = _nColor;
			m_sBackgroundFile = _bsFileName ?? "";
		}

		public void GetBackground(out eVM_Background _peBackGround, out int _pnColor, out string _pbsFileName)
		{
			_peBackGround = m_eBackground;
			_pnColor = m_nBackgroundColor;
			_pbsFileName = m_sBackgroundFile;
		}

		public void SetOutputProps(ref VM_VIDEO_PROPS _pProps)
		{
			if (_pProps.picProps.nWidth <= 0 || _pProps.picProps.nHeight == 0)
				throw new COMException("Bad output size", E_INVALIDARG);
			m_vmOut = _pProps;
		}

		public void GetOutputProps(int _bGivenProps, out VM_VIDEO_PROPS _pProps)
		{
			_pProps = m_vmOut;
		}

		public void GetStreamCount(out int _pnCount)
		{
			_pnCount = m_listStreams.Count;
		}

		public void GetInputProps(int _nStreamNo, out VM_VIDEO_PROPS _pProps)
		{
			_pProps = StreamProps(GetStream(_nStreamNo));
		}

		public void GetInputRectCount(int _nStreamNo, out int _pnCount)
		{
			_pnCount = GetStream(_nStreamNo).m_arr.m_listRects.Count;
		}

		MixRect GetRect(int _nStreamNo, int _nRectNo)
		{
			List<MixRect> list = GetStream(_nStreamNo).m_arr.m_listRects;
			if (_nRectNo < 0 || _nRectNo >= list.Count)
				throw new COMException("No rectangle " + _nRectNo, E_INVALIDARG);
			return list[_nRectNo];
		}

		/// <summary>A rectangle number that is not there (-1) adds one and hands its number back.</summary>
		public void SetInputRect(int _nStreamNo, ref int _pnRectNo, ref VM_MIXING_RECT _pVMRect)
		{
			List<MixRect> list = GetStream(_nStreamNo).m_arr.m_listRects;
			if (_pnRectNo < 0 || _pnRectNo >= list.Count)
			{
				list.Add(new MixRect());
				_pnRectNo = list.Count - 1;
			}
			list[_pnRectNo].m_rect = _pVMRect;
		}

		public void GetInputRect(int _nStreamNo, int _nRectNo, out VM_MIXING_RECT _pVMRect)
		{
			_pVMRect = GetRect(_nStreamNo, _nRectNo).m_rect;
		}

		public void RemoveInputRect(int _nStreamNo, int _nRectNo)
		{
			GetRect(_nStreamNo, _nRectNo);
			GetStream(_nStreamNo).m_arr.m_listRects.RemoveAt(_nRectNo);
		}

		public void EnableStream(int _nStreamNo, int _bEnable)
		{
			GetStream(_nStreamNo).m_arr.m_bEnabled = _bEnable != 0 ? 1 : 0;
		}

		public void IsStreamEnabled(int _nStreamNo, out int _pbEnabled)
		{
			_pbEnabled = GetStream(_nStreamNo).m_arr.m_bEnabled;
		}

		/// <summary>A mask is "" (none), "RECT", "CIRCLE", "ROUNDED RECT" or an existing picture file.</summary>
		public void SetRectMask(int _nStream, int _nRect, string _bsFile)
		{
			MixRect rect = GetRect(_nStream, _nRect);
			string sMask = _bsFile ?? "";
			if (!HasMask(sMask))
				throw Fail("Cannot load mask '" + sMask + "'");
			rect.m_sMask = sMask;
		}

		public void GetRectMask(int _nStream, int _nRect, out string _pbsFile)
		{
			_pbsFile = GetRect(_nStream, _nRect).m_sMask;
		}

		public void LoopStream(int _nStreamNo, int _bLoop, int _bStopAllForEOS)
		{
			Stream s = GetStream(_nStreamNo);
			Settle(s);
			s.m_bLoop = _bLoop != 0 ? 1 : 0;
			s.m_bStopAll = _bStopAllForEOS != 0 ? 1 : 0;
		}

		public void IsStreamLooped(int _nStreamNo, out int _pbLooped, out int _pbStopAllForEOS)
		{
			Stream s = GetStream(_nStreamNo);
			_pbLooped = s.m_bLoop;
			_pbStopAllForEOS = s.m_bStopAll;
		}

		/// <summary>
		/// A bitmap of the output size in the background colour (black unless a colour background is
		/// set). The GDI handle must fit in the int: where it does not (64-bit), the call fails.
		/// </summary>
		public void CaptureBitmap(out int _phBitmap, int _bOnlyOneField)
		{
			int nWidth = m_vmOut.picProps.nWidth > 0 ? m_vmOut.picProps.nWidth : 720;
			int nHeight = m_vmOut.picProps.nHeight != 0 ? Math.Abs(m_vmOut.picProps.nHeight) : 576;
			Color col = Color.Black;
			if (m_eBackground == eVM_Background.VM_BACKGROUND_COLOR)
				col = Color.FromArgb(m_nBackgroundColor & 0xFF, (m_nBackgroundColor >> 8) & 0xFF, (m_nBackgroundColor >> 16) & 0xFF);
			using (Bitmap bmp = new Bitmap(nWidth, nHeight))
			{
				using (Graphics g = Graphics.FromImage(bmp))
					g.Clear(col);
				long nHandle = bmp.GetHbitmap().ToInt64();
				if (nHandle != (int)nHandle)
					throw Fail("The bitmap handle does not fit in 32 bits");
				_phBitmap = (int)nHandle;
			}
		}

		public void SetStreamForChromaKey(int _nStreamNo)
		{
			GetStream(_nStreamNo);
			m_nChromaStream = _nStreamNo;
		}

		void IMLVideoMixer.RemoveAllRects(int _nStreamNo) => throw new NotImplementedException();
		void IMLVideoMixer.IgnoreTime(int _nStreamNo, int _bIgnore) => throw new NotImplementedException();
		void IMLVideoMixer.IsIgnoreTime(int _nStreamNo, out int _pbIgnore) => throw new NotImplementedException();
		void IMLVideoMixer.KeepStreamRate(int _nStreamNo, int _bKeep) => throw new NotImplementedException();
		void IMLVideoMixer.IsKeepStreamRate(int _nStreamNo, out int _pbKeeped) => throw new NotImplementedException();
		void IMLVideoMixer.SetRectMaskHandle(int _nStream, int _nRect, int _lHandle, string _bsMaskName) => throw new NotImplementedException();
		void IMLVideoMixer.SetInputRect2(int _nStreamNo, ref int _pnRectNo, ref VM_MIXING_RECT _pVMRect, int _nMSecToChange) => throw new NotImplementedException();
		void IMLVideoMixer.RemoveInputRect2(int _nStreamNo, int _nRectNo, int _nMSecToChange) => throw new NotImplementedException();
		void IMLVideoMixer.SetBackground2(eVM_Background _eBackGround, int _nColor, string _bsFileName, int _nMSecToChange) => throw new NotImplementedException();
		void IMLVideoMixer.SetStreamLost(int _nStreamNo, eVM_LostShow _eLostShow) => throw new NotImplementedException();
		void IMLVideoMixer.IsStreamLost(int _nStreamNo, ref int _pbLost, out eVM_LostShow _peLostShow) => throw new NotImplementedException();
		void IMLVideoMixer.SetStreamMaxWait(int _nStreamNo, int _nMaxWaitFrames, eVM_LostShow _eLostShow) => throw new NotImplementedException();
		void IMLVideoMixer.GetStreamMaxWait(int _nStreamNo, out int _pnMaxWaitFrames, out eVM_LostShow _peLostShow) => throw new NotImplementedException();
		void IMLVideoMixer.GetStreamForChromaKey(out int _pnStreamNo) => throw new NotImplementedException();

		#endregion

		#region IMLVideoMixerScene

		Scene FindScene(string _bsName)
		{
			Scene scene = m_listScenes.Find(sc => sc.m_sName == _bsName);
			if (scene == null)
				throw Fail("No scene '" + _bsName + "'");
			return scene;
		}

		/// <summary>Stores the arrangement (order, enabled flags, rectangles, masks, gains, mutes, background); a scene of the same name is replaced.</summary>
		public void AddCurrentScene(string _bsName, string _bsDesc)
		{
			Scene scene = new Scene();
			scene.m_sName = _bsName ?? "";
			scene.m_sDesc = _bsDesc ?? "";
			scene.m_eBackground = m_eBackground;
			scene.m_nBackgroundColor = m_nBackgroundColor;
			scene.m_sBackgroundFile = m_sBackgroundFile;
			scene.m_arrOut = m_arrOut.Clone();
			foreach (Stream s in m_listStreams)
				scene.m_listStreams.Add(s.m_arr.Clone());
			int nIndex = m_listScenes.FindIndex(sc => sc.m_sName == scene.m_sName);
			if (nIndex >= 0)
				m_listScenes[nIndex] = scene;
			else
				m_listScenes.Add(scene);
		}

		public void SelectScene(string _bsScene)
		{
			Scene scene = FindScene(_bsScene);
			m_eBackground = scene.m_eBackground;
			m_nBackgroundColor = scene.m_nBackgroundColor;
			m_sBackgroundFile = scene.m_sBackgroundFile;
			m_arrOut = scene.m_arrOut.Clone();
			for (int n = 0; n < m_listStreams.Count && n < scene.m_listStreams.Count; n++)
				m_listStreams[n].m_arr = scene.m_listStreams[n].Clone();
			Renumber(ByOrder());
		}

		public void GetSceneCount(out int _pnCount)
		{
			_pnCount = m_listScenes.Count;
		}

		public void GetSceneInfo(int _nIndex, out string _pbsName, out string _pbsDesc)
		{
			if (_nIndex < 0 || _nIndex >= m_listScenes.Count)
				throw new COMException("No scene " + _nIndex, E_INVALIDARG);
			_pbsName = m_listScenes[_nIndex].m_sName;
			_pbsDesc = m_listScenes[_nIndex].m_sDesc;
		}

		public void RemoveScene(string _bsName)
		{
			m_listScenes.Remove(FindScene(_bsName));
		}

		/// <summary>The change is made at once.</summary>
		public void SelectScene2(string _bsScene, int _nMSecToChange)
		{
			SelectScene(_bsScene);
		}

		/// <summary>
		/// Moves the stream to the order position; the streams between move up or down by one.
		/// With _bRearrangeScene the rectangles stay with the positions, so the stream takes over
		/// the rectangles of the place it moves to.
		/// </summary>
		public void SetStreamOrder(int _nStream, int _nOrder, int _bRearrangeScene, int _nMSecToChange)
		{
			Stream s = GetStream(_nStream);
			List<Stream> listOrdered = ByOrder();
			List<List<MixRect>> listRects = listOrdered.ConvertAll(st => st.m_arr.m_listRects);
			listOrdered.Remove(s);
			listOrdered.Insert(Math.Max(0, Math.Min(_nOrder, listOrdered.Count)), s);
			Renumber(listOrdered);
			if (_bRearrangeScene != 0)
				for (int i = 0; i < listOrdered.Count; i++)
					listOrdered[i].m_arr.m_listRects = listRects[i];
		}

		public void GetStreamOrder(int _nStream, out int _pnOrder)
		{
			_pnOrder = GetStream(_nStream).m_arr.m_nOrder;
		}

		/// <summary>The streams at the two order positions change places; the rectangles stay with the positions.</summary>
		public void MakeTransition(int _nOrderFrom, int _nOrderTo, string _bsTransitionInfo, int _bBothStreams, int _bKeepInput, int _nMSecToChange)
		{
			List<Stream> listOrdered = ByOrder();
			if (_nOrderFrom < 0 || _nOrderFrom >= listOrdered.Count || _nOrderTo < 0 || _nOrderTo >= listOrdered.Count)
				throw new COMException("No stream at order " + _nOrderFrom + " or " + _nOrderTo, E_INVALIDARG);
			Stream sFrom = listOrdered[_nOrderFrom];
			Stream sTo = listOrdered[_nOrderTo];
			List<MixRect> listRects = sFrom.m_arr.m_listRects;
			sFrom.m_arr.m_listRects = sTo.m_arr.m_listRects;
			sTo.m_arr.m_listRects = listRects;
			sFrom.m_arr.m_nOrder = _nOrderTo;
			sTo.m_arr.m_nOrder = _nOrderFrom;
			m_sLastTransition = _bsTransitionInfo ?? "";
		}

		void IMLVideoMixerScene.GetStreamByOrder(int _nOrder, out int _pnStream) => throw new NotImplementedException();
		void IMLVideoMixerScene.SetStreamOrder2(int _nStream, int _nOrder, int _bSwapStreams, int _bRearrangeScene, int _nMSecToChange) => throw new NotImplementedException();
		void IMLVideoMixerScene.UpdateScene(string _bsScene) => throw new NotImplementedException();

		#endregion

		#region IMGMixerFiles

		/// <summary>In and out points in seconds; with no out point a file plays 60 s (the stand-in reads no files).</summary>
		public void AddFile(string _bsName, double _dblStart, double _dblStop, out int _pnStream)
		{
			CheckFile(_bsName);
			Stream s = new Stream();
			SwitchFile(s, _bsName, _dblStart, _dblStop);
			_pnStream = AddStream(s);
		}

		/// <summary>Switch type 2 changes the file at once; otherwise the file follows when the current one ends.</summary>
		public void PreLoadFile(int _nStream, string _bsFileName, double _dblStart, double _dblStop, int _lSwitchType)
		{
			Stream s = GetStream(_nStream);
			CheckFile(_bsFileName);
			if (_lSwitchType == 2)
			{
				ChangeFile(_nStream, _bsFileName, _dblStart, _dblStop);
				return;
			}
			Settle(s);
			s.m_sPreName = _bsFileName;
			s.m_dblPreStart = _dblStart;
			s.m_dblPreStop = _dblStop;
		}

		/// <summary>The stream plays the file from its in point (a device stream becomes a file stream).</summary>
		public void ChangeFile(int _nStream, string _bsFileName, double _dblStart, double _dblStop)
		{
			Stream s = GetStream(_nStream);
			CheckFile(_bsFileName);
			SwitchFile(s, _bsFileName, _dblStart, _dblStop);
		}

		/// <summary>The stream IMediaSeeking works on; -1 is every file stream.</summary>
		public void SetSeekingFile(int _nStream)
		{
			if (_nStream != -1)
				GetStream(_nStream);
			m_nSeekingFile = _nStream;
		}

		void SetPaused(int _nStream, int _bPaused)
		{
			foreach (Stream s in _nStream == -1 ? m_listStreams : new List<Stream> { GetStream(_nStream) })
			{
				Settle(s);
				s.m_bPaused = _bPaused;
			}
		}

		public void SoftPause(int _nStream)
		{
			SetPaused(_nStream, 1);
		}

		public void SoftPlay(int _nStream)
		{
			SetPaused(_nStream, 0);
		}

		/// <summary>-1 answers whether every stream is paused.</summary>
		public void IsSoftPause(int _nStream, out int _pbPaused)
		{
			if (_nStream == -1)
				_pbPaused = m_listStreams.Count > 0 && m_listStreams.TrueForAll(s => s.m_bPaused != 0) ? 1 : 0;
			else
				_pbPaused = GetStream(_nStream).m_bPaused;
		}

		public void GetFileName(int _nStream, out string _pbsFileName, out double _pdblStart, out double _pdblStop)
		{
			Stream s = GetStream(_nStream);
			if (s.m_eKind != Kind.File)
				throw Fail("Stream " + _nStream + " is not a file");
			_pbsFileName = s.m_sName;
			_pdblStart = s.m_dblStart;
			_pdblStop = s.m_dblStop;
		}

		public void RewindToStart(int _nStream)
		{
			foreach (Stream s in _nStream == -1 ? m_listStreams : new List<Stream> { GetStream(_nStream) })
			{
				Settle(s);
				s.m_dblPos = 0;
				s.m_bEnded = false;
			}
		}

		void IMGMixerFiles.GetPreLoadedFile(int _nStream, out string _pbsFileName, out double _pdblStart, out double _pdblStop, out int _pbAutoSwitch) => throw new NotImplementedException();

		#endregion

		#region IMediaSeeking (100 ns units, on the stream chosen by SetSeekingFile)

		List<Stream> SeekingStreams()
		{
			List<Stream> list = m_nSeekingFile == -1 ? m_listStreams.FindAll(s => s.m_eKind == Kind.File) : new List<Stream> { GetStream(m_nSeekingFile) };
			if (list.Count == 0 || list[0].m_eKind != Kind.File)
				throw Fail("No file to seek");
			return list;
		}

		public void GetDuration(out long pDuration)
		{
			double dblDuration = 0;
			foreach (Stream s in SeekingStreams())
				dblDuration = Math.Max(dblDuration, Duration(s));
			pDuration = (long)(dblDuration * REFTIME);
		}

		public void GetCurrentPosition(out long pCurrent)
		{
			Stream s = SeekingStreams()[0];
			Settle(s);
			pCurrent = (long)(s.m_dblPos * REFTIME);
		}

		/// <summary>Flags 1 set the position, 2 and 3 move it; the stop position is not kept.</summary>
		public void SetPositions(ref long pCurrent, uint dwCurrentFlags, ref long pStop, uint dwStopFlags)
		{
			// In this stub, current-position flags 2 and 3 both add pCurrent to the position, and
			// every flag bit above the low two is dropped. In DirectShow's IMediaSeeking,
			// incremental positioning (3) applies only to the stop position.
			uint nMode = dwCurrentFlags & 3;
			if (nMode == 0)
				return;
			foreach (Stream s in SeekingStreams())
			{
				Settle(s);
				double dblPos = pCurrent / REFTIME + (nMode == 1 ? 0 : s.m_dblPos);
				s.m_dblPos = Math.Max(0, Math.Min(Duration(s), dblPos));
				s.m_bEnded = false;
				Settle(s);
			}
		}

		void IMediaSeeking.GetCapabilities(out uint pCapabilities) => throw new NotImplementedException();
		void IMediaSeeking.CheckCapabilities(ref uint pCapabilities) => throw new NotImplementedException();
		void IMediaSeeking.IsFormatSupported(ref Guid pFormat) => throw new NotImplementedException();
		void IMediaSeeking.QueryPreferredFormat(out Guid pFormat) => throw new NotImplementedException();
		void IMediaSeeking.GetTimeFormat(out Guid pFormat) => throw new NotImplementedException();
		void IMediaSeeking.IsUsingTimeFormat(ref Guid pFormat) => throw new NotImplementedException();
		void IMediaSeeking.SetTimeFormat(ref Guid pFormat) => throw new NotImplementedException();
		void IMediaSeeking.GetStopPosition(out long pStop) => throw new NotImplementedException();
		void IMediaSeeking.ConvertTimeFormat(out long pTarget, ref Guid pTargetFormat, long Source, ref Guid pSourceFormat) => throw new NotImplementedException();
		void IMediaSeeking.GetPositions(out long pCurrent, out long pStop) => throw new NotImplementedException();
		void IMediaSeeking.GetAvailable(out long pEarliest, out long pLatest) => throw new NotImplementedException();
		void IMediaSeeking.SetRate(double dRate) => throw new NotImplementedException();
		void IMediaSeeking.GetRate(out double pdRate) => throw new NotImplementedException();
		void IMediaSeeking.GetPreroll(out long pllPreroll) => throw new NotImplementedException();

		#endregion

		#region IMGDeviceConfig (on the stream chosen by SetTargetStream; a prepared device first)

		public void GetAvailableDeviceCount(out int _pnDeviceCount, eMGDeviceType _eDeviceType)
		{
			_pnDeviceCount = DeviceNames(TypeIndex(_eDeviceType)).Length;
		}

		public void GetDeviceName(int _nDevice, out string _pbsName, eMGDeviceType _eDeviceType)
		{
			GetDeviceName(TypeIndex(_eDeviceType), _nDevice, out _pbsName);
		}

		/// <summary>A new device starts at its first line and format.</summary>
		public void SetDevice(string _bsDevice, eMGDeviceType _eDeviceType)
		{
			int nType = TypeIndex(_eDeviceType);
			CheckDevice(nType, _bsDevice, nType == 1);
			DeviceSettings dev = TargetDevice();
			if (dev.m_arrNames[nType] != _bsDevice)
			{
				dev.m_arrNames[nType] = _bsDevice ?? "";
				dev.m_arrLines[nType] = 0;
				dev.m_arrFormats[nType] = 0;
			}
		}

		public void GetDevice(out string _pbsDevice, eMGDeviceType _eDeviceType)
		{
			_pbsDevice = TargetDevice().m_arrNames[TypeIndex(_eDeviceType)];
		}

		public void ShowDeviceProps(eMGDeviceProps _eDeviceProps, eMGDeviceType _eDeviceType)
		{
			DeviceSettings dev = TargetDevice();
			int nType = TypeIndex(_eDeviceType);
			string sText = "Device: " + dev.m_arrNames[nType] + "\nLine: " + s_arrLines[nType][dev.m_arrLines[nType]] + "\nFormat: " + FormatName(dev, nType) + "\n";
			Stubs.StubObjects.ShowText(0, (_eDeviceProps == eMGDeviceProps.eMGDevicePropsDriver ? "Device" : "Crossbar") + " properties (stream " + (m_nTargetStream + 1) + ")", sText);
		}

		public void GetLinesCount(out int _pnCount, eMGDeviceType _eDeviceType)
		{
			TargetDevice();
			_pnCount = s_arrLines[TypeIndex(_eDeviceType)].Length;
		}

		public void GetLineName(int _nIndex, out string _pbsName, eMGDeviceType _eDeviceType)
		{
			TargetDevice();
			string[] arrLines = s_arrLines[TypeIndex(_eDeviceType)];
			if (_nIndex < 0 || _nIndex >= arrLines.Length)
				throw new COMException("No line " + _nIndex, E_INVALIDARG);
			_pbsName = arrLines[_nIndex];
		}

		public void SetLine(int _nIndex, eMGDeviceType _eDeviceType)
		{
			int nType = TypeIndex(_eDeviceType);
			DeviceSettings dev = TargetDevice();
			if (_nIndex < 0 || _nIndex >= s_arrLines[nType].Length)
				throw new COMException("No line " + _nIndex, E_INVALIDARG);
			dev.m_arrLines[nType] = _nIndex;
		}

		public void GetLine(out int _pnIndex, eMGDeviceType _eDeviceType)
		{
			_pnIndex = TargetDevice().m_arrLines[TypeIndex(_eDeviceType)];
		}

		static int FormatCount(int _nType)
		{
			return _nType == 0 ? s_arrVideoFormats.Length : s_arrAudioFormats.Length;
		}

		public void GetFormatCount(out int _pnCount, eMGDeviceType _eDeviceType)
		{
			TargetDevice();
			_pnCount = FormatCount(TypeIndex(_eDeviceType));
		}

		public void GetFormatName(int _nIndex, out string _pbsName, eMGDeviceType _eDeviceType)
		{
			int nType = TypeIndex(_eDeviceType);
			TargetDevice();
			if (_nIndex < 0 || _nIndex >= FormatCount(nType))
				throw new COMException("No format " + _nIndex, E_INVALIDARG);
			_pbsName = nType == 0 ? s_arrVideoFormats[_nIndex].m_sName : s_arrAudioFormats[_nIndex];
		}

		public void SetFormat(int _nIndex, eMGDeviceType _eDeviceType)
		{
			int nType = TypeIndex(_eDeviceType);
			DeviceSettings dev = TargetDevice();
			if (_nIndex < 0 || _nIndex >= FormatCount(nType))
				throw new COMException("No format " + _nIndex, E_INVALIDARG);
			dev.m_arrFormats[nType] = _nIndex;
		}

		/// <summary>-1 with the custom format.</summary>
		public void GetFormat(out int _pnIndex, out string _pbsName, eMGDeviceType _eDeviceType)
		{
			int nType = TypeIndex(_eDeviceType);
			DeviceSettings dev = TargetDevice();
			_pnIndex = dev.m_arrFormats[nType];
			_pbsName = FormatName(dev, nType);
		}

		public void SetCustomFormat(ref MG_VID_PROPS _pVidProps, ref MG_AUD_PROPS _pAudProps, eMGDeviceType _eDeviceType)
		{
			DeviceSettings dev = TargetDevice();
			if (TypeIndex(_eDeviceType) != 0 || _pVidProps.nWidth <= 0 || _pVidProps.nHeight <= 0 || _pVidProps.dblRate <= 0)
				throw new COMException("Unsupported custom format", E_INVALIDARG);
			dev.m_arrFormats[0] = -1;
			dev.m_vidCustom = _pVidProps;
		}

		void IMGDeviceConfig.GetFormatProps(int _nIndex, out MG_VID_PROPS _pVidProps, out MG_AUD_PROPS _pAudProps, eMGDeviceType _eDeviceType) => throw new NotImplementedException();
		void IMGDeviceConfig.GetCurFormatProps(out int _pnIndex, out MG_VID_PROPS _pVidProps, out MG_AUD_PROPS _pAudProps, eMGDeviceType _eDeviceType) => throw new NotImplementedException();

		#endregion

		#region IMLChromaKey (on the stream chosen by SetStreamForChromaKey)

		public void CreateKeyAdjust(out IKeyAdjust _ppKeyAdjust, int _hWndPreview, int _hWndNotify)
		{
			_ppKeyAdjust = new CoKeyAdjust(GetStream(m_nChromaStream).m_vmKey, _hWndPreview);
		}

		public void ApplyKey(IKeyAdjust _pKeyAdjust)
		{
			CoKeyAdjust keyAdjust = _pKeyAdjust as CoKeyAdjust;
			if (keyAdjust == null)
				throw new COMException("Not a key adjust object of this mixer", E_INVALIDARG);
			GetStream(m_nChromaStream).m_vmKey = CoKeyAdjust.CopyKey(keyAdjust.m_vmKey);
		}

		void IMLChromaKey.SetChromaKey(ref VM_CHROMA_KEY3 _pvmKey) => throw new NotImplementedException();
		void IMLChromaKey.GetChromaKey(out VM_CHROMA_KEY3 _pvmKey) => throw new NotImplementedException();
		void IMLChromaKey.SetPreviewBackground(string _bsFileName) => throw new NotImplementedException();
		void IMLChromaKey.GetPreviewBackground(out string _pbsFileName) => throw new NotImplementedException();
		void IMLChromaKey.SetPreviewBackgroundHandle(int _hBitmap) => throw new NotImplementedException();
		void IMLChromaKey.CreateKeyAdjustVB(out object _ppKeyAdjustUnk, int _hWndPreview, int _hWndNotify) => throw new NotImplementedException();
		void IMLChromaKey.CreateKeyAdjust2(out object _ppKeyAdjustUnk, int _nWidth, int _nHeight, double _dblFPS, int _hWndPreview, int _hWndNotify) => throw new NotImplementedException();

		#endregion

		#region Project file (SaveToFile, LoadFromFile)

		// One record a line, fields separated by tabs; in text fields \ t n r are written as \\ \t \n \r.
		// Numbers are invariant. "stream" records are followed by their "device", "key", "arr" and
		// "rect" records; "scene" records by their "background", "outaudio", "arr" and "rect" ones.

		static string Esc(string _s)
		{
			return (_s ?? "").Replace("\\", "\\\\").Replace("\t", "\\t").Replace("\n", "\\n").Replace("\r", "\\r");
		}

		static string Unesc(string _s)
		{
			StringBuilder sb = new StringBuilder();
			for (int i = 0; i < _s.Length; i++)
			{
				if (_s[i] == '\\' && i + 1 < _s.Length)
				{
					char c = _s[++i];
					sb.Append(c == 't' ? '\t' : c == 'n' ? '\n' : c == 'r' ? '\r' : c);
				}
				else
					sb.Append(_s[i]);
			}
			return sb.ToString();
		}

		static string Num(double _dbl)
		{
			return _dbl.ToString("R", CultureInfo.InvariantCulture);
		}

		static void Line(StringBuilder _sb, params object[] _arrFields)
		{
			for (int i = 0; i < _arrFields.Length; i++)
			{
				object o = _arrFields[i];
				if (i > 0)
					_sb.Append('\t');
				_sb.Append(o is string ? Esc((string)o) : o is double ? Num((double)o) : o is Enum ? Convert.ToInt32(o).ToString(CultureInfo.InvariantCulture) : Convert.ToString(o, CultureInfo.InvariantCulture));
			}
			_sb.Append('\n');
		}

		static void WriteArrangement(StringBuilder _sb, Arrangement _arr)
		{
			Line(_sb, "arr", _arr.m_bEnabled, _arr.m_nOrder, _arr.m_arrGain[0], _arr.m_arrGain[1], _arr.m_bMute);
			foreach (MixRect rect in _arr.m_listRects)
			{
				VM_MIXING_RECT r = rect.m_rect;
				Line(_sb, "rect", r.rcSource.left, r.rcSource.top, r.rcSource.right, r.rcSource.bottom, r.rcTarget.left, r.rcTarget.top, r.rcTarget.right, r.rcTarget.bottom,
					r.dblAlpha, r.nBorderWidth, r.nBorderColor, r.dblViewAngle, r.dblHorzAngle, r.dblVertAngle, r.dblHorzOffset, r.dblVertOffset, r.eProcess, rect.m_sMask);
			}
		}

		string Save()
		{
			StringBuilder sb = new StringBuilder();
			sb.Append(FILE_HEADER + "\n");
			Line(sb, "name", m_sName);
			Line(sb, "output", m_vmOut.picProps.fccType, m_vmOut.picProps.nWidth, m_vmOut.picProps.nHeight, m_vmOut.picProps.nRowWidth, m_vmOut.nAspectX, m_vmOut.nAspectY,
				m_vmOut.dblStreamFPS, m_vmOut.eInterlace, m_audOut.nChannels, m_audOut.nSamplesPerSec, m_audOut.nBitsPerSample);
			Line(sb, "preview", m_bAudioEnabled, m_arrVolume[0], m_arrVolume[1], m_bVideoEnabled, m_bKeepAspect, m_eDeinterlace, m_bUseStreamPreview);
			Line(sb, "background", m_eBackground, m_nBackgroundColor, m_sBackgroundFile);
			Line(sb, "outaudio", m_arrOut.m_arrGain[0], m_arrOut.m_arrGain[1], m_arrOut.m_bMute);
			foreach (Stream s in m_listStreams)
			{
				Settle(s);
				Line(sb, "stream", s.m_eKind, s.m_sName, s.m_dblStart, s.m_dblStop, s.m_bLoop, s.m_bStopAll, s.m_bPaused, s.m_dblPos, s.m_bEnded ? 1 : 0,
					s.m_sPreName == null ? 0 : 1, s.m_sPreName ?? "", s.m_dblPreStart, s.m_dblPreStop);
				if (s.m_dev != null)
					Line(sb, "device", s.m_dev.m_arrNames[0], s.m_dev.m_arrNames[1], s.m_dev.m_arrLines[0], s.m_dev.m_arrLines[1], s.m_dev.m_arrFormats[0], s.m_dev.m_arrFormats[1],
						s.m_dev.m_vidCustom.nWidth, s.m_dev.m_vidCustom.nHeight, s.m_dev.m_vidCustom.dblRate);
				List<object> listKey = new List<object> { "key", s.m_vmKey.eType, s.m_vmKey.nKeysUsed, s.m_vmKey.nEdgesSmooth, s.m_vmKey.bColorCancel, s.m_vmKey.nInterlacedVideo, s.m_vmKey.nInverseKey };
				foreach (VM_KEY3 k in s.m_vmKey.arrKeys)
					listKey.AddRange(new object[] { k.nValue, k.nDelta, k.nSmoothRange, k.nAlpha, k.nCancelRange, k.nCancelPower, k.nCancelChroma, k.nCancelLuma, k.nCancelAlpha });
				Line(sb, listKey.ToArray());
				WriteArrangement(sb, s.m_arr);
			}
			foreach (Scene scene in m_listScenes)
			{
				Line(sb, "scene", scene.m_sName, scene.m_sDesc);
				Line(sb, "background", scene.m_eBackground, scene.m_nBackgroundColor, scene.m_sBackgroundFile);
				Line(sb, "outaudio", scene.m_arrOut.m_arrGain[0], scene.m_arrOut.m_arrGain[1], scene.m_arrOut.m_bMute);
				foreach (Arrangement arr in scene.m_listStreams)
					WriteArrangement(sb, arr);
			}
			return sb.ToString();
		}

		void Load(string[] _arrLines)
		{
			if (_arrLines.Length == 0 || _arrLines[0] != FILE_HEADER)
				throw new InvalidDataException("not a mixer stand-in project file");
			Stream s = null;
			Scene scene = null;
			Arrangement arr = null;
			for (int nLine = 1; nLine < _arrLines.Length; nLine++)
			{
				if (_arrLines[nLine] == "")
					continue;
				string[] f = _arrLines[nLine].Split('\t');
				int nField = 1;
				Func<int> I = () => int.Parse(f[nField++], CultureInfo.InvariantCulture);
				Func<double> D = () => double.Parse(f[nField++], CultureInfo.InvariantCulture);
				Func<string> S = () => Unesc(f[nField++]);
				switch (f[0])
				{
					case "name":
						m_sName = S();
						break;
					case "output":
						m_vmOut.picProps.fccType = I(); m_vmOut.picProps.nWidth = I(); m_vmOut.picProps.nHeight = I(); m_vmOut.picProps.nRowWidth = I();
						m_vmOut.nAspectX = I(); m_vmOut.nAspectY = I(); m_vmOut.dblStreamFPS = D(); m_vmOut.eInterlace = (eVM_Interlace)I();
						m_audOut.nChannels = I(); m_audOut.nSamplesPerSec = I(); m_audOut.nBitsPerSample = I();
						break;
					case "preview":
						m_bAudioEnabled = I(); m_arrVolume[0] = D(); m_arrVolume[1] = D(); m_bVideoEnabled = I(); m_bKeepAspect = I();
						m_eDeinterlace = (eMGPreviewDeinterlace)I(); m_bUseStreamPreview = I();
						break;
					case "background":
						if (scene != null) { scene.m_eBackground = (eVM_Background)I(); scene.m_nBackgroundColor = I(); scene.m_sBackgroundFile = S(); }
						else { m_eBackground = (eVM_Background)I(); m_nBackgroundColor = I(); m_sBackgroundFile = S(); }
						break;
					case "outaudio":
						Arrangement arrOut = scene != null ? scene.m_arrOut : m_arrOut;
						arrOut.m_arrGain[0] = D(); arrOut.m_arrGain[1] = D(); arrOut.m_bMute = I();
						break;
					case "stream":
						if (scene != null)
							throw new InvalidDataException("stream after scene, line " + (nLine + 1));
						s = new Stream();
						s.m_eKind = (Kind)I(); s.m_sName = S(); s.m_dblStart = D(); s.m_dblStop = D(); s.m_bLoop = I(); s.m_bStopAll = I(); s.m_bPaused = I();
						s.m_dblPos = D(); s.m_bEnded = I() != 0;
						bool bPre = I() != 0; string sPre = S(); s.m_sPreName = bPre ? sPre : null; s.m_dblPreStart = D(); s.m_dblPreStop = D();
						if (s.m_eKind == Kind.Device)
							s.m_dev = new DeviceSettings();
						m_listStreams.Add(s);
						arr = null;
						break;
					case "device":
						s.m_dev = new DeviceSettings();
						s.m_dev.m_arrNames[0] = S(); s.m_dev.m_arrNames[1] = S(); s.m_dev.m_arrLines[0] = I(); s.m_dev.m_arrLines[1] = I();
						s.m_dev.m_arrFormats[0] = I(); s.m_dev.m_arrFormats[1] = I();
						s.m_dev.m_vidCustom.nWidth = I(); s.m_dev.m_vidCustom.nHeight = I(); s.m_dev.m_vidCustom.dblRate = D();
						if (s.m_dev.m_arrLines[0] < 0 || s.m_dev.m_arrLines[0] >= s_arrLines[0].Length || s.m_dev.m_arrLines[1] < 0 || s.m_dev.m_arrLines[1] >= s_arrLines[1].Length
							|| s.m_dev.m_arrFormats[0] < -1 || s.m_dev.m_arrFormats[0] >= s_arrVideoFormats.Length || s.m_dev.m_arrFormats[1] < 0 || s.m_dev.m_arrFormats[1] >= s_arrAudioFormats.Length)
							throw new InvalidDataException("bad device line or format, line " + (nLine + 1));
						break;
					case "key":
						s.m_vmKey.eType = (eVM_ChromaKey)I(); s.m_vmKey.nKeysUsed = I(); s.m_vmKey.nEdgesSmooth = I(); s.m_vmKey.bColorCancel = I();
						s.m_vmKey.nInterlacedVideo = I(); s.m_vmKey.nInverseKey = I();
						for (int k = 0; k < 16; k++)
						{
							VM_KEY3 key = new VM_KEY3();
							key.nValue = I(); key.nDelta = I(); key.nSmoothRange = I(); key.nAlpha = I(); key.nCancelRange = I(); key.nCancelPower = I();
							key.nCancelChroma = I(); key.nCancelLuma = I(); key.nCancelAlpha = I();
							s.m_vmKey.arrKeys[k] = key;
						}
						break;
					case "arr":
						arr = new Arrangement();
						arr.m_bEnabled = I(); arr.m_nOrder = I(); arr.m_arrGain[0] = D(); arr.m_arrGain[1] = D(); arr.m_bMute = I();
						if (scene != null)
							scene.m_listStreams.Add(arr);
						else
							s.m_arr = arr;
						break;
					case "rect":
						MixRect rect = new MixRect();
						rect.m_rect.rcSource.left = I(); rect.m_rect.rcSource.top = I(); rect.m_rect.rcSource.right = I(); rect.m_rect.rcSource.bottom = I();
						rect.m_rect.rcTarget.left = I(); rect.m_rect.rcTarget.top = I(); rect.m_rect.rcTarget.right = I(); rect.m_rect.rcTarget.bottom = I();
						rect.m_rect.dblAlpha = D(); rect.m_rect.nBorderWidth = I(); rect.m_rect.nBorderColor = I();
						rect.m_rect.dblViewAngle = D(); rect.m_rect.dblHorzAngle = D(); rect.m_rect.dblVertAngle = D();
						rect.m_rect.dblHorzOffset = D(); rect.m_rect.dblVertOffset = D(); rect.m_rect.eProcess = (eVM_Process)I(); rect.m_sMask = S();
						arr.m_listRects.Add(rect);
						break;
					case "scene":
						scene = new Scene();
						scene.m_sName = S(); scene.m_sDesc = S();
						m_listScenes.Add(scene);
						arr = null;
						break;
					default:
						throw new InvalidDataException("unknown record '" + f[0] + "', line " + (nLine + 1));
				}
			}
			Renumber(ByOrder());
		}

		#endregion
	}
}
