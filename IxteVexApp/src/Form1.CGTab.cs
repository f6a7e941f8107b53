/*
 * Runs the graphics tab of the form. Three browse buttons each let the user pick a text file and
 * pass it as weather, stocks or news content to a composition on m_objMLCharGen. A config button
 * points m_formCG at m_objMLCharGen or at one of m_arrMLCharGenChannels, then shows and refreshes
 * that form. A nested comparer orders ListView items by their stream order in a video mixer scene,
 * and a delegate type describes the mixer event callback.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;



namespace IxteVexApp
{
    public partial class Form1 : Form
    {
        #region Graphics Tab Control Events
        private void buttonCGBrowseWeather_Click(object sender, EventArgs e)
        {
            OpenFileDialog openFileDialog = new OpenFileDialog();
            openFileDialog.InitialDirectory = m_sDemoPath;
            openFileDialog.Filter = "Text Files (*.txt)|*.txt";
            if (openFileDialog.ShowDialog(this) == DialogResult.OK)
            {
                try
                {
                    // The time is also passed unsigned as the last argument; only this copy is
                    // negated when the box is unchecked, so 2.5 becomes -2.5.
                    double timeToEnter = (double)numericEnterTime.Value;
                    if (!checkBoxCGStocks.Checked)
                        timeToEnter *= -1;
                    // The chosen path goes between single quotes after the content key, e.g.
                    // weather::content='C:\demo\w.txt'.
                    string sSceneURI = "weather::content='" + openFileDialog.FileName + "'";
                    // Weather and stocks both go to the shared "stocks-n-weather" composition, and
                    // both take their sign from checkBoxCGStocks.
                    m_objMLCharGen.CompositionsDisplay("stocks-n-weather", sSceneURI, timeToEnter, 0, (double)numericEnterTime.Value);
                }
                catch (Exception ex)
                {
                    // If the display call throws, the checkbox for this composition is disabled.
                    checkBoxCGStocks.Enabled = false;
                }
            }

        }

        private void buttonCGBrowseStocks_Click(object sender, EventArgs e)
        {
            OpenFileDialog openFileDialog = new OpenFileDialog();
            openFileDialog.InitialDirectory = m_sDemoPath;
            openFileDialog.Filter = "Text Files (*.txt)|*.txt";
            if (openFileDialog.ShowDialog(this) == DialogResult.OK)
            {
                try
                {
                    double timeToEnter = (double)numericEnterTime.Value;
                    if (!checkBoxCGStocks.Checked)
                        timeToEnter *= -1;
                    string sSceneURI = "stocks::content='" + openFileDialog.FileName + "'";
                    m_objMLCharGen.CompositionsDisplay("stocks-n-weather", sSceneURI, timeToEnter, 0, (double)numericEnterTime.Value);
                }
                catch (Exception ex)
                {
                    checkBoxCGStocks.Enabled = false;
                }
            }

        }

        private void buttonCGBrowseNews_Click(object sender, EventArgs e)
        {
            OpenFileDialog openFileDialog = new OpenFileDialog();
            openFileDialog.InitialDirectory = m_sDemoPath;
            openFileDialog.Filter = "Text Files (*.txt)|*.txt";
            if (openFileDialog.ShowDialog(this) == DialogResult.OK)
            {
                try
                {
                    double timeToEnter = (double)numericEnterTime.Value;
                    if (!checkBoxCGNews.Checked)
                        timeToEnter *= -1;
                    string sSceneURI = "news::content='" + openFileDialog.FileName + "'";
                    // News uses its own composition and its own checkbox for the sign of the time.
                    m_objMLCharGen.CompositionsDisplay("news", sSceneURI, timeToEnter, 0, (double)numericEnterTime.Value);
                }
                catch (Exception ex)
                {
                    checkBoxCGNews.Enabled = false;
                }
            }

        }
        #endregion Graphics Tab Control Events

        #region Graphics Tab Control Helpers
        private void buttonCGConfig_Click(object sender, EventArgs e)
        {
            // Indexes 1 to 4 map to channel array slots 0 to 3, so index 3 selects
            // m_arrMLCharGenChannels[2]. Index 0, indexes above 4 and -1 (no selection) fall back
            // to m_objMLCharGen.
            if ((comboBoxCG_Channel.SelectedIndex != 0) && (comboBoxCG_Channel.SelectedIndex <= 4))
            {
                m_formCG.m_pMLCharGen = m_arrMLCharGenChannels[comboBoxCG_Channel.SelectedIndex - 1];
            }
            else
            {
                m_formCG.m_pMLCharGen = m_objMLCharGen;
            }

            // Hiding and then showing with this form as owner displays the form again whether or
            // not it was already open.
            m_formCG.Hide();
            m_formCG.Show(this);
            // The lists refresh only after m_pMLCharGen has been set, so they read from the
            // generator that was just chosen.
            m_formCG.UpdateList();
            m_formCG.UpdateCompositionsList();
        }
        #endregion Graphics Tab Control Helpers

        /// <summary>
        /// Sorts ListView items by the order their streams hold in the given video mixer scene, in
        /// ascending order.
        /// </summary>
        public class ListViewItemComparer : System.Collections.IComparer
        {
            VelneLor.IMLVideoMixerScene m_pVideoMixerScene;
            public ListViewItemComparer(VelneLor.IMLVideoMixerScene  pVideoMixerScene)
            {
                m_pVideoMixerScene = pVideoMixerScene;
            }
            public int Compare(Object x, Object y)
            {
                int returnVal;

                try
                {
                    int iX = 0;
                    // Each item's Tag must hold an int stream id; any other Tag makes the cast
                    // throw.
                    m_pVideoMixerScene.GetStreamOrder((int)((ListViewItem)x).Tag, out iX);
                    int iY = 0;
                    m_pVideoMixerScene.GetStreamOrder((int)((ListViewItem)y).Tag, out iY);
                    // For example, orders 2 and 5 give -1, so the item with order 2 sorts first.
                    returnVal = iX > iY ? 1 : iX == iY ? 0 : -1;
                }
                catch (Exception ex)
                {
                    // On any failure the two items rank as equal, so an item still compares
                    // equal to itself and both orders of a pair agree.
                    returnVal = 0;
                }
                return returnVal;
            }
        }

        /// <summary>
        /// Signature for a mixer event handler that takes an event code plus three int parameters.
        /// </summary>
        private delegate void VideoMixer_OnEvent_Callback(int _lEventCode, int _lParam1, int _lParam2, int _lExtParam);
    }
}
