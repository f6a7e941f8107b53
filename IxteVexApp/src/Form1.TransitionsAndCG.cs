/*
 * Drives the form's transition, demo and character-generator controls: FillTransitionsList fills
 * the transition picker, a timer randomly switches mixer streams or scenes, and the remaining
 * handlers load character-generator compositions and show or hide them. Demo mode and the folder
 * of demo config files come from the MLCharGen key under HKEY_CURRENT_USER, read by UpdateDemoMode
 * and written when the user toggles the demo checkbox. After a config file is loaded,
 * UpdateCompositions enables only the checkboxes whose compositions exist, and the four checkbox
 * handlers are replayed so the generator matches the current checkbox states. m_objMLCharGen,
 * m_objVideoMixer, m_formCG and m_sDemoPath are shared form state used across these handlers.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

using System.IO;
using Microsoft.Win32;
namespace IxteVexApp
{
    /// <summary>
    /// Summary description for Form1.
    /// </summary>
    public partial class Form1 : System.Windows.Forms.Form
    {
		/// <summary>
		/// Each entry pairs a display label with a parameter string whose first token, Name=, picks
		/// the transform and whose later key=value tokens set its options. The first group uses
		/// DXImageTransform effects; the rest use qedit.DxtJpeg wipes keyed by MaskNum.
		/// </summary>
		private void FillTransitionsList()
		{
			// Clearing first keeps the list from doubling if this runs more than once.
			comboTrans.Items.Clear();
			comboTrans.Items.Add(new CTransInfo("Random","Name=DXImageTransform.Microsoft.RevealTrans"));
			comboTrans.Items.Add(new CTransInfo("CheckerBoard","Name=DXImageTransform.Microsoft.CheckerBoard Direction=Down"));
			comboTrans.Items.Add(new CTransInfo("Fade","Name=DXImageTransform.Microsoft.Fade"));
			comboTrans.Items.Add(new CTransInfo("Iris","Name=DXImageTransform.Microsoft.Iris"));
			comboTrans.Items.Add(new CTransInfo("Pixelate","Name=DXImageTransform.Microsoft.Pixelate"));
			comboTrans.Items.Add(new CTransInfo("Random Bars","Name=DXImageTransform.Microsoft.RandomBars"));
			comboTrans.Items.Add(new CTransInfo("Random Dissolve","Name=DXImageTransform.Microsoft.RandomDissolve"));
			comboTrans.Items.Add(new CTransInfo("Stretch Hide","Name=DXImageTransform.Microsoft.Stretch stretchStyle=HIDE"));
			comboTrans.Items.Add(new CTransInfo("Stretch Spin","Name=DXImageTransform.Microsoft.Stretch stretchStyle=SPIN"));
			comboTrans.Items.Add(new CTransInfo("Stretch Push","Name=DXImageTransform.Microsoft.Stretch stretchStyle=PUSH"));
			comboTrans.Items.Add(new CTransInfo("Strips","Name=DXImageTransform.Microsoft.Strips"));
			comboTrans.Items.Add(new CTransInfo("Wheel 2","Name=DXImageTransform.Microsoft.Wheel spokes=2"));
			comboTrans.Items.Add(new CTransInfo("Wheel 6","Name=DXImageTransform.Microsoft.Wheel spokes=6"));
			
			// ReplicateX and ReplicateY repeat the wipe pattern across the frame, so "Horizontal
			// 2" is the same mask as "Horizontal" tiled twice.
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Horizontal","Name=qedit.DxtJpeg MaskNum=1 ReplicateX=1"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Horizontal 2","Name=qedit.DxtJpeg MaskNum=1 ReplicateX=2"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Vertical","Name=qedit.DxtJpeg MaskNum=2 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Vertical 2","Name=qedit.DxtJpeg MaskNum=2 ReplicateY=2"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Upper Right","Name=qedit.DxtJpeg MaskNum=3 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Four Corners","Name=qedit.DxtJpeg MaskNum=7 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Four Squares","Name=qedit.DxtJpeg MaskNum=8 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Barn Vertical","Name=qedit.DxtJpeg MaskNum=21 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Top Center","Name=qedit.DxtJpeg MaskNum=23 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Diagonal","Name=qedit.DxtJpeg MaskNum=42 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Triangles top/bottom","Name=qedit.DxtJpeg MaskNum=43 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Triangles left/right","Name=qedit.DxtJpeg MaskNum=44 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Diagonal stripe","Name=qedit.DxtJpeg MaskNum=45 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Cross","Name=qedit.DxtJpeg MaskNum=47 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Diamond Box","Name=qedit.DxtJpeg MaskNum=48 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Diamond Box 2x2","Name=qedit.DxtJpeg MaskNum=48 ReplicateX=2 ReplicateY=2"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Wedge Right","Name=qedit.DxtJpeg MaskNum=62 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - V","Name=qedit.DxtJpeg MaskNum=65 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Sawtooth","Name=qedit.DxtJpeg MaskNum=71 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Arrow Head","Name=qedit.DxtJpeg MaskNum=107 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Pentagon","Name=qedit.DxtJpeg MaskNum=111 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Hexagon","Name=qedit.DxtJpeg MaskNum=114 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Circle","Name=qedit.DxtJpeg MaskNum=119 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Circle 2x2","Name=qedit.DxtJpeg MaskNum=119 ReplicateX=2 ReplicateY=2"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Eye","Name=qedit.DxtJpeg MaskNum=122 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Star","Name=qedit.DxtJpeg MaskNum=128 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Star 4x4","Name=qedit.DxtJpeg MaskNum=128 ReplicateX=4 ReplicateY=4"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Heart","Name=qedit.DxtJpeg MaskNum=130 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Keyhole","Name=qedit.DxtJpeg MaskNum=131 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Radial","Name=qedit.DxtJpeg MaskNum=201 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Radial Left-Right Top-Bottom","Name=qedit.DxtJpeg MaskNum=213 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Radial Right","Name=qedit.DxtJpeg MaskNum=222 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Radial Bottom","Name=qedit.DxtJpeg MaskNum=223 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Radial Top Clockwise, Bottom Anticlockwise","Name=qedit.DxtJpeg MaskNum=227 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Radial Bottom Split","Name=qedit.DxtJpeg MaskNum=233 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Center radial, top","Name=qedit.DxtJpeg MaskNum=251 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Center radial, left","Name=qedit.DxtJpeg MaskNum=252 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Box radial, top","Name=qedit.DxtJpeg MaskNum=262 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Center radial, top, bottom","Name=qedit.DxtJpeg MaskNum=264 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Matrix Horizontal","Name=qedit.DxtJpeg MaskNum=301 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Matrix Diagonal","Name=qedit.DxtJpeg MaskNum=303 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Matrix Clockwise Bottom-Right","Name=qedit.DxtJpeg MaskNum=312 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Matrix Vertical top-left, bottom-right","Name=qedit.DxtJpeg MaskNum=322 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Matrix Horizontal top-left, bottom-right","Name=qedit.DxtJpeg MaskNum=326 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Matrix Diagonal bottom-left, top-right","Name=qedit.DxtJpeg MaskNum=328 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Matrix Left double spiral, top-right","Name=qedit.DxtJpeg MaskNum=342 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Matrix Quad spiral, left-right","Name=qedit.DxtJpeg MaskNum=345 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Waterfall, right","Name=qedit.DxtJpeg MaskNum=351 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Waterfall, horizontal, left","Name=qedit.DxtJpeg MaskNum=352 "));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - Random","Name=qedit.DxtJpeg MaskNum=352 "));
			// The "(Soft)" entries repeat the wipes above with BorderSoftness=50 added, in the
			// same order, so the two groups stay parallel.
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Horizontal","Name=qedit.DxtJpeg MaskNum=1 BorderSoftness=50 ReplicateX=1"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Horizontal 2","Name=qedit.DxtJpeg MaskNum=1 BorderSoftness=50 ReplicateX=2"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Vertical","Name=qedit.DxtJpeg MaskNum=2 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Vertical 2","Name=qedit.DxtJpeg MaskNum=2 BorderSoftness=50 ReplicateY=2"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Upper Right","Name=qedit.DxtJpeg MaskNum=3 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Four Corners","Name=qedit.DxtJpeg MaskNum=7 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Four Squares","Name=qedit.DxtJpeg MaskNum=8 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Barn Vertical","Name=qedit.DxtJpeg MaskNum=21 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Top Center","Name=qedit.DxtJpeg MaskNum=23 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Diagonal","Name=qedit.DxtJpeg MaskNum=42 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Triangles top/bottom","Name=qedit.DxtJpeg MaskNum=43 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Triangles left/right","Name=qedit.DxtJpeg MaskNum=44 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Diagonal stripe","Name=qedit.DxtJpeg MaskNum=45 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Cross","Name=qedit.DxtJpeg MaskNum=47 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Diamond Box","Name=qedit.DxtJpeg MaskNum=48 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Diamond Box 2x2","Name=qedit.DxtJpeg MaskNum=48 BorderSoftness=50 ReplicateX=2 ReplicateY=2"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Wedge Right","Name=qedit.DxtJpeg MaskNum=62 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) V","Name=qedit.DxtJpeg MaskNum=65 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Sawtooth","Name=qedit.DxtJpeg MaskNum=71 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Arrow Head","Name=qedit.DxtJpeg MaskNum=107 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Pentagon","Name=qedit.DxtJpeg MaskNum=111 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Hexagon","Name=qedit.DxtJpeg MaskNum=114 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Circle","Name=qedit.DxtJpeg MaskNum=119 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Circle 2x2","Name=qedit.DxtJpeg MaskNum=119 BorderSoftness=50 ReplicateX=2 ReplicateY=2"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Eye","Name=qedit.DxtJpeg MaskNum=122 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Star","Name=qedit.DxtJpeg MaskNum=128 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Star 4x4","Name=qedit.DxtJpeg MaskNum=128 BorderSoftness=50 ReplicateX=4 ReplicateY=4"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Heart","Name=qedit.DxtJpeg MaskNum=130 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Keyhole","Name=qedit.DxtJpeg MaskNum=131 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Radial","Name=qedit.DxtJpeg MaskNum=201 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Radial Left-Right Top-Bottom","Name=qedit.DxtJpeg MaskNum=213 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Radial Right","Name=qedit.DxtJpeg MaskNum=222 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Radial Bottom","Name=qedit.DxtJpeg MaskNum=223 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Radial Top Clockwise, Bottom Anticlockwise","Name=qedit.DxtJpeg MaskNum=227 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Radial Bottom Split","Name=qedit.DxtJpeg MaskNum=233 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Center radial, top","Name=qedit.DxtJpeg MaskNum=251 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Center radial, left","Name=qedit.DxtJpeg MaskNum=252 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Box radial, top","Name=qedit.DxtJpeg MaskNum=262 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Center radial, top, bottom","Name=qedit.DxtJpeg MaskNum=264 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Matrix Horizontal","Name=qedit.DxtJpeg MaskNum=301 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Matrix Diagonal","Name=qedit.DxtJpeg MaskNum=303 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Matrix Clockwise Bottom-Right","Name=qedit.DxtJpeg MaskNum=312 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Matrix Vertical top-left, bottom-right","Name=qedit.DxtJpeg MaskNum=322 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Matrix Horizontal top-left, bottom-right","Name=qedit.DxtJpeg MaskNum=326 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Matrix Diagonal bottom-left, top-right","Name=qedit.DxtJpeg MaskNum=328 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Matrix Left double spiral, top-right","Name=qedit.DxtJpeg MaskNum=342 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Matrix Quad spiral, left-right","Name=qedit.DxtJpeg MaskNum=345 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Waterfall, right","Name=qedit.DxtJpeg MaskNum=351 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Waterfall, horizontal, left","Name=qedit.DxtJpeg MaskNum=352 BorderSoftness=50"));
			comboTrans.Items.Add(new CTransInfo("SMPTE Wipe - (Soft) Random","Name=qedit.DxtJpeg MaskNum=352 BorderSoftness=50"));
			// Index 0 is the "Random" entry added first, so the picker never starts empty.
			comboTrans.SelectedIndex = 0;
		}

		/// <summary>
		/// Runs on each timer tick while the demo is on, making one random change per tick: half
		/// the time it reorders a mixer stream, otherwise it switches to a random scene, both
		/// taking numericSceneChnageTime as the change time.
		/// </summary>
		private void timerDemo_Tick(object sender, System.EventArgs e)
		{
			// Any mixer failure is swallowed, so one bad tick does not stop the timer or show an
			// error.
			try
			{
				Random nRnd = new Random();
				// Next(2) returns 0 or 1, giving an even split between the two kinds of change.
				if (nRnd.Next(2) == 0)
				{
					int nStreamCount = 0;
					m_objVideoMixer.GetInputStreamCount(out nStreamCount);
					// Next(nStreamCount) picks an index from 0 to nStreamCount-1; with zero
					// streams Next(0) returns 0.
					m_objVideoMixer.SetStreamOrder(nRnd.Next(nStreamCount),0,1, (int)numericSceneChnageTime.Value);
				}
				else
				{
					int nSceneCount = 0;
					m_objVideoMixer.GetSceneCount(out nSceneCount);
					string sSceneName;
					string sSceneInfo;
					// A scene is selected by name, so its info is looked up by a random index
					// first and then passed to SelectScene2.
					m_objVideoMixer.GetSceneInfo(nRnd.Next(nSceneCount), out sSceneName, out sSceneInfo);
					m_objVideoMixer.SelectScene2(sSceneName, (int)numericSceneChnageTime.Value);						
				}
			}
			catch (Exception)
			{
			}
		}

		/// <summary>
		/// Toggles the demo timer and keeps the button caption in step with its state.
		/// </summary>
		private void buttonDemo_Click(object sender, System.EventArgs e)
		{
			if (timerDemo.Enabled)
			{
				timerDemo.Enabled = false;
				buttonDemo.Text = "Start Demo";
			}
			else
			{
				// The interval is the scene change time plus 5000, so each change has time to
				// finish before the next; for example a change time of 1000 gives a tick every
				// 6000 ms.
				timerDemo.Interval = (int)numericSceneChnageTime.Value + 5000;
				timerDemo.Enabled = true;
				buttonDemo.Text = "Stop Demo";
			}
		}

		/// <summary>
		/// Switches the form between two widths, one ending at panelPreview's right edge and one at
		/// panelTemplate's right edge, and does nothing while m_objMLCharGen is null.
		/// </summary>
		private void buttonCG_Click(object sender, System.EventArgs e)
		{
			if (m_objMLCharGen != null)
			{
				// A width past panelTemplate's right edge means the wide layout is showing, so the
				// form shrinks to panelPreview's edge plus a 10 px margin.
				if (Width > (panelTemplate.Location.X + panelTemplate.Width))
				{
					Width =  panelPreview.Location.X + panelPreview.Width + 10;
					string sText = buttonCG.Text;
					// The arrow text in the caption is flipped to show which way the next click
					// resizes.
					sText = sText.Replace("<<",">>");
					buttonCG.Text = sText;
				}
				else
				{
					Width =  panelTemplate.Location.X + panelTemplate.Width + 10;
					string  sText = buttonCG.Text;
					sText = sText.Replace(">>","<<");
					buttonCG.Text = sText;
				}
				Point pLoc = buttonCG.Location;
				// The button is re-pinned 10 px from the new right edge; for a width of 710 and a
				// button 80 wide its X becomes 620.
				pLoc.X = Width - 10 - buttonCG.Width;
				buttonCG.Location = pLoc;			
			}		
		}


		/// <summary>
		/// Lists the names of the *.ml-cgc files in _sPath and appends a "&lt;Browse&gt;" entry
		/// last, which buttonCGLoad_Click relies on to open a file dialog.
		/// </summary>
		private void FillFileLists(string _sPath)
		{
			comboBoxCGDemoFile.Items.Clear();
			DirectoryInfo diD =new DirectoryInfo(_sPath);
			FileInfo[] aFileInfos = diD.GetFiles("*.ml-cgc");
			foreach (FileInfo fiF in aFileInfos)
			{
				comboBoxCGDemoFile.Items.Add(fiF.Name);
			}
			comboBoxCGDemoFile.Items.Add("<Browse>");

			// The "<Browse>" entry guarantees at least one item, so the first entry is selected
			// and m_sDemoPath is set to _sPath here.
			if (comboBoxCGDemoFile.Items.Count > 0)
			{
				comboBoxCGDemoFile.SelectedIndex = 0;
				m_sDemoPath = _sPath;				
			}
		}

		/// <summary>
		/// Reads demo mode and the demo folder from the registry and sets up the
		/// character-generator controls to match.
		/// </summary>
		private void UpdateDemoMode()
		{
			//Check if MLCharGen installed in demo mode
			// Without the key (MLCharGen never set up) GetValue gives null rather than the default.
			int nDemo = (int)(Registry.GetValue(@"HKEY_CURRENT_USER\Software\AlnoDex\MLCharGen","DemoMode",0) ?? 0);
			// Setting Checked here raises checkBoxCGDemo_CheckedChanged, but that handler only
			// acts while the box has focus, so this load does not write back to the registry.
			checkBoxCGDemo.Checked = ((nDemo > 0) ? true : false);
			
			string sDemoPath = (string)(Registry.GetValue(@"HKEY_CURRENT_USER\Software\AlnoDex\MLCharGen","DemoPath","") ?? "");
			// An empty or missing DemoPath leaves the file list as it was, and panelTemplate then
			// depends on whether it has any items.
			if (sDemoPath != "")
			{
				FillFileLists(sDemoPath);
			}
			
			// Template choice is disabled in demo mode or when no config files are listed.
			if ((checkBoxCGDemo.Checked) || (comboBoxCGDemoFile.Items.Count <= 0))
			{
				panelTemplate.Enabled = false;
			}
			else
			{
				panelTemplate.Enabled = true;
			}

			// The config and property-page buttons are available only outside demo mode.
			buttonCGConfig.Enabled = !checkBoxCGDemo.Checked;
			buttonCGShowPP.Enabled = !checkBoxCGDemo.Checked;
		}

		/// <summary>
		/// Re-sends the current state of all four composition checkboxes to the generator; the
		/// handlers ignore sender and e, so nulls are passed.
		/// </summary>
		private void UpdateCheckState()
		{
			checkBoxCGLogo_CheckedChanged(null,null);
			checkBoxCGTitle_CheckedChanged(null,null);
			checkBoxCGStocks_CheckedChanged(null,null);
			checkBoxCGNews_CheckedChanged(null,null);
		}

		/// <summary>
		/// Disables the four composition checkboxes and the banner button, then re-enables each one
		/// whose composition name is found among the loaded compositions.
		/// </summary>
		private void UpdateCompositions()
		{
			// If a generator call throws, the loop stops and any control not yet matched stays
			// disabled.
			try
			{
				checkBoxCGLogo.Enabled = false;
				checkBoxCGTitle.Enabled = false;
				checkBoxCGStocks.Enabled = false;
				checkBoxCGNews.Enabled = false;
				buttonCGShowBanner.Enabled = false;
				string sName;
				string sUID;
				int nCount = 0;
				m_objMLCharGen.CompositionsGetCount(out nCount);
				for (int i=0; i < nCount; i++ )
				{
					m_objMLCharGen.CompositionsGetByIndex(i,out sName,out sUID);
					// Names are compared exactly and case-sensitively, so a composition named
					// "Logo" would not enable checkBoxCGLogo.
					if (sName == "logo")
						checkBoxCGLogo.Enabled = true;
					if (sName =="title")
						checkBoxCGTitle.Enabled = true;
					if (sName =="news")
						checkBoxCGNews.Enabled = true;
					if (sName =="stocks-n-weather")
						checkBoxCGStocks.Enabled  = true;
					if (sName =="banner")
						buttonCGShowBanner.Enabled  = true;
				}
			}
			catch(Exception)
			{
			}
		}

		/// <summary>
		/// Opens a properties page owned by this form's window handle, either for the main
		/// generator or for one channel.
		/// </summary>
		private void buttonCGShowPP_Click(object sender, System.EventArgs e)
		{
			try
			{
				// Channel index 0, or any index above 4, uses the main m_objMLCharGen; indexes 1
				// to 4 map to m_arrMLCharGenChannels one lower, so index 2 opens channel element
				// 1.
				if ((comboBoxCG_Channel.SelectedIndex == 0) || (comboBoxCG_Channel.SelectedIndex > 4))
				{
					m_objMLCharGen.ShowPropertiesPage(this.Handle.ToInt32());
				}
				else
				{
					m_arrMLCharGenChannels[comboBoxCG_Channel.SelectedIndex - 1].ShowPropertiesPage(this.Handle.ToInt32());
				}
			}
			catch (Exception)
			{
			}
		}

		/// <summary>
		/// Runs only while the checkbox has focus, so changes made by code, such as in
		/// UpdateDemoMode, do not write the registry or show the message.
		/// </summary>
		private void checkBoxCGDemo_CheckedChanged(object sender, System.EventArgs e)
		{
			if (checkBoxCGDemo.Focused)
			{
				// DemoMode is stored as 1 when checked and 0 when not, the same values
				// UpdateDemoMode tests with nDemo > 0.
				Microsoft.Win32.Registry.SetValue(@"HKEY_CURRENT_USER\Software\AlnoDex\MLCharGen","DemoMode",((checkBoxCGDemo.Checked) ? 1 : 0));
				// The same enable rules as UpdateDemoMode are applied at once so the form reflects
				// the new mode before restart.
				if ((checkBoxCGDemo.Checked) || (comboBoxCGDemoFile.Items.Count <= 0))
				{
					panelTemplate.Enabled = false;
				}
				else
				{
					panelTemplate.Enabled = true;
				}

				buttonCGConfig.Enabled = !checkBoxCGDemo.Checked;
				buttonCGShowPP.Enabled = !checkBoxCGDemo.Checked;
				MessageBox.Show("You need restart sample for changes to have effects","AlnoDex Live Source Demo");
			}
		}

		/// <summary>
		/// Loads a composition config file into the generator, then refreshes the controls and the
		/// secondary form's lists from it.
		/// </summary>
		private void buttonCGLoad_Click(object sender, System.EventArgs e)
		{
			string sConfigPath="";
			// The last item is the "<Browse>" entry added by FillFileLists; if the list is empty,
			// SelectedIndex -1 equals Count-1 and the dialog opens too.
			if (comboBoxCGDemoFile.SelectedIndex == (comboBoxCGDemoFile.Items.Count - 1))
			{
				OpenFileDialog dlg = new OpenFileDialog();
				// The filter's label names *.ml-cgc but the pattern also accepts *.ml-cgs files.
				dlg.Filter =  "AlnoDex CG Config File (*.ml-cgc)|*.ml-cgc;*.ml-cgs";
				if (dlg.ShowDialog(this) == DialogResult.OK)
				{
					// Cancelling the dialog leaves sConfigPath empty, so nothing is loaded.
					sConfigPath =dlg.FileName;
				}
			}
			else
			{
				// For example, a demo path of C:\cg and the item "news.ml-cgc" give
				// C:\cg\news.ml-cgc.
				sConfigPath = m_sDemoPath + "\\" + comboBoxCGDemoFile.SelectedItem;
			}

			if (sConfigPath != "")
			{
				try
				{
					m_objMLCharGen.CompositionsLoadAll(sConfigPath,0);
					// UpdateCompositions runs before the checkbox handlers so controls are enabled
					// for the new set first; a handler whose composition is missing then disables
					// its own checkbox.
					UpdateCompositions();
					checkBoxCGLogo_CheckedChanged(sender,e);
					checkBoxCGTitle_CheckedChanged(sender,e);
					checkBoxCGStocks_CheckedChanged(sender,e);
					checkBoxCGNews_CheckedChanged(sender,e);					
					// m_formCG is refreshed last so its lists show the compositions just loaded.
					m_formCG.UpdateList();
					m_formCG.UpdateCompositionsList();
				}
				catch (Exception ex)
				{
					MessageBox.Show("Error load configuration file:" + ex.ToString(),"AlnoDex CG Demo");
				}
			}
		}

		/// <summary>
		/// Shows or hides the "logo" composition to match the checkbox, using numericEnterTime as
		/// the transition time.
		/// </summary>
		private void checkBoxCGLogo_CheckedChanged(object sender, System.EventArgs e)
		{
			try
			{
				double dTransition = (double)numericEnterTime.Value;
				// The sign carries the checkbox state: checked passes the enter time as is,
				// unchecked passes its negative, so 2 becomes -2.
				if(!checkBoxCGLogo.Checked)
					dTransition *= -1;

				m_objMLCharGen.CompositionsDisplay("logo","",dTransition,0,(double)numericEnterTime.Value);					
			}
			catch (Exception)
			{
				// Any failure, including a null m_objMLCharGen, greys out the checkbox so it
				// cannot be toggled again.
				checkBoxCGLogo.Enabled = false;
			}
		}

		/// <summary>
		/// Shows or hides the "title" composition, passing the text box contents as the title text
		/// when it is not empty.
		/// </summary>
		private void checkBoxCGTitle_CheckedChanged(object sender, System.EventArgs e)
		{
			try
			{				
				double dTransition = (double)numericEnterTime.Value;
				if(!checkBoxCGTitle.Checked)
					dTransition *= -1;


				string sCGText = textBoxTitle.Text;
				if (sCGText != "")
					sCGText = "title::text='"+sCGText+"'";
				
				m_objMLCharGen.CompositionsDisplay("title",sCGText, dTransition ,0,(double)numericEnterTime.Value);
			}
			catch (Exception)
			{
				checkBoxCGTitle.Enabled = false;
			}
		}

		/// <summary>
		/// Shows or hides "stocks-n-weather" by the same sign rule as the logo handler, and
		/// disables its checkbox on failure.
		/// </summary>
		private void checkBoxCGStocks_CheckedChanged(object sender, System.EventArgs e)
		{
			try
			{				
				double dTransition = (double)numericEnterTime.Value;
				if(!checkBoxCGStocks.Checked)
					dTransition *= -1;

				m_objMLCharGen.CompositionsDisplay("stocks-n-weather","",dTransition,0,(double)numericEnterTime.Value);
			}
			catch (Exception)
			{
				checkBoxCGStocks.Enabled = false;
			}
			
		}

		/// <summary>
		/// Shows or hides "news" by the same sign rule as the logo handler, and disables its
		/// checkbox on failure.
		/// </summary>
		private void checkBoxCGNews_CheckedChanged(object sender, System.EventArgs e)
		{
			try
			{
				
				double dTransition = (double)numericEnterTime.Value;
				if(!checkBoxCGNews.Checked)
					dTransition *= -1;

				m_objMLCharGen.CompositionsDisplay("news","",dTransition,0,(double)numericEnterTime.Value);
			}
			catch (Exception)
			{
				checkBoxCGNews.Enabled = false;
			}
			
		}


		/// <summary>
		/// Displays the "banner" composition once with title and content text, using the enter time
		/// on both sides of the show time; failures are ignored.
		/// </summary>
		private void buttonCGShowBanner_Click(object sender, System.EventArgs e)
		{
			try
			{
				string sContent = textBoxBannerContent.Text;
				// Line breaks become <br/> and carriage returns are dropped, so "a\r\nb" becomes
				// "a<br/>b"; tabs become <tab/>.
				sContent = sContent.Replace("\n","<br/>");
				sContent = sContent.Replace("\r","");				
				sContent = sContent.Replace("\t","<tab/>");				
				// Both values go into one string of name::text='...' pairs, the same form the
				// title handler uses.
				string sCGText = "banner-title::text='"+textBoxBannerTitle.Text+"' banner-content::text='"+ sContent+"'";
				m_objMLCharGen.CompositionsDisplay("banner",sCGText, (double)numericEnterTime.Value , (double)numericShowTime.Value ,(double)numericEnterTime.Value);
			}
			catch (Exception)
			{
			}
		}

		/// <summary>
		/// Re-sends the title with the current text box contents, keeping the checkbox's shown or
		/// hidden state.
		/// </summary>
		private void buttonCGChangeTitle_Click(object sender, System.EventArgs e)
		{
			checkBoxCGTitle_CheckedChanged(sender,e);
		}


	}
}
