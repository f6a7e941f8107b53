// Stands in for the DV tape output (DVCAPTURELib.CoDVTapeCaptureClass), which records the mixer's output to a DV device
// over FireWire. No device is driven: it keeps the chosen device, the source and name from Init and its run state.
// Devices come from MG_DV_DEVICES (';'-separated; unset: one stand-in device).
using System;
using Stubs;

namespace DVCAPTURELib
{
	public class CoDVTapeCaptureClass : StubCapture
	{
		string m_strDevice;

		public CoDVTapeCaptureClass() : base("DV capture")
		{
		}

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

		protected override void Starting()
		{
			if (m_strDevice == null)
				throw new InvalidOperationException("No DV device is selected");
		}
	}
}
