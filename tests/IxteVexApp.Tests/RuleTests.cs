using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using VelneLor;
using TestUi;
using Xunit;

namespace IxteVexApp.Tests
{
	/// <summary>The rules, branches and error paths that the vision mixer's work rests on.</summary>
	public class RuleTests : MixerTest
	{
		[Fact]
		public void ColoursArePackedWithRedInTheLowByteAndComeBackOpaque()
		{
			// Opaque red packs to 0xFF0000FF, with red in the low byte. The constant is larger
			// than int.MaxValue, so it needs unchecked to become the negative int that Color2RGB
			// returns.
			Assert.Equal(unchecked((int)0xFF0000FF), Form1.Color2RGB(Color.FromArgb(255, 255, 0, 0)));
			// The packed value 0x000000FF has a zero high byte, yet it still comes back as opaque
			// red: the alpha of the result is 255 here.
			Assert.Equal(Color.FromArgb(255, 255, 0, 0).ToArgb(), Form1.RGB2Color(0x000000FF).ToArgb());
			Color col = Color.FromArgb(12, 34, 56, 78);
			// The round trip keeps the red, green and blue values (34, 56, 78) but not alpha 12,
			// which returns as 255.
			Assert.Equal(Color.FromArgb(255, 34, 56, 78).ToArgb(), Form1.RGB2Color(Form1.Color2RGB(col)).ToArgb());
		}

		[Fact]
		public void TimesAreShownAsHoursMinutesSecondsAndFrames()
		{
			// Form1 is built and disposed here without Show or Start, because these private
			// conversions need only an instance and no start dialog is handled. RefTime2String
			// reads 100-nanosecond units: 25000000 is 2.5 s, which is 00:00:02, and the half
			// second at 25 frames a second gives 12.5 frames, shown as 12.
			Ui.Run(() =>
			{
				using (Form1 form = new Form1())
				{
					// 25 frames a second until mixing sets the rate.
					Assert.Equal("00:00:02:12", Call(form, "RefTime2String", 25000000L));
					// 3661.5 s is 3600 + 60 + 1 s, so it shows as 01:01:01, and the remaining 0.5
					// s becomes 12 frames, as above.
					Assert.Equal("01:01:01:12", Call(form, "Dbl2String", 3661.5));
					// TC2Str has one overload for each library's own MG_TIMECODE struct, and each
					// overload prints two digits per field.
					Assert.Equal("01:02:03:04", Call(form, "TC2Str", new MLCAPTUREASFLib.MG_TIMECODE { nHours = 1, nMinutes = 2, nSeconds = 3, nFrames = 4 }));
					Assert.Equal("01:02:03:04", Call(form, "TC2Str", new DVCAPTURELib.MG_TIMECODE { nHours = 1, nMinutes = 2, nSeconds = 3, nFrames = 4 }));
					// Frame 40 is printed as it stands; nothing wraps it at the frame rate.
					Assert.Equal("10:20:30:40", Call(form, "TC2Str", new VelneLor.MG_TIMECODE { nHours = 10, nMinutes = 20, nSeconds = 30, nFrames = 40 }));
				}
			});
		}

		[Fact]
		public void StreamListSortsByTheMixersOrder()
		{
			CoIxteVexClass mixer = new CoIxteVexClass();
			int nStream;
			mixer.AddFile("bars", 0, 0, out nStream);
			mixer.AddFile("bars", 0, 0, out nStream);
			// Stream 1 is moved to order 0, so stream 0 now ranks after it.
			mixer.SetStreamOrder(1, 0, 0, 0);
			Form1.ListViewItemComparer comparer = new Form1.ListViewItemComparer(mixer);
			ListViewItem first = new ListViewItem { Tag = 0 };
			ListViewItem second = new ListViewItem { Tag = 1 };
			ListViewItem untagged = new ListViewItem { Tag = "x" };

			// Compare returns exactly 1, -1 or 0, and here stream 0 (order 1) sorts after stream 1
			// (order 0).
			Assert.Equal(1, comparer.Compare(first, second));
			Assert.Equal(-1, comparer.Compare(second, first));
			Assert.Equal(0, comparer.Compare(first, first));
			// An item that has no stream number ranks equal, so it compares equal to itself.
			Assert.Equal(0, comparer.Compare(untagged, untagged));
		}

