/*
 * Shows and edits left and right gain and mute for five audio streams of an IMGMixerAudio object:
 * stream indices 0 to 3 and -1, each with two trackbars, two labels, a mute checkbox and a group
 * box. The Num2 helpers and TrackBar2Num map between a stream index and its controls, and every
 * index outside 0 to 3 maps to the fifth set (L0/R0, checkBox5, groupBox5). UpdateAudioProperties
 * copies mixer values into the controls, and the scroll and checkbox handlers send user changes
 * back to the mixer. Exceptions from mixer calls are caught everywhere.
 */
using System;
using System.Windows.Forms;
using VelneLor;

namespace IxteVexApp
{
    public partial class FormAudMixer : System.Windows.Forms.Form
    {
        /// <summary>
        /// The caller must set this before UpdateAudioProperties runs. If it is null, every call
        /// throws: UpdateAudioProperties then disables each group, and the handlers do nothing.
        /// </summary>
        public IMGMixerAudio m_pMixerAudio;

        public FormAudMixer()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Any control outside the four numbered pairs gives -1, including trackBarL0 and
        /// trackBarR0. Num2TrackBar maps -1 back to that pair, so the fifth stream round-trips.
        /// </summary>
        private int TrackBar2Num(TrackBar trackBar)
        {
            if (trackBar == trackBarL1 || trackBar == trackBarR1)
                return 0;
            if (trackBar == trackBarL2 || trackBar == trackBarR2)
                return 1;
            if (trackBar == trackBarL3 || trackBar == trackBarR3)
                return 2;
            if (trackBar == trackBarL4 || trackBar == trackBarR4)
                return 3;
            return -1;
        }

        /// <summary>
        /// nChannel 0 selects the left bar and any other value the right bar. For example, (2, 1)
        /// gives trackBarR3, and (-1, 0) gives trackBarL0.
        /// </summary>
        private TrackBar Num2TrackBar(int nNumber, int nChannel)
        {
            switch (nNumber)
            {
                case 0:
                    return (nChannel == 0 ? trackBarL1 : trackBarR1);
                case 1:
                    return (nChannel == 0 ? trackBarL2 : trackBarR2);
                case 2:
                    return (nChannel == 0 ? trackBarL3 : trackBarR3);
                case 3:
                    return (nChannel == 0 ? trackBarL4 : trackBarR4);
            }
            return (nChannel == 0 ? trackBarL0 : trackBarR0);
        }

        private Label Num2Label(int nNumber, int nChannel)
        {
            switch (nNumber)
            {
                case 0:
                    return (nChannel == 0 ? labelL1 : labelR1);
                case 1:
                    return (nChannel == 0 ? labelL2 : labelR2);
                case 2:
                    return (nChannel == 0 ? labelL3 : labelR3);
                case 3:
                    return (nChannel == 0 ? labelL4 : labelR4);
            }
            return (nChannel == 0 ? labelL0 : labelR0);
        }

        private GroupBox Num2GroupBox(int nNumber)
        {
            switch (nNumber)
            {
                case 0:
                    return (groupBox1);
                case 1:
                    return (groupBox2);
                case 2:
                    return (groupBox3);
                case 3:
                    return (groupBox4);
            }
            return (groupBox5);
        }

        private CheckBox Num2CheckBox(int nNumber)
        {
            switch (nNumber)
            {
                case 0:
                    return (checkBox1);
                case 1:
                    return (checkBox2);
                case 2:
                    return (checkBox3);
                case 3:
                    return (checkBox4);
            }
            return (checkBox5);
        }

