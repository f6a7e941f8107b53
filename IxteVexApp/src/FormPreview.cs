/*
 * Plays a source object through a preview engine into a panel on this form, with controls for the
 * video and audio output devices, volume, aspect, deinterlacing, cropping and full screen. Load
 * creates the engine object, subscribes to its events, fills the device and deinterlace lists and
 * then calls InitPreview, which configures the outputs, initializes with m_pMGSrcObject, starts
 * playback and enables the statistics timer. The timer's enabled state also serves as a flag that
 * setup has finished: a device change closes the engine and only reinitializes once the timer is
 * on. Engine events can arrive off the UI thread and are marshaled back before any label changes.
 * Outside Load and InitPreview, failed engine calls are swallowed silently.
 */
using System;
using System.Windows.Forms;
using VelneLor;
using MGCORELib;

namespace IxteVexApp
{
    public partial class FormPreview : System.Windows.Forms.Form
    {
        private MGCORELib.CoMGPreviewClass m_objMGPreview;
        /// <summary>
        /// Read whenever Init runs (in InitPreview and when the master checkbox changes), so a
        /// value assigned after Load only takes effect on the next Init.
        /// </summary>
        public VelneLor.IMGObject m_pMGSrcObject;
        /// <summary>
        /// Filled by GetInitialProps in InitPreview. Until then its rate is zero, so DBL2String
        /// falls back to its default frame duration.
        /// </summary>
        private MGCORELib.MG_VID_PROPS m_vidProps;
        private MGCORELib.MG_AUD_PROPS m_audProps;

        public FormPreview()
        {
            InitializeComponent();

            // Load is wired here rather than in the designer code, so creating the engine waits
            // until the form is being shown.
            this.Load += new System.EventHandler(this.FormPreview_Load);
        }

        /// <summary>
        /// The engine calls take flags as int 1/0.
        /// </summary>
        private int Bool2Int(bool _bValue)
        {
            if (_bValue)
                return 1;
            else
                return 0;
        }

        /// <summary>
        /// Formats a time in seconds as hh:mm:ss:ff using the source frame rate; a negative time
        /// gives "-1". Example at 25 fps, 3725.52 s: hours 3725/3600 = 1, minutes (3725 % 3600)/60
        /// = 2, seconds 3725 % 60 = 5, frames round(0.52/0.04) = 13, giving "01:02:05:13".
        /// </summary>
        private string DBL2String(double dblValue)
        {
            if (dblValue < 0)
                return "-1";

            // Used when the video rate is unknown or zero, which also prevents a division by zero
            // below.
            double dblFramesDuration = 0.04;
            if (m_vidProps.dblRate > 0)
                dblFramesDuration = 1 / m_vidProps.dblRate;

            long lSeconds = (long)dblValue;
            long lHours = lSeconds / 3600;
            long lMinutes = (lSeconds % 3600) / 60;
            long lSeconds2 = lSeconds % 60;
            // Only the fractional part of the second is turned into frames, by dividing by the
            // length of one frame.
            long lFrames = (long)Math.Round((dblValue - lSeconds) / dblFramesDuration);

            return lHours.ToString("00") + ":" + lMinutes.ToString("00") + ":" + lSeconds2.ToString("00") + ":" + lFrames.ToString("00");
        }

        private void FormPreview_Load(object sender, System.EventArgs e)
        {
            // The preview object must exist before FillDeviceList, which queries it.
            try
            {
                m_objMGPreview = new MGCORELib.CoMGPreviewClass();
            }
            catch (System.Exception ex)
            {
                MessageBox.Show("Error create MG Preview Object:\n\n" + ex.ToString(), "MGPreview Demo");
                this.Close();
                return;
            }
            // Subscribed before FillDeviceList and InitPreview, so events raised during startup
            // are handled.
            m_objMGPreview.OnEvent += m_objMGPreview_OnEvent;

            // Setting SelectedIndex inside FillDeviceList raises the device combos' change
            // handlers. These only call Close here, because timerStat is still disabled, so the
            // engine is not initialized twice.
            FillDeviceList();

            // comboBoxDI_SelectedIndexChanged casts the selected item back to the enum.
            comboBoxDI.Items.Clear();
            foreach (MGCORELib.eMGPreviewDeinterlace eDI in Enum.GetValues(typeof(MGCORELib.eMGPreviewDeinterlace)))
                comboBoxDI.Items.Add(eDI);

            InitPreview();
        }