		[Fact]
		public void SampleTakesAtMostFourInputs()
		{
			Run(form =>
			{
				// Four streams fill the limit. The fifth is then tried through both add buttons,
				// test bars and a device; each attempt shows the message and leaves the count at
				// 4.
				AddBars(form, 4);
				string sText = null;
				// The handler has to be registered before the click, because the message box is
				// modal and opens during the click.
				OnNextMessage("OK", t => sText = t);
				Click(form, "buttonAddFake");
				Assert.StartsWith("The Vision Mixer Sample supports 4 input streams.", sText);
				Assert.Equal(4, Streams(form));

				sText = null;
				OnNextMessage("OK", t => sText = t);
				Click(form, "buttonAdd");
				Assert.StartsWith("The Vision Mixer Sample supports 4 input streams.", sText);
				Assert.Equal(4, Streams(form));
			});
		}

		[Fact]
		public void AltLettersSelectTheScenesUpToTheTwentySixth()
		{
			Run(form =>
			{
				// Two streams let the scenes differ in whether stream 1 is enabled.
				AddBars(form, 2);
				// No scenes yet: the key is not handled.
				Assert.False(Key(form, Keys.Alt | Keys.A));

				// Scenes 1 to 26 are stored straight through the scene interface. Only s26 is
				// stored with stream 1 disabled, so choosing it can be seen in the result.
				for (int i = 1; i <= 26; i++)
				{
					Video(form).EnableStream(1, i == 26 ? 0 : 1);
					Scenes(form).AddCurrentScene("s" + i, "");
				}
				Video(form).EnableStream(1, 1);
				// The 27th scene goes through the form's Add Scene dialog, after which listScene
				// holds all 27 rows.
				AddScene(form, "s27", "");
				ListView scenes = List(form, "listScene");
				// Row n is given Alt plus the n-th letter counted from A: row 1 gets B, row 25
				// gets Z, and row 26, past the alphabet, gets no shortcut.
				Assert.Equal("Alt+B", scenes.Items[1].SubItems[1].Text);
				Assert.Equal("Alt+Z", scenes.Items[25].SubItems[1].Text);
				Assert.Equal("", scenes.Items[26].SubItems[1].Text);

				// Alt+Z applies s26, which disables stream 1, and the label names the scene that
				// was chosen.
				Assert.True(Key(form, Keys.Alt | Keys.Z));
				Assert.False(Enabled(form, 1));
				Assert.Equal("Select Scene: s26", Field<Label>(form, "labelShortcut").Text);
				Assert.True(Field<Label>(form, "labelShortcut").Visible);
				// Alt+B applies s2, which was stored with stream 1 enabled.
				Assert.True(Key(form, Keys.Alt | Keys.B));
				Assert.True(Enabled(form, 1));
			});
		}

		[Fact]
		public void CtrlDigitsReorderAltDigitsMakeTransitionsAndCtrlFAndRSeek()
		{
			Run(form =>
			{
				// Three streams are added and the third row is selected; the order helper reads
				// the mixer's order for streams 0, 1 and 2.
				AddBars(form, 3);
				SelectStream(form, 2);
				Label shortcut = Field<Label>(form, "labelShortcut");

				// Ctrl+1 puts stream 1 at the selected place.
				Assert.True(Key(form, Keys.Control | Keys.D1));
				Assert.Equal(new[] { 2, 0, 1 }, new[] { Order(form, 0), Order(form, 1), Order(form, 2) });
				Assert.Equal("Change Order: Stream 3 to 1", shortcut.Text);

				// Alt+2 swaps the selected place with stream 2's place.
				Assert.True(Key(form, Keys.Alt | Keys.D2));
				// The orders go from 2, 0, 1 to 0, 2, 1: streams 0 and 1 exchange their places,
				// and stream 2 keeps place 1.
				Assert.Equal(new[] { 0, 2, 1 }, new[] { Order(form, 0), Order(form, 1), Order(form, 2) });
				Assert.Equal("Transition: Stream 3 to 1", shortcut.Text);

				// Stream 3 (now at place 2) is still the selected row's stream.
				long nPos;
				Assert.True(Key(form, Keys.Control | Keys.F));
				Assert.Equal("Stream 3: Forward 15 seconds", shortcut.Text);
				// This points IMediaSeeking at stream 2, so the position read next is that
				// stream's. 150000000 units of 100 ns are the 15 seconds of Ctrl+F.
				Mixer(form).SetSeekingFile(2);
				((IMediaSeeking)Mixer(form)).GetCurrentPosition(out nPos);
				Assert.Equal(150000000L, nPos);
				// Ctrl+R goes back the same 15 s, to position 0. The label text is compared
				// exactly as the program writes it.
				Assert.True(Key(form, Keys.Control | Keys.R));
				Assert.Equal("Stream 3: Back 15 second", shortcut.Text);
				((IMediaSeeking)Mixer(form)).GetCurrentPosition(out nPos);
				Assert.Equal(0L, nPos);

				// There are only three streams, so Ctrl+9 names no stream and the key is not
				// handled.
				Assert.False(Key(form, Keys.Control | Keys.D9));
			});
		}

