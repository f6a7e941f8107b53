/*
 * Start and about dialog. The caller sets ptLeftTop, m_pMixerConfig and m_bAbout before showing
 * it; Load places it and, in about mode, shrinks it and relabels New Project as Close. Load
 * Project reads a chosen .vms file into m_pMixerConfig and closes the dialog.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using VelneLor;

namespace IxteVexApp
{
    public partial class FormStart : System.Windows.Forms.Form
    {
        public Point ptLeftTop;
        public IMGMixerConfig m_pMixerConfig;
        public string m_sFileName = null;
        public bool m_bAbout = false;

        public FormStart()
        {
            // This call is required by the Windows Form Designer.
            InitializeComponent();
        }

        private void FormStart_Load(object sender, System.EventArgs e)
        {
            Location = ptLeftTop;
            if (m_bAbout)
            {
                Height = 186;
                buttonNew.Text = "Close";
            }
        }

        private void buttonOpen_Click(object sender, System.EventArgs e)
        {
            System.Windows.Forms.OpenFileDialog dlg = new System.Windows.Forms.OpenFileDialog();
            dlg.Filter = "Alnodex Video Mixer Files (*.vms)|*.vms";
            if (dlg.ShowDialog(this) != System.Windows.Forms.DialogResult.OK)
                return;

            try
            {
                m_pMixerConfig.LoadFromFile(dlg.FileName);
                // Set only after a successful load, so a non-null value tells the caller a project
                // was loaded; a failed load shows the error and leaves the dialog open.
                m_sFileName = dlg.FileName;
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, "Error load from '" + dlg.FileName + "' file:\n" + ex.ToString(), "AlnoDex Video Mixer");
                return;
            }

            this.Close();
        }
    }
}