        // Public methods
        public void UpdateAudioProperties()
        {
            // Each stream has its own try, so a stream that fails is disabled while the others are
            // still filled in. The loop starts at -1, which is the fifth control set.
            for (int nStream = -1; nStream <= 3; nStream++)
            {
                try
                {
                    int nMute;
                    double gainL;
                    double gainR;
                    m_pMixerAudio.GetAudioGain(nStream, 0, out gainL);
                    Num2Label(nStream, 0).Text = gainL.ToString("N1");
                    m_pMixerAudio.GetAudioGain(nStream, 1, out gainR);
                    Num2Label(nStream, 1).Text = gainR.ToString("N1");
                    // The cast truncates toward zero, so -12.7 dB puts the slider at -12 while the
                    // label shows -12.7. A gain outside -30..30 makes the Value assignment throw, and
                    // that group is disabled.
                    Num2TrackBar(nStream, 0).Value = (int)gainL;
                    Num2TrackBar(nStream, 1).Value = (int)gainR;

                    m_pMixerAudio.IsAudioMute(nStream, out nMute);
                    Num2CheckBox(nStream).Checked = (nMute != 0);

                    // This line is reached only after every read and assignment for the stream has
                    // succeeded. A throw part way through can leave some labels updated while the
                    // group is still disabled.
                    Num2GroupBox(nStream).Enabled = true;
                }
                catch (Exception)
                {
                    Num2GroupBox(nStream).Enabled = false;
                }
            }
        }

        /// <summary>
        /// Both channels of the stream are sent again, not just the bar that moved. Trackbar values
        /// are whole numbers, so the labels show values such as -12.0 after a scroll.
        /// </summary>
        private void trackBar_Scroll(object sender, System.EventArgs e)
        {
            try
            {
                int nNumber = TrackBar2Num((TrackBar)sender);

                double gainL = Num2TrackBar(nNumber, 0).Value;
                double gainR = Num2TrackBar(nNumber, 1).Value;

                // If SetAudioGain throws for the left channel, the right channel and both labels
                // are skipped.
                m_pMixerAudio.SetAudioGain(nNumber, 0, gainL);
                Num2Label(nNumber, 0).Text = gainL.ToString("N1");
                m_pMixerAudio.SetAudioGain(nNumber, 1, gainR);
                Num2Label(nNumber, 1).Text = gainR.ToString("N1");
            }
            catch (Exception)
            {
            }
        }

        private void buttonClose_Click(object sender, System.EventArgs e)
        {
            this.Hide();
        }

        private void FormAudMixer_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
        {
            // Only a user close is turned into a hide, so the same instance can be shown again.
            // Other close reasons still close the form.
            if (e.CloseReason == CloseReason.UserClosing)
            {
                this.Hide();
                e.Cancel = true;
            }
        }

        private void checkBox1_CheckedChanged(object sender, System.EventArgs e)
        {
            // Setting Checked from UpdateAudioProperties also raises CheckedChanged. When the box
            // lacks focus, that change is not sent back to the mixer as a mute call.
            if (!checkBox1.Focused)
                return;
            try
            {
                m_pMixerAudio.MuteAudio(0, checkBox1.Checked ? 1 : 0);
            }
            catch (Exception)
            {
            }
        }

        private void checkBox2_CheckedChanged(object sender, System.EventArgs e)
        {
            if (!checkBox2.Focused)
                return;
            try
            {
                m_pMixerAudio.MuteAudio(1, checkBox2.Checked ? 1 : 0);
            }
            catch (Exception)
            {
            }
        }

        private void checkBox3_CheckedChanged(object sender, System.EventArgs e)
        {
            if (!checkBox3.Focused)
                return;
            try
            {
                m_pMixerAudio.MuteAudio(2, checkBox3.Checked ? 1 : 0);
            }
            catch (Exception)
            {
            }
        }

        private void checkBox4_CheckedChanged(object sender, System.EventArgs e)
        {
            if (!checkBox4.Focused)
                return;
            try
            {
                m_pMixerAudio.MuteAudio(3, checkBox4.Checked ? 1 : 0);
            }
            catch (Exception)
            {
            }
        }

        private void checkBox5_CheckedChanged(object sender, System.EventArgs e)
        {
            if (!checkBox5.Focused)
                return;
            try
            {
                // The fifth checkbox controls stream -1, the same index that Num2CheckBox maps to
                // checkBox5.
                m_pMixerAudio.MuteAudio(-1, checkBox5.Checked ? 1 : 0);
            }
            catch (Exception)
            {
            }
        }

        private void button1_Click(object sender, System.EventArgs e)
        {
            try
            {
                // This always calls MuteAudio2 for stream 0 with the same fixed arguments, and any
                // failure is ignored.
                m_pMixerAudio.MuteAudio2(0, 1, 10000);
            }
            catch (Exception)
            {
            }
        }
    }
}