		[Fact]
		public void ClosingAsksToSaveAChangedProject()
		{
			// Ui.Run and Start are called directly, because this fact closes the form in its body
			// and then opens a second one.
			Ui.Run(() =>
			{
				string sProject = Path.Combine(m_dir, "closing.vms");
				Form1 form = Start(d => Click(d, "buttonNew"));
				try
				{
					AddBars(form, 1);
					string sText = null;
					// Cancel in the save prompt keeps the form open and keeps its stream.
					OnNextMessage("Cancel", t => sText = t);
					Menu(form, "exitToolStripMenuExit");
					Assert.Equal("Save current project ?", sText);
					Assert.False(form.IsDisposed);
					Assert.Equal(1, Streams(form));

					// No closes the window without saving, and the mixer's streams are released as
					// well.
					OnNextMessage("No", t => { });
					Menu(form, "exitToolStripMenuExit");
					Assert.True(form.IsDisposed);
					Assert.Equal(0, Streams(form));
				}
				finally { Shut(form); }

				form = Start(d => Click(d, "buttonNew"));
				try
				{
					AddBars(form, 1);
					// The file dialog handler is registered inside the message box handler, so it
					// answers the save dialog that opens after Yes.
					OnNextMessage("Yes", t => OnNextFileDialog(sProject));
					Menu(form, "exitToolStripMenuExit");
					Assert.True(form.IsDisposed);
					Assert.Equal("mixer-stand-in 1", File.ReadLines(sProject).First());
				}
				finally { Shut(form); }
			});
		}

		[Fact]
		public void BadProjectFileShowsTheLoadErrorAndKeepsWhatWasThere()
		{
			string sBad = Path.Combine(m_dir, "bad.vms");
			// The text does not start with the header line that a saved project has.
			File.WriteAllText(sBad, "not a project\n");
			Ui.Run(() =>
			{
				string sText = null;
				bool bStillOpen = false;
				// Load Project in the start dialog: the error is shown and the dialog stays.
				Form1 form = Start(d =>
				{
					// The message handler is registered before SaveAs answers the file dialog,
					// because the error box opens only once the path has been given.
					Ui.OnNextDialog(fd => { OnNextMessage("OK", t => sText = t); Ui.SaveAs(fd, sBad, 1); });
					Click(d, "buttonOpen");
					// The start dialog's visibility is recorded right after the failed load, and
					// then New Project is clicked to leave the dialog.
					bStillOpen = d.Visible;
					Click(d, "buttonNew");
				});
				try
				{
					Assert.StartsWith("Error load from '" + sBad + "' file:", sText);
					Assert.True(bStillOpen);
					// No file name is kept from the failed load.
					Assert.Null(Field<string>(form, "m_sFileName"));
					Assert.Equal(BorderStyle.FixedSingle, Field<Panel>(form, "panelInputs").BorderStyle);

					// File > Open: the error is shown, the streams stay and mixing starts again.
					AddBars(form, 1);
					sText = null;
					Ui.OnNextDialog(fd => { OnNextMessage("OK", t => sText = t); Ui.SaveAs(fd, sBad, 1); });
					Menu(form, "openToolStripMenuOpen");
					Assert.StartsWith("Error load from '" + sBad + "' file:", sText);
					Assert.Equal(1, Streams(form));
					// After the failed load, mixing is running again with the stream that was
					// there before.
					Assert.Equal(eMGState.eMGRunning, State(form));
				}
				finally { Shut(form); }
			});
		}