        private void FillDeviceList()
        {
            int lCount = 0;
            comboVidDevice.Items.Clear();
            try
            {
                // The audio block below repeats this pattern. A failure part way through keeps the
                // names added so far, and the first one is still selected.
                m_objMGPreview.GetAvailableDeviceCount(out lCount, MGCORELib.eMGDeviceType.eDeviceVideoOutput);

                for (int i = 0; i < lCount; i++)
                {
                    string str;
                    m_objMGPreview.GetDeviceName(i, out str, MGCORELib.eMGDeviceType.eDeviceVideoOutput);
                    comboVidDevice.Items.Add(str);
                }
            }
            catch (System.Exception)
            {
            }
            // An empty list has nothing to select; InitPreview then reports the missing device.
            if (comboVidDevice.Items.Count > 0)
                comboVidDevice.SelectedIndex = 0;

            comboAudDevice.Items.Clear();
            lCount = 0;
            try
            {
                m_objMGPreview.GetAvailableDeviceCount(out lCount, MGCORELib.eMGDeviceType.eDeviceAudioOutput);

                for (int i = 0; i < lCount; i++)
                {
                    string str;
                    m_objMGPreview.GetDeviceName(i, out str, MGCORELib.eMGDeviceType.eDeviceAudioOutput);
                    comboAudDevice.Items.Add(str);
                }
            }
            catch (System.Exception)
            {
            }
            if (comboAudDevice.Items.Count > 0)
                comboAudDevice.SelectedIndex = 0;
        }

        /// <summary>
        /// Called by the engine. Only event code 32769 is acted on; every other code is ignored.
        /// </summary>
        private void m_objMGPreview_OnEvent(int _lEventCode, int _lParam1, int _lParam2, int _lExtParam)
        {
            // An event arriving after the form is disposed must not touch its controls or call
            // Invoke.
            if (this.IsDisposed)
                return;

            if (InvokeRequired)
            {
                m_objMGPreview_OnEvent_Callback d = new m_objMGPreview_OnEvent_Callback(m_objMGPreview_OnEvent);
                // Invoke is synchronous: it re-enters this method on the UI thread, where
                // InvokeRequired is false and the else branch runs.
                this.Invoke(d, new object[] { _lEventCode, _lParam1, _lParam2, _lExtParam });
            }
            else
            {
                if (_lEventCode == 32769)
                {
                    double dblTime = 0;
                    int nPresent = 0;
                    // Index 0 is the same stream index the other calls in this form use. The time
                    // read here is shown through DBL2String.
                    m_objMGPreview.GetVideoOriginalTimes(0, out dblTime, out nPresent);
                    labelPosOrg.Text = "Original Pos: " + DBL2String(dblTime);
                }
            }
        }

        /// <summary>
        /// Delegate with the handler's signature, needed to pass the handler to Control.Invoke.
        /// </summary>
        private delegate void m_objMGPreview_OnEvent_Callback(int _lEventCode, int _lParam1, int _lParam2, int _lExtParam);

        private void InitPreview()
        {
            try
            {
                MGCORELib.MGO_INFO oInfo;
                m_objMGPreview.GetInfo(out oInfo);
                // Outputs are configured only when the engine is stopped. If it is already
                // running, only the timer is switched on.
                if (oInfo.eState == MGCORELib.eMGState.eStop)
                {
                    m_objMGPreview.EnableVideo(0, 1);
                    m_objMGPreview.EnableAudio(0, 1);

                    // Output must be set before Init, so the engine has a window to render into
                    // once it starts.
                    m_objMGPreview.SetOutputWindow(0, panelPreview.Handle.ToInt32(), panelPreview.Handle.ToInt32());

                    m_objMGPreview.SetDevice(comboVidDevice.SelectedItem.ToString(), MGCORELib.eMGDeviceType.eDeviceVideoOutput);
                    m_objMGPreview.SetDevice(comboAudDevice.SelectedItem.ToString(), MGCORELib.eMGDeviceType.eDeviceAudioOutput);

                    m_objMGPreview.Init(m_pMGSrcObject, "MG Preview");

                    MGCORELib.MG_VID_PROPS initialProps;
                    // Stores the source video and audio properties in the fields. DBL2String later
                    // reads the frame rate from m_vidProps.
                    m_objMGPreview.GetInitialProps(out m_vidProps, out m_audProps, out initialProps);

                    if (checkBoxMaster.Checked)
                        m_objMGPreview.Start(-1);
                    else
                        m_objMGPreview.Start(0);

                    // Applies the checkbox and volume settings to the newly started session.
                    UpdateProps();
                }
                // Left disabled if any step above throws, so later device changes only close the
                // engine without restarting it.
                timerStat.Enabled = true;
            }
            catch (System.Exception ex)
            {
                MessageBox.Show("Error init or connect MG Preview object:\n\n" + ex.ToString(), "MGPreview Demo");
            }
        }

