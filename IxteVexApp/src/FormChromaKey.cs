/*
 * Edits the chroma key of one mixer stream through a key-adjust object that draws its preview into
 * panelPreview. Init picks the stream, creates that adjuster and caches its key, then
 * UpdateValues(false) fills the controls. UpdateValues works in both directions: with false it
 * reads the adjuster's key into the controls for the key chosen in comboKeys, and with true it
 * builds a key from the controls and writes it back. The control handlers act only when their own
 * control has focus, so values set in code during a refresh never write back. Apply hands the
 * adjuster to the mixer, while OK, Cancel and a user close all close the adjuster and hide the
 * form instead of disposing it. Exceptions from the adjuster are caught and discarded throughout.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using VelneLor;

namespace IxteVexApp
{
    public partial class FormChromaKey : Form
    {
        /// <summary>
        /// Must be set before Init; Apply casts it to IMLChromaKey, the interface that creates and
        /// applies the adjuster.
        /// </summary>
        public IMLVideoMixer m_pMLVideoMixer;
        /// <summary>
        /// Created by Init and closed by OK, Cancel or a user close, so Init must run again before
        /// the form is reused.
        /// </summary>
        public IKeyAdjust m_pKeyAdjust;
        public int m_nStream;
        public string m_sStreamName;
        /// <summary>
        /// Cached key whose per-key nDelta keeps the last delta while that key is disabled. The
        /// adjuster then holds 0, and this copy lets the delta controls still show the old value
        /// and restore it when Enabled is ticked again.
        /// </summary>
        public VM_CHROMA_KEY3 m_vmKey;
        /// <summary>
        /// True from a right-button press with a positive scale until right-button release or the
        /// mouse leaves the panel.
        /// </summary>
        private bool m_bDrag;
        /// <summary>
        /// Preview origin read from the adjuster when the drag began.
        /// </summary>
        private Point m_ptDragStartOrg;
        /// <summary>
        /// Mouse position in panel pixels when the drag began.
        /// </summary>
        private Point m_ptDragStart;

        public FormChromaKey()
        {
            InitializeComponent();
        }

        public void Init()
        {
            try
            {
                // Runs before the stream name or adjuster are used. A failure anywhere in the
                // block is swallowed and leaves m_pKeyAdjust unset.
                this.Text = "Chroma-Key [" + m_sStreamName + "]";
                // Get key object
                m_pMLVideoMixer.SetStreamForChromaKey(m_nStream);
                IMLChromaKey key = (IMLChromaKey)m_pMLVideoMixer;
                // The preview panel's handle is passed for both window arguments.
                key.CreateKeyAdjust(out m_pKeyAdjust, panelPreview.Handle.ToInt32(), panelPreview.Handle.ToInt32());

                m_pKeyAdjust.GetChromaKey(out m_vmKey);
                // Reads comboKeys.SelectedIndex, which FormChromaKey_Load sets to 0. With no
                // selection, indexing the key array throws and the refresh is dropped.
                UpdateValues(false);
            }
            catch (Exception ex)
            {
                ex.ToString();
            }
        }

        /// <summary>
        /// Colors are packed with red in the low byte, green in the next and blue in the third.
        /// </summary>
        private int GetRValue(int color)
        {
            return color & 0xFF;
        }
        private int GetGValue(int color)
        {
            return (color >> 8) & 0xFF;
        }
        private int GetBValue(int color)
        {
            return (color >> 16) & 0xFF;
        }
        /// <summary>
        /// Each component is masked to 8 bits, so RGB(10, 20, 30) gives 0x1E140A and a component of
        /// 256 packs as 0.
        /// </summary>
        private int RGB(int R, int G, int B)
        {
            return (R & 0xFF) | ((G & 0xFF) << 8) | ((B & 0xFF) << 16);
        }
        /// <summary>
        /// Sets slider and numeric ranges and labels to the chosen color space, and enables the
        /// three settings panels only for RGB, HLS and YUV. None and Alpha leave them disabled.
        /// </summary>
        private void UpdateKeyType(eVM_ChromaKey _eType)
        {
            if (_eType == eVM_ChromaKey.vm_Chroma_HLS)
            {
                // HLS uses hue 0..360 and lightness and saturation 0..100, while the other types
                // use 0..255. The values are rescaled to and from 0..255 in UpdateValues. Lowering
                // a Maximum below the current Value clamps that Value, and the resulting change
                // events are ignored because these controls lack focus.
                trackBarR.Maximum = 360;
                numericR.Maximum = 360;
                numericDeltaR.Maximum = 360;
                labelR.Text = "H:";
                trackBarG.Maximum = 100;
                numericG.Maximum = 100;
                numericDeltaG.Maximum = 100;
                labelG.Text = "L:";
                trackBarB.Maximum = 100;
                numericB.Maximum = 100;
                numericDeltaB.Maximum = 100;
                labelB.Text = "S:";
            }
            else
            {
                trackBarR.Maximum = 255;
                numericR.Maximum = 255;
                numericDeltaR.Maximum = 255;
                trackBarG.Maximum = 255;
                numericG.Maximum = 255;
                numericDeltaG.Maximum = 255;
                trackBarB.Maximum = 255;
                numericB.Maximum = 255;
                numericDeltaB.Maximum = 255;

                if (_eType == eVM_ChromaKey.vm_Chroma_YUV)
                {
                    labelR.Text = "Y:";
                    labelG.Text = "U:";
                    labelB.Text = "V:";
                }
                else
                {
                    labelR.Text = "R:";
                    labelG.Text = "G:";
                    labelB.Text = "B:";
                }
            }

            Boolean bEnable = (_eType == eVM_ChromaKey.vm_Chroma_RGB
                                    || _eType == eVM_ChromaKey.vm_Chroma_HLS
                                    || _eType == eVM_ChromaKey.vm_Chroma_YUV) ;
            panelKey.Enabled = bEnable;
            panelValues.Enabled = bEnable;
            panelCancel.Enabled = bEnable;
        }
        /// <summary>
        /// _bSet true pushes the controls into the adjuster and false pulls the adjuster's key into
        /// the controls. Both act on the key at comboKeys.SelectedIndex.
        /// </summary>
        private void UpdateValues(bool _bSet)
        {
            try
            {
                VM_CHROMA_KEY3 vmKey;
                if (_bSet)
                {
                    // Starts from the adjuster's current key so the other keys and any fields this
                    // form does not edit keep their values.
                    m_pKeyAdjust.GetChromaKey(out vmKey);

                    if (radioButtonRGB.Checked)
                        vmKey.eType = eVM_ChromaKey.vm_Chroma_RGB;
                    else if (radioButtonHLS.Checked)
                        vmKey.eType = eVM_ChromaKey.vm_Chroma_HLS;
                    else if (radioButtonYUV.Checked)
                        vmKey.eType = eVM_ChromaKey.vm_Chroma_YUV;
                    else if (radioButtonAlpha.Checked)
                        vmKey.eType = eVM_ChromaKey.vm_Chroma_Alpha;
                    else
                        vmKey.eType = eVM_ChromaKey.vm_Chroma_NONE;

                    int nKey = comboKeys.SelectedIndex;

                    labelKey.Text = "Values for: " + comboKeys.SelectedItem.ToString();
                    // UI values are rescaled to 0..255 in decimal and truncated by the cast. For
                    // example, hue 180 of 360 gives 180*255/360 = 127.5, which becomes 127. The
                    // delta always goes into the cache, even when the key is disabled.
                    m_vmKey.arrKeys[nKey].nDelta = this.RGB((int)(numericDeltaR.Value * 255 / numericDeltaR.Maximum),
                                                            (int)(numericDeltaG.Value * 255 / numericDeltaG.Maximum),
                                                            (int)(numericDeltaB.Value * 255 / numericDeltaB.Maximum));
                    // A disabled key is sent with delta 0, which the read path treats as disabled.
                    vmKey.arrKeys[nKey].nDelta = checkEnabled.Checked ? m_vmKey.arrKeys[nKey].nDelta : 0;
                    vmKey.arrKeys[nKey].nValue = this.RGB((int)(numericR.Value * 255 / numericR.Maximum),
                                                          (int)(numericG.Value * 255 / numericG.Maximum),
                                                          (int)(numericB.Value * 255 / numericB.Maximum));
                    vmKey.arrKeys[nKey].nSmoothRange = (int)numericRange.Value;
                    vmKey.arrKeys[nKey].nAlpha = (int)numericAlpha.Value;
                    vmKey.arrKeys[nKey].nCancelAlpha = (int)numericCCAlpha.Value;
                    vmKey.arrKeys[nKey].nCancelPower = (int)numericCCPower.Value;
                    vmKey.arrKeys[nKey].nCancelRange = (int)numericCCRange.Value;
                    vmKey.arrKeys[nKey].nCancelChroma = (int)numericCCChroma.Value;
                    vmKey.arrKeys[nKey].nCancelLuma = (int)numericCCLuma.Value;
                    // 0 turns color-cancel off, 1 turns it on, and 2 turns it on with the cancel
                    // areas highlighted.
                    vmKey.bColorCancel = (checkAntiSpill.Checked) ? (checkBoxDebugSpill.Checked ? 2 : 1) : 0;
                    panelCancel.Enabled = panelKey.Enabled && checkAntiSpill.Checked;

                    vmKey.nInverseKey = checkBoxInverse.Checked ? 1 : 0;
                    vmKey.nEdgesSmooth = (int)numericSmooth.Value;
                    // Always reports all three keys as used, whichever is being edited.
                    vmKey.nKeysUsed = 3;

                    m_pKeyAdjust.SetChromaKey(ref vmKey);
                }
                else
                {
                    m_pKeyAdjust.GetChromaKey(out vmKey);
                    // Radio buttons are set in code here, so radioButton_CheckedChanged skips them
                    // because they lack focus.
                    if (vmKey.eType == eVM_ChromaKey.vm_Chroma_RGB)
                        radioButtonRGB.Checked = true;
                    else if (vmKey.eType == eVM_ChromaKey.vm_Chroma_HLS)
                        radioButtonHLS.Checked = true;
                    else if (vmKey.eType == eVM_ChromaKey.vm_Chroma_Alpha)
                        radioButtonAlpha.Checked = true;
                    else if (vmKey.eType == eVM_ChromaKey.vm_Chroma_YUV)
                        radioButtonYUV.Checked = true;
                    else
                        radioButtonNone.Checked = true;
                    // Must come before the values below so they are scaled against the new maxima.
                    // A Value above its Maximum throws, and the catch then skips the rest of the
                    // refresh.
                    this.UpdateKeyType(vmKey.eType);

                    int nKey = comboKeys.SelectedIndex;
                    // A zero delta marks the key disabled. The cached delta is shown instead, and
                    // a nonzero delta refreshes the cache.
                    if (vmKey.arrKeys[nKey].nDelta == 0)
                    {
                        checkEnabled.Checked = false;
                        vmKey.arrKeys[nKey].nDelta = m_vmKey.arrKeys[nKey].nDelta;
                    }
                    else
                    {
                        checkEnabled.Checked = true;
                        m_vmKey.arrKeys[nKey].nDelta = vmKey.arrKeys[nKey].nDelta;
                    }
                    // The reverse scaling uses integer division and truncates. Stored 127 with
                    // Maximum 360 gives 127*360/255 = 179, not 180, so a hue does not always
                    // survive a round trip.
                    trackBarR.Value = GetRValue(vmKey.arrKeys[nKey].nValue) * trackBarR.Maximum / 255;
                    numericR.Value = trackBarR.Value;
                    trackBarG.Value = GetGValue(vmKey.arrKeys[nKey].nValue) * trackBarG.Maximum / 255;
                    numericG.Value = trackBarG.Value;
                    trackBarB.Value = GetBValue(vmKey.arrKeys[nKey].nValue) * trackBarB.Maximum / 255;
                    numericB.Value = trackBarB.Value;
                    // Here the Maximum is decimal, so the product stays decimal and keeps its
                    // fraction. 127 gives about 179.29, which scales back to 127 exactly.
                    numericDeltaR.Value = GetRValue(vmKey.arrKeys[nKey].nDelta) * numericDeltaR.Maximum / 255;
                    numericDeltaG.Value = GetGValue(vmKey.arrKeys[nKey].nDelta) * numericDeltaG.Maximum / 255;
                    numericDeltaB.Value = GetBValue(vmKey.arrKeys[nKey].nDelta) * numericDeltaB.Maximum / 255;

                    // Smooth range goes straight to a 0..100 slider with no rescaling.
                    trackBarRange.Value = vmKey.arrKeys[nKey].nSmoothRange;
                    numericRange.Value = trackBarRange.Value;

                    numericAlpha.Value = vmKey.arrKeys[nKey].nAlpha;
                    numericSmooth.Value = vmKey.nEdgesSmooth;

                    checkAntiSpill.Checked = (vmKey.bColorCancel != 0);
                    checkBoxDebugSpill.Checked = (vmKey.bColorCancel == 2);
                    // UpdateKeyType has disabled panelKey, which holds the anti-spill box, for
                    // None and Alpha; the cancel panel stays disabled with it.
                    panelCancel.Enabled = panelKey.Enabled && checkAntiSpill.Checked;

                    // Power and range are 0..255. Alpha, chroma and luma below are signed,
                    // -255..255.
                    trackBarCCPower.Value = vmKey.arrKeys[nKey].nCancelPower;
                    numericCCPower.Value = trackBarCCPower.Value;

                    trackBarCCRange.Value = vmKey.arrKeys[nKey].nCancelRange;
                    numericCCRange.Value = trackBarCCRange.Value;

                    trackBarCCAlpha.Value = vmKey.arrKeys[nKey].nCancelAlpha;
                    numericCCAlpha.Value = trackBarCCAlpha.Value;

                    trackBarCCChroma.Value = vmKey.arrKeys[nKey].nCancelChroma;
                    numericCCChroma.Value = trackBarCCChroma.Value;

                    trackBarCCLuma.Value = vmKey.arrKeys[nKey].nCancelLuma;
                    numericCCLuma.Value = trackBarCCLuma.Value;

                    checkBoxInverse.Checked = (vmKey.nInverseKey != 0);
                }
            }
            catch (Exception ex)
            {
                ex.ToString();
            }
        }

        /// <summary>
        /// Setting comboScale here raises its change handler, which has no focus check and sends
        /// index 0 to the adjuster whenever one exists. Background entry 0 opens a file dialog, so
        /// Check is the default. The key names also become labelKey text.
        /// </summary>
        private void FormChromaKey_Load(object sender, EventArgs e)
        {
            comboScale.Items.Add("Whole Image");
            comboScale.Items.Add("x1");
            comboScale.Items.Add("x2");
            comboScale.Items.Add("x3");
            comboScale.Items.Add("x4");
            comboScale.Items.Add("x5");
            comboScale.Items.Add("x6");
            comboScale.SelectedIndex = 0;
            comboBack.Items.Add("<Image File>");
            comboBack.Items.Add("Check");
            comboBack.Items.Add("Black");
            comboBack.Items.Add("White");
            comboBack.Items.Add("Blue");
            comboBack.Items.Add("Green");
            comboBack.SelectedIndex = 1;
            comboKeys.Items.Add("Key 1");
            comboKeys.Items.Add("Key 2");
            comboKeys.Items.Add("Key 3");
            comboKeys.SelectedIndex = 0;
        }

        private void numeric_ValueChanged(object sender, EventArgs e)
        {
            // Reacts only to a user edit. Values set during UpdateValues(false) fail this test,
            // which keeps the refresh from looping into a write.
            if( numericR.Focused || numericG.Focused || numericB.Focused
                || numericDeltaR.Focused || numericDeltaG.Focused || numericDeltaB.Focused
                || numericSmooth.Focused || numericAlpha.Focused || numericRange.Focused)
            {
                // All four sliders are copied from their numerics, not just the edited one. Both
                // use the same UI range, so no scaling is needed.
                trackBarR.Value = (int)numericR.Value;
                trackBarG.Value = (int)numericG.Value;
                trackBarB.Value = (int)numericB.Value;
                trackBarRange.Value = (int)numericRange.Value;
                UpdateValues(true);
            }
        }

        /// <summary>
        /// Both the button being cleared and the one being set raise this. Each call reads every
        /// Checked state, so both send the same type.
        /// </summary>
        private void radioButton_CheckedChanged(object sender, EventArgs e)
        {
            VM_CHROMA_KEY3 vmKey;
            if( radioButtonNone.Focused || radioButtonRGB.Focused || radioButtonHLS.Focused 
                || radioButtonYUV.Focused || radioButtonAlpha.Focused )
            {
                try
                {
                    m_pKeyAdjust.GetChromaKey(out vmKey);
                    if (radioButtonRGB.Checked)
                        vmKey.eType = eVM_ChromaKey.vm_Chroma_RGB;
                    else if (radioButtonHLS.Checked)
                        vmKey.eType = eVM_ChromaKey.vm_Chroma_HLS;
                    else if (radioButtonAlpha.Checked)
                        vmKey.eType = eVM_ChromaKey.vm_Chroma_Alpha;
                    else if (radioButtonYUV.Checked)
                        vmKey.eType = eVM_ChromaKey.vm_Chroma_YUV;
                    else
                        vmKey.eType = eVM_ChromaKey.vm_Chroma_NONE;
                    // Only the type is written. The refresh then calls UpdateKeyType, which
                    // relabels and rescales the controls to the new type.
                    m_pKeyAdjust.SetChromaKey(ref vmKey);

                    UpdateValues(false);
                }
                catch (Exception ex)
                {
                    ex.ToString();
                }
            }
        }

        /// <summary>
        /// This is the slider-to-numeric direction of numeric_ValueChanged, guarded by focus in the
        /// same way.
        /// </summary>
        private void trackBar_Scroll(object sender, EventArgs e)
        {
            if (trackBarR.Focused || trackBarG.Focused || trackBarB.Focused || trackBarRange.Focused)
            {
                numericR.Value = trackBarR.Value;
                numericG.Value = trackBarG.Value;
                numericB.Value = trackBarB.Value;
                numericRange.Value = trackBarRange.Value;
                UpdateValues(true);
            }
        }

        private void checkAntiSpill_CheckedChanged(object sender, EventArgs e)
        {
            if (checkAntiSpill.Focused || checkBoxDebugSpill.Focused)
            {
                UpdateValues(true);
            }
        }

        /// <summary>
        /// No focus check. Index 0 is Whole Image and 1..6 are x1..x6, and the index is passed as
        /// is.
        /// </summary>
        private void comboScale_SelectedIndexChanged(object sender, EventArgs e)
        {
            try
            {
                int nVal = comboScale.SelectedIndex;
                m_pKeyAdjust.SetScale(nVal);
            }
            catch (Exception ex)
            {
                ex.ToString();
            }
        }

        private void comboBack_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (comboBack.Focused)
            {
                // Entry 0 asks for an image file. If the dialog is dismissed, the selection
                // returns to Check.
                if (comboBack.SelectedIndex == 0)
                {
                    if (openFileBackground.ShowDialog(this) == DialogResult.OK)
                    {
                        try
                        {
                            m_pKeyAdjust.SetPreviewBackground(openFileBackground.FileName);
                        }
                        catch (Exception ex)
                        {
                            ex.ToString();
                        }
                    }
                    else
                    {
                        comboBack.SelectedIndex = 1;
                    }
                }
                else
                {
                    try
                    {
                        // Every other entry passes its display text as the background name.
                        m_pKeyAdjust.SetPreviewBackground(comboBack.SelectedItem.ToString());
                    }
                    catch (Exception ex)
                    {
                        ex.ToString();
                    }
                }
            }
        }

        /// <summary>
        /// This is the slider-to-numeric sync for the color-cancel controls. Their ranges match
        /// pairwise, so the values copy unchanged.
        /// </summary>
        private void trackBarCC_Scroll(object sender, EventArgs e)
        {
            if (trackBarCCAlpha.Focused || trackBarCCRange.Focused || trackBarCCChroma.Focused || trackBarCCLuma.Focused || trackBarCCPower.Focused)
            {
                numericCCAlpha.Value = trackBarCCAlpha.Value;
                numericCCRange.Value = trackBarCCRange.Value;
                numericCCPower.Value = trackBarCCPower.Value;
                numericCCChroma.Value = trackBarCCChroma.Value;
                numericCCLuma.Value = trackBarCCLuma.Value;
                UpdateValues(true);
            }
        }

        private void numericCC_ValueChanged(object sender, EventArgs e)
        {
            if (numericCCAlpha.Focused || numericCCRange.Focused || numericCCChroma.Focused || numericCCLuma.Focused || numericCCPower.Focused)
            {
                trackBarCCAlpha.Value = (int)numericCCAlpha.Value;
                trackBarCCRange.Value = (int)numericCCRange.Value;
                trackBarCCPower.Value = (int)numericCCPower.Value;
                trackBarCCChroma.Value = (int)numericCCChroma.Value;
                trackBarCCLuma.Value = (int)numericCCLuma.Value;
                UpdateValues(true);
            }
        }

        /// <summary>
        /// Unticking writes delta 0 for this key, and m_vmKey keeps the delta so ticking restores
        /// it.
        /// </summary>
        private void checkEnabled_CheckedChanged(object sender, EventArgs e)
        {
            if (checkEnabled.Focused)
                UpdateValues(true);
        }

        /// <summary>
        /// Only reloads the controls for the newly chosen key. Edits to the previous key were
        /// already written as they happened.
        /// </summary>
        private void comboKeys_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (comboKeys.Focused)
                UpdateValues(false);
        }

        /// <summary>
        /// Writes nInverseKey as 1 when ticked and 0 otherwise.
        /// </summary>
        private void checkBoxInverse_CheckedChanged(object sender, EventArgs e)
        {
            if (checkBoxInverse.Focused)
                UpdateValues(true);
        }

        /// <summary>
        /// Clears the key color, delta and all cancel values of the selected key, but leaves its
        /// smooth range and alpha unchanged.
        /// </summary>
        private void buttonReset_Click(object sender, EventArgs e)
        {
            try
            {
                int nKey = comboKeys.SelectedIndex;
                VM_CHROMA_KEY3 vmKey;
                m_pKeyAdjust.GetChromaKey(out vmKey);
                // A zero delta leaves this key disabled after the refresh; the cached delta is
                // cleared too, so the refresh shows zeros.
                m_vmKey.arrKeys[nKey].nDelta = 0;
                vmKey.arrKeys[nKey].nDelta = 0;
                vmKey.arrKeys[nKey].nValue = 0;
                vmKey.arrKeys[nKey].nCancelPower = 0;
                vmKey.arrKeys[nKey].nCancelAlpha = 0;
                vmKey.arrKeys[nKey].nCancelChroma = 0;
                vmKey.arrKeys[nKey].nCancelLuma = 0;
                vmKey.arrKeys[nKey].nCancelRange = 0;
                vmKey.nKeysUsed = 3;

                m_pKeyAdjust.SetChromaKey(ref vmKey);
                UpdateValues(false);
            }
            catch (Exception ex)
            {
                ex.ToString();
            }
        }

        /// <summary>
        /// Asks the adjuster to step the selected key back, then reloads the controls from the
        /// result.
        /// </summary>
        private void buttonPrev_Click(object sender, EventArgs e)
        {
            try
            {
                int nKey = comboKeys.SelectedIndex;
                m_pKeyAdjust.StepBack(nKey);
                UpdateValues(false);
            }
            catch (Exception ex)
            {
                ex.ToString();
            }
        }

        private void buttonApply_Click(object sender, EventArgs e)
        {
            try
            {
                // Pushes the current controls into the adjuster first, so the mixer receives
                // exactly what is shown.
                UpdateValues(true);

                IMLChromaKey key = (IMLChromaKey)m_pMLVideoMixer;
                key.ApplyKey(m_pKeyAdjust);
            }
            catch (Exception ex)
            {
                ex.ToString();
            }
        }

        private void buttonOK_Click(object sender, EventArgs e)
        {
            // The key is applied before the adjuster is closed. Close failures are swallowed, and
            // the form still hides.
            buttonApply_Click(sender, e);
            try
            {
                m_pKeyAdjust.Close();   
            }
            catch(Exception ex)
            {
                ex.ToString();
            }

            this.Hide();
        }
        /// <summary>
        /// Closes the adjuster without applying, so edits made since the last Apply do not reach
        /// the mixer.
        /// </summary>
        private void buttonCancel_Click(object sender, EventArgs e)
        {
            try
            {
                m_pKeyAdjust.Close();
            }
            catch(Exception ex)
            {
                ex.ToString();
            }
            this.Hide();
        }

        /// <summary>
        /// A user close becomes close-adjuster-and-hide, so the instance survives for reuse. Other
        /// close reasons let the form close normally.
        /// </summary>
        private void FormChromaKey_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (e.CloseReason == CloseReason.UserClosing)
            {
                try
                {
                    m_pKeyAdjust.Close();
                }
                catch(Exception ex)
                {
                    ex.ToString();
                }
                this.Hide();
                e.Cancel = true;
            }

        }

        /// <summary>
        /// The origin moves against the mouse, with pixel movement divided by the preview scale.
        /// For example, origin (100,50), start (200,200), mouse (260,170) and scale 2 give X = 100
        /// - 60/2 = 70 and Y = 50 + 30/2 = 65.
        /// </summary>
        private void panelPreview_MouseMove(object sender, MouseEventArgs e)
        {
            if (m_bDrag)
            {
                double dScale = 0;
                m_pKeyAdjust.GetScale(out dScale);
                // A scale that is not positive disables panning.
                if (dScale > 0)
                {
                    panelPreview.Cursor = Cursors.Hand;
                    Point ptDrag = new Point((int)Math.Round((m_ptDragStartOrg.X - (e.X - m_ptDragStart.X) / dScale)),
                                               (int)Math.Round((m_ptDragStartOrg.Y - (e.Y - m_ptDragStart.Y) / dScale)));
                    m_pKeyAdjust.SetOrigin(ptDrag.X, ptDrag.Y);
                }
            }
            else if (checkEnabled.Checked)
                panelPreview.Cursor = Cursors.Cross;
        }

        private void panelPreview_MouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left)
            {
                if (checkEnabled.Checked)
                {
                    panelPreview.Cursor = Cursors.Cross;
              
                    try
                    {
                        // Adds the clicked panel pixel to the selected key, passing 0 as the last
                        // argument. The refresh then shows the values the adjuster derived.
                        m_pKeyAdjust.AddPointToKey(e.X, e.Y, comboKeys.SelectedIndex, 0);   
                        UpdateValues(false);
                    }
                    catch(Exception ex)
                    {
                        ex.ToString();
                    }
                }
                
            }
            else if (e.Button == MouseButtons.Right)
            {
                // A drag starts only when the adjuster reports a positive scale, recording both
                // the origin and the mouse point that MouseMove measures from.
                double dScale = 0;
                m_pKeyAdjust.GetScale(out dScale);
                if (dScale > 0)
                {
                    m_bDrag = true;
                    panelPreview.Cursor = Cursors.Hand;
                    int x, y;
                    m_pKeyAdjust.GetOrigin(out x, out y);
                    m_ptDragStartOrg.X = x;
                    m_ptDragStartOrg.Y = y;
                    m_ptDragStart.X = e.X;
                    m_ptDragStart.Y = e.Y;
                }
            }
        }

        /// <summary>
        /// Only the right button ends a drag, but any release resets the cursor to the cross.
        /// </summary>
        private void panelPreview_MouseUp(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                m_bDrag = false;
            }
            panelPreview.Cursor = Cursors.Cross;
        }

        /// <summary>
        /// Leaving the panel ends a drag, so a release outside it cannot leave m_bDrag set.
        /// </summary>
        private void panelPreview_MouseLeave(object sender, EventArgs e)
        {
            m_bDrag = false;
        }

    }
}