		[Fact]
		public void KeyTypeTurnsTheDeckLinkKeyingOffOrOnInternalOrExternal()
		{
			Run(form =>
			{
				AddBars(form, 1);
				Click(form, "buttonApply");
				// With the output off, keying changes start no output device.
				Combo(form, "comboBoxKeyType").SelectedIndex = 1;
				// Changing the key type with no output checked leaves the output label hidden and
				// starts no device.
				Combo(form, "comboBoxKeyType").SelectedIndex = 0;
				Assert.False(Field<Label>(form, "labelOutput").Visible);
				Assert.False(Private<bool>(Field<DVCAPTURELib.CoDVTapeCaptureClass>(form, "m_objDVCapture"), "m_bRunning"));

				// The second output entry is chosen and the output is switched on, so the DeckLink
				// sink is the object that keying acts on.
				Combo(form, "comboOutput").SelectedIndex = 1;
				Field<CheckBox>(form, "checkOutput").Checked = true;
				MGDECKLINKLib.CoDeckLinkSinkClass deckLink = Field<MGDECKLINKLib.CoDeckLinkSinkClass>(form, "m_objDLCapture");
				Combo(form, "comboBoxKeyInput").SelectedItem = MGDECKLINKLib.eMGDeckLinkVidInput.HDMI;
				// The key input can be changed while the key type is still 0, and alpha blending
				// stays off.
				Assert.False(Private<bool>(deckLink, "m_bAlphaBlend"));

				// AlphaLevel is set to 0 first, so that 255 afterwards shows the form writes the
				// level when keying turns on.
				deckLink.AlphaLevel = 0;
				Combo(form, "comboBoxKeyType").SelectedIndex = 1;
				Assert.True(Private<bool>(deckLink, "m_bAlphaBlend"));
				// Key type 1 turns blending on with mode 0, at level 255, and keeps the chosen
				// HDMI input.
				Assert.Equal(0, deckLink.AlphaBlendModeOn);
				Assert.Equal(255, deckLink.AlphaLevel);
				Assert.Equal(MGDECKLINKLib.eMGDeckLinkVidInput.HDMI, deckLink.VideoInput);

				Combo(form, "comboBoxKeyType").SelectedIndex = 2;
				// Key type 2 sets blend mode 1.
				Assert.Equal(1, deckLink.AlphaBlendModeOn);

				Combo(form, "comboBoxKeyType").SelectedIndex = 0;
				Assert.False(Private<bool>(deckLink, "m_bAlphaBlend"));
			});
		}

		[Fact]
		public void OutputsWithoutAFileOrAddressStartNothing()
		{
			Run(form =>
			{
				AddBars(form, 1);
				Click(form, "buttonApply");

				// A cancelled save dialog drops the file output.
				Ui.OnNextDialog(d => ((IButtonControl)d.CancelButton).PerformClick());
				// Checking the box opens a save dialog; cancelling it unchecks the box again and
				// leaves the WMV output label hidden.
				Field<CheckBox>(form, "checkBoxWMVFile").Checked = true;
				Assert.False(Field<CheckBox>(form, "checkBoxWMVFile").Checked);
				Assert.False(Field<Label>(form, "labelOutputWMV").Visible);

				Ui.OnNextDialog(d => ((IButtonControl)d.CancelButton).PerformClick());
				Field<CheckBox>(form, "checkBoxDV").Checked = true;
				Assert.False(Field<CheckBox>(form, "checkBoxDV").Checked);
				Assert.False(Field<Label>(form, "labelOutputDV").Visible);

				// RTMP with no address stays checked and sends nothing.
				Field<CheckBox>(form, "checkBoxRTMP").Checked = true;
				Assert.True(Field<CheckBox>(form, "checkBoxRTMP").Checked);
				Assert.False(Field<Label>(form, "labelOutRTMP").Visible);
				Assert.False(Private<bool>(Field<RTMPCAPTURELib.CoRTMPCaptureClass>(form, "m_objRTMPCapture"), "m_bRunning"));
			});
		}

		[Fact]
		public void CancelledWMVFileDialogKeepsTheHTTPStreamingWithoutTheFile()
		{
			Run(form =>
			{
				AddBars(form, 1);
				Click(form, "buttonApply");
				// HTTP streaming is turned on first, and only then is the file output added and
				// its dialog cancelled.
				Field<CheckBox>(form, "checkBoxHTTP").Checked = true;
				Ui.OnNextDialog(d => ((IButtonControl)d.CancelButton).PerformClick());
				Field<CheckBox>(form, "checkBoxWMVFile").Checked = true;

				Assert.False(Field<CheckBox>(form, "checkBoxWMVFile").Checked);
				Assert.True(Field<CheckBox>(form, "checkBoxHTTP").Checked);
				// The WMV output label stays visible because the ASF capture keeps running for
				// HTTP.
				Assert.True(Field<Label>(form, "labelOutputWMV").Visible);
				MLCAPTUREASFLib.CoMLCaptureASFClass asf = Field<MLCAPTUREASFLib.CoMLCaptureASFClass>(form, "m_objASFCapture");
				Assert.True(Private<bool>(asf, "m_bRunning"));
				MLCAPTUREASFLib.PUBLISH_PROPS props = Private<MLCAPTUREASFLib.PUBLISH_PROPS>(asf, "m_publishProps");
				// The publish properties keep HTTP streaming (1) and drop file capture (0).
				Assert.Equal(1, props.bHTTPStreaming);
				Assert.Equal(0, props.bFileCapture);
			});
		}