        private void UpdateProps()
        {
            try
            {
                // Pushes all current control states at once, so any single settings handler can
                // simply call this method.
                m_objMGPreview.KeepAspect(0, Bool2Int(checkKeepAspect.Checked));

                // Audio
                m_objMGPreview.EnableAudio(0, Bool2Int(checkBoxAudio.Checked));
                // The division is done in floating point, so k runs from 0 to 1 and is not truncated.
                double k = (double)trackBarAudio.Value / trackBarAudio.Maximum;
                // The same volume goes to channels 0 and 1. With the formula below, volume runs
                // from 0.5 (slider at 0) to 1.0 (slider at maximum).
                m_objMGPreview.SetAudioVolume(0, 0, 0.5 + 0.5 * k);
                m_objMGPreview.SetAudioVolume(0, 1, 0.5 + 0.5 * k);
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Switching the master mode needs a full restart: close, initialize with the same source,
        /// then start again. Outputs and devices are not set again here.
        /// </summary>
        private void checkBoxMaster_CheckedChanged(object sender, System.EventArgs e)
        {
            try
            {
                m_objMGPreview.Close();
                m_objMGPreview.Init(m_pMGSrcObject, "MG Preview");
                // Master starts with -1, as in InitPreview.
                m_objMGPreview.Start(checkBoxMaster.Checked ? -1 : 0);
            }
            catch (System.Exception)
            {
            }
        }

        private void checkKeepAspect_CheckedChanged(object sender, System.EventArgs e)
        {
            UpdateProps();
        }

        /// <summary>
        /// Full screen is turned off again by a mouse press on the preview panel; see
        /// panelPreview_MouseDown.
        /// </summary>
        private void buttonFullScreen_Click(object sender, System.EventArgs e)
        {
            try
            {
                m_objMGPreview.FullScreen(0, 1);
            }
            catch (System.Exception)
            {
            }
        }

        private void checkBoxAudio_CheckedChanged(object sender, System.EventArgs e)
        {
            UpdateProps();
        }

        private void trackBarAudio_Scroll(object sender, System.EventArgs e)
        {
            try
            {
                // Same volume mapping as UpdateProps. The label shows the slider position, not the
                // engine volume. Example: slider 50 of 100 gives k = 0.5, volume 0.75 and the
                // label "50%".
                double k = (double)trackBarAudio.Value / trackBarAudio.Maximum;
                m_objMGPreview.SetAudioVolume(0, 0, 0.5 + 0.5 * k);
                m_objMGPreview.SetAudioVolume(0, 1, 0.5 + 0.5 * k);
                labelAudioVolume.Text = (k * 100).ToString("N0") + "%";
            }
            catch (System.Exception)
            {
            }
        }

        private void panelPreview_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            try
            {
                int nIsFS = 0;
                m_objMGPreview.IsFullScreen(0, out nIsFS);

                // When the preview is not full screen, a click does nothing.
                if (nIsFS != 0)
                {
                    m_objMGPreview.FullScreen(0, 0); // end full screen
                }
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Both device handlers close first, so that InitPreview sees the stopped state and
        /// reapplies the devices now selected.
        /// </summary>
        private void comboVidDevice_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            try
            {
                m_objMGPreview.Close();
                if (timerStat.Enabled)
                    InitPreview();
            }
            catch (System.Exception)
            {
            }
        }

        private void comboAudDevice_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            try
            {
                m_objMGPreview.Close();
                if (timerStat.Enabled)
                    InitPreview();
            }
            catch (System.Exception)
            {
            }
        }

        private void timerStat_Tick(object sender, System.EventArgs e)
        {
            // Created up front so that a failed buffer query still leaves zeroed fields for both
            // labels below.
            MGCORELib.MG_MLSOURCE_BUFFERS oBufState = new MGCORELib.MG_MLSOURCE_BUFFERS();

            try
            {
                MGCORELib.MG_MLMUX_BUFFERS oMuxState;
                m_objMGPreview.GetBufferingInfo(out oMuxState, out oBufState);
            }
            catch (System.Exception)
            {
            }

            MGCORELib.MG_VID_QUALITY vq = new MGCORELib.MG_VID_QUALITY();

            try
            {
                m_objMGPreview.GetVideoQuality(out vq);
            }
            catch (System.Exception)
            {
                // The marker -1 shows as "-01.00" in the rate field. The other fields keep their
                // default values.
                vq.dblAvgFrameRate = -1;
            }

            labelVidQ.Text = "  Rate: " + vq.dblAvgFrameRate.ToString("00.00") + "   Frames: " + vq.dblFramesDrawn.ToString("00000") + "   Jitter: " + vq.dblJitter.ToString("00.00") + "   AS Off: " + vq.dblAvgSyncOffset.ToString("00.00") + "   DS Off: " + vq.dblDevSyncOffset.ToString("00.00") + "   Dropped: " + vq.dblFramesDroppedInRenderer.ToString("00") + "   Buffers: " + oBufState.nVideoBuffered + "/" + oBufState.nVideoBuffers + "/" + oBufState.nVideoBuffersUsed;

            MGCORELib.MG_AUD_QUALITY aq = new MGCORELib.MG_AUD_QUALITY();

            try
            {
                m_objMGPreview.GetAudioQuality(out aq);
            }
            catch (System.Exception)
            {
                // Shown as "-1 msec", which marks a failed audio query in the label.
                aq.nBufferDuration = -1;
            }
            labelAudQ.Text = "  Buffer: " + aq.nBufferDuration + " msec   Break Count: " + aq.nBreakCount + "   Disc: " + aq.nDiscontinuities + "   Silence: " + aq.nSilenceDup + " msec   Mode: " + aq.nMode + "   Fullness: " + aq.nBufferFullness + "%   Buffers: " + oBufState.nAudioBuffered + "/" + oBufState.nAudioBuffers + "/" + oBufState.nAudioBuffersUsed;
        }

        private void FormPreview_FormClosed(object sender, System.Windows.Forms.FormClosedEventArgs e)
        {
            try
            {
                // Ends the engine session when the window closes. A failure is ignored because the
                // form is going away anyway.
                m_objMGPreview.Close();
            }
            catch (System.Exception)
            {
            }
        }

        private void FormPreview_Resize(object sender, System.EventArgs e)
        {
            try
            {
                // The panel keeps fixed margins to the right and below; it sits at y 118, under the
                // controls.
                panelPreview.Width = this.Width - 25;
                panelPreview.Height = this.Height - 157;
                // The output window is set again so the engine picks up the new panel size.
                m_objMGPreview.SetOutputWindow(0, panelPreview.Handle.ToInt32(), panelPreview.Handle.ToInt32());
            }
            catch (System.Exception)
            {
            }
        }

        private void comboBoxDI_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            try
            {
                // The items are the boxed enum values added in Load, so this cast back matches
                // them. With no selection the cast throws and the exception is caught.
                m_objMGPreview.SetPreviewDeinterlace(0, (MGCORELib.eMGPreviewDeinterlace)comboBoxDI.SelectedItem);
            }
            catch (System.Exception)
            {
            }
        }

