/*
 * Keeps the mixer window's meters, status labels and menus in step with the video mixer object
 * m_objVideoMixer and the optional capture objects. A timer polls the mixer for main and
 * per-stream audio levels, buffer statistics and stream positions, then redraws the bar labels and
 * texts, while the capture objects supply the output duration. Click, double-click and key
 * handlers pass stream indexes 0 to 3 to mixer calls for flushing, frame skipping, reordering,
 * seeking, transitions and scene selection. The project menu handlers close capture and load or
 * save the mixer state, and after a load they rebuild the lists before restarting the mixer and
 * capture. Most mixer calls sit in empty catch blocks, so a failing call only leaves that part of
 * the display unchanged.
 */
namespace IxteVexApp
{
	using System;
	using System.Drawing;
	using System.Windows.Forms;
	using System.Runtime.InteropServices;
	using System.IO;
	using DVCAPTURELib;
	using VelneLor;
	using MGCORELib;
	using MLCAPTUREASFLib;

	public partial class Form1 : System.Windows.Forms.Form
	{
		// Handlers

		private void timerAudioLevel_Tick(object sender, System.EventArgs e)
		{
			// update Main Levels
			double dblMainL, dblMainR;
			try
			{
				// Stream index -1 is queried for the main mix, and the second argument picks
				// channel 0 or 1, which feed the L and R bars.
				m_objVideoMixer.GetAudioLevel(-1,0,out dblMainL);
				m_objVideoMixer.GetAudioLevel(-1,1,out dblMainR);

				// Maps a level in decibels onto a 560-pixel bar, with -60 at the bottom and 0 at
				// full height. For example, -30 gives 560*30/60 = 280, anything at or below -60
				// gives 0, and positive values are clamped to 560.
				int nHeight = (int)(560*(60+dblMainL)/60);
				nHeight = nHeight>560 ? 560 : nHeight<0 ? 0 : nHeight;
				labelMainLevelL.Height = nHeight;
				// Moving Top by the same amount keeps the bar's bottom edge fixed at 568 so it
				// grows upward; for a height of 280, Top becomes 288.
				labelMainLevelL.Top = 568 - nHeight;

				nHeight = (int)(560*(60+dblMainR)/60);
				nHeight = nHeight>560 ? 560 : nHeight<0 ? 0 : nHeight;
				labelMainLevelR.Height = nHeight;
				labelMainLevelR.Top = 568 - nHeight;
			}
			catch(Exception) { ;}

			// update input streams status

			int nCount =0;
			// Each stream below has its own try block, so one stream failing does not stop the
			// updates for the others.
			m_objVideoMixer.GetStreamCount(out nCount);

			for(int i=0; i<nCount; i++)
			{
				MGVM_BUFFER_STAT stat = new MGVM_BUFFER_STAT();

				# region Update Buffers

				try
				{
					m_objVideoMixer.GetBufferingStat(i, out stat);

					// Shows dropped, reset and buffered frame counts, then the buffered audio in
					// milliseconds padded to four digits, as in "3/0/12 - 0250".
					Num2BufStat(i).Text = stat.nFramesDropped+"/"+stat.nFramesReset+"/"+stat.nFramesBuffered+" - "+stat.nMsecAudioBuffered.ToString("0000");
				}
				catch(Exception) {;}

				# endregion

				# region Update Position DVRead

				try
				{
					double dblTime = 0;
					int nDuration = 0;
					// Puts the original time in seconds into the position label through
					// Dbl2String.
					m_objVideoMixer.GetVideoOriginalTimes(i,out dblTime,out nDuration);

					Num2Pos(i).Text = Dbl2String(dblTime);
				}
				catch(Exception) {;}

				#endregion

				// update current position
				try
				{
					VelneLor.MG_TIMECODE tc;
					// This writes to the same label as the block above, so when both calls succeed
					// the label ends up with the TC2Str text.
					m_objVideoMixer.GetStreamOrgTimeLocal(i, out tc);

					Num2Pos(i).Text = TC2Str(tc);

				}
				catch(Exception) {;}

				# region Update Levels

				try
				{
					double dblL, dblR;

					m_objVideoMixer.GetAudioLevel(i, 0, out dblL);
					m_objVideoMixer.GetAudioLevel(i, 1, out dblR);

					// Uses the same -60..0 dB mapping as the main bars but on a 124-pixel scale
					// with the bottom at 130; for example, -15 dB gives 124*45/60 = 93 and a Top
					// of 37.
					int nHeight = (int)(124*(60+dblL)/60);
					nHeight = nHeight>124 ? 124 : nHeight<0 ? 0 : nHeight;
					Num2Level(i,0).Height = nHeight;
					Num2Level(i,0).Top = 130 - nHeight;

					nHeight = (int)(124*(60+dblR)/60);
					nHeight = nHeight>124 ? 124 : nHeight<0 ? 0 : nHeight;
					Num2Level(i,1).Height = nHeight;
					Num2Level(i,1).Top = 130 - nHeight;
				}
				catch(Exception) {;}
				#endregion 
			}

			// Update Output

			if(m_objASFCapture!=null)
			{
				try
				{
					MLCAPTUREASFLib.MG_CAPTURE_STAT captureStat;
					m_objASFCapture.GetStatistics(out captureStat);

					// The label shows the capture duration followed by each output kind whose
					// checkbox is ticked, such as "HTTP MMS File".
					labelOutputWMV.Text = "Out ["+TC2Str(captureStat.currentDuration)+"]: Windows Media"+(checkBoxHTTP.Checked ? " HTTP" : "")+(checkBoxMMS.Checked ? " MMS" : "" ) + (checkBoxWMVFile.Checked ? " File" : "");
				}
				catch(Exception) {;}
			}
			if(m_objDVFileCapture!=null)
			{
				try
				{
					DVCAPTURELib.MG_CAPTURE_STAT captureStat;
					m_objDVFileCapture.GetStatistics(out captureStat);

					// The DV capture has its own statistics type from its own library, but the
					// duration is shown the same way.
					labelOutputDV.Text = "Out ["+TC2Str(captureStat.currentDuration)+"]: AVI DV File";
				}
				catch(Exception) {;}
			}
		}
		private void labelStreamBuf1_DoubleClick(object sender, System.EventArgs e)
		{
			try
			{
				// Each of the four buffer labels flushes the stream with the matching index, 0 to
				// 3.
				m_objVideoMixer.FlushBuffers(0);
			}
			catch(Exception) {;}
		}
		private void labelStreamBuf2_DoubleClick(object sender, System.EventArgs e)
		{
			try
			{
				m_objVideoMixer.FlushBuffers(1);
			}
			catch(Exception) {;}
		}