		[Fact]
		public void MissingBackgroundPictureShowsTheErrorAndKeepsTheBackground()
		{
			Run(form =>
			{
				string sPicture = Path.Combine(m_dir, "gone.dat");
				// An empty file is enough for the first picture load; file type 2 is chosen in the
				// dialog.
				File.WriteAllText(sPicture, "");
				OnNextFileDialog(sPicture, 2);
				RadioButton picture = Field<RadioButton>(form, "radioBGPicture");
				// Each radio button is focused before it is checked, as a user's click would do.
				picture.Focus();
				picture.Checked = true;
				RadioButton none = Field<RadioButton>(form, "radioBGNone");
				none.Focus();
				none.Checked = true;

				// With the file gone, the next picture selection fails. No file dialog is answered
				// this time, and the error names the path that was chosen before.
				File.Delete(sPicture);
				string sText = null;
				OnNextMessage("OK", t => sText = t);
				picture.Focus();
				picture.Checked = true;
				Assert.StartsWith("Error load '" + sPicture + "' image file.", sText);
				eVM_Background eType;
				int nColor;
				string sFile;
				Video(form).GetBackground(out eType, out nColor, out sFile);
				// The mixer's background is still the colour type.
				Assert.Equal(eVM_Background.VM_BACKGROUND_COLOR, eType);
				// The buttons show the mixer's background again.
				Assert.True(none.Checked);
				Assert.False(picture.Checked);
			});
		}

		[Fact]
		public void RectangleEditorShowsTheErrorOfARectangleItCannotLoad()
		{
			Run(form =>
			{
				AddBars(form, 1);
				SelectStream(form, 0);
				// A source 2048 wide, as an input in the widest custom format has; the boxes go to 1920.
				VM_MIXING_RECT rect;
				Video(form).GetInputRect(0, 0, out rect);
				rect.rcSource.right = 2048;
				int nRect = 0;
				// nRect 0 writes the change to the stream's first rectangle.
				Video(form).SetInputRect(0, ref nRect, ref rect);
				// UpdateRectList is called directly so that listRects shows the changed rectangle
				// before it is selected.
				Call(form, "UpdateRectList");
				List(form, "listRects").Items[0].Selected = true;
				string sText = null;
				OnNextMessage("OK", t => sText = t);
				Click(form, "buttonChangeRect");
				Assert.StartsWith("Error load rectangle properties:", sText);
			});
		}

		[Fact]
		public void ChangeStreamDialogChangesTheVideoDeviceWhereThereIsNoAudioInput()
		{
			// No audio input device (an empty value would unset the variable).
			Environment.SetEnvironmentVariable("MG_AUDIO_DEVICES", ";");
			Run(form =>
			{
				// One camera stream is added, and its row is then opened in the change dialog.
				Select(Combo(form, "comboVidInputs"), "Cam A");
				Click(form, "buttonAdd");
				SelectStream(form, 0);
				Click(form, "buttonChangeName");
				// The change dialog is the instance that the form keeps in m_formAddFile.
				FormChangeStream dialog = Field<FormChangeStream>(form, "m_formAddFile");
				Assert.Empty(Field<ComboBox>(dialog, "comboAudDevice").Items);
				Select(Field<ComboBox>(dialog, "comboVidDevice"), "Cam B");
				// The OK button's field is named bottonOk, as the dialog declares it.
				Click(dialog, "bottonOk");
				Assert.False(dialog.Visible);
				Assert.Equal("Cam B", StreamName(form, 0));
				// The scene kept while the devices change is gone again.
				int nScenes;
				Scenes(form).GetSceneCount(out nScenes);
				Assert.Equal(0, nScenes);
			});
		}