        private void checkBoxCrop_CheckedChanged(object sender, System.EventArgs e)
        {
            try
            {
                // When cropping is off, a default rectangle is sent instead of the spinner values.
                VelneLor.tagRECT rcSrc = new VelneLor.tagRECT();
                if (checkBoxCrop.Checked)
                {
                    rcSrc.left = (int)numericL.Value;
                    rcSrc.top = (int)numericT.Value;
                    rcSrc.right = (int)numericR.Value;
                    rcSrc.bottom = (int)numericB.Value;
                }
                this.m_objMGPreview.SetVideoCropping(rcSrc, 0);
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Repeats the checkbox handler, so editing the value resends the rectangle, or the default
        /// one when cropping is off.
        /// </summary>
        private void numericL_ValueChanged(object sender, System.EventArgs e)
        {
            try
            {
                VelneLor.tagRECT rcSrc = new VelneLor.tagRECT();
                if (checkBoxCrop.Checked)
                {
                    rcSrc.left = (int)numericL.Value;
                    rcSrc.top = (int)numericT.Value;
                    rcSrc.right = (int)numericR.Value;
                    rcSrc.bottom = (int)numericB.Value;
                }
                this.m_objMGPreview.SetVideoCropping(rcSrc, 0);
            }
            catch (System.Exception)
            {
            }
        }
    }
}
