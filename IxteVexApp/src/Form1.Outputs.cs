/*
 * Handles the output side of the mixer form: the file-position trackbar and its timer, mixer event
 * callbacks, the output devices, and the capture and streaming sinks. The position handlers select
 * a stream on m_objVideoMixer and then read or set times through its IMediaSeeking interface.
 * Every sink is given m_objVideoMixer in Init. The sink handlers follow the same order: Close,
 * then configure, Init and Start. A failure unchecks the control that started the sink, and
 * unchecking re-enters the same handler. m_bCaptureInit stops InitCapture from listing the output
 * devices again until a resolution change clears it.
 */
using System;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace IxteVexApp
{
	/// <summary>
	/// Summary description for Form1.
	/// </summary>
	public partial class Form1 : System.Windows.Forms.Form
	{
		/// <summary>
		/// Scroll only previews the time the thumb points to and shows it in the label. The seek
		/// happens in the capture-changed handler when the mouse is released.
		/// </summary>
		private void trackBarFilePos_Scroll(object sender, System.EventArgs e)
		{
			try
			{
				// A negative index means no stream is selected, so the label is left unchanged.
				int nSel = GetSelStream();
				if (nSel >= 0)
				{
					// The stream index is set on the mixer before it is read as IMediaSeeking, the
					// same order the other position handlers use.
					m_objVideoMixer.SetSeekingFile(nSel);
					VelneLor.IMediaSeeking objMediaSeeking = m_objVideoMixer;
					long nDurations = 0;
					objMediaSeeking.GetDuration(out nDurations);
					// The thumb value is scaled by the duration, using long arithmetic because
					// Value is promoted to long. Example: Value 250, Maximum 1000 and duration
					// 600000 give 150000.
					long nNewPos = trackBarFilePos.Value*nDurations/trackBarFilePos.Maximum;
					labelPosCur.Text = RefTime2String(nNewPos) + " / " + RefTime2String(nDurations);
				}
			}
			catch (System.Exception)
			{
			}
		}

		/// <summary>
		/// MouseCaptureChanged fires both when a drag starts and when it ends. The seek runs only
		/// once capture is released, and the timer skips its updates while capture is held, so the
		/// thumb is not moved during a drag.
		/// </summary>
		private void trackBarFilePos_MouseCaptureChanged(object sender, System.EventArgs e)
		{
			if (!trackBarFilePos.Capture)
			{
				try
				{
					int nSel = GetSelStream();
					if (nSel >= 0)
					{
						m_objVideoMixer.SetSeekingFile(nSel);
					}
					else
					{
						// With no stream selected, -1 is passed and the seek still runs, unlike
						// the Scroll handler, which does nothing in that case.
						m_objVideoMixer.SetSeekingFile(-1);
					}
					VelneLor.IMediaSeeking objMediaSeeking = m_objVideoMixer;
					long nDurations = 0;
					objMediaSeeking.GetDuration(out nDurations);
					// Same scaling as in Scroll: the thumb fraction times the duration.
					long nNewPos = trackBarFilePos.Value*nDurations/trackBarFilePos.Maximum;
					// The same variable is passed as both the current and the stop position. Flag
					// 1 applies to the current position only, and NoPositioning leaves the stop
					// position unchanged.
					objMediaSeeking.SetPositions(ref nNewPos, 1, ref nNewPos, (uint)VelneLor.AM_SEEKING_SeekingFlags.AM_SEEKING_NoPositioning);
				}
				catch (System.Exception)
				{
				}
			}
		}

		/// <summary>
		/// A click jumps the thumb to the pointer. A 12-pixel margin at each end is taken off the
		/// track. Example: width 224, click at X 112 and Maximum 1000 give 100*1000/200 = 500. The
		/// result is then clamped to the range 0..Maximum.
		/// </summary>
		private void trackBarFilePos_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			Rectangle rc = trackBarFilePos.ClientRectangle;
			int nPos = (e.X-12)*trackBarFilePos.Maximum/(rc.Width-24);
			nPos = nPos > 0 ? nPos : 0;
			nPos = nPos < trackBarFilePos.Maximum ? nPos : trackBarFilePos.Maximum;
			trackBarFilePos.Value = nPos;
		}

		/// <summary>
		/// Polls the playing position so the thumb and label follow playback. It does nothing while
		/// the user holds the thumb.
		/// </summary>
		private void timerPos_Tick(object sender, System.EventArgs e)
		{
			if (!trackBarFilePos.Capture)
			{
				try
				{
					int nSel = GetSelStream();
					if (nSel >= 0)
					{
						m_objVideoMixer.SetSeekingFile(nSel);
						VelneLor.IMediaSeeking objMediaSeeking = m_objVideoMixer;
						long nCurrDurations = 0;
						objMediaSeeking.GetDuration(out nCurrDurations);
						long nCurrPos = 0;
						objMediaSeeking.GetCurrentPosition(out nCurrPos);
						// The position is scaled to the trackbar range. Example: position 300,
						// duration 600 and Maximum 1000 give 500. A zero duration throws a divide
						// exception, which the catch swallows, so the display keeps its old
						// values.
						trackBarFilePos.Value = (int) (nCurrPos*trackBarFilePos.Maximum/nCurrDurations);
						labelPosCur.Text = RefTime2String(nCurrPos) + " / " + RefTime2String(nCurrDurations);
					}
				}
				catch (System.Exception)
				{
				}
			}
		}

		/// <summary>
		/// Mixer events can arrive off the UI thread. The handler re-enters itself through a
		/// synchronous Invoke so the list and message box work runs on the form's thread. The
		/// IsDisposed check comes first so no Invoke is made on a closed form.
		/// </summary>
		private void VideoMixer_OnEvent(System.Int32 _lEventCode, System.Int32 _lParam1, System.Int32 _lParam2, System.Int32 _lExtParam)
		{
			if (this.IsDisposed)
				return;
			if (this.InvokeRequired)
			{
				VideoMixer_OnEvent_Callback d = new VideoMixer_OnEvent_Callback(VideoMixer_OnEvent);
				this.Invoke(d, new object[] {_lEventCode, _lParam1, _lParam2, _lExtParam});
				return;
			}
			try
			{
				switch (_lEventCode)
				{
					// Event 32769 is accepted and ignored.
					case 32769:
						break;
					case 1:
						// The extended parameter packs the device index in the low 16 bits and an
						// added flag in the high bits. Example: 0x00020003 gives index 3 and flag
						// 2. The shift is arithmetic, so a negative parameter gives a negative
						// flag and no refresh.
						long nDevIndex = _lExtParam&65535;
						long nDevAdded = _lExtParam>>16;
						// The list is rebuilt only when the index falls inside the current device
						// list.
						if (nDevIndex >= 0 && nDevIndex < listDevices.Items.Count)
						{
							int n = 0;
							for (; n < listDevices.Items.Count; n++)
							{
								if (((int) listDevices.Items[n].Tag) == nDevIndex)
									break;
							}
							if (nDevAdded >= 0)
							{
								UpdateDeviceList();
							}
						}
						break;
					// Here the extended parameter is a row in listDevices. The message names the
					// device from its second column. The handler then rebuilds the device list and
					// selector and reopens configuration by calling the button handler directly.
					case 31:
						if (_lExtParam >= 0 && _lExtParam < listDevices.Items.Count)
						{
							MessageBox.Show("The '" + listDevices.Items[_lExtParam].SubItems[1].Text + "' lost, please initialize Vision Mixer again...", "MediaLooks Vision Mixer");
							UpdateDeviceList();
							UpdateVidDeviceSelector(0, true);
							buttonConfig_Click(this, new System.EventArgs());
						}
						break;
				}
			}
			catch (System.Exception)
			{
			}
		}

		/// <summary>
		/// Lists the DV and DeckLink outputs once. m_bCaptureInit is set only when at least one
		/// entry is found, so with no devices the lists are rebuilt on the next call. panel3 is
		/// enabled either way.
		/// </summary>
		private void InitCapture()
		{
			if (!m_bCaptureInit)
			{
				// Output is switched off before the list is rebuilt. If it was on, its handler
				// closes both output sinks.
				checkOutput.Checked = false;

				comboOutput.Items.Clear();
				try
				{
					// Each library is enumerated in its own try block, so a missing or failing one
					// still leaves the other's devices listed.
					if (m_objDVCapture == null)
						m_objDVCapture = new DVCAPTURELib.CoDVTapeCaptureClass();
					int nCount = 0;
					m_objDVCapture.GetAvailableDeviceCount(out nCount);
					for (int n = 0; n < nCount; n++)
					{
						string sName;
						m_objDVCapture.GetDeviceName(n, out sName);
						// Type 0 marks a DV device. It has a single entry with line index 0.
						comboOutput.Items.Add(new COutputDevInfo(0, sName, 0, sName));
					}
				}
				catch (System.Exception)
				{
				}
				try
				{
					if (m_objDLCapture == null)
						m_objDLCapture = new MGDECKLINKLib.CoDeckLinkSinkClass();
					int nCount = 0;
					m_objDLCapture.GetAvailableDeviceCount(out nCount, MGDECKLINKLib.eMGDeviceType.MGDEVICE_OUTPUT);
					for (int n = 0; n < nCount; n++)
					{
						string sName;
						m_objDLCapture.GetDeviceName(n, out sName, MGDECKLINKLib.eMGDeviceType.MGDEVICE_OUTPUT);
						int nLines = 0;
						// The device is selected before its lines are counted and named, because
						// those calls take no device name. Each output line becomes its own entry
						// of type 1 carrying that line index.
						m_objDLCapture.SetDevice(sName, MGDECKLINKLib.eMGDeviceType.MGDEVICE_OUTPUT);
						m_objDLCapture.GetLinesCount(out nLines, MGDECKLINKLib.eMGDeviceType.MGDEVICE_OUTPUT);
						for (int i = 0; i < nLines; i++)
						{
							string sLine;
							m_objDLCapture.GetLineName(i, out sLine, MGDECKLINKLib.eMGDeviceType.MGDEVICE_OUTPUT);
							comboOutput.Items.Add(new COutputDevInfo(1, sName, i, sName + " [" + sLine + "]"));
						}
					}
				}
				catch (System.Exception)
				{
				}
				if (comboOutput.Items.Count > 0)
				{
					checkOutput.Enabled = true;
					comboOutput.Enabled = true;
					// Selecting the first entry raises the combo handler. Output was unchecked
					// above, so nothing is started.
					comboOutput.SelectedIndex = 0;
					m_bCaptureInit = true;
				}
				else
				{
					checkOutput.Enabled = false;
					comboOutput.Enabled = false;
				}
			}
			panel3.Enabled = true;
		}

		/// <summary>
		/// Stops and closes each of the six sinks in its own try block, so a failure in one does
		/// not skip the rest. The objects are kept for later reuse.
		/// </summary>
		private void CloseCapture()
		{
			try
			{
				if (m_objDVCapture != null)
				{
					m_objDVCapture.Stop();
					m_objDVCapture.Close();
				}
			}
			catch (System.Exception)
			{
			}

			try
			{
				if (m_objDLCapture != null)
				{
					m_objDLCapture.Stop();
					m_objDLCapture.Close();
				}
			}
			catch (System.Exception)
			{
			}

			try
			{
				if (m_objASFCapture != null)
				{
					m_objASFCapture.Stop();
					m_objASFCapture.Close();
				}
			}
			catch (System.Exception)
			{
			}

			try
			{
				if (m_objDVFileCapture != null)
				{
					m_objDVFileCapture.Stop();
					m_objDVFileCapture.Close();
				}
			}
			catch (System.Exception)
			{
			}

			try
			{
				if (m_objAVIFileCapture != null)
				{
					m_objAVIFileCapture.Stop();
					m_objAVIFileCapture.Close();
				}
			}
			catch (System.Exception)
			{
			}

			try
			{
				if (m_objRTMPCapture != null)
				{
					m_objRTMPCapture.Stop();
					m_objRTMPCapture.Close();
				}
			}
			catch (System.Exception)
			{
			}
		}

		/// <summary>
		/// The CResInfo arguments are width, height, aspect numerator and denominator, interlace
		/// mode, frame rate and display text. Interlaced HD entries carry the frame rate, so 25 is
		/// listed as 50i.
		/// </summary>
		private void FillResolution()
		{
			comboRes.Items.Clear();
			comboRes.Items.Add(new CResInfo(720, 576, 4, 3, 
				VelneLor.eVM_Interlace.VIDEO_INTERLACE, 25, "720x576@25.0 PAL 4:3"));
			comboRes.Items.Add(new CResInfo(720, 480, 4, 3, 
				VelneLor.eVM_Interlace.VIDEO_INTERLACE_UPPERFIELD, 29.97, "720x480@29.97 NTSC 4:3 (Digital)"));
			comboRes.Items.Add(new CResInfo(720, 486, 4, 3, 
				VelneLor.eVM_Interlace.VIDEO_INTERLACE_UPPERFIELD, 29.97, "720x486@29.97 NTSC 4:3 (Analog)"));
			comboRes.Items.Add(new CResInfo(720, 576, 16, 9, 
				VelneLor.eVM_Interlace.VIDEO_INTERLACE, 25, "720x576@25.0 PAL 16:9"));
			comboRes.Items.Add(new CResInfo(720, 480, 16, 9, 
				VelneLor.eVM_Interlace.VIDEO_INTERLACE_UPPERFIELD, 29.97, "720x480@29.97 NTSC 16:9 (Digital)"));
			comboRes.Items.Add(new CResInfo(720, 486, 16, 9, 
				VelneLor.eVM_Interlace.VIDEO_INTERLACE_UPPERFIELD, 29.97, "720x486@29.97 NTSC 16:9 (Analog)"));

			comboRes.Items.Add(new CResInfo(1280, 720, 16, 9, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 23.976, "1280x720@23.98 HD720 23.98p"));
			comboRes.Items.Add(new CResInfo(1280, 720, 16, 9, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 24, "1280x720@24.0 HD720 24p"));
			comboRes.Items.Add(new CResInfo(1280, 720, 16, 9, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 25, "1280x720@25.0 HD720 25p"));
			comboRes.Items.Add(new CResInfo(1280, 720, 16, 9, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 29.97, "1280x720@29.97 HD720 29.97p"));
			comboRes.Items.Add(new CResInfo(1280, 720, 16, 9, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 50, "1280x720@50.0 HD720 50p"));
			comboRes.Items.Add(new CResInfo(1280, 720, 16, 9, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 59.94, "1280x720@59.94 HD720 59.94p"));
			comboRes.Items.Add(new CResInfo(1280, 720, 16, 9, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 60, "1280x720@60 HD720 60p"));

			comboRes.Items.Add(new CResInfo(1440, 1080, 16, 9, 
				VelneLor.eVM_Interlace.VIDEO_INTERLACE, 25, "1440x1080@25.0 HD1080 (HDV PAL)"));
			comboRes.Items.Add(new CResInfo(1440, 1080, 16, 9, 
				VelneLor.eVM_Interlace.VIDEO_INTERLACE, 29.97, "1440x1080@29.97 HD1080 (HDV NTSC)"));
			comboRes.Items.Add(new CResInfo(1920, 1080, 16, 9,
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 23.976, "1920x1080@23.98 HD1080 23.98p"));
			comboRes.Items.Add(new CResInfo(1920, 1080, 16, 9,
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 24, "1920x1080@24.0 HD1080 24p"));
			comboRes.Items.Add(new CResInfo(1920, 1080, 16, 9, 
				VelneLor.eVM_Interlace.VIDEO_INTERLACE, 25, "1920x1080@25.0 HD1080 50i"));
			comboRes.Items.Add(new CResInfo(1920, 1080, 16, 9, 
				VelneLor.eVM_Interlace.VIDEO_INTERLACE, 29.97, "1920x1080@29.97 HD1080 59.94i"));
			comboRes.Items.Add(new CResInfo(1920, 1080, 16, 9, 
				VelneLor.eVM_Interlace.VIDEO_INTERLACE, 30, "1920x1080@30.0 HD1080 60i"));

			comboRes.Items.Add(new CResInfo(1280, 1024, 5, 4, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 30, "1280x1024@30.0 SXGA"));
			comboRes.Items.Add(new CResInfo(1280, 1024, 5, 4, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 25, "1280x1024@25.0 SXGA"));
			comboRes.Items.Add(new CResInfo(1280, 1024, 5, 4, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 15, "1280x1024@15.0 SXGA"));
			comboRes.Items.Add(new CResInfo(1024, 768, 4, 3, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 30, "1024x768@30.0 XGA"));
			comboRes.Items.Add(new CResInfo(1024, 768, 4, 3, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 25, "1024x768@25.0 XGA"));
			comboRes.Items.Add(new CResInfo(1024, 768, 4, 3, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 15, "1024x768@15.0 XGA"));
			comboRes.Items.Add(new CResInfo(800, 600, 4, 3, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 30, "800x600@30.0 SVGA"));
			comboRes.Items.Add(new CResInfo(800, 600, 4, 3, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 25, "800x600@25.0 SVGA"));
			comboRes.Items.Add(new CResInfo(800, 600, 4, 3, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 15, "800x600@15.0 SVGA"));
			comboRes.Items.Add(new CResInfo(640, 480, 4, 3, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 30, "640x480@30.0 VGA"));
			comboRes.Items.Add(new CResInfo(640, 480, 4, 3, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 25, "640x480@25.0 VGA"));
			comboRes.Items.Add(new CResInfo(640, 480, 4, 3, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 15, "640x480@15.0 VGA"));
			comboRes.Items.Add(new CResInfo(352, 288, 11, 9, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 30, "352x288@30.0 QCIF"));
			comboRes.Items.Add(new CResInfo(352, 288, 11, 9, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 25, "352x288@25.0 QCIF"));
			comboRes.Items.Add(new CResInfo(352, 288, 11, 9, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 15, "352x288@15.0 QCIF"));
			comboRes.Items.Add(new CResInfo(320, 240, 4, 3, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 30, "320x240@30.0 QVGA"));
			comboRes.Items.Add(new CResInfo(320, 240, 4, 3, 
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 25, "320x240@25.0 QVGA"));
			comboRes.Items.Add(new CResInfo(320, 240, 4, 3,  
				VelneLor.eVM_Interlace.VIDEO_PROGRESSIVE, 15, "320x240@15.0 QVGA"));
			// Index 0 is PAL 4:3. Setting it here does not rebuild the mixer, because the change
			// handler acts only while a combo has focus.
			comboRes.SelectedIndex = 0;

			comboFCC.Items.Clear();
			comboFCC.Items.Add(VelneLor.eMGFCC.MGFCC_Unknown);
			comboFCC.Items.Add(VelneLor.eMGFCC.MGFCC_UYVY);
			comboFCC.Items.Add(VelneLor.eMGFCC.MGFCC_HDYC);
			comboFCC.Items.Add(VelneLor.eMGFCC.MGFCC_YUY2);
			comboFCC.Items.Add(VelneLor.eMGFCC.MGFCC_RGB32);
			comboFCC.Items.Add(VelneLor.eMGFCC.MGFCC_ARGB32);
			// Index 1 selects UYVY as the default pixel format.
			comboFCC.SelectedIndex = 1;
		}

		/// <summary>
		/// Starts the selected output. Type 0 entries open the DV sink by display name. Other
		/// entries open the DeckLink sink by device and line, start its buffer timer, and then
		/// apply the keying choice.
		/// </summary>
		private void UpdateOutputDevice()
		{
			try
			{
				COutputDevInfo info = (COutputDevInfo) comboOutput.SelectedItem;
				if (info.m_nType == 0)
				{
					m_objDVCapture.SelectDevice(info.ToString());
					m_objDVCapture.Init(m_objVideoMixer, "MG DV Capture");
					m_objDVCapture.Start(1);
				}
				else
				{
					m_objDLCapture.SetDevice(info.m_sDevice, MGDECKLINKLib.eMGDeviceType.MGDEVICE_OUTPUT);
					m_objDLCapture.SetLine(info.m_nOutput, MGDECKLINKLib.eMGDeviceType.MGDEVICE_OUTPUT);
					m_objDLCapture.Init(m_objVideoMixer, "MG DeckLink Capture");
					m_objDLCapture.Start(-1);
					timerDLOutput.Enabled = true;
					try
					{
						if (comboBoxKeyType.SelectedIndex == 0)
						{
							// Key type 0 turns alpha blending off. Type 1 sets the mode to 0 and
							// any other type sets it to 1, both at full alpha level with the
							// chosen video input.
							m_objDLCapture.set_AlphaBlendModeOff();
						}
						else
						{
							m_objDLCapture.AlphaBlendModeOn = comboBoxKeyType.SelectedIndex == 1 ? 0 : 1;
							m_objDLCapture.AlphaLevel = 255;
							m_objDLCapture.VideoInput = (MGDECKLINKLib.eMGDeckLinkVidInput) comboBoxKeyInput.SelectedItem;
						}
					}
					catch (System.Exception)
					{
						// On a keying failure the key type is reset to 0. Its change handler then
						// restarts the output without keying. The return skips the label update
						// that the restart will do.
						comboBoxKeyType.SelectedIndex = 0;
						return;
					}
				}
				labelOutput.Text = "Out: " + comboOutput.SelectedItem.ToString();
				labelOutput.Visible = true;
				labelOutput.SendToBack();
				labelOutput.BringToFront();
			}
			catch (System.Exception err)
			{
				// Unchecking runs the output checkbox handler, which closes both sinks before the
				// error is shown.
				checkOutput.Checked = false;
				MessageBox.Show(this, "Error start output device '" + comboOutput.Text + "'.\n\n" + err.ToString(), "AlnoDex Vision Mixer");
			}
		}

		/// <summary>
		/// Shows the DeckLink source buffer counts as buffered/total/used for video and audio. It
		/// falls back to dashes when the sink cannot report them.
		/// </summary>
		private void timerDLOutput_Tick(object sender, System.EventArgs e)
		{
			try
			{
				MGDECKLINKLib.MG_MLMUX_BUFFERS objMuxBuffers;
				MGDECKLINKLib.MG_MLSOURCE_BUFFERS objInBuffers;
				m_objDLCapture.GetBufferingInfo(out objMuxBuffers, out objInBuffers);
				labelOutBuffers.Text = "V: " + objInBuffers.nVideoBuffered + "/" + objInBuffers.nVideoBuffers + "/" + objInBuffers.nVideoBuffersUsed + 
					"\r\nA: " + objInBuffers.nAudioBuffered + "/" + objInBuffers.nAudioBuffers + "/" + objInBuffers.nAudioBuffersUsed + "\r\n";
			}
			catch (System.Exception)
			{
				labelOutBuffers.Text = "V: --/--/--\r\nA: --/--/--";
			}
		}

		/// <summary>
		/// Unchecking closes both sinks whichever one is active, hides the label and stops the
		/// buffer timer. Checking starts the selected device.
		/// </summary>
		private void checkOutput_CheckedChanged(object sender, System.EventArgs e)
		{
			if (!checkOutput.Checked)
			{
				try
				{
					m_objDVCapture.Close();
				}
				catch (System.Exception)
				{	
				}

				try
				{
					m_objDLCapture.Close();
				}
				catch (System.Exception)
				{	
				}

				labelOutput.Visible = false;
				timerDLOutput.Enabled = false;
			}
			else
			{
				UpdateOutputDevice();
			}
		}

		private void comboOutput_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			// A new selection is applied only while output is on. Otherwise it takes effect the
			// next time output is checked. Unchecking closes the sink of the previous device, and
			// checking again starts the selected one.
			if (checkOutput.Checked)
			{
				checkOutput.Checked = false;
				checkOutput.Checked = true;
			}
		}

		/// <summary>
		/// Key type and key input changes restart the output only while output is on, as a new
		/// device selection does.
		/// </summary>
		private void comboBoxKeyType_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			if (checkOutput.Checked)
				UpdateOutputDevice();
		}

		private void comboBoxKeyInput_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			if (checkOutput.Checked)
				UpdateOutputDevice();
		}

		/// <summary>
		/// Focus tells a user choice apart from a programmatic one, so FillResolution's own
		/// selections do not rebuild the mixer. The current scene is saved under a temporary name,
		/// the mixer is reset and initialised, and then the scene is reselected and the temporary
		/// copy removed.
		/// </summary>
		private void comboRes_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			if (comboRes.Focused || comboFCC.Focused)
			{
				try
				{
					if (m_objVideoMixer != null)
						m_objVideoMixer.AddCurrentScene("Resolution Change Temp", "");
					// Cleared so the next InitCapture call lists the output devices again.
					m_bCaptureInit = false;
					m_objVideoMixer.Reset();
					InitVidMixer();
					if (m_objVideoMixer != null)
					{
						m_objVideoMixer.SelectScene("Resolution Change Temp");
						m_objVideoMixer.RemoveScene("Resolution Change Temp");
						UpdateSceneList();
					}
				}
				catch (System.Exception)
				{
				}
			}
		}

		/// <summary>
		/// One ASF sink serves HTTP streaming, push streaming and file capture together. A change
		/// to any of the three boxes closes it and rebuilds it from all three flags, so with none
		/// checked it stays closed.
		/// </summary>
		private void UpdateWMVCapture()
		{
			try
			{
				if (m_objASFCapture == null)
					m_objASFCapture = new MLCAPTUREASFLib.CoMLCaptureASFClass();
				m_objASFCapture.Close();
				labelOutputWMV.Visible = false;
				if (checkBoxHTTP.Checked || checkBoxMMS.Checked || checkBoxWMVFile.Checked)
				{
					MLCAPTUREASFLib.PUBLISH_PROPS objProps = new MLCAPTUREASFLib.PUBLISH_PROPS();
					objProps.bFileCapture = (short) (checkBoxWMVFile.Checked ? 1 : 0);
					// If the user cancels the file dialog, file capture is dropped. Unchecking
					// the box runs this method again, which still starts streaming if HTTP or
					// push streaming is checked, so this call has nothing left to start.
					if (checkBoxWMVFile.Checked && textBoxWMVFile.Text == "")
					{
						if (saveFileWMV.ShowDialog(this) != DialogResult.OK)
						{
							checkBoxWMVFile.Checked = false;
							return;
						}
						textBoxWMVFile.Text = saveFileWMV.FileName;
					}
					objProps.bsFileName = textBoxWMVFile.Text;
					objProps.bHTTPStreaming = (short) (checkBoxHTTP.Checked ? 1 : 0);
					objProps.nHTTPPort = (int) numericPort.Value;
					objProps.bPushStreaming = (short) (checkBoxMMS.Checked ? 1 : 0);
					objProps.bsServerURL = textServerURL.Text;
					m_objASFCapture.SetPublishProps(ref objProps);
					MLCAPTUREASFLib.ASF_PROPS objAsfProps;
					// The current ASF settings are read back, and only the profile or the bitrate
					// is changed before they are written again.
					m_objASFCapture.GetASFProps(out objAsfProps);
					// The profile path comes from the dialog's FileName, not from textBoxProfile.
					// Without a profile the bitrate spin value is multiplied by 1024, so 512
					// becomes 524288.
					if (checkBoxProfile.Checked && openFileProfile.FileName.Length > 0)
					{
						objAsfProps.bsASFProfile = openFileProfile.FileName;
					}
					else
					{
						objAsfProps.nBitrate = ((int) numericBitrate.Value)*1024;
					}
					m_objASFCapture.SetASFProps(ref objAsfProps);
					m_objASFCapture.Init(m_objVideoMixer, "MG ASF Capture");
					m_objASFCapture.Start(0);
					labelOutputWMV.Visible = true;
					labelOutputWMV.SendToBack();
					labelOutputWMV.BringToFront();
				}
			}
			catch (System.Exception err)
			{
				labelOutputWMV.Visible = false;
				// Unchecking the three boxes re-enters this method through their handlers.
				checkBoxHTTP.Checked = false;
				checkBoxMMS.Checked = false;
				checkBoxWMVFile.Checked = false;
				MessageBox.Show(this, "Error start network streaming\nPlease check port number and server URL.\n\n" + err.ToString(), "MediaLooks Vision Mixer");
			}
		}

		/// <summary>
		/// Checking the profile box with no profile named opens the file dialog. Cancelling
		/// unchecks the box, which re-enters this handler and enables the bitrate field again.
		/// </summary>
		private void checkBoxProfile_CheckedChanged(object sender, System.EventArgs e)
		{
			if (checkBoxProfile.Checked && textBoxProfile.Text.Length == 0)
			{
				if (openFileProfile.ShowDialog(this) == DialogResult.OK)
				{
					textBoxProfile.Text = System.IO.Path.GetFileName(openFileProfile.FileName);
				}
				else
				{
					checkBoxProfile.Checked = false;
				}
			}
			numericBitrate.Enabled = !checkBoxProfile.Checked;
		}

		private void buttonBrowseProfile_Click(object sender, System.EventArgs e)
		{
			if (openFileProfile.ShowDialog(this) == DialogResult.OK)
			{
				textBoxProfile.Text = openFileProfile.FileName;
			}
		}

		private void checkBoxHTTP_CheckedChanged(object sender, System.EventArgs e)
		{
			UpdateWMVCapture();
		}

		private void checkBoxMMS_CheckedChanged(object sender, System.EventArgs e)
		{
			UpdateWMVCapture();
		}

		private void buttonWMVBrowse_Click(object sender, System.EventArgs e)
		{
			saveFileWMV.FileName = textBoxWMVFile.Text;
			if (saveFileWMV.ShowDialog(this) == DialogResult.OK)
			{
				textBoxWMVFile.Text = saveFileWMV.FileName;
			}
		}

		private void checkBoxWMVFile_CheckedChanged(object sender, System.EventArgs e)
		{
			UpdateWMVCapture();
		}

		/// <summary>
		/// Same pattern for the DV file sink: close first, start only when checked, ask for a file
		/// when the name is empty, and uncheck if the dialog is cancelled or the start fails.
		/// </summary>
		private void checkBoxDV_CheckedChanged(object sender, System.EventArgs e)
		{
			try
			{
				if (m_objDVFileCapture == null)
				{
					m_objDVFileCapture = new DVCAPTURELib.CoDVFileCaptureClass();
				}
				m_objDVFileCapture.Close();
				labelOutputDV.Visible = false;
				if (checkBoxDV.Checked)
				{
					if (textBoxDV.Text == "")
					{
						if (saveFileDV.ShowDialog(this) != DialogResult.OK)
						{
							checkBoxDV.Checked = false;
							return;
						}
						else
						{
							textBoxDV.Text = saveFileDV.FileName;
						}
					}
					m_objDVFileCapture.SetFileName(textBoxDV.Text, 0);
					m_objDVFileCapture.Init(m_objVideoMixer, "MG DV Capture");
					m_objDVFileCapture.Start(0);
					labelOutputDV.Visible = true;
					labelOutputDV.SendToBack();
					labelOutputDV.BringToFront();
				}
			}
			catch (System.Exception err)
			{
				labelOutputDV.Visible = false;
				checkBoxDV.Checked = false;
				MessageBox.Show(this, 
					"Error start DV capturing (file: " + textBoxDV.Text + ") - check destination file name.\n\n" + err.ToString(), "MediaLooks Vision Mixer");
			}
		}

		private void buttonDVBrowse_Click(object sender, System.EventArgs e)
		{
			saveFileDV.FileName = textBoxDV.Text;
			if (saveFileDV.ShowDialog(this) == DialogResult.OK)
			{
				textBoxDV.Text = saveFileDV.FileName;
			}
		}

		/// <summary>
		/// The MJPEG AVI sink follows the DV file pattern and reuses the DV save dialog. The
		/// encoder is chosen by its name string.
		/// </summary>
		private void checkBoxAVIMJPEG_CheckedChanged(object sender, System.EventArgs e)
		{
			try
			{
				if (m_objAVIFileCapture == null)
				{
					m_objAVIFileCapture = new AVICAPTURELib.CoAVICaptureClass();
				}
				m_objAVIFileCapture.Close();
				labelOutputMJPEG.Visible = false;
				if (checkBoxAVIMJPEG.Checked)
				{
					if (textBoxMJPEG.Text == "")
					{
						if (saveFileDV.ShowDialog(this) != DialogResult.OK)
						{
							checkBoxAVIMJPEG.Checked = false;
							return;
						}
						else
						{
							textBoxMJPEG.Text = saveFileDV.FileName;
						}
					}
					m_objAVIFileCapture.SetFileName(textBoxMJPEG.Text, 0);
					m_objAVIFileCapture.SetVideoCodec("MediaLooks MJPEG Encoder");
					m_objAVIFileCapture.Init(m_objVideoMixer, "MG AVI Capture");
					m_objAVIFileCapture.Start(0);
					labelOutputMJPEG.Visible = true;
					labelOutputMJPEG.SendToBack();
					labelOutputMJPEG.BringToFront();
				}
			}
			catch (System.Exception err)
			{
				labelOutputMJPEG.Visible = false;
				checkBoxAVIMJPEG.Checked = false;
				MessageBox.Show(this, 
					"Error start MJPEG capturing (file: " + textBoxMJPEG.Text + ") - check destination file name.\n\nNote:\rMediaLooks MJPEG Compressor required\n\n" + err.ToString(), "MediaLooks Vision Mixer");
			}		
		}

		private void buttonMJPGBrowse_Click(object sender, System.EventArgs e)
		{
			saveFileDV.FileName = textBoxMJPEG.Text;
			if (saveFileDV.ShowDialog(this) == DialogResult.OK)
			{
				textBoxMJPEG.Text = saveFileDV.FileName;
			}		
		}

		/// <summary>
		/// The RTMP link is passed as the sink's file name. An empty link leaves the box checked
		/// with nothing started and the label hidden.
		/// </summary>
		private void checkBoxRTMP_CheckedChanged(object sender, System.EventArgs e)
		{
			try
			{
				if (m_objRTMPCapture == null)
					m_objRTMPCapture = new RTMPCAPTURELib.CoRTMPCaptureClass();
				m_objRTMPCapture.Close();
				labelOutRTMP.Visible = false;
				if (checkBoxRTMP.Checked && textBoxRTMPLink.Text != "")
				{
					m_objRTMPCapture.SetFileName(textBoxRTMPLink.Text, 0);
					m_objRTMPCapture.Init(m_objVideoMixer, "MG RTMP Capture");
					m_objRTMPCapture.Start(0);
					labelOutRTMP.Visible = true;
					labelOutRTMP.SendToBack();
					labelOutRTMP.BringToFront();
				}
			}
			catch (System.Exception err)
			{
				labelOutRTMP.Visible = false;
				checkBoxRTMP.Checked = false;
				MessageBox.Show(this, "Error start RTMP streaming.\n\n" + err.ToString(), "MediaLooks Vision Mixer");
			}
		}

		/// <summary>
		/// Streams 0 to 3 map to their meter labels. Channel 0 is left and any other channel is
		/// right, and any other stream number gives the main mix meters.
		/// </summary>
		private Label Num2Level(int nNumber, int nChannel)
		{
			switch (nNumber)
			{
				case 0:
					return nChannel == 0 ? labelLevelL1 : labelLevelR1;
				case 1:
					return nChannel == 0 ? labelLevelL2 : labelLevelR2;
				case 2:
					return nChannel == 0 ? labelLevelL3 : labelLevelR3;
				case 3:
					return nChannel == 0 ? labelLevelL4 : labelLevelR4;
				default:
					return nChannel == 0 ? labelMainLevelL : labelMainLevelR;
			}
		}

		/// <summary>
		/// Streams 0 to 3 map to their buffer labels, and any other number falls back to the first
		/// one.
		/// </summary>
		private Label Num2BufStat(int nNumber)
		{
			switch (nNumber)
			{
				case 0:
					return labelStreamBuf1;
				case 1:
					return labelStreamBuf2;
				case 2:
					return labelStreamBuf3;
				case 3:
					return labelStreamBuf4;
				default:
					return labelStreamBuf1;
			}
		}

		/// <summary>
		/// Streams 0 to 3 map to their position labels.
		/// </summary>
		private Label Num2Pos(int nNumber)
		{
			switch (nNumber)
			{
				case 0:
					return labelStreamPos1;
				case 1:
					return labelStreamPos2;
				case 2:
					return labelStreamPos3;
				case 3:
					return labelStreamPos4;
				default:
					return labelStreamBuf1;
			}
		}
	}
}