		private void labelStreamBuf3_DoubleClick(object sender, System.EventArgs e)
		{
			try
			{
				m_objVideoMixer.FlushBuffers(2);
			}
			catch(Exception) {;}
		}

		private void labelStreamBuf4_DoubleClick(object sender, System.EventArgs e)
		{
			try
			{
				m_objVideoMixer.FlushBuffers(3);
			}
			catch(Exception) {;}
		}
		
		private void buttonSkipFrames1_Click(object sender, System.EventArgs e)
		{
			try
			{
				// Each skip button passes its stream index, 0 to 3, with the same arguments 1 and
				// 0.
				m_objVideoMixer.SkipFrames(0,1,0);
			}
			catch(Exception) {;}
		}

		private void buttonSkipFrames2_Click(object sender, System.EventArgs e)
		{
			try
			{
				m_objVideoMixer.SkipFrames(1,1,0);
			}
			catch(Exception) {;}
		}

		private void buttonSkipFrames3_Click(object sender, System.EventArgs e)
		{
			try
			{
				m_objVideoMixer.SkipFrames(2,1,0);
			}
			catch(Exception) {;}
		}

		private void buttonSkipFrames4_Click(object sender, System.EventArgs e)
		{
			try
			{
				m_objVideoMixer.SkipFrames(3,1,0);
			}
			catch(Exception) {;}
		}

		private void buttonAudioMixer_Click(object sender, System.EventArgs e)
		{
			try
			{
				int pbIsSupported = 0;
				// A result of 0 means audio mixing is unavailable, so the window is not opened. If
				// the check itself throws, the handler goes on and opens the window.
				m_objVideoMixer.IsAudioSupported(out pbIsSupported);
				if(pbIsSupported==0)
				{
					MessageBox.Show("'AlnoDex Audio Mixer Filter' required for audio mixing support.\n\nPlease contact AlnoDex (http://www.mixervendor.example) for order 'AlnoDex Audio Mixer Filter'","AlnoDex Vision Mixer");
					return;
				}
			}
			catch(Exception) {;}

			// The audio window gets the mixer before it is shown and is refreshed from it
			// afterward, and the project is marked as changed.
			m_formAudMixer.m_pMixerAudio = m_objVideoMixer;
			m_formAudMixer.Hide();
			m_formAudMixer.Show(this);
			m_formAudMixer.UpdateAudioProperties();
			m_bDirty = true;
		}

		protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
		{
			bool bRetVal = false;

			try
			{
				if(m_objVideoMixer!=null)
				{
					switch(keyData)
					{
						# region Change Order Shortcuts

						case Keys.Control | Keys.D1:
							// Puts stream 0 at the place of the selected row; the stream number
							// shown to the user is one-based.
							m_objVideoMixer.SetStreamOrder(0,m_nSelStreamOrder,checkBoxRearrangeScene.Checked ? 1 : 0, (int)numericSceneChnageTime.Value);
							labelShortcut.Text = "Change Order: Stream "+(m_nSelStreamOrder+1).ToString()+" to 1";
							bRetVal = true;
							break;
						case Keys.Control | Keys.D2:
							// Ctrl+2 to Ctrl+4 make the same call with target 1 to 3. The
							// rearrange checkbox becomes a 1/0 flag, and the numeric box gives the
							// change time.
							m_objVideoMixer.SetStreamOrder(1,m_nSelStreamOrder,checkBoxRearrangeScene.Checked ? 1 : 0, (int)numericSceneChnageTime.Value);
							labelShortcut.Text = "Change Order: Stream "+(m_nSelStreamOrder+1).ToString()+" to 2";
							bRetVal = true;
							break;
						case Keys.Control | Keys.D3:
							m_objVideoMixer.SetStreamOrder(2,m_nSelStreamOrder,checkBoxRearrangeScene.Checked ? 1 : 0, (int)numericSceneChnageTime.Value);
							labelShortcut.Text = "Change Order: Stream "+(m_nSelStreamOrder+1).ToString()+" to 3";
							bRetVal = true;
							break;
						case Keys.Control | Keys.D4:
							m_objVideoMixer.SetStreamOrder(3,m_nSelStreamOrder,checkBoxRearrangeScene.Checked ? 1 : 0, (int)numericSceneChnageTime.Value);
							labelShortcut.Text = "Change Order: Stream "+(m_nSelStreamOrder+1).ToString()+" to 4";
							bRetVal = true;
							break;
						# endregion

						# region Change Seek Position

						case Keys.Control | Keys.R:
						case Keys.Control | Keys.F:
							try
							{
								// A negative selection means no single stream is chosen, so -1
								// makes the seek apply to all streams.
								int nStream = GetSelStream();
								if(nStream>=0)
								{
									m_objVideoMixer.SetSeekingFile(nStream);
									labelShortcut.Text = "Stream "+(nStream+1).ToString()+": ";
								}
								else
								{
									m_objVideoMixer.SetSeekingFile(-1);
									labelShortcut.Text = "All Streams: ";
								}
								VelneLor.IMediaSeeking sSeek = m_objVideoMixer;
								// DirectShow positions are counted in 100-nanosecond units, so
								// 150,000,000 units is 15 seconds. Ctrl+R uses a negative value to
								// seek backward.
								long lLength = keyData == (Keys.Control|Keys.R) ? -150000000 : 150000000;
								// The current position moves relative to where it is.
								// NoPositioning leaves the stop position alone, so the second
								// lLength passed here is ignored.
								sSeek.SetPositions(ref lLength,(uint)AM_SEEKING_SeekingFlags.AM_SEEKING_RelativePositioning, ref lLength, (uint)AM_SEEKING_SeekingFlags.AM_SEEKING_NoPositioning);
								labelShortcut.Text += keyData == (Keys.Control|Keys.R) ? "Back 15 second" : "Forward 15 seconds";
							}
							catch(Exception) {;}
							bRetVal = true;
							break;
						#endregion
					}

					# region Selection Transition
					// A second switch on the same key; its cases (Alt+1..Alt+4) never match the
					// Ctrl keys, so both switches can run without conflict.
					int nToStream=-1;
					switch(keyData)
					{
						case Keys.Alt | Keys.D1:
							// Turns the pressed position, 0 to 3, into a stream number. Keys that
							// match no case leave nToStream at -1, so no transition is made.
							m_objVideoMixer.GetStreamOrder(0, out nToStream);
							bRetVal = true;
							break;
						case Keys.Alt | Keys.D2:
							m_objVideoMixer.GetStreamOrder(1, out nToStream);
							bRetVal = true;
							break;
						case Keys.Alt | Keys.D3:
							m_objVideoMixer.GetStreamOrder(2, out nToStream);
							bRetVal = true;
							break;
						case Keys.Alt | Keys.D4:
							m_objVideoMixer.GetStreamOrder(3, out nToStream);
							bRetVal = true;
							break;
					}
					if(nToStream>=0)
					{
						CTransInfo trans = (CTransInfo)comboTrans.SelectedItem;
						// Makes a transition from the selected stream to the looked-up stream,
						// using the chosen transition string, the both-streams flag and the change
						// time.
						m_objVideoMixer.MakeTransition(m_nSelStreamOrder,nToStream,trans.m_sTransString,checkBothTrans.Checked ? 1 : 0,0,(int)numericSceneChnageTime.Value);
						labelShortcut.Text = "Transition: Stream "+(m_nSelStreamOrder+1).ToString()+" to "+(nToStream+1).ToString();
					}
					#endregion
					# region Selection Scene
					if(keyData>=(Keys.Alt|Keys.A) && keyData<=(Keys.Alt|Keys.Z))
					{
						// Alt and a letter give an index from 0 for A to 25 for Z; for example,
						// Alt+C selects the third scene in the list if the list has that many.
						int nGlbNum = keyData-(Keys.Alt|Keys.A);

						if(nGlbNum<listScene.Items.Count)
						{
							m_objVideoMixer.SelectScene2(listScene.Items[nGlbNum].Text, (int)numericSceneChnageTime.Value);
							labelShortcut.Text = "Select Scene: "+listScene.Items[nGlbNum].Text;
							bRetVal = true;
						}
					}
					#endregion

					if(bRetVal)
					{
						listDevices.Sort();
						// After any handled shortcut, the device list is sorted against the mixer
						// scene and the lists are refreshed to show the new state.
						listDevices.ListViewItemSorter = new ListViewItemComparer(m_pMLVideoMixerScene);
						UpdateDeviceListState();
						UpdateRectList();
						labelShortcut.Visible = true;
						labelShortcut.SendToBack();
						labelShortcut.BringToFront();
						// Shows the shortcut message on top of other controls; the timer's next
						// tick hides it again.
						timerShortcut.Enabled = true;
					}
				}
			}
			catch(Exception) {;}

			// Returning true stops further processing of the key; other keys go on to the
			// form's own handling.
			return bRetVal || base.ProcessCmdKey(ref msg, keyData);
		}
		private void newToolStripMenuNew_Click(object sender, System.EventArgs e)
		{
			try
			{
				// Capture is stopped before the mixer is closed. The lists are then rebuilt from
				// the empty state before the configuration step opens.
				CloseCapture();
				if(m_objVideoMixer!=null) m_objVideoMixer.Close();
			}
			catch(Exception) {;}

			UpdateDeviceList();
			UpdateRectList();

			buttonConfig_Click(this, e);
		}

