// Stands in for the DV tape output (DVCAPTURELib.CoDVTapeCaptureClass), which records the mixer's output to a DV device
// over FireWire. No device is driven: it keeps the chosen device, the source and name from Init and its run state.
// Devices come from MG_DV_DEVICES (';'-separated; unset: one stand-in device).
using System;
using Stubs;

namespace DVCAPTURELib
{
	public class CoDVTapeCaptureClass
	{
		string m_strDevice;
		object m_objSource;
		string m_strName;
		bool m_bRunning;
		DateTime m_dtStart;

		static string[] Devices()
		{
			return StubObjects.Names("MG_DV_DEVICES", "Stand-in DV Device");
		}

		public void GetAvailableDeviceCount(out int pnCount)
		{
			pnCount = Devices().Length;
		}

		public void GetDeviceName(int nIndex, out string pbsName)
		{
			string[] arrDevices = Devices();
			if (nIndex < 0 || nIndex >= arrDevices.Length)
				throw new ArgumentOutOfRangeException("nIndex", "No DV device " + nIndex);
			pbsName = arrDevices[nIndex];
		}

		public void SelectDevice(string bsName)
		{
			if (Array.IndexOf(Devices(), bsName) < 0)
				throw new ArgumentException("No DV device named '" + bsName + "'", "bsName");
			m_strDevice = bsName;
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
				throw new InvalidOperationException("The DV capture is not initialised");
			if (m_strDevice == null)
				throw new InvalidOperationException("No DV device is selected");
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