		[Fact]
		public void FormatChangeWhileMixingRestartsInTheNewFormat()
		{
			Run(form =>
			{
				// Two streams are added and Apply is clicked, and then the output format is
				// changed while mixing runs.
				AddBars(form, 2);
				Click(form, "buttonApply");
				ComboBox res = Combo(form, "comboRes");
				// The combo box is focused first, as a user's choice would do.
				res.Focus();
				Select(res, "1920x1080@25.0 HD1080 50i");

				VM_VIDEO_PROPS props;
				Video(form).GetOutputProps(0, out props);
				// The mixer now outputs 1920x1080, is running again, and still has both streams.
				Assert.Equal(1920, props.picProps.nWidth);
				Assert.Equal(1080, props.picProps.nHeight);
				Assert.Equal(eMGState.eMGRunning, State(form));
				Assert.Equal(2, Streams(form));
				// The scene that kept the layout is gone again.
				int nScenes;
				Scenes(form).GetSceneCount(out nScenes);
				Assert.Equal(0, nScenes);
			});
		}

		[Fact]
		public void BadTemplateKeepsTheLoadedOneAndAControlWhoseCompositionIsGoneIsDisabled()
		{
			Run(form =>
			{
				// An empty stocks file is made for the browse dialog used below.
				string sStocks = Path.Combine(m_dir, "stocks.txt");
				File.WriteAllText(sStocks, "");
				// full.ml-cgc, written by the base constructor, lists five compositions: logo,
				// title, news, stocks-n-weather and banner.
				Select(Combo(form, "comboBoxCGDemoFile"), "full.ml-cgc");
				Click(form, "buttonCGLoad");

				string sText = null;
				OnNextMessage("OK", t => sText = t);
				// Unlike the other two templates, bad.ml-cgc does not begin with the line
				// cg-template 1; it holds only logo.
				Select(Combo(form, "comboBoxCGDemoFile"), "bad.ml-cgc");
				Click(form, "buttonCGLoad");
				Assert.StartsWith("Error load configuration file:", sText);
				int nCount;
				Field<MLCHARGENLib.CoMLCharGenClass>(form, "m_objMLCharGen").CompositionsGetCount(out nCount);
				// The generator still holds the five compositions of full.ml-cgc.
				Assert.Equal(5, nCount);
				Assert.True(Field<CheckBox>(form, "checkBoxCGLogo").Enabled);
				Assert.True(Field<CheckBox>(form, "checkBoxCGStocks").Enabled);

				// Another template is loaded into the same generator behind the main window; its boxes stay until used.
				Field<MLCHARGENLib.CoMLCharGenClass>(form, "m_objMLCharGen").CompositionsLoadAll(Path.Combine(m_cgDir, "lower.ml-cgc"), 0);
				Field<CheckBox>(form, "checkBoxCGLogo").Checked = true;
				// Using the logo box, whose composition is gone, disables that box.
				Assert.False(Field<CheckBox>(form, "checkBoxCGLogo").Enabled);
				OnNextFileDialog(sStocks);
				Click(form, "buttonCGBrowseStocks");
				// Browsing a stocks file disables the stocks box for the same reason.
				Assert.False(Field<CheckBox>(form, "checkBoxCGStocks").Enabled);
				Field<CheckBox>(form, "checkBoxCGTitle").Checked = true;
				// The title box stays enabled, because lower.ml-cgc still has a title composition.
				Assert.True(Field<CheckBox>(form, "checkBoxCGTitle").Enabled);
			});
		}

		[Fact]
		public void DemoModeInTheRegistryLocksTheTemplatesUntilTheUserTurnsItOff()
		{
			// DemoMode is set to 1 before Run, so the form finds it when it starts.
			SetDemoMode(1);
			Run(form =>
			{
				CheckBox demo = Field<CheckBox>(form, "checkBoxCGDemo");
				Assert.True(demo.Checked);
				Assert.False(Field<Panel>(form, "panelTemplate").Enabled);
				Assert.False(Field<Button>(form, "buttonCGConfig").Enabled);
				Assert.False(Field<Button>(form, "buttonCGShowPP").Enabled);

				string sText = null;
				OnNextMessage("OK", t => sText = t);
				demo.Focus();
				// Unchecking demo mode shows the restart notice and writes 0 to the registry.
				// Reading the registry with the default -1 would show -1 if the value were
				// missing.
				demo.Checked = false;
				Assert.Equal("You need restart sample for changes to have effects", sText);
				Assert.Equal(0, Microsoft.Win32.Registry.GetValue(@"HKEY_CURRENT_USER\Software\AlnoDex\MLCharGen", "DemoMode", -1));
				Assert.True(Field<Panel>(form, "panelTemplate").Enabled);
				Assert.True(Field<Button>(form, "buttonCGConfig").Enabled);
			});
		}
	}
}
