// Stands in for the MPEG-2 capture object (MPEGCAPTURELib.CoMPEGCaptureClass), which encodes an MG object's video and
// audio into an MPEG-2 program or transport stream file. Nothing is encoded: it keeps the codec properties, the file
// name and its run state, creates an empty file at Start and at each switch, and reports the time since Start as the
// capture duration.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using Stubs;

namespace MPEGCAPTURELib
{
	public class CoMPEGCaptureClass
	{
		eMGState m_eState = eMGState.STATE_NULL;
		object m_objSource;
		string m_strName;
		bool m_bVideo = true;
		bool m_bAudio = true;
		MG_MPEG2_PROPS m_props = new MG_MPEG2_PROPS { eStreamType = eMPEG_StreamType.MLMUX_PROG_STREAM, nVideoBitrate = 6000, nAudioBitrate = 224 };
		string m_strFileName;
		bool m_bAddTimestamp;
		bool m_bDirectConnect;
		string m_strCurrentFile;
		int m_nFileNumber;
		readonly List<string> m_listFiles = new List<string>();
		readonly Stopwatch m_watchCapture = new Stopwatch();
		TimeSpan m_tsFileStart;

		public void GetInfo(out MGO_INFO pInfo)
		{
			pInfo = new MGO_INFO();
			pInfo.eState = m_eState;
		}

		public void EnableVideo(int nIndex, int bEnable)
		{
			m_bVideo = bEnable != 0;
		}

		public void EnableAudio(int nIndex, int bEnable)
		{
			m_bAudio = bEnable != 0;
		}

		public void Init(object pSource, string bsName)
		{
			if (pSource == null)
				throw new ArgumentNullException("pSource");
			m_objSource = pSource;
			m_strName = bsName;
			m_eState = eMGState.STATE_INIT;
		}

		public void ConnectToObject(object pSource)
		{
			if (m_eState == eMGState.STATE_NULL)
				throw new InvalidOperationException("The capture object is not initialised");
			if (pSource == null)
				throw new ArgumentNullException("pSource");
			m_objSource = pSource;
		}

		/// <summary>Stops a running capture and disconnects.</summary>
		public void Close()
		{
			m_watchCapture.Reset();
			m_eState = eMGState.STATE_NULL;
			m_objSource = null;
		}

		public void GetCodecProps(out MG_MPEG2_PROPS pProps)
		{
			pProps = m_props;
		}

		public void SetCodecProps(ref MG_MPEG2_PROPS pProps)
		{
			m_props = pProps;
		}

		/// <summary>With bAddTimestamp set, each file's name gets the time it was started before its extension.</summary>
		public void SetFileName(string bsFileName, int bAddTimestamp)
		{
			m_strFileName = bsFileName;
			m_bAddTimestamp = bAddTimestamp != 0;
		}

		public void Start(int bDirectConnect)
		{
			if (m_eState == eMGState.STATE_NULL)
				throw new InvalidOperationException("The capture object is not initialised");
			if (string.IsNullOrEmpty(m_strFileName))
				throw new InvalidOperationException("No file name is set");
			m_bDirectConnect = bDirectConnect != 0;
			m_nFileNumber = 1;
			OpenFile(FileName(m_strFileName, m_nFileNumber));
			m_watchCapture.Restart();
			m_tsFileStart = TimeSpan.Zero;
			m_eState = eMGState.STATE_RUNNING;
		}

		/// <summary>Does nothing when the capture is not running.</summary>
		public void Stop()
		{
			if (m_eState != eMGState.STATE_RUNNING)
				return;
			m_watchCapture.Stop();
			m_eState = eMGState.STATE_INIT;
		}

		/// <summary>
		/// Closes the current file and goes on in the next one: the given name, or with an empty name the set
		/// name numbered _2, _3 and so on. Returns the statistics of the finished file.
		/// </summary>
		public void SwitchToNext(string bsNextFileName, out MG_CAPTURE_STAT pStat)
		{
			if (m_eState != eMGState.STATE_RUNNING)
				throw new InvalidOperationException("The capture is not running");
			TimeSpan tsNow = m_watchCapture.Elapsed;
			pStat = new MG_CAPTURE_STAT();
			pStat.currentDuration = TimeCode(tsNow - m_tsFileStart);
			m_nFileNumber++;
			OpenFile(string.IsNullOrEmpty(bsNextFileName) ? FileName(m_strFileName, m_nFileNumber) : FileName(bsNextFileName, 1));
			m_tsFileStart = tsNow;
		}

		public void GetStatistics(out MG_CAPTURE_STAT pStat)
		{
			pStat = new MG_CAPTURE_STAT();
			pStat.currentDuration = TimeCode(m_watchCapture.Elapsed);
		}

		/// <summary>Fixed buffer figures while capturing, zeros otherwise.</summary>
		public void GetBufferingInfo(out MG_MLMUX_BUFFERS pMuxBuffers, out MG_MLSOURCE_BUFFERS pSourceBuffers)
		{
			pMuxBuffers = new MG_MLMUX_BUFFERS();
			pSourceBuffers = new MG_MLSOURCE_BUFFERS();
			if (m_eState != eMGState.STATE_RUNNING)
				return;
			pMuxBuffers.nVideoBuffered = 1;
			pMuxBuffers.nAudioBuffered = 1;
			pSourceBuffers.nVideoBuffered = 3;
			pSourceBuffers.nVideoBuffers = 16;
			pSourceBuffers.nVideoBuffersUsed = 3;
			pSourceBuffers.nAudioBuffered = 3;
			pSourceBuffers.nAudioBuffers = 16;
			pSourceBuffers.nAudioBuffersUsed = 3;
		}

		public void ShowProps(int hwndParent)
		{
			string text =
				"Stream type: " + (m_props.eStreamType == eMPEG_StreamType.MLMUX_PROG_STREAM ? "MPEG-2 program stream" : "MPEG-2 transport stream") + "\n" +
				"Video bitrate: " + m_props.nVideoBitrate + " kbit/s\n" +
				"Audio bitrate: " + m_props.nAudioBitrate + " kbit/s\n" +
				"Video: " + (m_bVideo ? "on" : "off") + ", audio: " + (m_bAudio ? "on" : "off") + "\n" +
				"Source: " + (MGCORELib.CoMGObjectInfoClass.NameOf(m_objSource) ?? "none") + "\n" +
				"File: " + (m_strFileName ?? "none") + (m_bAddTimestamp ? " (with timestamp)" : "") + "\n" +
				"State: " + m_eState + "\n\n" +
				"(Stand-in: the settings are shown, not edited; the files are created empty.)";
			StubObjects.ShowText(hwndParent, "MPEG-2 Capture Properties", text);
		}

		string FileName(string strName, int nNumber)
		{
			string strExt = Path.GetExtension(strName);
			string strBase = strName.Substring(0, strName.Length - strExt.Length);
			if (nNumber > 1)
				strBase += "_" + nNumber;
			if (m_bAddTimestamp)
				strBase += "_" + DateTime.Now.ToString("yyyyMMdd_HHmmss");
			return strBase + strExt;
		}

		void OpenFile(string strPath)
		{
			File.Create(strPath).Dispose();
			m_strCurrentFile = strPath;
			m_listFiles.Add(strPath);
		}

		static MG_TIMECODE TimeCode(TimeSpan ts)
		{
			MG_TIMECODE tc = new MG_TIMECODE();
			StubCapture.TimeCode(ts, out tc.nHours, out tc.nMinutes, out tc.nSeconds, out tc.nFrames);
			return tc;
		}
	}
}