		private void openToolStripMenuOpen_Click(object sender, System.EventArgs e)
		{
			try
			{
				OpenFileDialog dgOpen = new OpenFileDialog();
				dgOpen.Filter = "Alnodex Vision Mixer Files (*.vms)|*.vms";

				if(dgOpen.ShowDialog(this) == DialogResult.OK)
				{
					CloseCapture();
					try
					{
						// A load error is only reported, and the steps below still run, so the
						// window reflects whatever state the mixer is in.
						m_objVideoMixer.LoadFromFile(dgOpen.FileName);
					}
					catch(Exception exc)
					{
						MessageBox.Show(this,"Error load from '"+dgOpen.FileName+"' file:\n"+exc.ToString(),"AlnoDex Vision Mixer");
					}

					// The selectors, lists, background, audio and rate are all refreshed from the
					// loaded state before the mixer starts. Capture is started last, after the
					// level meters are brought forward.
					UpdateVidDeviceSelector(0,true);
					UpdateAudDeviceSelector(0,true);
					UpdateDeviceList();
					UpdateRectList();
					UpdateSceneList();
					UpdateBackround(false);
					UpdateAudio();
					UpdateRate();
					m_objVideoMixer.Start(0);

					BringLevelMeters();

					InitCapture();

					if(panelInputs.BorderStyle == BorderStyle.FixedSingle)
					{
						buttonClose_Click(sender,e);
					}
				}
			}
			catch(Exception exc)
			{
				MessageBox.Show(this,"Open project FAILED:\n"+exc.ToString(),"AlnoDex Vision Mixer");
			}
		}

