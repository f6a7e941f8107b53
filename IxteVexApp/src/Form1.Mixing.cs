/*
 * Event handlers and helpers that let the main form drive a video mixer object: snapshots and
 * preview, audio level, background, mixing rectangles, scenes, and file streams with their
 * playback controls. Most handlers call the mixer (m_objVideoMixer, m_pMLVideoMixer or
 * m_pMLVideoMixerScene) inside a try block, then refresh the matching UI from the mixer through
 * the Update methods. Many handlers set m_bDirty after a change succeeds. A mixing rectangle is
 * added in a fixed order of steps: buttonAddRect_Click starts the selection, Form1_MouseDown,
 * MouseMove and MouseUp draw the source rectangle on a stream panel, and the same three handlers
 * then draw the target rectangle on panelPreview. The flags m_bSourceRect and m_bTargetRect,
 * together with m_nStream and m_panelCapture, carry the drag state between these handlers.
 */
using System;
using System.Drawing;
using VelneLor;
using MLCAPTUREASFLib;
using MGDECKLINKLib;
using DVCAPTURELib;

namespace IxteVexApp
{
    public partial class Form1 : System.Windows.Forms.Form
	{
	    /// <summary>
	    /// Opens a modeless FormPreview and hands it the mixer object as its source before showing
	    /// it. Any exception is swallowed, so a failed preview gives no message.
	    /// </summary>
	    private void buttonPreview_Click(object sender, System.EventArgs e)
        {
            try
            {
                FormPreview formPreview = new FormPreview();
                formPreview.m_pMGSrcObject = m_objVideoMixer;
                formPreview.Show();
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Takes one frame from the mixer as a GDI bitmap handle and offers to save it as a BMP
        /// file. Any failure, including the capture itself, is reported in a message box that shows
        /// the exception text.
        /// </summary>
        private void buttonBitmap_Click(object sender, System.EventArgs e)
        {
            try
            {
                int nHBmp = 0;
                bool bCaptureMode = false;
                // bCaptureMode is a local constant, so the else branch is the one that runs.
                if (bCaptureMode)
                {
                    object pMG;
                    string pStreamName;
                    string pStreamStatus;
                    m_objVideoMixer.GetInputDevice(0, out pStreamName, out pStreamStatus, out pMG);
                    VelneLor.IMGObject pMGSource = (VelneLor.IMGObject)pMG;
                    pMGSource.CaptureVideoFrame(out nHBmp, VelneLor.eMGCaptureFields.MGCAPTURE_FIELDS_AUTO);
                }
                else
                {
                    m_objVideoMixer.CaptureBitmap(out nHBmp, 0); // 0: both fields, not only one
                }

                // FromHbitmap builds a managed Bitmap from the handle. The handle itself stays
                // owned by this method and is freed with DeleteObject in the finally block.
                Bitmap bmp = Bitmap.FromHbitmap(new IntPtr(nHBmp));
                try
                {
                    System.Windows.Forms.SaveFileDialog saveFileDialog = new System.Windows.Forms.SaveFileDialog();
                    saveFileDialog.Filter = "BMP Files (*.bmp)|*.bmp";
                    saveFileDialog.DefaultExt = ".bmp";
                    // If the user cancels the dialog, nothing is written, but the finally block
                    // still frees both objects.
                    if (saveFileDialog.ShowDialog(this) == System.Windows.Forms.DialogResult.OK)
                    {
                        bmp.Save(saveFileDialog.FileName, System.Drawing.Imaging.ImageFormat.Bmp);
                    }
                }
                finally
                {
                    // The copy and the handle are released even if the save fails; the copy
                    // first, so that a failing DeleteObject does not keep it.
                    bmp.Dispose();
                    DeleteObject(new IntPtr(nHBmp));
                }
            }
            catch (System.Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(this, "Snapshot FAILED:\n" + ex.ToString(), "AlnoDex Vision Mixer");
            }
        }

        /// <summary>
        /// Copies the mixer's audio state into the audio panel. It disables the panel when audio is
        /// not supported, sets the checkbox, and places the trackbar at the average of the two
        /// volumes. For example, volumes 0.6 and 0.8 give 0.7, which with a Maximum of 100 puts the
        /// trackbar at 70 and the label at "70%". If the computed value falls outside the trackbar
        /// range, the assignment throws, and the empty catch leaves the label as it was.
        /// </summary>
        private void UpdateAudio()
        {
            try
            {
                int nSupported;
                m_objVideoMixer.IsAudioSupported(out nSupported);
                panelAudio.Enabled = (nSupported != 0);

                int nEnabled = 0;
                m_objVideoMixer.IsAudioEnabled(0, out nEnabled);
                // Setting Checked here can raise checkBoxAudio_CheckedChanged, which writes the
                // value just read back to the mixer.
                checkBoxAudio.Checked = (nEnabled != 0);

                double lCurrentVolume;
                m_objVideoMixer.GetAudioVolume(0, 0, out lCurrentVolume);
                double rCurrentVolume;
                m_objVideoMixer.GetAudioVolume(0, 1, out rCurrentVolume);
                double currentVolume = (lCurrentVolume + rCurrentVolume) / 2.0;
                trackBarAudio.Value = (int)(currentVolume * trackBarAudio.Maximum);
                labelAudioVolume.Text = (currentVolume * 100.0).ToString("N0") + "%";
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Turns audio for index 0 on or off to match the checkbox, passing 1 or 0. A failure is
        /// ignored, so the checkbox can end up out of step with the mixer.
        /// </summary>
        private void checkBoxAudio_CheckedChanged(object sender, System.EventArgs e)
        {
            try
            {
                m_objVideoMixer.EnableAudio(0, checkBoxAudio.Checked ? 1 : 0);
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Turns the trackbar position into a volume from 0 to 1 and writes the same value to both
        /// channel indices, so any difference between them is lost. For example, Value 35 with
        /// Maximum 100 gives 0.35 and shows "35%".
        /// </summary>
        private void trackBarAudio_Scroll(object sender, System.EventArgs e)
        {
            try
            {
                double volume = ((double)trackBarAudio.Value / (double)trackBarAudio.Maximum);
                m_objVideoMixer.SetAudioVolume(0, 0, volume);
                m_objVideoMixer.SetAudioVolume(0, 1, volume);
                labelAudioVolume.Text = (volume * 100.0).ToString("N0") + "%";
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Sends the trackbar's current value to the mixer through the scroll handler, so a value
        /// placed by trackBarAudio_MouseDown is applied once the mouse capture changes.
        /// </summary>
        private void trackBarAudio_MouseCaptureChanged(object sender, System.EventArgs e)
        {
            // somehow trackbar loose mouse moving events when mouse left button pressed on value by clicking on value. work it around.
            trackBarAudio_Scroll(sender, e);
        }

        /// <summary>
        /// Moves the thumb straight to the clicked point. The arithmetic treats 8 pixels at each
        /// end as outside the track. For example, with a client width of 216 and Maximum 100, a
        /// click at X=108 gives (100*100)/200 = 50. The result is then clamped to the range 0 to
        /// Maximum.
        /// </summary>
        private void trackBarAudio_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            Rectangle rc = trackBarAudio.ClientRectangle;
            int value = (e.X - 8) * trackBarAudio.Maximum / (rc.Width - 16);
            value = (value > 0) ? value : 0;
            value = (value < trackBarAudio.Maximum) ? value : trackBarAudio.Maximum;
            trackBarAudio.Value = value;
        }

        /// <summary>
        /// With _bSet true, pushes the background chosen in the UI to the mixer. With false, reads
        /// the mixer's background back into the radio buttons, the colour label and the file
        /// dialog. The set path falls back to the read path whenever it cannot apply the choice, so
        /// the UI shows what the mixer really holds.
        /// </summary>
        private void UpdateBackround(bool _bSet)
        {
            if (_bSet)
            {
                // set background
                eVM_Background eBackgroundType = radioBGPicture.Checked ? eVM_Background.VM_BACKGROUND_PICTURE : eVM_Background.VM_BACKGROUND_COLOR;
                try
                {
                    // update system
                    if ((openFileBackground.FileName == "") && (eBackgroundType == eVM_Background.VM_BACKGROUND_PICTURE))
                    {
                        if (openFileBackground.ShowDialog(this) != System.Windows.Forms.DialogResult.OK)
                        {
                            UpdateBackround(false);
                            return;
                        }
                    }
                    // The None choice is sent as a colour background with colour value 0. The read
                    // path below maps colour 0 back to the None radio button.
                    m_objVideoMixer.SetBackground(
                        eBackgroundType,
                        radioBGNone.Checked ? 0 : Color2RGB(labelBackgroundColor.BackColor),
                        openFileBackground.FileName);

                    m_bDirty = true;
                }
                catch (System.Exception)
                {
                    UpdateBackround(false);
                    if (eBackgroundType == eVM_Background.VM_BACKGROUND_PICTURE)
                    {
                        System.Windows.Forms.MessageBox.Show(
                            "Error load '" + openFileBackground.FileName + "' image file.\nCheck file format." + "\n\n\nNote: Only 32 or 24 bit BMP images or JPEG images supported.", "AlnoDex Vision Mixer");
                    }
                }
            }
            else
            {
                // update UI
                int nBGCol = 0;
                string strBGFile = "";
                eVM_Background eBackgroundType = eVM_Background.VM_BACKGROUND_NONE;
                try
                {
                    // If GetBackground throws, the defaults above stay in place and the UI falls
                    // through to None.
                    m_objVideoMixer.GetBackground(out eBackgroundType, out nBGCol, out strBGFile);
                }
                catch (System.Exception)
                {
                }
                if (eBackgroundType == eVM_Background.VM_BACKGROUND_COLOR)
                {
                    if (nBGCol != 0)
                    {
                        radioBGColor.Checked = true;
                        labelBackgroundColor.BackColor = RGB2Color(nBGCol);
                    }
                    else
                    {
                        radioBGNone.Checked = true;
                    }
                }
                else if (eBackgroundType == eVM_Background.VM_BACKGROUND_PICTURE)
                {
                    radioBGPicture.Checked = true;
                    openFileBackground.FileName = strBGFile;
                }
                else
                {
                    radioBGNone.Checked = true;
                }
            }
        }

        /// <summary>
        /// Only acts when one of the radio buttons has focus, that is, when the user clicked it.
        /// The read path of UpdateBackround sets Checked in code, and without this test it would
        /// start a new set and could call itself in a loop.
        /// </summary>
        private void radioBG_CheckedChanged(object sender, System.EventArgs e)
        {
            if (radioBGColor.Focused || radioBGNone.Focused || radioBGPicture.Focused)
            {
                UpdateBackround(true);
            }
        }

        /// <summary>
        /// Applies a newly chosen picture file at once. The chosen file name stays in
        /// openFileBackground, where the set path reads it.
        /// </summary>
        private void buttonBackgroundBrowse_Click(object sender, System.EventArgs e)
        {
            if (openFileBackground.ShowDialog(this) == System.Windows.Forms.DialogResult.OK)
            {
                UpdateBackround(true);
            }
        }

        /// <summary>
        /// Opens the colour dialog seeded with the current colour, and applies the new colour only
        /// on OK.
        /// </summary>
        private void labelBackgroundColor_Click(object sender, System.EventArgs e)
        {
            colorBackground.Color = labelBackgroundColor.BackColor;
            if (colorBackground.ShowDialog() == System.Windows.Forms.DialogResult.OK)
            {
                labelBackgroundColor.BackColor = colorBackground.Color;
                UpdateBackround(true);
            }
        }

        /// <summary>
        /// Refills listRects from the mixer. When a device is selected, only that stream's
        /// rectangles are listed and the name column is collapsed to width 0. Otherwise every
        /// stream is listed with its device name, and a stream whose GetInputDevice call throws is
        /// skipped. A failure while listing shows a message and returns before the columns are
        /// resized.
        /// </summary>
        private void UpdateRectList()
        {
            int nCurStreamNumber = -1;
            if (listDevices.SelectedIndices.Count > 0)
            {
                nCurStreamNumber = GetSelStream();
            }

            listRects.Items.Clear();

            try
            {
                int nStreamCount;
                m_pMLVideoMixer.GetStreamCount(out nStreamCount);
                for (int i = 0; i < nStreamCount; i++)
                {
                    if (nCurStreamNumber >= 0 && i != nCurStreamNumber)
                        continue;
                    string strName = "";
                    if (nCurStreamNumber < 0)
                    {
                        try
                        {
                            string strInputStatus;
                            object pUnknown;
                            m_objVideoMixer.GetInputDevice(i, out strName, out strInputStatus, out pUnknown);
                        }
                        catch (System.Exception)
                        {
                            continue;
                        }
                    }

                    int nRectCount;
                    m_pMLVideoMixer.GetInputRectCount(i, out nRectCount);
                    for (int j = 0; j < nRectCount; j++)
                    {
                        VM_MIXING_RECT rcMix;
                        m_pMLVideoMixer.GetInputRect(i, j, out rcMix);

                        string strSource, strTarget;
                        strSource = "[" + rcMix.rcSource.left.ToString() + ", " + rcMix.rcSource.top.ToString() + "]";
                        strSource += " - [" + rcMix.rcSource.right.ToString() + ", " + rcMix.rcSource.bottom.ToString() + "]";
                        strTarget = "[" + rcMix.rcTarget.left.ToString() + ", " + rcMix.rcTarget.top.ToString() + "]";
                        strTarget += " - [" + rcMix.rcTarget.right.ToString() + ", " + rcMix.rcTarget.bottom.ToString() + "]";

                        System.Windows.Forms.ListViewItem item =
                            listRects.Items.Add(strName);
                        item.SubItems.Add(strSource);
                        item.SubItems.Add(strTarget);
                        // Alpha is shown as a percentage rounded to a whole number, so 0.755
                        // appears as "76%".
                        item.SubItems.Add((rcMix.dblAlpha * 100.0).ToString("N0") + "%");
                        // Packs the stream index into the high 16 bits and the rectangle index
                        // into the low 16 bits. For example, stream 2, rectangle 3 becomes 131075.
                        // The remove and change handlers unpack it with >> 16 and &
                        // 0xffff, so both indices must stay below 65536.
                        item.Tag = (i << 16) + j;
                    }
                }
            }
            catch (System.Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(this, "Create list of mixing rectangles FAILED:\n" + ex.ToString(), "AlnoDex Vision Mixer");
                return;
            }

            // resize columns
            listRects.Columns[0].Width = (nCurStreamNumber >= 0) ? 0 : -2;
            // A width of -2 lets the ListView size the column to fit.
            listRects.Columns[1].Width = -2;
            listRects.Columns[2].Width = -2;
            listRects.Columns[3].Width = -2;
        }

        /// <summary>
        /// The remove and change buttons are enabled only while a rectangle row is selected,
        /// because both read the selected row's Tag.
        /// </summary>
        private void listRects_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            if (listRects.SelectedIndices.Count > 0)
            {
                buttonRemoveRect.Enabled = true;
                buttonChangeRect.Enabled = true;
            }
            else
            {
                buttonRemoveRect.Enabled = false;
                buttonChangeRect.Enabled = false;
            }
        }

        /// <summary>
        /// Starts adding a rectangle. It shows the help text, moves the cursor onto the panel of
        /// the selected stream, and sets m_bSourceRect with m_nStream at -1. The next MouseDown
        /// then picks the stream. Stream 0, or no selection, keeps the cursor on panelStream1.
        /// </summary>
        private void buttonAddRect_Click(object sender, System.EventArgs e)
        {
            labelHelp.Left = panelPreview.Left + 25;
            labelHelp.Top = panelPreview.Top + 25;
            labelHelp.Text = "Select Target Rectangle On Source Preview Window.\nRight-Click for whole frame";
            labelHelp.Visible = true;

            Point ptCursor = panelStream1.Location;
            if (listDevices.SelectedIndices.Count > 0)
            {
                if (GetSelStream() == 1) ptCursor = panelStream2.Location;
                else if (GetSelStream() == 2) ptCursor = panelStream3.Location;
                else if (GetSelStream() == 3) ptCursor = panelStream4.Location;
            }
            System.Windows.Forms.Cursor.Position = this.PointToScreen(ptCursor);

            m_nStream = -1;
            m_bSourceRect = true;
        }

        /// <summary>
        /// Shared MouseDown handler; the sender tells which panel was clicked. It first calls
        /// FullScreen(0, 0). In source mode, a press on one of the four stream panels records the
        /// stream number, that panel, and the start corner, and parents labelSrcRect to the panel.
        /// A press anywhere else cancels the selection. In target mode, a press on panelPreview
        /// starts the target rectangle, and any other press cancels it.
        /// </summary>
        private void Form1_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            // restore original scene
            try
            {
                m_objVideoMixer.FullScreen(0, 0);
            }
            catch (System.Exception)
            {
            }
            if (m_bSourceRect)
            {
                if (sender.Equals(panelStream1))
                {
                    m_nStream = 0;
                    m_panelCapture = panelStream1;
                    labelSrcRect.Parent = panelStream1;
                }
                else if (sender.Equals(panelStream2))
                {
                    m_nStream = 1;
                    m_panelCapture = panelStream2;
                    labelSrcRect.Parent = panelStream2;
                }
                else if (sender.Equals(panelStream3))
                {
                    m_nStream = 2;
                    m_panelCapture = panelStream3;
                    labelSrcRect.Parent = panelStream3;
                }
                else if (sender.Equals(panelStream4))
                {
                    m_nStream = 3;
                    m_panelCapture = panelStream4;
                    labelSrcRect.Parent = panelStream4;
                }
                else
                {
                    labelHelp.Visible = false;
                    labelSrcRect.Visible = false;
                    m_bSourceRect = false;
                    return;
                }

                // The start point is in the clicked panel's client coordinates, which are later
                // scaled by that panel's size. The outline label starts at 1x1 and is grown by
                // MouseMove.
                Point ptRectPos = new System.Drawing.Point(e.X, e.Y);
                m_rcSource.Location = ptRectPos;
                labelSrcRect.Location = ptRectPos;
                labelSrcRect.Visible = true;
                labelSrcRect.Width = 1;
                labelSrcRect.Height = 1;
                labelSrcRect.SendToBack();
                labelSrcRect.BringToFront();
            }
            else if (m_bTargetRect)
            {
                if (sender.Equals(panelPreview))
                {
                    labelDstRect.Parent = panelPreview;
                }
                else
                {
                    labelDstRect.Parent = this;
                    labelHelp.Visible = false;
                    labelSrcRect.Visible = false;
                    m_bTargetRect = false;
                    return;
                }

                Point ptRectPos = new System.Drawing.Point(e.X, e.Y);
                m_rcTarget.Location = ptRectPos;
                labelDstRect.Location = ptRectPos;
                labelDstRect.Visible = true;
                labelDstRect.Width = 1;
                labelDstRect.Height = 1;
                labelDstRect.SendToBack();
                labelDstRect.BringToFront();
            }
        }

        /// <summary>
        /// While the button is held, stretches the rectangle and its outline label from the press
        /// point to the cursor. Only moves over the panel that received the press count, so a drag
        /// that leaves the panel stops updating.
        /// </summary>
        private void Form1_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            if (m_bSourceRect && m_nStream != -1 && sender.Equals(m_panelCapture))
            {
                m_rcSource.Width = e.X - m_rcSource.Left;
                m_rcSource.Height = e.Y - m_rcSource.Top;
                labelSrcRect.Width = m_rcSource.Width;
                labelSrcRect.Height = m_rcSource.Height;
            }
            if (m_bTargetRect && sender.Equals(panelPreview))
            {
                if (labelDstRect.Parent == panelPreview)
                {
                    m_rcTarget.Width = e.X - m_rcTarget.Left;
                    m_rcTarget.Height = e.Y - m_rcTarget.Top;
                    labelDstRect.Width = m_rcTarget.Width;
                    labelDstRect.Height = m_rcTarget.Height;
                }
            }
        }

        /// <summary>
        /// Ends the current drag. A source drag stores the final size and switches to target mode:
        /// it moves the cursor onto panelPreview and reparents labelDstRect to the form. Because
        /// that Parent is no longer panelPreview, the second block does not also run on this same
        /// mouse-up. A target drag ends the selection, converts both rectangles into video pixels,
        /// and adds them to the mixer.
        /// </summary>
        private void Form1_MouseUp(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            if (m_bSourceRect && m_nStream != -1)
            {
                // fix source rectangle
                m_rcSource.Width = e.X - m_rcSource.Left;
                m_rcSource.Height = e.Y - m_rcSource.Top;

                // setup target rectangle selection
                labelHelp.Left = panelStream1.Left + 25;
                labelHelp.Top = panelStream2.Top + 25;
                labelHelp.Text = "Select Target Rectangle On Mixed Preview Window.\nRight-Click for whole frame";
                labelHelp.Visible = true;

                labelDstRect.Parent = this;

                Point ptCursor = panelPreview.Location;
                System.Windows.Forms.Cursor.Position = this.PointToScreen(ptCursor);

                m_bSourceRect = false;
                m_bTargetRect = true;
            }
            if (m_bTargetRect && labelDstRect.Parent == panelPreview)
            {
                // fix target rectangle=end selection
                m_rcTarget.Width = e.X - m_rcTarget.Left;
                m_rcTarget.Height = e.Y - m_rcTarget.Top;

                labelSrcRect.Visible = false;
                labelDstRect.Visible = false;
                m_bTargetRect = false;
                labelDstRect.Parent = this;
                labelHelp.Visible = false;

                if (m_nStream != -1)
                {
                    try
                    {
                        // convert from relative units to absolute units
                        VM_VIDEO_PROPS sProps;
                        m_pMLVideoMixer.GetInputProps(m_nStream, out sProps);
                        // The scale factors are video pixels per panel pixel. For example, an
                        // input 720 pixels wide shown in a 360-pixel panel gives a factor of 2, so
                        // panel edges 10 and 100 become 20 and 200. Heights go through Math.Abs,
                        // so a negative picture height still gives a positive factor.
                        double dblSrcKoefH = (double)sProps.picProps.nWidth / (double)m_panelCapture.Width;
                        double dblSrcKoefV = (double)System.Math.Abs(sProps.picProps.nHeight) / (double)m_panelCapture.Height;

                        VM_VIDEO_PROPS sOutProps;
                        m_pMLVideoMixer.GetOutputProps(0, out sOutProps);
                        double dblDstKoefH = (double)sOutProps.picProps.nWidth / (double)panelPreview.Width;
                        double dblDstKoefV = (double)System.Math.Abs(sOutProps.picProps.nHeight) / (double)panelPreview.Height;

                        VM_MIXING_RECT rect = new VM_MIXING_RECT();
                        // The new rectangle starts fully opaque with a border of width 2 and
                        // colour value -1. It can be edited later through the change dialog.
                        rect.dblAlpha = 1.0;
                        rect.nBorderWidth = 2;
                        rect.nBorderColor = -1;
                        rect.rcSource.left = (int)(m_rcSource.Left * dblSrcKoefH);
                        rect.rcSource.right = (int)(m_rcSource.Right * dblSrcKoefH);
                        rect.rcSource.top = (int)(m_rcSource.Top * dblSrcKoefV);
                        rect.rcSource.bottom = (int)(m_rcSource.Bottom * dblSrcKoefV);
                        rect.rcTarget.left = (int)(m_rcTarget.Left * dblDstKoefH);
                        rect.rcTarget.right = (int)(m_rcTarget.Right * dblDstKoefH);
                        rect.rcTarget.top = (int)(m_rcTarget.Top * dblDstKoefV);
                        rect.rcTarget.bottom = (int)(m_rcTarget.Bottom * dblDstKoefV);

                        int nRectNumber = -1;
                        // nRectNumber is passed by reference as -1, and its value after the call
                        // is not used here. The stream is then enabled so that the new rectangle
                        // takes part in the mix.
                        m_pMLVideoMixer.SetInputRect(m_nStream, ref nRectNumber, ref rect);
                        m_pMLVideoMixer.EnableStream(m_nStream, 1);

                        UpdateDeviceList();
                        UpdateRectList();

                        m_bDirty = true;
                    }
                    catch (System.Exception ex)
                    {
                        System.Windows.Forms.MessageBox.Show(this, "Add mixing rectangle FAILED:\n" + ex.ToString(), "AlnoDex Vision Mixer");
                    }
                }
            }
        }

        /// <summary>
        /// Unpacks the selected row's Tag into the stream and rectangle indices and removes that
        /// rectangle. The list is rebuilt even when nothing was selected or the removal failed.
        /// </summary>
        private void buttonRemoveRect_Click(object sender, System.EventArgs e)
        {
            if (listRects.SelectedIndices.Count > 0)
            {
                int nIDs = (int)listRects.Items[listRects.SelectedIndices[0]].Tag;
                int nStreamID = (nIDs >> 16);
                int nRectID = (nIDs & 0x0000ffff);

                try
                {
                    m_pMLVideoMixer.RemoveInputRect(nStreamID, nRectID);
                    m_bDirty = true;
                }
                catch (System.Exception)
                {
                }
            }

            UpdateRectList();
        }

        /// <summary>
        /// Opens the rectangle editor for the selected row. Its stream number, rectangle number and
        /// mixer are set first, and Init runs only after the form has been shown with this form as
        /// its owner. m_bDirty is set when the editor opens, whether or not anything is then
        /// changed.
        /// </summary>
        private void buttonChangeRect_Click(object sender, System.EventArgs e)
        {
            if (listRects.SelectedIndices.Count > 0)
            {
                int nIDs = (int)listRects.Items[listRects.SelectedIndices[0]].Tag;
                m_formMixRect.m_nStreamNumber = (nIDs >> 16);
                m_formMixRect.m_nRectNumber = (nIDs & 0x0000ffff);

                m_formMixRect.m_pMLVideoMixer = m_pMLVideoMixer;
                m_formMixRect.Hide();
                m_formMixRect.Show(this);
                m_formMixRect.Init();

                m_bDirty = true;
            }
        }

        private void listRects_DoubleClick(object sender, System.EventArgs e)
        {
            buttonChangeRect_Click(sender, e);
        }

        /// <summary>
        /// Rebuilds the scene list from the mixer, using image index 2 for every row. The columns
        /// are name, hotkey label and description. If reading the scenes fails, the error is shown
        /// and the whole form closes.
        /// </summary>
        private void UpdateSceneList()
        {
            listScene.Items.Clear();
            try
            {
                int nSceneCount;
                m_pMLVideoMixerScene.GetSceneCount(out nSceneCount);
                for (int i = 0; i < nSceneCount; i++)
                {
                    string strSceneName;
                    string strSceneDesc;
                    m_pMLVideoMixerScene.GetSceneInfo(i, out strSceneName, out strSceneDesc);
                    // create list view item
                    System.Windows.Forms.ListViewItem item =
                        listScene.Items.Add(strSceneName, 2);
                    // Scenes up to Z get an Alt+letter label: A for the first scene, B for the
                    // second, and so on. From the 27th scene on the column is blank.
                    if ((ushort)(VK_A + i) <= VK_Z)
                    {
                        item.SubItems.Add("Alt+" + (char)(VK_A + i));
                    }
                    else
                    {
                        item.SubItems.Add("");
                    }
                    item.SubItems.Add(strSceneDesc);
                }
            }
            catch (System.Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(this, "Create list of mixing scenes FAILED:\n" + ex.ToString(), "AlnoDex Vision Mixer");
                Close();
            }
        }

        /// <summary>
        /// Saves the mixer's current setup as a new scene under the name and description entered in
        /// FormAddScene, then reloads the list. Failures are ignored silently.
        /// </summary>
        private void buttonAddScene_Click(object sender, System.EventArgs e)
        {
            FormAddScene formAddScene = new FormAddScene();
            if (formAddScene.ShowDialog(this) == System.Windows.Forms.DialogResult.OK)
            {
                try
                {
                    m_pMLVideoMixerScene.AddCurrentScene(formAddScene.strName, formAddScene.strDesc);
                    UpdateSceneList();
                    m_bDirty = true;
                }
                catch (System.Exception)
                {
                }
            }
        }

        private void buttonRemoveScene_Click(object sender, System.EventArgs e)
        {
            if (listScene.SelectedIndices.Count > 0)
            {
                try
                {
                    // Scenes are removed by the row's name text, not by position.
                    m_pMLVideoMixerScene.RemoveScene(listScene.Items[listScene.SelectedIndices[0]].Text);
                    m_bDirty = true;
                }
                catch (System.Exception)
                {
                }
                UpdateSceneList();
            }
        }

        private void buttonApplyScene_Click(object sender, System.EventArgs e)
        {
            listScene_DoubleClick(sender, e);
        }

        /// <summary>
        /// Switches the mixer to the selected scene, passing the change time from the numeric box
        /// as a whole number. After that, the device states, the rectangle list and the background
        /// UI are reread from the mixer. This happens even when the switch failed, so the UI shows
        /// what the mixer actually holds.
        /// </summary>
        private void listScene_DoubleClick(object sender, System.EventArgs e)
        {
            if (listScene.SelectedIndices.Count > 0)
            {
                try
                {
                    m_pMLVideoMixerScene.SelectScene2(listScene.Items[listScene.SelectedIndices[0]].Text,
                        (int)numericSceneChnageTime.Value);
                    m_bDirty = true;

                    m_formAudMixer.UpdateAudioProperties();
                }
                catch (System.Exception)
                {
                }
                UpdateDeviceListState();
                UpdateRectList();
                UpdateBackround(false);
            }
        }

        /// <summary>
        /// Formats a duration counted in REFTIME units per second as HH:MM:SS:FF. The frame count
        /// is the leftover fraction of a second times m_dblRate, truncated. For example, 3725.5
        /// seconds at a rate of 25 gives 1 hour, 2 minutes, 5 seconds and 12 frames, so
        /// "01:02:05:12".
        /// </summary>
        private string RefTime2String(long lDuration)
        {
            long lSeconds = lDuration / REFTIME;
            long lHours = lSeconds / (60 * 60);
            long lMinutes = (lSeconds % (60 * 60)) / 60;
            lDuration -= lSeconds * REFTIME;
            lSeconds = lSeconds % 60;
            long lFrames = (long)(lDuration * m_dblRate / (double)REFTIME);
            return lHours.ToString("00") + ":" + lMinutes.ToString("00") + ":" + lSeconds.ToString("00") + ":" + lFrames.ToString("00");
        }

        /// <summary>
        /// Same format as RefTime2String, but the input is in seconds as a double. For example,
        /// 90.5 seconds at a rate of 30 gives "00:01:30:15". Hours are not wrapped, so 100 hours
        /// print as "100".
        /// </summary>
        private string Dbl2String(double dblDuration)
        {
            long lSeconds = (long)(dblDuration);
            long lHours = lSeconds / (60 * 60);
            long lMinutes = (lSeconds % (60 * 60)) / 60;
            dblDuration -= lSeconds;
            lSeconds = lSeconds % 60;
            long lFrames = (long)((dblDuration) * m_dblRate);
            return lHours.ToString("00") + ":" + lMinutes.ToString("00") + ":" + lSeconds.ToString("00") + ":" + lFrames.ToString("00");
        }

        /// <summary>
        /// The three TC2Str overloads format the timecode structs of three different libraries the
        /// same way. Each field is padded to at least two digits.
        /// </summary>
        private string TC2Str(MLCAPTUREASFLib.MG_TIMECODE tcValue)
        {
            return tcValue.nHours.ToString("00") + ":" + tcValue.nMinutes.ToString("00") + ":" + tcValue.nSeconds.ToString("00") + ":" + tcValue.nFrames.ToString("00");
        }
        private string TC2Str(DVCAPTURELib.MG_TIMECODE tcValue)
        {
            return tcValue.nHours.ToString("00") + ":" + tcValue.nMinutes.ToString("00") + ":" + tcValue.nSeconds.ToString("00") + ":" + tcValue.nFrames.ToString("00");
        }
        private string TC2Str(VelneLor.MG_TIMECODE tcValue)
        {
            return tcValue.nHours.ToString("00") + ":" + tcValue.nMinutes.ToString("00") + ":" + tcValue.nSeconds.ToString("00") + ":" + tcValue.nFrames.ToString("00");
        }

        /// <summary>
        /// Returns the Tag of the first selected device row as an int, or -1 when nothing is
        /// selected or the Tag cannot be cast. Callers treat -1 as "no stream".
        /// </summary>
        private int GetSelStream()
        {
            try
            {
                if (listDevices.SelectedIndices.Count > 0)
                {
                    return (int)listDevices.SelectedItems[0].Tag;
                }
            }
            catch (System.Exception)
            {
            }
            return -1;
        }

        /// <summary>
        /// Sets up the file-playback controls for one stream, or for -1. Every control is disabled
        /// first, so if a mixer call throws, the empty catch leaves them off. For a stream, it
        /// reads the pause and loop state, makes that stream the seeking target, and shows its file
        /// name. In the -1 branch, seeking is cleared and only the play/pause button and the
        /// position timer come back on.
        /// </summary>
        private void UpdateFileProps(int nStream)
        {
            panelFiles.Enabled = false;
            labelFileName.Visible = false;
            labelFileName.Text = "";
            labelFileName.SendToBack();
            timerPos.Enabled = false;
            checkBoxLoop.Enabled = false;
            labelPosCur.Enabled = false;

            try
            {
                if (nStream >= 0)
                {
                    // enable pause button
                    int nSoftPaused = 0;
                    m_objVideoMixer.IsSoftPause(nStream, out nSoftPaused);
                    if (nSoftPaused != 0)
                    {
                        buttonPlayPause.Text = "Play";
                    }
                    else
                    {
                        buttonPlayPause.Text = "Pause";
                    }
                    panelFiles.Enabled = true;
                    // set timer position
                    timerPos_Tick(this, new System.EventArgs());
                    // get loop state
                    int nLoop = 0;
                    int nStopAllForEOS = 0;
                    m_objVideoMixer.IsStreamLooped(nStream, out nLoop, out nStopAllForEOS);
                    checkBoxLoop.Checked = nLoop != 0;
                    // set file name with valid selection interval
                    double dblValidFileStart = 0.0;
                    double dblValidFileEnd = 0.0;
                    string strFileName;
                    m_objVideoMixer.GetFileName(nStream, out strFileName, out dblValidFileStart, out dblValidFileEnd);
                    // Make stream seeking			
                    m_objVideoMixer.SetSeekingFile(nStream);

                    // The valid range is shown only when both ends are non-negative and start
                    // comes before end. For example, 10.0 and 20.0 produce "name [ 00:00:10:00 -
                    // 00:00:20:00 ]".
                    if (dblValidFileStart >= 0.0 && dblValidFileEnd >= 0.0 && dblValidFileStart < dblValidFileEnd)
                    {
                        strFileName = strFileName + " [ " + Dbl2String(dblValidFileStart) + " - " + Dbl2String(dblValidFileEnd) + " ]";
                    }
                    labelFileName.Text = strFileName;
                    labelFileName.Visible = true;
                    labelFileName.SendToBack();
                    labelFileName.BringToFront();
                    timerPos.Enabled = true;
                    checkBoxLoop.Enabled = true;
                    labelPosCur.Enabled = true;
                }
                else
                {
                    // Disable seeking
                    m_objVideoMixer.SetSeekingFile(-1);
                    int nSoftPaused = 0;
                    m_objVideoMixer.IsSoftPause(-1, out nSoftPaused);
                    if (nSoftPaused != 0)
                    {
                        buttonPlayPause.Text = "Play";
                    }
                    else
                    {
                        buttonPlayPause.Text = "Pause";
                    }
                    timerPos.Enabled = true;
                    panelFiles.Enabled = true;
                }
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Adds one more stream to the mixer through AddFile, passing the text "bars" instead of a
        /// file, and refuses once four input streams exist. The device list is refreshed only when
        /// the add succeeds.
        /// </summary>
        private void buttonAddFake_Click(object sender, System.EventArgs e)
        {
            // create video mixer demo
            try
            {
                int nInputStreamCount = 0;
                m_objVideoMixer.GetInputStreamCount(out nInputStreamCount);
                if (nInputStreamCount >= 4)
                {
                    System.Windows.Forms.MessageBox.Show(this,
                        "The Vision Mixer Sample supports 4 input streams." +
                        "\n\nIt is a limitation of sample application only:" +
                        "\n- The Vision Mixer SDK supports any number of streams.",
                        "AlnoDex Vision Mixer",
                        System.Windows.Forms.MessageBoxButtons.OK,
                        System.Windows.Forms.MessageBoxIcon.Exclamation);
                    return;
                }

                int nStreamNumber = 0;
                // These steps run in the same order as in buttonAddFile_Click: capture
                // initialisation is cleared, panel3 is disabled, and the mixer is reset before the
                // new stream is added.
                m_bCaptureInit = false;
                panel3.Enabled = false;
                m_objVideoMixer.Reset();
                m_objVideoMixer.AddFile("bars", 0, 0, out nStreamNumber);
                m_bDirty = true;
                checkBoxUseAudio.Enabled = false;
            }
            catch (System.Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(this,
                    "Error add '" + textBoxFile.Text + "' file." +
                    "\n\n\nError:" + ex.ToString(),
                    "AlnoDex Vision Mixer");
                return;
            }

            UpdateDeviceList();
        }

        /// <summary>
        /// Opens the file properties form for the selected device. SelectedItems[0] throws when
        /// nothing is selected, and the catch turns that case into no action. The form is given
        /// this form, the mixer and the stream number before it is shown, and UpdateProps(false)
        /// runs after it is shown.
        /// </summary>
        private void buttonProps_Click(object sender, System.EventArgs e)
        {
            try
            {
                int nStream = (int)(listDevices.SelectedItems[0].Tag);
                if (nStream >= 0)
                {
                    m_formAddFile.m_pForm1 = this;
                    m_formAddFile.m_pMixerConfig = m_objVideoMixer;
                    m_formAddFile.m_nStream = nStream;
                    m_formAddFile.Hide();
                    m_formAddFile.Show(this);
                    m_formAddFile.UpdateProps(false);
                    m_bDirty = true;
                }
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Adds the file named in textBoxFile as a new stream, within the same limit of four
        /// streams. An empty box opens the browse dialog first, and a cancelled browse leaves the
        /// box empty and ends the method without changes.
        /// </summary>
        private void buttonAddFile_Click(object sender, System.EventArgs e)
        {
            try
            {
                int nInputStreamCount = 0;
                m_objVideoMixer.GetInputStreamCount(out nInputStreamCount);
                if (nInputStreamCount >= 4)
                {
                    System.Windows.Forms.MessageBox.Show(this,
                        "The Vision Mixer Sample supports 4 input streams." +
                        "\n\nIt is a limitation of sample application only:" +
                        "\n- The Vision Mixer SDK supports any number of streams.",
                        "AlnoDex Vision Mixer",
                        System.Windows.Forms.MessageBoxButtons.OK,
                        System.Windows.Forms.MessageBoxIcon.Exclamation);
                    return;
                }

                if (textBoxFile.Text == "")
                {
                    buttonBrowse_Click(sender, e);
                    if (textBoxFile.Text == "")
                        return;
                }
                int nStreamNumber = 0;
                m_bCaptureInit = false;
                panel3.Enabled = false;
                m_objVideoMixer.Reset();
                m_objVideoMixer.AddFile(textBoxFile.Text, 0, 0, out nStreamNumber);
                m_bDirty = true;
                checkBoxUseAudio.Enabled = false;
            }
            catch (System.Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(this,
                    "Error add '" + textBoxFile.Text + "' file." +
                    "\n\n\nError:" + ex.ToString(),
                    "AlnoDex Vision Mixer");
                return;
            }

            UpdateDeviceList();
        }

        private void buttonBrowse_Click(object sender, System.EventArgs e)
        {
            if (openFileSource.ShowDialog(this) == System.Windows.Forms.DialogResult.OK)
            {
                textBoxFile.Text = openFileSource.FileName;
            }
        }

        /// <summary>
        /// Toggles soft pause on the selected stream, or on -1 when nothing is selected, which is
        /// the value UpdateFileProps uses in its no-stream branch. The button then shows the action
        /// that a next click would perform.
        /// </summary>
        private void buttonPlayPause_Click(object sender, System.EventArgs e)
        {
            try
            {
                int nStreamNumber = GetSelStream();
                int nSoftPaused = 0;
                m_objVideoMixer.IsSoftPause(nStreamNumber, out nSoftPaused);
                if (nSoftPaused != 0)
                {
                    m_objVideoMixer.SoftPlay(nStreamNumber);
                    buttonPlayPause.Text = "Pause";
                }
                else
                {
                    m_objVideoMixer.SoftPause(nStreamNumber);
                    buttonPlayPause.Text = "Play";
                }
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// For a selected stream, rewinds it and then resumes playback. With no selection, it only
        /// calls RewindToStart(-1) and does not call SoftPlay.
        /// </summary>
        private void buttonRewind_Click(object sender, System.EventArgs e)
        {
            try
            {
                int nStreamNumber = GetSelStream();
                if (nStreamNumber >= 0)
                {
                    m_objVideoMixer.RewindToStart(nStreamNumber);
                    m_objVideoMixer.SoftPlay(nStreamNumber);
                }
                else
                {
                    m_objVideoMixer.RewindToStart(-1);
                }
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Does the same as buttonProps_Click but gets the stream through GetSelStream, so an empty
        /// selection gives -1 and skips the form instead of throwing.
        /// </summary>
        public void buttonChangeName_Click(object sender, System.EventArgs e)
        {
            try
            {
                int nStreamNumber = GetSelStream();
                if (nStreamNumber >= 0)
                {

                    m_formAddFile.m_pForm1 = this;
                    m_formAddFile.m_pMixerConfig = m_objVideoMixer;
                    m_formAddFile.m_nStream = nStreamNumber;
                    m_formAddFile.Hide();
                    m_formAddFile.Show(this);
                    m_formAddFile.UpdateProps(false);
                    m_bDirty = true;
                }
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Sends the checkbox state as the loop flag for the selected stream. Nothing happens when
        /// no stream is selected.
        /// </summary>
        private void checkBoxLoop_CheckedChanged(object sender, System.EventArgs e)
        {
            int nStreamNumber = GetSelStream();
            if (nStreamNumber >= 0)
            {
                try
                {
                    // The third argument, the stop-all-at-end-of-stream flag, is passed as 0 every
                    // time.
                    m_objVideoMixer.LoopStream(nStreamNumber, checkBoxLoop.Checked ? 1 : 0, 0);
                }
                catch (System.Exception)
                {
                }
            }
        }
	}
}
