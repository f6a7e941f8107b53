// Shared part of the capture and output stand-ins in stubs/ (AVI, DV file, DV tape, Windows Media, RTMP, DeckLink): the
// source and name from Init, the run state, the time since Start (kept at Stop), and Start/Stop/Close, which list the
// object under its name while it runs. The MPEG-2 capture, which has a state of its own, uses only TimeCode.
using System;

namespace Stubs
{
	/// <summary>Public because the public stand-ins derive from it; its constructor is internal, so only stubs/ can.</summary>
	public abstract class StubCapture
	{
		readonly string m_strWhat;
		protected object m_objSource;
		protected string m_strName;
		protected bool m_bRunning;
		DateTime m_dtStart;
		TimeSpan m_tsDuration;

		/// <summary>strWhat names the stand-in in the error that Start gives before Init, e.g. "AVI capture".</summary>
		internal StubCapture(string strWhat)
		{
			m_strWhat = strWhat;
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
				throw new InvalidOperationException("The " + m_strWhat + " is not initialised");
			Starting();
			m_bRunning = true;
			m_dtStart = DateTime.UtcNow;
			m_tsDuration = TimeSpan.Zero;
			StubObjects.SetRunning(this, m_strName, true);
		}

		/// <summary>A stand-in's own checks and files at Start, after the check for Init and before it runs.</summary>
		protected virtual void Starting()
		{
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

		/// <summary>The time since Start while running, else from Start to Stop (zero before Start and after Close).</summary>
		protected TimeSpan Duration
		{
			get { return m_bRunning ? DateTime.UtcNow - m_dtStart : m_tsDuration; }
		}

		/// <summary>A time span as hours, minutes, seconds and frames of 25 a second, to fill a library's MG_TIMECODE.</summary>
		internal static void TimeCode(TimeSpan ts, out int nHours, out int nMinutes, out int nSeconds, out int nFrames)
		{
			nHours = (int)ts.TotalHours;
			nMinutes = ts.Minutes;
			nSeconds = ts.Seconds;
			nFrames = ts.Milliseconds * 25 / 1000;
		}
	}
}
