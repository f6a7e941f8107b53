/*
 * Hosts the program's entry point and the main form's device handling around one mixer COM object,
 * which Form1_Load creates along with its interface views, helper forms and character generators.
 * After load, timerStart shows the start dialog; the user then adds capture devices or sinks to
 * the mixer, and each add or remove resets the mixer and rebuilds listDevices from what the mixer
 * reports. buttonApply calls InitVidMixer, which sets the output format, attaches one CG filter
 * per stream, and then initializes and starts the mixer. Row checks, order buttons and preview
 * checkboxes forward to the mixer per stream. m_bDirty records unsaved changes so that
 * Form1_Closing can offer to save.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.IO;

namespace IxteVexApp
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		/// <summary>
		/// Windows Forms and the COM mixer objects need a single-threaded apartment on the UI
		/// thread.
		/// </summary>
		[STAThread]
		static void Main() 
		{
			Application.EnableVisualStyles();
			Application.DoEvents();
			Application.Run(new Form1());
		}

		/// <summary>
		/// Packs a Color with alpha in the top byte and red in the lowest byte (A,B,G,R from high
		/// to low). For example, A=255, R=0x10, G=0x20, B=0x30 gives 0xFF302010, which is -13623280
		/// as an int.
		/// </summary>
		public static int Color2RGB(Color _col)
		{
			uint nColor = (uint)(_col.A<<24) | (uint)(_col.B << 16) | (uint)(_col.G<<8) | (uint)_col.R;

			return (int)nColor;
		}

		/// <summary>
		/// Reverses the red/blue swap of Color2RGB but always sets alpha to 0xFF and ignores the
		/// input's top byte. For example, 0x00302010 becomes 0xFF102030, which is R=0x10, G=0x20,
		/// B=0x30, so a round trip keeps the colour but not the alpha.
		/// </summary>
		public static Color RGB2Color(int _rgba)
		{
			uint nColor = (uint)(0xFF000000 | ((_rgba & 0xFF)<<16) | (_rgba & 0xFF00) | ((_rgba&0x00FF0000 ) >> 16));

			return Color.FromArgb((int)nColor);
		}

		/// <summary>
		/// Creates the mixer, its interface views, the helper forms and the character generators,
		/// and fills the selectors before timerStart opens the start dialog.
		/// </summary>
		private void Form1_Load(object sender, System.EventArgs e)
		{
			// The interface views are casts of the one mixer object.
			m_objVideoMixer = new VelneLor.CoIxteVexClass();
			m_pMLVideoMixer = (VelneLor.IMLVideoMixer)m_objVideoMixer;
			m_pMLVideoMixerScene = (VelneLor.IMLVideoMixerScene)m_objVideoMixer;
			((VelneLor.IMGEvents_Event)m_objVideoMixer).OnEvent += new VelneLor.IMGEvents_OnEventEventHandler(VideoMixer_OnEvent);

			// The mixed output shows in panelPreview and stream n in panelStream(n+1).
			m_objVideoMixer.SetOutputWindow(0, panelPreview.Handle.ToInt32(), 0);
			m_objVideoMixer.SetStreamPreviewWindow(0, panelStream1.Handle.ToInt32());
			m_objVideoMixer.SetStreamPreviewWindow(1, panelStream2.Handle.ToInt32());
			m_objVideoMixer.SetStreamPreviewWindow(2, panelStream3.Handle.ToInt32());
			m_objVideoMixer.SetStreamPreviewWindow(3, panelStream4.Handle.ToInt32());

			// The helper forms are created once here and reused; the click handlers only Hide,
			// Show and reconfigure them.
			m_formChroma = new FormChromaKey();
			m_formAudMixer = new FormAudMixer();
			m_formMixRect = new FormMixRect();
			// FormMixRect keeps a back-reference to this form.
			m_formMixRect.m_pForm1 = this;
			m_formAddFile = new FormChangeStream();
			m_formCG = new FormCG();

			// Entry 0 of comboBoxCG_Channel ("Output Channel") is m_objMLCharGen; entries 1..4 are
			// the per-stream generators that InitVidMixer attaches.
			m_objMLCharGen = new MLCHARGENLib.CoMLCharGenClass();
			// One generator per stream slot; four slots match the four-stream limit in
			// buttonAdd_Click and the four preview panels.
			m_arrMLCharGenChannels = new MLCHARGENLib.CoMLCharGenClass[4];
			for(int i=0; i<4; i++)
				m_arrMLCharGenChannels[i] = new MLCHARGENLib.CoMLCharGenClass();
			// Setting index 0 requires the designer to have put at least one item in the combo;
			// InitVidMixer later clears and refills it.
			comboBoxCG_Channel.SelectedIndex = 0;

			comboBoxKeyInput.Items.Clear();
			// The key input selector lists every value of the key input enum, and a selection is
			// made only if the enum has values.
			foreach(object objInput in Enum.GetValues(typeof(MGDECKLINKLib.eMGDeckLinkVidInput)))
				comboBoxKeyInput.Items.Add(objInput);
			if(comboBoxKeyInput.Items.Count > 0)
				comboBoxKeyInput.SelectedIndex = 0;
			comboBoxKeyType.SelectedIndex = 0;

			// No streams exist yet, so the device selectors are filled without filtering against
			// listDevices (false).
			FillResolution();
			FillTransitionsList();
			UpdateSinkSelector();
			UpdateVidDeviceSelector(0, false);
			UpdateAudDeviceSelector(0, false);
			UpdateDeviceList();
			UpdateAudio();
			UpdateDemoMode();
			UpdateCheckState();
		}

		private void timerStart_Tick(object sender, System.EventArgs e)
		{
			// The timer is turned off first because it keeps ticking while the modal dialog runs
			// its message loop, which would open the dialog again.
			timerStart.Enabled = false;

			FormStart frmStart = new FormStart();
			frmStart.Owner = this;
			// Centres the start dialog over this form.
			frmStart.ptLeftTop = new Point( (this.Location.X + (this.Width/2) - (frmStart.Width/2)), (this.Location.Y + (this.Height/2) - (frmStart.Height/2)) );
			frmStart.m_pMixerConfig = m_objVideoMixer;
			DialogResult nRes = frmStart.ShowDialog(this);
			// Form.Opacity clamps values above 1.0, so this makes the form fully opaque.
			this.Opacity = 100.0;

			// A file name returned by the dialog takes precedence over the dialog result: the
			// mixer is started and every view is refreshed, with true so that devices already in
			// the list are left out of the selectors.
			if(frmStart.m_sFileName != null)
			{
				m_objVideoMixer.Start(0);

				m_sFileName = frmStart.m_sFileName;
				UpdateVidDeviceSelector(0, true);
				UpdateAudDeviceSelector(0, true);
				UpdateDeviceList();

				UpdateRectList();
				UpdateSceneList();
				UpdateBackround(false);

				UpdateAudio();

				UpdateRate();

				BringLevelMeters();

				InitCapture();
			}
			else if(nRes == DialogResult.Cancel)
			{
				// Cancel without a file name closes the application, which runs Form1_Closing.
				Close();
			}
			else if(nRes == DialogResult.OK)
			{
				// OK without a file name opens the input configuration panel for a new setup.
				buttonConfig_Click(this, e);
			}
		}

		private void Form1_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// The save prompt appears only when something has been marked dirty since the last
			// successful save.
			if(m_bDirty)
			{
				DialogResult nRes = MessageBox.Show(this, "Save current project ?", "AlnoDex Vision Mixer              ", MessageBoxButtons.YesNoCancel , MessageBoxIcon.Question );
				if(nRes == DialogResult.Yes)
				{
					SaveFileDialog dlgSave = new SaveFileDialog();
					dlgSave.DefaultExt="vms";
					dlgSave.Filter = "Alnodex Vision Mixer Files (*.vms)|*.vms";
					// Pre-fills the dialog with the name of the last loaded project.
					if(m_sFileName != null) dlgSave.FileName = m_sFileName;

					// Keeps offering the save dialog until a save succeeds, the dialog is
					// cancelled, or the user declines a retry; in all three cases the form still
					// closes.
					while(dlgSave.ShowDialog(this) == DialogResult.OK)
					{
						try
						{
							m_objVideoMixer.SaveToFile(dlgSave.FileName);
							m_bDirty = false;
							break;
						}
						catch( Exception exp)
						{
							if( MessageBox.Show(this, "Save to '"+dlgSave.FileName+"' file FAILED:\n" + exp.ToString() + "\n\nTry save to other file ?", "AlnoDex Vision Mixer", MessageBoxButtons.YesNo)  == DialogResult.Yes )
							{
								m_sFileName = null;
							}
							else 
								break;
						}
					}
				}
				else if(nRes == DialogResult.Cancel)
				{
					// Cancel keeps the window open and skips the capture and mixer shutdown below.
					e.Cancel = true;
					return;
				}
			}
			// Capture is closed before the mixer, and any failure is swallowed so that closing is
			// never blocked.
			try
			{
				CloseCapture();

				if(m_objVideoMixer != null) m_objVideoMixer.Close();
			}
			catch(Exception exp)
			{

			}
		}

		private void checkBoxUseAudio_CheckedChanged(object sender, System.EventArgs e)
		{
			try
			{
				VelneLor.MG_VID_PROPS vidProp;
				VelneLor.MG_AUD_PROPS audProp;
				m_objVideoMixer.GetOutputProps(out vidProp, out audProp);
				// Reads the current output settings, changes only the audio channel count (2 when
				// checked, -1 when unchecked), and writes both back so the video properties are
				// kept. The checkbox is enabled only while no streams exist.
				audProp.nChannels = checkBoxUseAudio.Checked ? 2 : -1;

				m_objVideoMixer.SetOutputProps(ref vidProp, ref audProp);

				comboAudInputs.Enabled = checkBoxUseAudio.Checked;
			}catch(Exception exp)
			{
			}
		}

		private void BringLevelMeters()
		{
			// Starts the timer that refreshes the level meters.
			timerAudioLevel_n_BuffStat.Enabled = true;
			// Each SendToBack/BringToFront pair leaves the control at the top of the z-order, so
			// the labels draw over the sibling preview panels; the loop does the same for the two
			// level controls and the position control of each of the four streams.
			labelMainLevelL.SendToBack();
			labelMainLevelL.BringToFront();
			labelMainLevelR.SendToBack();
			labelMainLevelR.BringToFront();
			for(int i=0; i<4; i++)
			{
				this.Num2Level(i, 0).SendToBack();
				this.Num2Level(i, 0).BringToFront();
				this.Num2Level(i, 1).SendToBack();
				this.Num2Level(i, 1).BringToFront();
				this.Num2Pos(i).SendToBack();
				this.Num2Pos(i).BringToFront();
			}
		}

		private bool InitVidMixer()
		{
			try
			{
				VelneLor.MGO_INFO minfo;
				m_objVideoMixer.GetInfo(out minfo);
				// Configuration runs only while the mixer is below the INIT state; otherwise the
				// method skips ahead to refreshing the list and returns true.
				if(minfo.eState < VelneLor.eMGState.eMGSTATE_INIT)
				{
					// The resolution combo holds CResInfo items and the FCC combo holds boxed
					// ints, so these casts depend on how those combos are filled.
					CResInfo pResInfo = (CResInfo)comboRes.SelectedItem;
					VelneLor.VM_VIDEO_PROPS outProps = new VelneLor.VM_VIDEO_PROPS();
					outProps.picProps.fccType = (int)comboFCC.SelectedItem;
					outProps.picProps.nWidth = (int)pResInfo.m_nWidth;
					outProps.picProps.nHeight = pResInfo.m_nHeight;
					outProps.nAspectX = pResInfo.m_nAspectX;
					outProps.nAspectY = pResInfo.m_nAspectY;
					outProps.dblStreamFPS = pResInfo.m_dblFps;
					outProps.eInterlace = pResInfo.m_eInterlace;

					m_pMLVideoMixer.SetOutputProps(ref outProps);

					int nStreams = 0;
					m_objVideoMixer.GetInputStreamCount(out nStreams);
					// With no input streams the method returns true before Init and Start, so
					// buttonApply still collapses the panel even though nothing has started.
					if(nStreams <= 0)
						return true;

					m_objVideoMixer.UseStreamPreview( (checkBoxVideo.Checked ? 1 : 0) );

					// Falls back to 25 fps when the chosen resolution has no positive frame rate.
					m_dblRate = pResInfo.m_dblFps > 0 ? pResInfo.m_dblFps : 25.0;

					m_pMLVideoMixer.SetBackground(VelneLor.eVM_Background.ePrimaryImage, 0, "");

					
					// Entry 0 is always the output channel; entries 1..min(4, nStreams) are added
					// only when CG is enabled. If an AddFilter call throws, the entries added so
					// far remain but the combo stays disabled.
					comboBoxCG_Channel.Items.Clear();
					comboBoxCG_Channel.Items.Add("Output Channel");
					comboBoxCG_Channel.Enabled = false;

					if(checkBoxUseCG.Checked)
					{
						try
						{
							// add MLCharGen Filter
							for(int i = 0; (i < 4 && i < nStreams); i++)
							{
								// The target stream is set before each AddFilter call, pairing
								// stream i with m_arrMLCharGenChannels[i].
								m_objVideoMixer.SetTargetStream(i);
								m_objVideoMixer.AddFilter(VelneLor.eMGFilterType.eMGFILTER_OUTPUT, m_arrMLCharGenChannels[i], "AlnoDex CG Filter"); 
								comboBoxCG_Channel.Items.Add("Channel "+(i+1).ToString());
							}
							comboBoxCG_Channel.Enabled = true;
						}
						catch(Exception exp)
						{
						}
					}

					comboBoxCG_Channel.SelectedIndex = 0;

					// Init receives a fresh placeholder object and a fixed name string.
					object reserved = new object();
					m_objVideoMixer.Init(reserved, "C Sharp");

					m_objVideoMixer.SetPreviewDeinterlace(0, VelneLor.eMGPreviewDeinterlace.eMGPD_SMART);
					m_objVideoMixer.Start(0);

					// CG filters are attached only on this path, so the CG checkbox is locked
					// until buttonRemoveAll_Click enables it again.
					m_bDirty = true;
					checkBoxUseCG.Enabled = false;

					BringLevelMeters();

					InitCapture();
				}
			}
			catch(Exception exp)
			{
				// Any failure in configuration, Init or Start is reported and returns false, which
				// leaves the configuration panel expanded.
				MessageBox.Show(this, "Error initialize input devices - some device not work now.\nRemove some devices and try again\n\n\nError:" + exp.ToString(), "AlnoDex Vision Mixer");
				return false;
			}

			UpdateDeviceList();

			return true;
		}

		private void UpdateRate()
		{
			try
			{
				VelneLor.VM_VIDEO_PROPS vmProps;
				// Copies the output frame rate from output channel 0 into m_dblRate; if the call
				// fails, the previous rate is kept.
				m_objVideoMixer.GetOutputProps(0, out vmProps);
				m_dblRate = vmProps.dblStreamFPS;
			}
			catch(Exception exp)
			{
			}
		}

		private void UpdateDeviceListState()
		{
			// Treats each row index as a stream index and writes that stream's enabled state to
			// the row at its order position; this relies on the rows already being sorted by
			// order.
			for(int n=0; n<listDevices.Items.Count; n++)
			{
				int nState = 0;
				int nOrder = 0;
				try
				{
					m_pMLVideoMixer.IsStreamEnabled(n, out nState);
					m_objVideoMixer.GetStreamOrder(n, out nOrder);
				}
				catch(Exception exp)
				{
				}
				
				listDevices.Items[nOrder].Checked = nState != 0;
			}

		}

		public void UpdateDeviceList()
		{
			// Remembers the selected row position, not the stream index, so that after the rebuild
			// the same position is reselected.
			int nSelectedStream = -1;
			if(listDevices.SelectedIndices.Count > 0)
			{
				nSelectedStream = listDevices.SelectedIndices[0];
			}

			listDevices.Items.Clear();
			comboBoxTransTo.Items.Clear();
			try
			{
				int nCount = 0;
				m_objVideoMixer.GetInputStreamCount(out nCount);
				for(int n=0; n<nCount; n++)
				{
					// comboBoxTransTo was just cleared, so this adds "1".."nCount", one entry per
					// stream.
					if(comboBoxTransTo.Items.Count < n+1)
						comboBoxTransTo.Items.Add((n+1).ToString());

					string sName;
					string sPlacement;
					object pPrivateData;
					m_objVideoMixer.GetInputDevice(n, out sName, out sPlacement, out pPrivateData);

					VelneLor.VM_VIDEO_PROPS vmProps;
					m_objVideoMixer.GetInputStreamProps(n, out vmProps);

					string sVidProps = (vmProps.picProps.nWidth.ToString() + "x" + vmProps.picProps.nHeight.ToString());
					sVidProps += "@" + vmProps.dblStreamFPS.ToString("N2");
					if(vmProps.eInterlace == VelneLor.eVM_Interlace.eVMI_BOTTOM_FIRST)
						sVidProps += "i (Bottom)";
					else if(vmProps.eInterlace == VelneLor.eVM_Interlace.eVMI_TOP_FIRST)
						sVidProps += "i (Top)";
					else
						sVidProps += "p";
                    if(vmProps.nAspectX > 0 && vmProps.nAspectY > 0)
                        sVidProps += " " + vmProps.nAspectX + ":" + vmProps.nAspectY;

					int nState = 0;
					int nOrder = n;
					try
					{
						m_pMLVideoMixer.IsStreamEnabled(n, out nState);
						m_objVideoMixer.GetStreamOrder(n, out nOrder);
					}
					catch(Exception exp)
					{
					}

					string sImageKey = "device";
					if(sName.Length > 7 && sName.Substring(0, 7) == "file://")
					{
						sName = sName.Substring(7);

						try
						{
							FileInfo fiFile = new FileInfo(sName);
							Icon ic = SystemIcons.WinLogo;
							if(!imageList1.Images.ContainsKey(fiFile.Extension) )
							{
								ic = Icon.ExtractAssociatedIcon(sName);
								imageList1.Images.Add(fiFile.Extension, ic);
							}
							sImageKey = fiFile.Extension;
						}
						catch(Exception exp)
						{
							sImageKey = "wmp";
						}
					}

					ListViewItem itemDev = listDevices.Items.Add((n+1).ToString());
					itemDev.ImageKey = sImageKey;
					// Tag holds the stream index that ItemCheck, DoubleClick and the order buttons
					// use, while the row text shows the index plus one.
					itemDev.Tag = n;
					itemDev.SubItems.Add(sName);
					itemDev.SubItems.Add(sPlacement);
					itemDev.SubItems.Add(sVidProps);
					itemDev.Checked = nState != 0;
				}

				while(comboBoxTransTo.Items.Count > nCount)
				{
					comboBoxTransTo.Items.RemoveAt(comboBoxTransTo.Items.Count - 1);
				}

				if(comboBoxTransTo.SelectedIndex < 0 && comboBoxTransTo.Items.Count > 0)
					comboBoxTransTo.SelectedIndex = 0;

				// Resets the stored selection position to 0 when it no longer fits, for example
				// after a stream has been removed.
				if(m_nSelStreamOrder >= nCount)
					m_nSelStreamOrder = 0;
				// Assigning ListViewItemSorter re-sorts the rows with the comparer built on the
				// scene interface.
				listDevices.Sort();
				listDevices.ListViewItemSorter = new ListViewItemComparer( this.m_pMLVideoMixerScene );

				// Only the preview panels and checkboxes for existing streams (up to four) are
				// enabled.
				EnablePanel(panelStream1, nCount>0 );
				checkStream1.Enabled = nCount>0;
				EnablePanel(panelStream2, nCount>1 );
				checkStream2.Enabled = nCount>1;
				EnablePanel(panelStream3, nCount>2 );
				checkStream3.Enabled = nCount>2;
				EnablePanel(panelStream4, nCount>3 );
				checkStream4.Enabled = nCount>3;
				buttonApply.Enabled = (nCount>0);

				// -2 is the ListView value that auto-sizes a column to fit its header and
				// contents.
				listDevices.Columns[0].Width = -2;
				listDevices.Columns[1].Width = -2;
				listDevices.Columns[2].Width = -2;
				listDevices.Columns[3].Width = -2;

				if(nSelectedStream >= 0 && nSelectedStream < listDevices.Items.Count)
				{
					listDevices.Items[nSelectedStream].Selected = true;
				}

				// Output audio can be switched only while the mixer has no streams.
				checkBoxUseAudio.Enabled = (nCount == 0);
			}
			catch(Exception exp)
			{
				// On failure the method returns without running the selection handler, so the
				// detail panels keep their earlier state.
				MessageBox.Show(this, "Create list of devices FAILED:\n" + exp.ToString(), "AlnoDex Vision Mixer");
				return;
			}
			// Refreshes the selection-dependent controls for the restored row.
			listDevices_SelectedIndexChanged(this, new EventArgs());
		}

		private void UpdateSinkSelector()
		{
			comboBoxSinks.Items.Clear();

			MGCORELib.CoMGObjectInfo objDevInfo;
			try
			{
				// Lists the names of all sink objects that the object-info component reports; if
				// enumeration fails, a message is shown and the combo is left empty.
				objDevInfo = new MGCORELib.CoMGObjectInfoClass();
				int nObjCount = 0;
				objDevInfo.GetObjectsCount( out nObjCount, (int)MGCORELib.eObjType.eOBJTYPE_SINK);
				for(int nInd=0; nInd<nObjCount; nInd++)
				{
					string s;
					objDevInfo.GetObjectName(nInd, out s);
					comboBoxSinks.Items.Add(s);
				}

			}
			catch(Exception exp)
			{
				MessageBox.Show(this, "objDevInfo.GetObjectsCount() FAILED:\n" + exp.ToString(), "AlnoDex Vision Mixer");
				return;
			}

			if(comboBoxSinks.Items.Count > 0)
				comboBoxSinks.SelectedIndex = 0;
		}

		private void UpdateVidDeviceSelector(int _nSelect, bool bCheckDeviceList)
		{
			try
			{
				comboVidInputs.Items.Clear();

				int nCount = 0;
				try
				{
					m_objVideoMixer.GetAvailableDeviceCount((int)VelneLor.eMGDeviceType.eMGDEVICE_TYPE_VIDEO, out nCount);
				}
				catch(Exception exp3)
				{
					MessageBox.Show(this, "m_objVideoMixer.GetDeviceCount() FAILED:\n" + exp3.ToString(), "AlnoDex Vision Mixer");
					return;
				}
				for(int nInd=0; nInd<nCount; nInd++)
				{
					bool bAdd = true;
					string sName = "";
					try
					{
						m_objVideoMixer.GetDeviceName((int)VelneLor.eMGDeviceType.eMGDEVICE_TYPE_VIDEO, nInd, out sName);
						// The "<None>" entry is never offered.
						if(sName == "<None>")
							bAdd = false;
					}
					catch(Exception exp1)
					{
						MessageBox.Show(this, " m_objVideoMixer.GetDeviceName(" + nInd.ToString() + ") FAILED:\n" + exp1.ToString(), "AlnoDex Vision Mixer");
						return;
					}
					
					if(bCheckDeviceList)
					{
						for(int n=0; n<listDevices.Items.Count; n++)
						{
							// When filtering, a device whose name already appears in a row's name
							// column is skipped; names starting with '<' are exempt and can be
							// added more than once.
							if(listDevices.Items[n].SubItems[1].Text == sName && sName[0] != '<')
							{
								bAdd = false;
								break;
							}
						}
					}

					if(bAdd)
					{
						comboVidInputs.Items.Add(sName);
					}
				}
                // _nSelect must be -1 or a valid index in the refilled list; any other value
                // throws, and the outer catch silently leaves the combo as it is.
                if (comboVidInputs.Items.Count > 0)
                    comboVidInputs.SelectedIndex = _nSelect;
			}
			catch(Exception exp)
			{
			}
		}

		private void UpdateAudDeviceSelector(int _nSelect, bool bCheckDeviceList)
		{
			try
			{
				int bSupported = 0;
				m_objVideoMixer.IsAudioSupported(out bSupported);
				// Without audio support the combo is disabled and its old items are kept.
				if(bSupported == 0)
				{
					comboAudInputs.Enabled = false;
					return;
				}
				comboAudInputs.Items.Clear();

				int nCount = 0;
				try
				{
					m_objVideoMixer.GetAvailableDeviceCount((int)VelneLor.eMGDeviceType.eMGDEVICE_TYPE_AUDIO, out nCount);
				}
				catch(Exception exp3)
				{
					MessageBox.Show(this, "m_objVideoMixer.GetDeviceCount() FAILED:\n" + exp3.ToString(), "AlnoDex Vision Mixer");
					return;
				}
				for(int nInd=0; nInd<nCount; nInd++)
				{
					bool bAdd = true;
					string sName = "";
					try
					{
						m_objVideoMixer.GetDeviceName((int)VelneLor.eMGDeviceType.eMGDEVICE_TYPE_AUDIO, nInd, out sName);
					}
					catch(Exception exp1)
					{
						MessageBox.Show(this, " m_objVideoMixer.GetDeviceName(" + nInd.ToString() + ") FAILED:\n" + exp1.ToString(), "AlnoDex Vision Mixer");
						return;
					}
					
					if(bCheckDeviceList)
					{
						for(int n=0; n<listDevices.Items.Count; n++)
						{
							// Audio devices are filtered against the third column (placement
							// text), and unlike the video selector there is no exemption for names
							// starting with '<'.
							if(listDevices.Items[n].SubItems[2].Text == sName)
							{
								bAdd = false;
								break;
							}
						}
					}

					if(bAdd)
					{
						comboAudInputs.Items.Add(sName);
					}
				}
				if(comboAudInputs.Items.Count > 0)
					comboAudInputs.SelectedIndex = _nSelect;
                else comboAudInputs.Enabled = false;
			}
			catch(Exception exp)
			{
			}
		}

		/// <summary>
		/// Enabled panels are blue and disabled ones light gray; the border is the same in both
		/// states.
		/// </summary>
		private void EnablePanel(Panel pPanel, bool bEnable)
		{
			if(bEnable)
			{
                pPanel.Enabled = true;
				pPanel.BorderStyle = BorderStyle.FixedSingle;
				pPanel.BackColor = Color.DodgerBlue;
			}
			else
			{
                pPanel.Enabled = false;
				pPanel.BorderStyle = BorderStyle.FixedSingle;
				pPanel.BackColor = Color.LightGray;
			}
		}

		private void buttonAdd_Click(object sender, System.EventArgs e)
		{
			try
			{
				int nStreamCount = 0;
				m_objVideoMixer.GetInputStreamCount(out nStreamCount);
				// Adding is refused at four streams, which matches the four preview panels and
				// four CG generators.
				if(nStreamCount >= 4)
				{
					MessageBox.Show(this, "The Vision Mixer Sample supports 4 input streams.\n\nIt is a limitation of sample application only:\n- The Vision Mixer SDK supports any number of streams.", "AlnoDex Vision Mixer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
					return;
				}

				int nStream = 0;
                // Before each add, the capture flag is cleared, panel3 is locked and the mixer is
                // reset; buttonAddSink_Click and buttonRemove_Click follow the same order.
                m_bCaptureInit = false;
				panel3.Enabled = false;
                m_objVideoMixer.Reset();
				// Uses the combos' Text, so the current selection or typed text is what gets
				// passed.
				m_objVideoMixer.AddInputDevice(comboVidInputs.Text, comboAudInputs.Text, out nStream);
				m_bDirty = true;
				checkBoxUseAudio.Enabled = false;
			}
			catch(Exception exp)
			{
				MessageBox.Show(this, "Error create '"+comboVidInputs.Text+"' device.\nPossible device already in use\n\n" + exp.ToString(), "AlnoDex Vision Mixer");
				return;
			}
			// After a successful add, the device leaves the selector unless its name starts with
			// '<' or contains either of the two listed substrings (case-insensitive); those
			// entries stay so they can be added again.
			if(comboVidInputs.Text[0] != '<' && !comboVidInputs.Text.ToLower().Contains("virtual") && !comboVidInputs.Text.ToLower().Contains("manycam"))
			{
                int nCurrInd = comboVidInputs.SelectedIndex;
				comboVidInputs.Items.RemoveAt(comboVidInputs.SelectedIndex);
                // When the last item was removed, selection moves to the one before it. For
                // example, with 3 items and index 2 removed, index 1 is selected; removing the
                // only item gives -1, which clears the selection.
                comboVidInputs.SelectedIndex = nCurrInd >= comboVidInputs.Items.Count ? nCurrInd-1 : nCurrInd;
			}
            UpdateDeviceList();
		}

		private void buttonAddSink_Click(object sender, System.EventArgs e)
		{
			try
			{
				int nStreamCount = 0;
				m_objVideoMixer.GetInputStreamCount(out nStreamCount);
				if(nStreamCount >= 4)
				{
					MessageBox.Show(this, "The Vision Mixer Sample supports 4 input streams.\n\nIt is a limitation of sample application only:\n- The Vision Mixer SDK supports any number of streams.", "AlnoDex Vision Mixer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
					return;
				}

				int nStream = 0;
                m_bCaptureInit = false;
				panel3.Enabled = false;
                m_objVideoMixer.Reset();
				// Adds the sink named in comboBoxSinks as an external source, after the same
				// checks and reset as buttonAdd_Click.
				m_objVideoMixer.AddExternalSource(comboBoxSinks.Text, out nStream);
				m_bDirty = true;
				checkBoxUseAudio.Enabled = false;
			}
			catch(Exception exp)
			{
				MessageBox.Show(this, "Error add '" + comboBoxSinks.Text + "' Sink.\n\n\nError:" + exp.ToString(), "AlnoDex Vision Mixer");
				return;
			}

			UpdateDeviceList();
		}

		private void buttonDeviceProps_Click(object sender, System.EventArgs e)
		{
			try
			{
				if(listDevices.SelectedIndices.Count > 0)
				{
					// Opens the device's property dialog parented to this form, and marks the
					// project dirty whatever the user changes there.
					m_objVideoMixer.ShowDeviceProps(GetSelStream(), this.Handle.ToInt32());
					m_bDirty = true;
				}
			}
			catch(Exception exp)
			{
			}
		}


		private void buttonVideoProps_Click(object sender, System.EventArgs e)
		{
		}

		private void buttonRemove_Click(object sender, System.EventArgs e)
		{
			try
			{
				if(listDevices.SelectedIndices.Count > 0)
				{
					m_bCaptureInit = false;
                    m_objVideoMixer.Reset();
					m_objVideoMixer.RemoveDevice(GetSelStream());
					m_bDirty = true;
				}
			}
			catch(Exception exp)
			{
			}
			// Removing a stream also stops the demo timer and resets the demo button label.
			timerDemo.Enabled = false;
			buttonDemo.Text = "Start Demo";

			UpdateDeviceList();
			// Re-filters with true so the removed device reappears in the selectors while devices
			// still in use stay hidden.
			UpdateVidDeviceSelector(comboVidInputs.SelectedIndex, true);
			UpdateAudDeviceSelector(comboAudInputs.SelectedIndex, true);
		}

		private void buttonRemoveAll_Click(object sender, System.EventArgs e)
		{
			try
			{
				m_bCaptureInit = false;
				panel3.Enabled = true;
				// Closes the mixer and all three capture objects; if any of them throws, the later
				// closes and the re-enabling of the two checkboxes are skipped.
				m_objVideoMixer.Close();
				m_objDVCapture.Close();
				m_objDLCapture.Close();
				m_objASFCapture.Close();

				checkBoxUseCG.Enabled = true;
				checkBoxUseAudio.Enabled = true;
			}
			catch(Exception exp)
			{
			}
			timerDemo.Enabled = false;
			buttonDemo.Text = "Start Demo";

			UpdateDeviceList();
			// The list is now empty, so the selectors are refilled without filtering.
			UpdateVidDeviceSelector(comboVidInputs.SelectedIndex, false);
			UpdateAudDeviceSelector(comboAudInputs.SelectedIndex, false);
			timerDemo.Enabled = false;
			buttonDemo.Text = "Start Demo";
		}

		private void buttonApply_Click(object sender, System.EventArgs e)
		{
			// Collapses the configuration panel only if initialization succeeded. The -8 offsets
			// undo the +8 in buttonConfig_Click, so expanding and collapsing must alternate to
			// keep listDevices in place.
			if(InitVidMixer())
			{
				listDevices.Width = buttonConfig.Width;
				panelInputs.Width = listDevices.Width;
				panelInputs.Height = listDevices.Height;
				listDevices.Left -= 8;
				listDevices.Top -= 8;
				panelInputs.BorderStyle = BorderStyle.None;
			}
		}

		private void buttonClose_Click(object sender, System.EventArgs e)
		{
			listDevices.Width = buttonConfig.Width;
			panelInputs.Width = listDevices.Width;
			panelInputs.Height = listDevices.Height;
			listDevices.Left -= 8;
			listDevices.Top -= 8;
			panelInputs.BorderStyle = BorderStyle.None;
		}

		private void buttonConfig_Click(object sender, System.EventArgs e)
		{
			// Expands panelInputs to enclose the configuration buttons and moves the list inside
			// its border.
			panelInputs.Width = buttonAddFake.Right + 4;
			panelInputs.Height = buttonApply.Bottom + 4;
			listDevices.Width = 280;
			listDevices.Left += 8;
			listDevices.Top += 8;
			panelInputs.BorderStyle = BorderStyle.FixedSingle;
		}

		private void listDevices_ItemCheck(object sender, System.Windows.Forms.ItemCheckEventArgs e)
		{
			try
			{
				Point ptPos = listDevices.PointToClient(Cursor.Position);
				// Only a click inside the first (checkbox) column changes a stream's state; a
				// check change that comes from elsewhere while the list has focus is reverted.
				if(ptPos.X < listDevices.Columns[0].Width)
				{
					if(e.CurrentValue != e.NewValue)
					{
						int nNewState = e.NewValue == CheckState.Checked ? 1 : 0;
						int nStream = (int)listDevices.Items[e.Index].Tag;
						int nState = 0;
						m_pMLVideoMixer.IsStreamEnabled(nStream, out nState);

						// The mixer is called only when the requested state differs from the one
						// it reports.
						if( (nNewState != 0) != (nState != 0))
						{
							m_pMLVideoMixer.EnableStream(nStream, nNewState);
							// The stream's audio is muted while its video is disabled.
							m_objVideoMixer.MuteAudio(nStream, nNewState != 0 ? 0 : 1);
						}
					}
				}
				else if(listDevices.Focused)
				{
					e.NewValue = e.CurrentValue;
				}
			}
			catch(Exception exp)
			{
			}
		}

		private void listDevices_DoubleClick(object sender, System.EventArgs e)
		{
			try
			{
				Point ptPos = listDevices.PointToClient(Cursor.Position);
				// A double-click outside the checkbox column opens the stream-change form for the
				// stream stored in the row's Tag.
				if(ptPos.X > listDevices.Columns[0].Width)
				{
					if(listDevices.SelectedIndices.Count > 0)
					{
						int nStream = (int)listDevices.SelectedItems[0].Tag;
						if(nStream >= 0)
						{
							m_formAddFile.m_pForm1 = this;
							m_formAddFile.m_pMixerConfig = m_objVideoMixer;
							m_formAddFile.m_nStream = nStream;
							// Hide followed by Show(this) also brings back a form that is already
							// open, with this form as its owner, before UpdateProps refreshes it.
							m_formAddFile.Hide();
							m_formAddFile.Show(this);
							m_formAddFile.UpdateProps(false);
							m_bDirty = true;
						}
					}
				}
			}
			catch(Exception exp)
			{
			}
		}

		private void listDevices_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			if(listDevices.SelectedIndices.Count > 0)
			{
				buttonRemove.Enabled = true;
				groupInputStreamProps.Enabled = true;

				int nState = 0;
				int nOrder = 0;
				try
				{
					int nStream = GetSelStream();
					m_pMLVideoMixer.IsStreamEnabled(nStream, out nState);
					m_objVideoMixer.GetStreamOrder(nStream, out nOrder);
					UpdateFileProps(nStream);
				}
				catch(Exception exp)
				{
				}

				// Both the label and m_nSelStreamOrder use the row position, not the stream index.
				labelTransFrom.Text = "Stream " + (listDevices.SelectedIndices[0]+1) + " To";
				m_nSelStreamOrder = listDevices.SelectedIndices[0];
			}
			else
			{
				buttonRemove.Enabled = false;
				groupInputStreamProps.Enabled = false;

				// -1 tells UpdateFileProps that no stream is selected.
				UpdateFileProps(-1);
			}

			UpdateRectList();
		}

		private void buttonStreamUp_Click(object sender, System.EventArgs e)
		{
			int nStream = GetSelStream();
			if(nStream != -1)
			{
				try
				{
					int nOrder = 0;
					m_objVideoMixer.GetStreamOrder(nStream, out nOrder);
					// Moves the stream one place earlier, for example from order 2 to 1; the
					// rearrange flag and the time value from the numeric control go to the mixer
					// with the new order. The list is then re-sorted and the checks are rewritten
					// by order.
					nOrder--;
					m_objVideoMixer.SetStreamOrder(nStream, nOrder, checkBoxRearrangeScene.Checked ? 1 : 0, (int)numericSceneChnageTime.Value);

					listDevices.Sort();
					listDevices.ListViewItemSorter = new ListViewItemComparer( this.m_pMLVideoMixerScene );
					UpdateDeviceListState();
				}
				catch(Exception exp)
				{
				}
			}
		}

		private void buttonStreamDown_Click(object sender, System.EventArgs e)
		{
			int nStream = GetSelStream();
			if(nStream != -1)
			{
				try
				{
					int nOrder = 0;
					m_objVideoMixer.GetStreamOrder(nStream, out nOrder);
					// Same as buttonStreamUp_Click but moves the stream one place later.
					nOrder++;
					m_objVideoMixer.SetStreamOrder(nStream, nOrder, checkBoxRearrangeScene.Checked ? 1 : 0, (int)numericSceneChnageTime.Value);

					listDevices.Sort();
					listDevices.ListViewItemSorter = new ListViewItemComparer( this.m_pMLVideoMixerScene );
					UpdateDeviceListState();
				}
				catch(Exception exp)
				{
				}
			}
		}

		private void UpdateStreamPreview(bool _bDisableAll)
		{
			try
			{
				// Preview i is on only while checkbox i is checked and _bDisableAll is false;
				// passing true turns all four previews off.
				m_objVideoMixer.EnableStreamPreview(0, (checkStream1.Checked && !_bDisableAll) ? 1 : 0);
				m_objVideoMixer.EnableStreamPreview(1, (checkStream2.Checked && !_bDisableAll) ? 1 : 0 );
				m_objVideoMixer.EnableStreamPreview(2, (checkStream3.Checked && !_bDisableAll) ? 1 : 0 );
				m_objVideoMixer.EnableStreamPreview(3, (checkStream4.Checked && !_bDisableAll) ? 1 : 0 );
			}
			catch(Exception exp)
			{
			}
		}


		private void buttonChroma_Click(object sender, System.EventArgs e)
		{
			if(listDevices.SelectedIndices.Count > 0)
			{
				// Hands the selected stream, its displayed name and the mixer interface to the
				// chroma form before showing it and calling Init.
				m_formChroma.m_nStream = GetSelStream();
				m_formChroma.m_sStreamName = listDevices.SelectedItems[0].SubItems[1].Text;
				m_formChroma.m_pMLVideoMixer = this.m_pMLVideoMixer;
				m_formChroma.Hide();
				m_formChroma.Show(this);
				m_formChroma.Init();
				m_bDirty = true;
			}
		}

		private void checkStream1_CheckedChanged(object sender, System.EventArgs e)
		{
			UpdateStreamPreview(false);
		}

		private void checkStream2_CheckedChanged(object sender, System.EventArgs e)
		{
			UpdateStreamPreview(false);
		}

		private void checkStream3_CheckedChanged(object sender, System.EventArgs e)
		{
			UpdateStreamPreview(false);
		}

		private void checkStream4_CheckedChanged(object sender, System.EventArgs e)
		{
			UpdateStreamPreview(false);
		}

		private void buttonFullScreen_Click(object sender, System.EventArgs e)
		{
			try
			{
				// Channel 0 is the output, so these three handlers act on the mixed output window.
				m_objVideoMixer.FullScreen(0, 1);
			}
			catch(Exception exp)
			{
			}
		}

		private void checkKeepAspect_CheckedChanged(object sender, System.EventArgs e)
		{
			try
			{
				m_objVideoMixer.KeepAspect(0, checkKeepAspect.Checked ? 1 : 0);
			}
			catch(Exception exp)
			{
			}
		}

		private void checkBoxVideo_CheckedChanged(object sender, System.EventArgs e)
		{
			try
			{
				m_objVideoMixer.EnableVideo(0, checkBoxVideo.Checked ? 1 : 0);
			}
			catch(Exception exp)
			{
			}
		}

	}
}