		private void saveToolStripMenuSave_Click(object sender, System.EventArgs e)
		{
			SaveFileDialog dgSave = new SaveFileDialog();
			dgSave.DefaultExt = "vms";
			dgSave.Filter = "Alnodex Vision Mixer Files (*.vms)|*.vms";
			if(m_sFileName != null) dgSave.FileName = m_sFileName;

			// The dialog reopens until a save succeeds, the user cancels, or the user declines to
			// retry. The dirty flag is cleared only after a successful save.
			while(dgSave.ShowDialog(this) == DialogResult.OK)
			{
				try
				{
					m_objVideoMixer.SaveToFile(dgSave.FileName);
					m_bDirty = false;
					break;
				}
				catch(Exception exc)
				{
					if(MessageBox.Show(this,"Save to '"+dgSave.FileName+"' file FAILED:\n"+exc.ToString()+"\n\nTry save to other file ?","AlnoDex Vision Mixer",MessageBoxButtons.YesNo) == DialogResult.Yes)
					{
						// Choosing Yes clears the remembered name and shows the dialog again so
						// another file can be picked.
						m_sFileName = null;
						continue;
					}
					break;
				}
			}
		}

		private void exitToolStripMenuExit_Click(object sender, System.EventArgs e)
		{
			Close();
		}

		private void alnoDexWebSiteToolStripMenuItem_Click(object sender, System.EventArgs e)
		{
			// Process.Start with a web address opens it in the shell's default handler.
			System.Diagnostics.Process.Start("http://www.mixervendor.example");
		}

		private void videoMixerSDKPageToolStripMenuItem_Click(object sender, System.EventArgs e)
		{
			System.Diagnostics.Process.Start("http://www.mixervendor.example/products/software_development_kits/vision_mixer_sdk.html");
		}

		private void shorcutsToolStripMenuItem_Click(object sender, System.EventArgs e)
		{
			// This help text describes the keys handled in ProcessCmdKey and should change along
			// with them.
			string strShortcuts = "The following key combination can be used for control of Vision Mixer:";
			strShortcuts +="\n\nCtrl+1, Ctrl+2, Ctrl+3, Ctrl+4 - for fast chnage stream order.";
			strShortcuts +="\nThis command put the stream 1, 2, 3 or 4 at the selected stream place.";

			strShortcuts +="\n\nAlt+1, Alt+2, Alt+3, Alt+4 - for fast transition.";				
			strShortcuts +="\nThis command make the transition between stream 1, 2, 3 or 4 and the selected stream.";

			strShortcuts +="\n\nAlt+A .... Alt+Z - for fast scene selection.";

			strShortcuts +="\n\nCtrl+R, Ctrl+F - for seek on 15 sec forward/before.";
			strShortcuts +="\n";

			MessageBox.Show(this,strShortcuts,"AlnoDex Vision Mixer",MessageBoxButtons.OK,MessageBoxIcon.Information);
		}

		private void toolStripMenuItemAbout_Click(object sender, System.EventArgs e)
		{
			FormStart frStart = new FormStart();
			
			frStart.Owner = this;
			frStart.m_bAbout = true;
			// A fixed height of 186 is set for the about view before the position is worked out.
			frStart.Height = 186;
			Point pt = new Point();
			// Centres the dialog over this form. For example, with X = 100, a width of 800 and a
			// dialog width of 400, the dialog's X is 100 + 400 - 200 = 300.
			pt.X = Location.X + Width/2 - frStart.Width/2;
			pt.Y = Location.Y + Height/2 - frStart.Height/2;
			frStart.ptLeftTop = pt;
			frStart.m_pMixerConfig = m_objVideoMixer;

			frStart.ShowDialog(this);
			// A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
			frStart.Dispose();
		}
		private void timerShortcut_Tick(object sender, System.EventArgs e)
		{
			labelShortcut.Visible = false;
			// The timer is switched off after one tick, which makes the shortcut message a
			// one-shot display.
			timerShortcut.Enabled = false;
		}

		private void buttonMakeTrans_Click(object sender, System.EventArgs e)
		{
			try
			{
				CTransInfo trans = (CTransInfo)comboTrans.SelectedItem;
				// The combo's position is used as the target stream index. With no selection this
				// is -1.
				int nTo = comboBoxTransTo.SelectedIndex;
				m_objVideoMixer.MakeTransition(m_nSelStreamOrder,nTo,trans.m_sTransString,checkBothTrans.Checked ? 1 : 0,0,(int)numericSceneChnageTime.Value);
			}
			catch(Exception) {;}
		}

	}
}
