/*
 * Exercises the vision mixer's main window end to end: each test builds the form through the
 * shared harness, drives its controls as a user would, and then checks the outcome on the mixer
 * objects, their private fields and the form's own controls. Most tests run inside Run, which
 * hands over a ready form. The start-dialog tests instead call Start inside Ui.Run and pick the
 * dialog's button themselves. Dialogs, message boxes and file pickers are answered in advance with
 * OnNextDialog, OnNextMessage and OnNextFileDialog, so each answer has to be queued before the
 * click that opens it. Timer-driven labels are read only after Ui.Wait.
 */
using System;
using System.Collections;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using VelneLor;
using TestUi;
using Xunit;

namespace IxteVexApp.Tests
{
	/// <summary>What the C# vision mixer does, driven through Form1 as Main creates it.</summary>
	public class Form1Tests : MixerTest
	{
		// --- Start ---

		[Fact]
		public void StartDialogOffersThreeChoicesNewProjectOpensTheInputsPanelAndExitQuits()
		{
			Ui.Run(() =>
			{
				// Filled inside the dialog callback, because the dialog is gone by the time Start
				// returns.
				string[] arrButtons = null;
				Form1 form = Start(d =>
				{
					// Sorted so the check does not depend on the order in which the dialog holds
					// its buttons.
					arrButtons = d.Controls.OfType<Button>().Select(b => b.Text).OrderBy(s => s).ToArray();
					Click(d, "buttonNew");
				});
				Assert.Equal(new[] { "Exit", "Load Project", "New Project" }, arrButtons);
				// Before Apply the inputs panel has a single-line border; the Apply test checks
				// that it becomes None once mixing starts.
				Assert.Equal(BorderStyle.FixedSingle, Field<Panel>(form, "panelInputs").BorderStyle);
				// Load fills the selectors from the mixer; "<None>" is never offered.
				Assert.Equal(new object[] { "Cam A", "Cam B", "<Screen Capture>" }, Items(Combo(form, "comboVidInputs")));
				Assert.Equal(new object[] { "Mic A", "Mic B" }, Items(Combo(form, "comboAudInputs")));
				Assert.Equal("Studio A", Combo(form, "comboBoxSinks").Items[0]);
				// 720x576 at 25 fps with UYVY is the default output format; later tests that skip
				// the format combos expect these sizes, for example in the mixing-rectangle
				// scaling.
				Assert.Equal("720x576@25.0 PAL 4:3", Combo(form, "comboRes").SelectedItem.ToString());
				Assert.Equal(eMGFCC.MGFCC_UYVY, Combo(form, "comboFCC").SelectedItem);
				// A new project starts with no streams, which is why Apply is still disabled.
				Assert.Equal(0, Streams(form));
				Assert.False(Field<Button>(form, "buttonApply").Enabled);

				// Exit closes the main window.
				form = Start(d => Click(d, "buttonExit"));
				// Exit leaves a disposed form rather than a hidden one.
				Assert.True(form.IsDisposed);
			});
		}

		[Fact]
		public void HelpMenuShowsTheAboutDialogAndTheShortcuts()
		{
			Run(form =>
			{
				string sButton = null;
				int nHeight = 0;
				// The About box reuses the buttonNew field with the caption Close, and its height
				// is checked at 186 pixels.
				Ui.OnNextDialog(d => { sButton = Field<Button>(d, "buttonNew").Text; nHeight = d.Height; Ui.Accept(d); });
				Menu(form, "toolStripMenuItemAbout");
				Assert.Equal("Close", sButton);
				Assert.Equal(186, nHeight);

				string sText = null;
				// The shortcuts text comes as a message box that is answered with OK, while its
				// text is captured.
				OnNextMessage("OK", t => sText = t);
				Menu(form, "shorcutsToolStripMenuItem");
				Assert.Contains("Alt+A .... Alt+Z - for fast scene selection.", sText);
			});
		}

		// --- Inputs ---

		[Fact]
		public void AddDeviceAddsAStreamAndTakesTheDeviceOffTheSelector()
		{
			Run(form =>
			{
				// Cam B is the device added here, so it is Cam B that must drop out of the video
				// selector afterwards.
				Select(Combo(form, "comboVidInputs"), "Cam B");
				Select(Combo(form, "comboAudInputs"), "Mic A");
				Click(form, "buttonAdd");

				string sVideo, sAudio;
				object obj;
				Mixer(form).GetInputDevice(0, out sVideo, out sAudio, out obj);
				Assert.Equal("Cam B", sVideo);
				Assert.Equal("Mic A", sAudio);
				string[] arrRow = Row(List(form, "listDevices"), 0);
				// The first column numbers streams from 1, while the mixer's stream index for the
				// same row is 0.
				Assert.Equal(new[] { "1", "Cam B", "Mic A" }, arrRow.Take(3));
				Assert.StartsWith("720x576@25.00", arrRow[3]);
				// Only Cam B is removed; Cam A and the bracketed screen-capture source stay on
				// offer.
				Assert.Equal(new object[] { "Cam A", "<Screen Capture>" }, Items(Combo(form, "comboVidInputs")));
				Assert.True(Field<Button>(form, "buttonApply").Enabled);
				// Once a stream exists, the use-audio switch is locked, so it can only be changed
				// on an empty project.
				Assert.False(Field<CheckBox>(form, "checkBoxUseAudio").Enabled);

				// A source named <...> stays in the selector and can be added again.
				Select(Combo(form, "comboVidInputs"), "<Screen Capture>");
				Click(form, "buttonAdd");
				Click(form, "buttonAdd");
				// Both screen-capture streams keep the same name; streams 1 and 2 sit after Cam B
				// at index 0.
				Assert.Equal(new[] { "<Screen Capture>", "<Screen Capture>" }, new[] { StreamName(form, 1), StreamName(form, 2) });
				// The selector text still shows the bracketed source, so it can be added a third
				// time without picking it again.
				Assert.Equal("<Screen Capture>", Combo(form, "comboVidInputs").Text);
			});
		}

		[Fact]
		public void SinkFileAndTestBarsAreAddedAsStreams()
		{
			Run(form =>
			{
				string sClip = Path.Combine(m_dir, "clip.avi");
				Select(Combo(form, "comboBoxSinks"), "Studio A");
				Click(form, "buttonAddSink");
				Field<TextBox>(form, "textBoxFile").Text = sClip;
				Click(form, "buttonAddFile");
				Click(form, "buttonAddFake");

				Assert.Equal(new[] { "Studio A", "file://" + sClip, "file://bars" }, Enumerable.Range(0, 3).Select(n => StreamName(form, n)));
				// The list shows file names without their "file://".
				Assert.Equal(new[] { "Studio A", sClip, "bars" },
					List(form, "listDevices").Items.Cast<ListViewItem>().Select(i => i.SubItems[1].Text));
				// Each stream enables its own preview check box: three streams enable checkStream1
				// to checkStream3 and leave checkStream4 off.
				Assert.True(Field<CheckBox>(form, "checkStream3").Enabled);
				Assert.False(Field<CheckBox>(form, "checkStream4").Enabled);
			});
		}

		[Fact]
		public void RemoveDropsTheSelectedStreamAndRemoveAllDropsEveryStream()
		{
			Run(form =>
			{
				Select(Combo(form, "comboVidInputs"), "Cam A");
				Click(form, "buttonAdd");
				// Stream 0 is Cam A and streams 1 and 2 are bars, so removing stream 0 leaves two
				// bars streams that slide down to indices 0 and 1.
				AddBars(form, 2);
				SelectStream(form, 0);
				Click(form, "buttonRemove");

				Assert.Equal(2, Streams(form));
				Assert.Equal("file://bars", StreamName(form, 0));
				// Removing a device stream gives the device back to the selector.
				Assert.Contains("Cam A", Items(Combo(form, "comboVidInputs")));
				Assert.Equal(2, List(form, "listDevices").Items.Count);

				Click(form, "buttonRemoveAll");
				Assert.Equal(0, Streams(form));
				Assert.Empty(List(form, "listDevices").Items);
				// With every stream gone, Apply is disabled again, as it is on a new project.
				Assert.False(Field<Button>(form, "buttonApply").Enabled);
			});
		}

		[Fact]
		public void UpAndDownMoveTheSelectedStreamInTheOrder()
		{
			Run(form =>
			{
				AddBars(form, 3);
				// Stream 2 is the last of three; moving it up swaps it with stream 1.
				SelectStream(form, 2);
				Click(form, "buttonStreamUp");
				// After the move, both the mixer's order and the list's item tags read 0, 2, 1;
				// moving the same stream down brings both back to 0, 1, 2.
				Assert.Equal(new[] { 0, 2, 1 }, new[] { Order(form, 0), Order(form, 1), Order(form, 2) });
				Assert.Equal(new[] { 0, 2, 1 }, List(form, "listDevices").Items.Cast<ListViewItem>().Select(i => (int)i.Tag));

				Click(form, "buttonStreamDown");
				Assert.Equal(new[] { 0, 1, 2 }, new[] { Order(form, 0), Order(form, 1), Order(form, 2) });
				Assert.Equal(new[] { 0, 1, 2 }, List(form, "listDevices").Items.Cast<ListViewItem>().Select(i => (int)i.Tag));
			});
		}

		[Fact]
		public void CheckBoxEnablesAndDisablesTheStreamAndOnlyInItsColumn()
		{
			Run(form =>
			{
				AddBars(form, 1);
				ListView list = List(form, "listDevices");
				// PointAt with true places the pointer over the check-box column, so the uncheck
				// that follows counts as a click on the box.
				PointAt(form, 0, true);
				list.Items[0].Checked = false;
				int bMute;
				Mixer(form).IsAudioMute(0, out bMute);
				Assert.False(Enabled(form, 0));
				// Unchecking a stream both disables its video and mutes its audio, and checking it
				// again clears the mute.
				Assert.Equal(1, bMute);

				list.Items[0].Checked = true;
				Mixer(form).IsAudioMute(0, out bMute);
				Assert.True(Enabled(form, 0));
				Assert.Equal(0, bMute);

				// A click on the row's text (the list has the focus) does not flip the stream.
				list.Focus();
				// With false the pointer sits on the row's text instead; together with the focus,
				// this makes the uncheck a click that the handler undoes.
				PointAt(form, 0, false);
				list.Items[0].Checked = false;
				// (Mono's ListViewItem.Checked setter keeps the new mark even when the handler reverts it.)
				Assert.True(Enabled(form, 0));
			});
		}

		[Fact]
		public void ApplyStartsMixingWithTheChosenOutputFormat()
		{
			Run(form =>
			{
				// Audio is switched off before any stream is added, since the switch is locked
				// once a stream exists.
				Field<CheckBox>(form, "checkBoxUseAudio").Checked = false;
				Select(Combo(form, "comboRes"), "1280x720@50.0 HD720 50p");
				Combo(form, "comboFCC").SelectedItem = eMGFCC.MGFCC_ARGB32;
				AddBars(form, 1);
				Click(form, "buttonApply");

				Assert.Equal(eMGState.eMGRunning, State(form));
				VM_VIDEO_PROPS props;
				Video(form).GetOutputProps(0, out props);
				Assert.Equal(1280, props.picProps.nWidth);
				Assert.Equal(720, props.picProps.nHeight);
				// The chosen 1280x720 at 50p reaches output 0 as width, height and fps, and the
				// ARGB32 choice arrives as its integer fourcc.
				Assert.Equal(50.0, props.dblStreamFPS);
				Assert.Equal((int)eMGFCC.MGFCC_ARGB32, props.picProps.fccType);
				MG_VID_PROPS vid;
				MG_AUD_PROPS aud;
				Mixer(form).GetOutputProps(out vid, out aud);
				// With audio switched off, the mixer's output audio reports -1 channels.
				Assert.Equal(-1, aud.nChannels);
				Assert.Equal(BorderStyle.None, Field<Panel>(form, "panelInputs").BorderStyle);
				// The output devices are listed once mixing runs.
				Assert.Equal(new[] { "DV 1", "Card 1 [Out A]", "Card 1 [Out B]" }, Items(Combo(form, "comboOutput")).Select(o => o.ToString()));
				Assert.True(Field<CheckBox>(form, "checkOutput").Enabled);
			});
		}

		[Fact]
		public void DoubleClickAndChangeFileOpenTheChangeStreamDialog()
		{
			Run(form =>
			{
				string sClip = Path.Combine(m_dir, "clip.avi");
				AddBars(form, 1);
				SelectStream(form, 0);
				// The change-stream dialog is a single field on the form, reused by both the
				// double-click and the Change button.
				FormChangeStream dialog = Field<FormChangeStream>(form, "m_formAddFile");
				// The pointer is put on the row's text, so the double-click that follows lands on
				// the selected stream's row.
				PointAt(form, 0, false);
				Ui.Raise(List(form, "listDevices"), "OnDoubleClick", EventArgs.Empty);
				Assert.True(dialog.Visible);
				Assert.Equal("Change Stream: [bars]", dialog.Text);
				Click(dialog, "bottonCancel");
				Assert.False(dialog.Visible);

				Click(form, "buttonChangeName");
				Assert.True(dialog.Visible);
				Field<TextBox>(dialog, "textPath").Text = sClip;
				Click(dialog, "bottonOk");
				Assert.False(dialog.Visible);
				Assert.Equal("file://" + sClip, StreamName(form, 0));
				Assert.Equal(sClip, Row(List(form, "listDevices"), 0)[1]);
			});
		}

		// --- Preview ---

		[Fact]
		public void PreviewControlsSetTheMixersPreview()
		{
			Run(form =>
			{
				// Load hands the panels' window handles to the mixer as ints; the dictionary keys
				// are stream indices, so stream 1 maps to panelStream2.
				CoIxteVexClass mixer = Mixer(form);
				// Load gives the mixer the preview panels.
				Assert.Equal(Field<Panel>(form, "panelPreview").Handle.ToInt32(), Private<int>(mixer, "m_hWndPreview"));
				Assert.Equal(Field<Panel>(form, "panelStream2").Handle.ToInt32(), Private<System.Collections.Generic.Dictionary<int, int>>(mixer, "m_mapStreamWindow")[1]);

				MG_VID_PROPS vid;
				MG_AUD_PROPS aud;
				// Checked first and then cleared, so that a change event fires for the final false
				// whatever state the box started in.
				Field<CheckBox>(form, "checkKeepAspect").Checked = true;
				Field<CheckBox>(form, "checkKeepAspect").Checked = false;
				mixer.GetOutputProps(out vid, out aud);
				// Clearing keep-aspect sets the output's eKeepAspect to NONE.
				Assert.Equal(eMGKeepAspect.eMGKA_NONE, vid.eKeepAspect);
				Field<CheckBox>(form, "checkBoxVideo").Checked = false;
				Assert.Equal(0, Private<int>(mixer, "m_bVideoEnabled"));
				Field<CheckBox>(form, "checkStream2").Checked = false;
				Assert.Equal(0, Private<System.Collections.Generic.Dictionary<int, int>>(mixer, "m_mapStreamPreview")[1]);
				// Unchecking checkStream2 turns off the preview only for stream 1; stream 0 keeps
				// its preview at 1.
				Assert.Equal(1, Private<System.Collections.Generic.Dictionary<int, int>>(mixer, "m_mapStreamPreview")[0]);

				Click(form, "buttonFullScreen");
				Assert.Equal(1, Private<int>(mixer, "m_bFullScreen"));
				// A click on the preview leaves full screen.
				Ui.Raise(Field<Panel>(form, "panelPreview"), "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0));
				Assert.Equal(0, Private<int>(mixer, "m_bFullScreen"));
			});
		}

		[Fact]
		public void PreviewWindowShowsTheMixerInAWindowOfItsOwn()
		{
			Run(form =>
			{
				AddBars(form, 1);
				// The preview window is opened after Apply, and its preview object is expected to
				// report running with the mixer as its source.
				Click(form, "buttonApply");
				Click(form, "buttonPreview");
				// Single also checks that exactly one preview window is open.
				FormPreview preview = Application.OpenForms.OfType<FormPreview>().Single();
				Assert.True(preview.Visible);
				Assert.Same(Mixer(form), preview.m_pMGSrcObject);
				// The window's preview object holds the form's mixer as m_objSource and is already
				// running.
				MGCORELib.CoMGPreviewClass objPreview = Field<MGCORELib.CoMGPreviewClass>(preview, "m_objMGPreview");
				MGCORELib.MGO_INFO info;
				objPreview.GetInfo(out info);
				Assert.Equal(MGCORELib.eMGState.STATE_RUNNING, info.eState);
				Assert.Same(Mixer(form), Private<object>(objPreview, "m_objSource"));
			});
		}

		// --- Mixing rectangles ---

		[Fact]
		public void DrawingASourceAndATargetAddsAMixingRectangle()
		{
			Run(form =>
			{
				AddBars(form, 1);
				SelectStream(form, 0);
				// Add Rect enters a two-drag mode: first a source area on the stream's own panel,
				// then a target area on the mixed preview, with labelHelp prompting for each step.
				Click(form, "buttonAddRect");
				Assert.True(Field<Label>(form, "labelHelp").Visible);

				Panel source = Field<Panel>(form, "panelStream1");
				// The source drag runs from (10, 10) to (50, 40) in panelStream1's pixels.
				Ui.Raise(source, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0));
				Ui.Raise(source, "OnMouseMove", new MouseEventArgs(MouseButtons.Left, 0, 50, 40, 0));
				Ui.Raise(source, "OnMouseUp", new MouseEventArgs(MouseButtons.Left, 1, 50, 40, 0));
				Assert.Contains("Mixed Preview", Field<Label>(form, "labelHelp").Text);

				Panel target = Field<Panel>(form, "panelPreview");
				Ui.Raise(target, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0));
				// The target drag covers the top-left quarter of the preview panel, from (0, 0) to
				// half its width and height.
				Ui.Raise(target, "OnMouseMove", new MouseEventArgs(MouseButtons.Left, 0, target.Width / 2, target.Height / 2, 0));
				Ui.Raise(target, "OnMouseUp", new MouseEventArgs(MouseButtons.Left, 1, target.Width / 2, target.Height / 2, 0));

				int nRects;
				Video(form).GetInputRectCount(0, out nRects);
				// Two rectangles: the full-frame one that every stream starts with, plus the one
				// just drawn at index 1.
				Assert.Equal(2, nRects);
				VM_MIXING_RECT rect;
				Video(form).GetInputRect(0, 1, out rect);
				// Panel pixels are scaled to the 720x576 input and output.
				Assert.Equal((int)(10 * 720.0 / source.Width), rect.rcSource.left);
				// Panel pixels are scaled by 720 over the panel width and 576 over its height,
				// with the fraction dropped; for a 180 by 144 panel, (10, 40) becomes left 40 and
				// bottom 160.
				Assert.Equal((int)(40 * 576.0 / source.Height), rect.rcSource.bottom);
				Assert.Equal(0, rect.rcTarget.left);
				// Half the target panel maps to about half of 720 by 576; the range allows for
				// rounding when the panel's width or height is odd.
				Assert.InRange(rect.rcTarget.right, 358, 360);
				Assert.InRange(rect.rcTarget.bottom, 286, 288);
				// A drawn rectangle is opaque, with an alpha of 1.0.
				Assert.Equal(1.0, rect.dblAlpha);
				Assert.Equal(2, List(form, "listRects").Items.Count);
				Assert.False(Field<Label>(form, "labelHelp").Visible);
			});
		}

		[Fact]
		public void RectangleEditorChangesAndRemoveRemovesTheSelectedRectangle()
		{
			Run(form =>
			{
				AddBars(form, 1);
				SelectStream(form, 0);
				ListView rects = List(form, "listRects");
				// The first column is skipped; the remaining ones show source and target as
				// corners in output pixels and alpha as a percentage.
				Assert.Equal(new[] { "[0, 0] - [720, 576]", "[0, 0] - [720, 576]", "100%" }, Row(rects, 0).Skip(1));
				rects.Items[0].Selected = true;
				Click(form, "buttonChangeRect");
				FormMixRect editor = Field<FormMixRect>(form, "m_formMixRect");
				Assert.True(editor.Visible);
				// The editor shows alpha as a percentage, so 100 stands for dblAlpha 1.0; setting
				// 40 writes 0.4 straight to the mixer.
				Assert.Equal(100, Field<NumericUpDown>(editor, "numericAlpha").Value);
				Field<NumericUpDown>(editor, "numericAlpha").Value = 40;
				// Setting the target width to 360 with the left edge at 0 moves rcTarget.right to
				// 360 and leaves the bottom at 576.
				Field<NumericUpDown>(editor, "numericDstW").Value = 360;

				VM_MIXING_RECT rect;
				Video(form).GetInputRect(0, 0, out rect);
				Assert.Equal(0.4, rect.dblAlpha, 6);
				Assert.Equal(360, rect.rcTarget.right);
				Assert.Equal(576, rect.rcTarget.bottom);

				// Remove acts on the rectangle still selected in the list, which is the only one,
				// so the stream is left with none.
				Click(form, "buttonRemoveRect");
				int nRects;
				Video(form).GetInputRectCount(0, out nRects);
				Assert.Equal(0, nRects);
				Assert.Empty(rects.Items);
			});
		}

		[Fact]
		public void RectangleEditorShowsTiltsOffsetsAndMaskOfEachRectangleAndItsBarsSetThem()
		{
			Run(form =>
			{
				// Empty files are enough here: the mask is only stored and read back as a path.
				string sMaskA = Path.Combine(m_dir, "a.bmp"), sMaskB = Path.Combine(m_dir, "b.bmp");
				File.WriteAllText(sMaskA, "");
				File.WriteAllText(sMaskB, "");
				AddBars(form, 1);
				SelectStream(form, 0);
				// Rectangle 0: tilted past 90 degrees and offset; rectangle 1: a mask from a file.
				VM_MIXING_RECT rect;
				Video(form).GetInputRect(0, 0, out rect);
				rect.dblHorzAngle = 120;
				rect.dblVertAngle = -150;
				rect.dblHorzOffset = 1.5;
				rect.dblVertOffset = -2.25;
				int nRect = 0;
				// Writing rectangle 0 with angles past ±90 degrees and fractional offsets sets up
				// values that the editor must show exactly.
				Video(form).SetInputRect(0, ref nRect, ref rect);
				nRect = -1;
				// With -1 the same values are added as a new rectangle, which becomes index 1 and
				// gets the mask below.
				Video(form).SetInputRect(0, ref nRect, ref rect);
				Video(form).SetRectMask(0, 1, sMaskB);
				// The rectangles were changed directly on the mixer, so the form's list is
				// refreshed by calling its UpdateRectList.
				Call(form, "UpdateRectList");

				ListView rects = List(form, "listRects");
				rects.Items[0].Selected = true;
				Click(form, "buttonChangeRect");
				FormMixRect editor = Field<FormMixRect>(form, "m_formMixRect");
				Assert.Equal(120, Field<NumericUpDown>(editor, "numericHorzAngle").Value);
				Assert.Equal(-150, Field<NumericUpDown>(editor, "numericVertAngle").Value);
				// The offsets arrive as the exact decimals 1.5 and -2.25, so the editor keeps at
				// least two decimal places.
				Assert.Equal(1.5m, Field<NumericUpDown>(editor, "numericHorzOffset").Value);
				Assert.Equal(-2.25m, Field<NumericUpDown>(editor, "numericVertOffset").Value);

				// Dragging a tilt bar past 90 degrees sends what the bars show.
				TrackBar bar = Field<TrackBar>(editor, "trackBarVertAngle");
				// A vertical tilt of 100 is past 90 degrees; the scroll event copies it to the
				// number box and then to the mixer.
				bar.Value = 100;
				Ui.Raise(bar, "OnScroll", EventArgs.Empty);
				Assert.Equal(100, Field<NumericUpDown>(editor, "numericVertAngle").Value);
				Video(form).GetInputRect(0, 0, out rect);
				Assert.Equal(100, rect.dblVertAngle);
				// Sending the new tilt keeps the other angle and both offsets as they were.
				Assert.Equal(120, rect.dblHorzAngle);
				Assert.Equal(1.5, rect.dblHorzOffset);
				Assert.Equal(-2.25, rect.dblVertOffset);

				// A file chosen with the browse button for rectangle 0 (no mask) is not sent to rectangle 1.
				OnNextFileDialog(sMaskA);
				Click(editor, "buttonBrowse");
				string sMask;
				Video(form).GetRectMask(0, 0, out sMask);
				// Rectangle 0 still has no mask right after the browse.
				Assert.Equal("", sMask);
				rects.Items[0].Selected = false;
				rects.Items[1].Selected = true;
				// Opening the editor on rectangle 1 must show its own mask, not the file just
				// browsed for rectangle 0.
				Click(form, "buttonChangeRect");
				Video(form).GetRectMask(0, 1, out sMask);
				Assert.Equal(sMaskB, sMask);
				// A rectangle with a mask file opens with the custom-mask option selected and the
				// path in its box.
				Assert.True(Field<RadioButton>(editor, "radioMaskCustom").Checked);
				Assert.Equal(sMaskB, Field<TextBox>(editor, "textBoxMask").Text);
			});
		}

		// --- Scenes ---

		[Fact]
		public void AddSceneStoresTheArrangementUnderItsNameAndCancelAddsNothing()
		{
			Run(form =>
			{
				AddBars(form, 1);
				// The first scene is listed with the shortcut Alt+A next to its name and
				// description.
				AddScene(form, "Wide", "All in");
				Assert.Equal(new[] { "Wide", "Alt+A", "All in" }, Row(List(form, "listScene"), 0));
				string sName, sDesc;
				Scenes(form).GetSceneInfo(0, out sName, out sDesc);
				Assert.Equal("Wide", sName);
				Assert.Equal("All in", sDesc);

				// Cancel is pressed through the dialog's CancelButton, so the scene count stays at
				// one.
				Ui.OnNextDialog(d => ((IButtonControl)d.CancelButton).PerformClick());
				Click(form, "buttonAddScene");
				int nScenes;
				Scenes(form).GetSceneCount(out nScenes);
				Assert.Equal(1, nScenes);
			});
		}

		[Fact]
		public void ApplyingASceneRestoresItsArrangementAndRemoveDropsIt()
		{
			Run(form =>
			{
				AddBars(form, 2);
				AddScene(form, "Both", "");
				// Stream 1 is disabled after the scene was stored, so applying the scene has a
				// change to undo.
				PointAt(form, 1, true);
				List(form, "listDevices").Items[1].Checked = false;
				Assert.False(Enabled(form, 1));

				List(form, "listScene").Items[0].Selected = true;
				Click(form, "buttonApplyScene");
				Assert.True(Enabled(form, 1));
				// Applying the scene updates both the mixer and the list's check mark for stream
				// 1.
				Assert.True(List(form, "listDevices").Items[1].Checked);

				Click(form, "buttonRemoveScene");
				int nScenes;
				Scenes(form).GetSceneCount(out nScenes);
				Assert.Equal(0, nScenes);
				Assert.Empty(List(form, "listScene").Items);
			});
		}

		[Fact]
		public void TransitionSwapsTheSelectedStreamWithTheChosenOne()
		{
			Run(form =>
			{
				AddBars(form, 2);
				SelectStream(form, 0);
				// The target combo's index 1 picks stream 1 as the stream to swap with the
				// selected stream 0.
				Combo(form, "comboBoxTransTo").SelectedIndex = 1;
				Select(Combo(form, "comboTrans"), "Fade");
				Click(form, "buttonMakeTrans");
				// After the transition, streams 0 and 1 have swapped places in the order.
				Assert.Equal(1, Order(form, 0));
				Assert.Equal(0, Order(form, 1));
				// The Fade choice reaches the mixer as this name=value string.
				Assert.Equal("Name=DXImageTransform.Microsoft.Fade", Private<string>(Mixer(form), "m_sLastTransition"));
			});
		}

		[Fact]
		public void DemoButtonStartsAndStopsTheCycling()
		{
			Run(form =>
			{
				// A change time of 500 gives a timer interval of 5500, so the interval is not
				// simply the number entered.
				Field<NumericUpDown>(form, "numericSceneChnageTime").Value = 500;
				Click(form, "buttonDemo");
				Timer timer = Field<Timer>(form, "timerDemo");
				Assert.True(timer.Enabled);
				Assert.Equal(5500, timer.Interval);
				// The same button toggles the demo and its caption, between Stop Demo and Start
				// Demo.
				Assert.Equal("Stop Demo", Field<Button>(form, "buttonDemo").Text);
				Click(form, "buttonDemo");
				Assert.False(timer.Enabled);
				Assert.Equal("Start Demo", Field<Button>(form, "buttonDemo").Text);
			});
		}

		// --- Background ---

		[Fact]
		public void BackgroundIsAColourAPictureOrNone()
		{
			Run(form =>
			{
				// Not a picture name (*.bmp, *.pic ...): Mono's file dialog makes thumbnails of pictures on a thread that may outlive it.
				string sPicture = Path.Combine(m_dir, "back.dat");
				File.WriteAllText(sPicture, "");
				eVM_Background eType;
				int nColor;
				string sFile;

				// The colour is taken from the label's back colour when the colour option is
				// chosen.
				Field<Label>(form, "labelBackgroundColor").BackColor = Color.FromArgb(10, 20, 30);
				RadioButton color = Field<RadioButton>(form, "radioBGColor");
				// Each radio button gets the focus before it is checked, as a user's click would
				// give it.
				color.Focus();
				color.Checked = true;
				Video(form).GetBackground(out eType, out nColor, out sFile);
				Assert.Equal(eVM_Background.VM_BACKGROUND_COLOR, eType);
				// Red 10, green 20 and blue 30 come back as 0xFF1E140A: alpha 0xFF, then blue
				// 0x1E, green 0x14 and red 0x0A in the low byte, the reverse of Color's own ARGB
				// order.
				Assert.Equal(unchecked((int)0xFF1E140A), nColor);

				// Picture with no file yet asks for one.
				OnNextFileDialog(sPicture, 2);
				RadioButton picture = Field<RadioButton>(form, "radioBGPicture");
				picture.Focus();
				picture.Checked = true;
				Video(form).GetBackground(out eType, out nColor, out sFile);
				Assert.Equal(eVM_Background.VM_BACKGROUND_PICTURE, eType);
				Assert.Equal(sPicture, sFile);

				RadioButton none = Field<RadioButton>(form, "radioBGNone");
				none.Focus();
				none.Checked = true;
				Video(form).GetBackground(out eType, out nColor, out sFile);
				Assert.NotEqual(eVM_Background.VM_BACKGROUND_PICTURE, eType);
				// With no background, the colour reads back as 0.
				Assert.Equal(0, nColor);
			});
		}

		// --- Chroma key ---

		[Fact]
		public void ChromaKeyEditorKeysTheSelectedStream()
		{
			Run(form =>
			{
				AddBars(form, 2);
				// Stream 1 is keyed while stream 0 stays untouched, so the final check can see
				// that the key reached only the selected stream.
				SelectStream(form, 1);
				Click(form, "buttonChroma");
				FormChromaKey editor = Field<FormChromaKey>(form, "m_formChroma");
				Assert.True(editor.Visible);
				Assert.Equal("Chroma-Key [bars]", editor.Text);
				RadioButton rgb = Field<RadioButton>(editor, "radioButtonRGB");
				rgb.Focus();
				rgb.Checked = true;
				Click(editor, "buttonOK");
				Assert.False(editor.Visible);

				VM_CHROMA_KEY3 key;
				KeyAdjust(form, 1).GetChromaKey(out key);
				Assert.Equal(eVM_ChromaKey.vm_Chroma_RGB, key.eType);
				KeyAdjust(form, 0).GetChromaKey(out key);
				// Stream 0's key is read back through a new adjust object and must not have picked
				// up the RGB type.
				Assert.NotEqual(eVM_ChromaKey.vm_Chroma_RGB, key.eType);
			});
		}

		/// <summary>The chroma-key adjust object of the stream's key, as the mixer hands it out.</summary>
		static IKeyAdjust KeyAdjust(Form1 form, int nStream)
		{
			IKeyAdjust adjust;
			// The stream is chosen on the mixer first, and the adjust object created afterwards
			// works on that stream's key.
			Mixer(form).SetStreamForChromaKey(nStream);
			((IMLChromaKey)Mixer(form)).CreateKeyAdjust(out adjust, 0, 0);
			return adjust;
		}

		/// <summary>Gives the stream's key the type, anti-spill, inverse and the first two keys enabled in red.</summary>
		static void SetKey(Form1 form, int nStream, eVM_ChromaKey eType)
		{
			IKeyAdjust adjust = KeyAdjust(form, nStream);
			VM_CHROMA_KEY3 key;
			// The key comes out of the adjust object as a struct; changes reach the stream only
			// after SetChromaKey and ApplyKey below.
			adjust.GetChromaKey(out key);
			key.eType = eType;
			key.bColorCancel = 1;
			key.nInverseKey = 1;
			// Three keys are counted as used, but only keys 0 and 1 get a colour and tolerance;
			// key 2 keeps its zero value and delta.
			key.nKeysUsed = 3;
			for (int i = 0; i < 2; i++)
			{
				// 0x0000FF is red in the 0x00BBGGRR layout, with a tolerance of 0x10 on each
				// channel.
				key.arrKeys[i].nValue = 0x0000FF;
				key.arrKeys[i].nDelta = 0x101010;
			}
			adjust.SetChromaKey(ref key);
			((IMLChromaKey)Mixer(form)).ApplyKey(adjust);
		}

		[Fact]
		public void ChromaKeyEditorShowsTheInverseAndCancelOfTheKeyAndResetClearsOnlyTheSelectedKey()
		{
			Run(form =>
			{
				AddBars(form, 2);
				// Stream 0 gets an alpha key and stream 1 an RGB key; both have anti-spill and
				// inverse set and keys 0 and 1 in red.
				SetKey(form, 0, eVM_ChromaKey.vm_Chroma_Alpha);
				SetKey(form, 1, eVM_ChromaKey.vm_Chroma_RGB);

				// An alpha key leaves the colour-cancel panel off; OK keeps the inverse.
				SelectStream(form, 0);
				Click(form, "buttonChroma");
				FormChromaKey editor = Field<FormChromaKey>(form, "m_formChroma");
				Assert.True(Field<CheckBox>(editor, "checkAntiSpill").Checked);
				// With an alpha key the colour-cancel panel is disabled even though anti-spill is
				// on; for the RGB key on stream 1 it is enabled.
				Assert.False(Field<Panel>(editor, "panelCancel").Enabled);
				Assert.True(Field<CheckBox>(editor, "checkBoxInverse").Checked);
				Click(editor, "buttonOK");
				VM_CHROMA_KEY3 key;
				KeyAdjust(form, 0).GetChromaKey(out key);
				// Pressing OK without changes writes the key back with its inverse flag still set.
				Assert.Equal(1, key.nInverseKey);

				// Key 2 sampled (the stand-in reads key green) and the inverse turned off after opening; then Reset Key on key 1.
				SelectStream(form, 1);
				Click(form, "buttonChroma");
				Assert.True(Field<Panel>(editor, "panelCancel").Enabled);
				ComboBox keys = Field<ComboBox>(editor, "comboKeys");
				keys.SelectedIndex = 1;
				// A mouse-down on the editor's preview samples into key 1, the one selected:
				// AddPointToKey sets its value to 0x00FF00 and keeps the delta 0x101010, because
				// it replaces only a zero delta.
				Ui.Raise(Field<Panel>(editor, "panelPreview"), "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0));
				CheckBox inverse = Field<CheckBox>(editor, "checkBoxInverse");
				inverse.Focus();
				inverse.Checked = false;
				keys.SelectedIndex = 0;
				// Reset is pressed with key 0 selected, so only key 0 goes back to zero value and
				// delta, while the sample in key 1 stays.
				Click(editor, "buttonReset");
				editor.m_pKeyAdjust.GetChromaKey(out key);
				Assert.Equal(0, key.arrKeys[0].nDelta);
				Assert.Equal(0, key.arrKeys[0].nValue);
				Assert.Equal(0x101010, key.arrKeys[1].nDelta);
				Assert.Equal(0x00FF00, key.arrKeys[1].nValue);
				// The inverse box was cleared after the editor opened, and the change is already
				// in the adjust object before Cancel.
				Assert.Equal(0, key.nInverseKey);
				Assert.Equal(eVM_ChromaKey.vm_Chroma_RGB, key.eType);
				// With key 0 reset, its enabled box shows off.
				Assert.False(Field<CheckBox>(editor, "checkEnabled").Checked);
				Click(editor, "buttonCancel");
			});
		}

		// --- Audio ---

		[Fact]
		public void VolumeAndAudioSwitchSetTheOutputAudio()
		{
			Run(form =>
			{
				TrackBar volume = Field<TrackBar>(form, "trackBarAudio");
				volume.Value = 30;
				Ui.Raise(volume, "OnScroll", EventArgs.Empty);
				double dblLeft, dblRight;
				Mixer(form).GetAudioVolume(0, 0, out dblLeft);
				Mixer(form).GetAudioVolume(0, 1, out dblRight);
				// The slider's 30 becomes 0.3 on both the left and right channel of the output,
				// and 30% on the label.
				Assert.Equal(0.3, dblLeft, 6);
				Assert.Equal(0.3, dblRight, 6);
				Assert.Equal("30%", Field<Label>(form, "labelAudioVolume").Text);

				Field<CheckBox>(form, "checkBoxAudio").Checked = false;
				int bEnabled;
				Mixer(form).IsAudioEnabled(0, out bEnabled);
				// Turning the audio switch off disables audio on output 0.
				Assert.Equal(0, bEnabled);
			});
		}

		[Fact]
		public void LevelMetersAndBufferFiguresFollowTheMixer()
		{
			Run(form =>
			{
				AddBars(form, 1);
				Click(form, "buttonApply");
				// The meters and buffer labels are updated on a timer, so they are read after a
				// pause.
				Ui.Wait(400);
				// -20 dB of 60 dB.
				Assert.Equal(373, Field<Label>(form, "labelMainLevelL").Height);
				Assert.Equal(568 - 373, Field<Label>(form, "labelMainLevelL").Top);
				Assert.Equal(82, Field<Label>(form, "labelLevelR1").Height);
				// With nothing dropped or reset yet, the first two fields read 0.
				Assert.Equal("0/0/2 - 0040", Field<Label>(form, "labelStreamBuf1").Text);
				Assert.Matches(@"^00:00:0\d:\d\d$", Field<Label>(form, "labelStreamPos1").Text);
			});
		}

		[Fact]
		public void DoubleClickOnTheBufferFiguresFlushesAndSkipDropsAFrame()
		{
			Run(form =>
			{
				AddBars(form, 2);
				Click(form, "buttonApply");
				// A double-click on stream 1's buffer label flushes stream 0, and Skip on the
				// second stream drops one frame of stream 1.
				Ui.Raise(Field<Label>(form, "labelStreamBuf1"), "OnDoubleClick", EventArgs.Empty);
				Click(form, "buttonSkipFrames2");

				MGVM_BUFFER_STAT stat;
				Mixer(form).GetBufferingStat(0, out stat);
				Assert.Equal(2, stat.nFramesReset);
				Mixer(form).GetBufferingStat(1, out stat);
				Assert.Equal(1, stat.nFramesDropped);
				Ui.Wait(300);
				// The label's first field follows dropped frames and its second follows reset
				// frames: a flush of two gives 0/2/2 and one skip gives 1/0/2.
				Assert.Equal("0/2/2 - 0040", Field<Label>(form, "labelStreamBuf1").Text);
				Assert.Equal("1/0/2 - 0040", Field<Label>(form, "labelStreamBuf2").Text);
			});
		}

		[Fact]
		public void AudioMixerDialogSetsGainsAndMutes()
		{
			Run(form =>
			{
				AddBars(form, 1);
				Click(form, "buttonAudioMixer");
				FormAudMixer mixerForm = Field<FormAudMixer>(form, "m_formAudMixer");
				Assert.True(mixerForm.Visible);
				// With one stream, only the first group of stream controls is enabled.
				Assert.True(Field<GroupBox>(mixerForm, "groupBox1").Enabled);
				Assert.False(Field<GroupBox>(mixerForm, "groupBox2").Enabled);

				TrackBar left = Field<TrackBar>(mixerForm, "trackBarL1");
				// The slider's value is the gain in decibels, so -10 becomes a gain of -10.0 on
				// channel 0 of stream 0.
				left.Value = -10;
				Ui.Raise(left, "OnScroll", EventArgs.Empty);
				double dblGain;
				Mixer(form).GetAudioGain(0, 0, out dblGain);
				Assert.Equal(-10.0, dblGain);

				CheckBox mute = Field<CheckBox>(mixerForm, "checkBox1");
				mute.Focus();
				// The mute box is focused before it is checked, and mutes stream 0 in the mixer.
				mute.Checked = true;
				int bMute;
				Mixer(form).IsAudioMute(0, out bMute);
				Assert.Equal(1, bMute);
			});
		}

		// --- Files ---

		[Fact]
		public void FileControlsPauseSeekLoopAndRewindTheSelectedFile()
		{
			Run(form =>
			{
				string sClip = Path.Combine(m_dir, "clip.avi");
				Field<TextBox>(form, "textBoxFile").Text = sClip;
				Click(form, "buttonAddFile");
				Click(form, "buttonApply");
				SelectStream(form, 0);
				// The file controls are enabled only for a selected file stream, and they show its
				// path without the prefix.
				Assert.True(Field<Panel>(form, "panelFiles").Enabled);
				Assert.Equal(sClip, Field<Label>(form, "labelFileName").Text);

				Click(form, "buttonPlayPause");
				int bPaused;
				Mixer(form).IsSoftPause(0, out bPaused);
				Assert.Equal(1, bPaused);
				// While paused, the button offers Play.
				Assert.Equal("Play", Field<Button>(form, "buttonPlayPause").Text);

				TrackBar seek = Field<TrackBar>(form, "trackBarFilePos");
				seek.Value = 500;
				// The seek is sent when the slider loses the mouse capture, which is where a drag
				// ends.
				Ui.Raise(seek, "OnMouseCaptureChanged", EventArgs.Empty);
				long nPos;
				// The mixer's IMediaSeeking works on the stream chosen with SetSeekingFile, here
				// the file at index 0.
				Mixer(form).SetSeekingFile(0);
				((IMediaSeeking)Mixer(form)).GetCurrentPosition(out nPos);
				// Positions are in 100-nanosecond units, so 300000000 is 30 seconds, half of the
				// 60-second length the label shows; position 500 on the slider lands halfway
				// through.
				Assert.Equal(300000000L, nPos);
				Ui.Wait(400);
				Assert.Equal("00:00:30:00 / 00:01:00:00", Field<Label>(form, "labelPosCur").Text);

				Field<CheckBox>(form, "checkBoxLoop").Checked = true;
				int bLoop, bStopAll;
				Mixer(form).IsStreamLooped(0, out bLoop, out bStopAll);
				Assert.Equal(1, bLoop);

				Click(form, "buttonRewind");
				((IMediaSeeking)Mixer(form)).GetCurrentPosition(out nPos);
				// Rewind also resumes play, so the position may have moved up to 2 seconds beyond
				// 0 by the time it is read.
				Assert.InRange(nPos, 0L, 20000000L);
				Mixer(form).IsSoftPause(0, out bPaused);
				Assert.Equal(0, bPaused);
			});
		}

		// --- Outputs ---

		[Fact]
		public void OutputDevicePlaysOutTheChosenLineAndShowsItsBuffers()
		{
			Run(form =>
			{
				AddBars(form, 1);
				Click(form, "buttonApply");
				Combo(form, "comboOutput").SelectedIndex = 2;
				Field<CheckBox>(form, "checkOutput").Checked = true;
				MGDECKLINKLib.CoDeckLinkSinkClass deckLink = Field<MGDECKLINKLib.CoDeckLinkSinkClass>(form, "m_objDLCapture");
				Assert.Equal("Card 1", Private<string>(deckLink, "m_strDevice"));
				Assert.Equal(1, Private<int>(deckLink, "m_nLine"));
				Assert.True(Field<Label>(form, "labelOutput").Visible);
				Assert.Equal("Out: Card 1 [Out B]", Field<Label>(form, "labelOutput").Text);
				Ui.Wait(700);
				// The output buffer label is timer-driven, with one line each for video and audio.
				Assert.Equal("V: 2/8/2\r\nA: 2/8/2\r\n", Field<Label>(form, "labelOutBuffers").Text);

				Combo(form, "comboOutput").SelectedIndex = 0;
				Assert.Equal("Out: DV 1", Field<Label>(form, "labelOutput").Text);
				Assert.True(Private<bool>(Field<DVCAPTURELib.CoDVTapeCaptureClass>(form, "m_objDVCapture"), "m_bRunning"));
				// Switching to the DV device stops the card output and starts the DV one.
				Assert.False(Private<bool>(deckLink, "m_bRunning"));

				Field<CheckBox>(form, "checkOutput").Checked = false;
				Assert.False(Field<Label>(form, "labelOutput").Visible);
				Assert.False(Private<bool>(deckLink, "m_bRunning"));
				// Unchecking the output stops whichever device was running and hides the status
				// label.
				Assert.False(Private<bool>(Field<DVCAPTURELib.CoDVTapeCaptureClass>(form, "m_objDVCapture"), "m_bRunning"));
			});
		}

		[Fact]
		public void WindowsMediaOutputCapturesToTheFileWithTheBitrateOrProfile()
		{
			Run(form =>
			{
				string sFile = Path.Combine(m_dir, "out.wmv");
				string sProfile = Path.Combine(m_dir, "hq.prx");
				File.WriteAllText(sProfile, "");
				AddBars(form, 1);
				Click(form, "buttonApply");
				Field<TextBox>(form, "textBoxWMVFile").Text = sFile;
				Field<NumericUpDown>(form, "numericBitrate").Value = 300;
				Field<CheckBox>(form, "checkBoxWMVFile").Checked = true;

				MLCAPTUREASFLib.CoMLCaptureASFClass asf = Field<MLCAPTUREASFLib.CoMLCaptureASFClass>(form, "m_objASFCapture");
				MLCAPTUREASFLib.ASF_PROPS props;
				asf.GetASFProps(out props);
				// The bitrate box is in kilobits: 300 is sent as 300 × 1024 = 307200.
				Assert.Equal(300 * 1024, props.nBitrate);
				// Starting the capture creates the output file at once.
				Assert.True(File.Exists(sFile));
				Assert.True(Field<Label>(form, "labelOutputWMV").Visible);
				Ui.Wait(300);
				Assert.Matches(@"^Out \[\d\d:\d\d:\d\d:\d\d\]: Windows Media File$", Field<Label>(form, "labelOutputWMV").Text);

				// A profile replaces the bitrate when the output restarts.
				OnNextFileDialog(sProfile);
				Field<CheckBox>(form, "checkBoxProfile").Checked = true;
				// The box shows only the profile's file name, while the full path goes to the
				// capture object.
				Assert.Equal("hq.prx", Field<TextBox>(form, "textBoxProfile").Text);
				Assert.False(Field<NumericUpDown>(form, "numericBitrate").Enabled);
				// Toggling HTTP restarts the output, and the restart picks up the profile in place
				// of the bitrate.
				Field<CheckBox>(form, "checkBoxHTTP").Checked = true;
				asf.GetASFProps(out props);
				Assert.Equal(sProfile, props.bsASFProfile);
				Ui.Wait(300);
				Assert.EndsWith("Windows Media HTTP File", Field<Label>(form, "labelOutputWMV").Text);
			});
		}

		[Fact]
		public void DVFileMJPEGFileAndRTMPOutputsStartAndShowTheirStatus()
		{
			Run(form =>
			{
				string sDV = Path.Combine(m_dir, "out-dv.avi");
				string sMJPEG = Path.Combine(m_dir, "out-mjpeg.avi");
				AddBars(form, 1);
				Click(form, "buttonApply");

				Field<TextBox>(form, "textBoxDV").Text = sDV;
				Field<CheckBox>(form, "checkBoxDV").Checked = true;
				// Each file output creates its file as soon as its box is checked, and shows a
				// status label.
				Assert.True(File.Exists(sDV));
				Assert.True(Field<Label>(form, "labelOutputDV").Visible);

				Field<TextBox>(form, "textBoxMJPEG").Text = sMJPEG;
				Field<CheckBox>(form, "checkBoxAVIMJPEG").Checked = true;
				Assert.True(File.Exists(sMJPEG));
				Assert.True(Field<Label>(form, "labelOutputMJPEG").Visible);

				Field<TextBox>(form, "textBoxRTMPLink").Text = "rtmp://media.example/live";
				Field<CheckBox>(form, "checkBoxRTMP").Checked = true;
				Assert.True(Field<Label>(form, "labelOutRTMP").Visible);
				RTMPCAPTURELib.CoRTMPCaptureClass rtmp = Field<RTMPCAPTURELib.CoRTMPCaptureClass>(form, "m_objRTMPCapture");
				Assert.True(Private<bool>(rtmp, "m_bRunning"));

				Ui.Wait(300);
				// The status label gains its running time only on a timer tick, hence the wait
				// first.
				Assert.Matches(@"^Out \[\d\d:\d\d:\d\d:\d\d\]: AVI DV File$", Field<Label>(form, "labelOutputDV").Text);

				Field<CheckBox>(form, "checkBoxRTMP").Checked = false;
				Assert.False(Field<Label>(form, "labelOutRTMP").Visible);
				// Unchecking RTMP stops the capture object and hides its label.
				Assert.False(Private<bool>(rtmp, "m_bRunning"));
			});
		}

		// --- Character generator ---

		[Fact]
		public void TemplateFolderListsTheTemplatesAndLoadEnablesTheirControls()
		{
			Run(form =>
			{
				ComboBox templates = Combo(form, "comboBoxCGDemoFile");
				// Sorted by ordinal order so that "<Browse>" (with '<' below the letters) comes
				// first in the check; in the combo itself it is the last entry.
				Assert.Equal(new[] { "<Browse>", "bad.ml-cgc", "full.ml-cgc", "lower.ml-cgc" }, Items(templates).Select(o => o.ToString()).OrderBy(s => s, StringComparer.Ordinal));
				Assert.Equal("<Browse>", templates.Items[templates.Items.Count - 1]);
				Assert.True(Field<Panel>(form, "panelTemplate").Enabled);
				// Nothing is loaded yet, so Load's first show fails and disables the boxes.
				Assert.False(Field<CheckBox>(form, "checkBoxCGLogo").Enabled);

				Select(templates, "lower.ml-cgc");
				Click(form, "buttonCGLoad");
				Assert.True(Field<CheckBox>(form, "checkBoxCGTitle").Enabled);
				Assert.True(Field<Button>(form, "buttonCGShowBanner").Enabled);
				// The lower template enables only the title and banner controls; logo, news and
				// stocks stay disabled.
				Assert.False(Field<CheckBox>(form, "checkBoxCGLogo").Enabled);
				Assert.False(Field<CheckBox>(form, "checkBoxCGNews").Enabled);
				Assert.False(Field<CheckBox>(form, "checkBoxCGStocks").Enabled);
			});
		}

		[Fact]
		public void LogoTitleBannerAndNewsShowOnTheOutputGenerator()
		{
			Run(form =>
			{
				string sNews = Path.Combine(m_dir, "news.txt");
				File.WriteAllText(sNews, "Headline");
				Select(Combo(form, "comboBoxCGDemoFile"), "full.ml-cgc");
				Click(form, "buttonCGLoad");
				Field<CheckBox>(form, "checkBoxCGLogo").Checked = true;
				Field<TextBox>(form, "textBoxTitle").Text = "Hello";
				// The title is shown as Hello and then changed to World, so the page must hold the
				// changed text.
				Field<CheckBox>(form, "checkBoxCGTitle").Checked = true;
				Field<TextBox>(form, "textBoxTitle").Text = "World";
				Click(form, "buttonCGChangeTitle");
				Field<TextBox>(form, "textBoxBannerTitle").Text = "Flash";
				// The CRLF in the banner text becomes <br/> on the generator.
				Field<TextBox>(form, "textBoxBannerContent").Text = "a\r\nb";
				Click(form, "buttonCGShowBanner");
				OnNextFileDialog(sNews);
				// Browsing for news sets its content to the file's path but leaves the news
				// hidden.
				Click(form, "buttonCGBrowseNews");

				string sPage = PropertyPage(() => Click(form, "buttonCGShowPP"));
				Assert.Contains("\nlogo\n  shown", sPage);
				Assert.Contains("\ntitle\n  shown", sPage);
				Assert.Contains("title::text='World'", sPage);
				Assert.Contains("banner-title::text='Flash' banner-content::text='a<br/>b'", sPage);
				Assert.Contains("\nnews\n  hidden", sPage);
				Assert.Contains("news::content='" + sNews + "'", sPage);
				Assert.Contains("\nstocks-n-weather\n  hidden", sPage);
			});
		}

		[Fact]
		public void PerStreamGeneratorsAreAttachedAndTheCGWindowShowsTheChosenChannel()
		{
			Run(form =>
			{
				// The generator option is set before any stream exists; after Apply it is locked.
				Field<CheckBox>(form, "checkBoxUseCG").Checked = true;
				AddBars(form, 2);
				Click(form, "buttonApply");
				ComboBox channels = Combo(form, "comboBoxCG_Channel");
				// The channel combo lists the output generator first and then one channel per
				// stream.
				Assert.Equal(new object[] { "Output Channel", "Channel 1", "Channel 2" }, Items(channels));
				Assert.True(channels.Enabled);
				Assert.False(Field<CheckBox>(form, "checkBoxUseCG").Enabled);

				MLCHARGENLib.CoMLCharGenClass[] arrChannels = Field<MLCHARGENLib.CoMLCharGenClass[]>(form, "m_arrMLCharGenChannels");
				MLCHARGENLib.CoMLCharGenClass output = Field<MLCHARGENLib.CoMLCharGenClass>(form, "m_objMLCharGen");
				// The mixer's filter list is read through reflection as pairs of stream index and
				// filter object.
				var filters = Private<IList>(Mixer(form), "m_listFilters").Cast<object>()
					.Select(f => new { Stream = Private<int>(f, "m_nStream"), Filter = Private<object>(f, "m_pFilter") }).ToList();
				// One generator per stream; the output one ("Output Channel") is not attached, as in the VB program.
				Assert.Equal(2, filters.Count);
				Assert.Contains(filters, f => f.Stream == 0 && f.Filter == arrChannels[0]);
				Assert.Contains(filters, f => f.Stream == 1 && f.Filter == arrChannels[1]);

				FormCG window = Field<FormCG>(form, "m_formCG");
				// Index 2 is Channel 2, the generator of stream 1; index 0 goes back to the output
				// generator.
				channels.SelectedIndex = 2;
				Click(form, "buttonCGConfig");
				Assert.True(window.Visible);
				Assert.Same(arrChannels[1], window.m_pMLCharGen);
				channels.SelectedIndex = 0;
				Click(form, "buttonCGConfig");
				Assert.Same(output, window.m_pMLCharGen);
			});
		}

		[Fact]
		public void CGWindowListsTheTemplateFolderAndTheLoadedCompositions()
		{
			// The template folder is changed before the form is built, so the form lists it with
			// bad.ml-cgc gone and lower.ml-cgc holding two compositions.
			File.Delete(Path.Combine(m_cgDir, "bad.ml-cgc"));
			File.WriteAllText(Path.Combine(m_cgDir, "lower.ml-cgc"), "cg-template 1\ntitle|title-1\nbanner|banner-1\n");
			Run(form =>
			{
				Select(Combo(form, "comboBoxCGDemoFile"), "lower.ml-cgc");
				Click(form, "buttonCGLoad");
				Click(form, "buttonCGConfig");
				FormCG window = Field<FormCG>(form, "m_formCG");
				Assert.Equal(new[] { "full.ml-cgc", "lower.ml-cgc" }, Field<ListBox>(window, "listBoxFiles").Items.Cast<string>().OrderBy(s => s));
				ListView compositions = Field<ListView>(window, "listViewCompositions");
				Assert.Equal(2, compositions.Items.Count);
				// Each template line after the header gives a row with the name and composition id
				// separated by '|'.
				Assert.Equal(new[] { "title", "title-1" }, Row(compositions, 0));
				Assert.Equal(new[] { "banner", "banner-1" }, Row(compositions, 1));
			});
		}

		[Fact]
		public void CGButtonWidensTheWindowForTheGeneratorAndNarrowsItAgain()
		{
			Run(form =>
			{
				Panel template = Field<Panel>(form, "panelTemplate");
				Panel preview = Field<Panel>(form, "panelPreview");
				Click(form, "buttonCG");
				// The CG button widens the window to 10 pixels past the template panel and then
				// narrows it back to 10 pixels past the preview panel.
				Assert.Equal(template.Right + 10, form.Width);
				Assert.Equal("CG <<", Field<Button>(form, "buttonCG").Text);
				Click(form, "buttonCG");
				Assert.Equal(preview.Right + 10, form.Width);
				Assert.Equal("CG >>", Field<Button>(form, "buttonCG").Text);
			});
		}

		// --- Project ---

		[Fact]
		public void SaveWritesTheProjectNewClearsItAndOpenRestoresIt()
		{
			Run(form =>
			{
				string sProject = Path.Combine(m_dir, "show.vms");
				AddBars(form, 2);
				AddScene(form, "S1", "");
				Click(form, "buttonApply");
				OnNextFileDialog(sProject);
				Menu(form, "saveToolStripMenuSave");
				// The saved file opens with this header line, and saving clears the form's dirty
				// flag.
				Assert.Equal("mixer-stand-in 1", File.ReadLines(sProject).First());
				Assert.False(Field<bool>(form, "m_bDirty"));

				Menu(form, "newToolStripMenuNew");
				Assert.Equal(0, Streams(form));
				Assert.Empty(List(form, "listDevices").Items);
				Assert.Equal(BorderStyle.FixedSingle, Field<Panel>(form, "panelInputs").BorderStyle);
				// A scene added after New appears on its own, which shows that New also cleared
				// the old scene list.
				AddScene(form, "Other", "");
				Assert.Equal(new[] { "Other" }, List(form, "listScene").Items.Cast<ListViewItem>().Select(i => i.Text));

				OnNextFileDialog(sProject);
				Menu(form, "openToolStripMenuOpen");
				Assert.Equal(2, Streams(form));
				Assert.Equal(2, List(form, "listDevices").Items.Count);
				Assert.Equal(new[] { "S1" }, List(form, "listScene").Items.Cast<ListViewItem>().Select(i => i.Text));
				// Opening the project restores its streams and scenes and starts mixing again, as
				// Apply does.
				Assert.Equal(eMGState.eMGRunning, State(form));
				Assert.Equal(BorderStyle.None, Field<Panel>(form, "panelInputs").BorderStyle);
			});
		}

		[Fact]
		public void LoadProjectInTheStartDialogStartsTheLoadedMix()
		{
			string sProject = Path.Combine(m_dir, "saved.vms");
			// The project is built on a separate mixer object before any window exists, so only
			// the Open button can bring it in.
			CoIxteVexClass saved = new CoIxteVexClass();
			int nStream;
			saved.AddFile("bars", 0, 0, out nStream);
			saved.AddCurrentScene("Opening", "first");
			saved.SaveToFile(sProject);

			Ui.Run(() =>
			{
				Form1 form = Start(d =>
				{
					OnNextFileDialog(sProject);
					Click(d, "buttonOpen");
				});
				// Start runs outside Run here, so the form has to be shut by the test even when a
				// check fails.
				try
				{
					Assert.Equal(sProject, Field<string>(form, "m_sFileName"));
					Assert.Equal(eMGState.eMGRunning, State(form));
					Assert.Equal("bars", Row(List(form, "listDevices"), 0)[1]);
					Assert.Equal(new[] { "Opening", "Alt+A", "first" }, Row(List(form, "listScene"), 0));
					// Three output devices are listed because the loaded mix is already running.
					Assert.Equal(3, Combo(form, "comboOutput").Items.Count);
					Assert.Equal(BorderStyle.None, Field<Panel>(form, "panelInputs").BorderStyle);
				}
				finally { Shut(form); }
			});
		}

		[Fact]
		public void SnapshotSavesTheOutputOrShowsTheErrorWhenTheCaptureFails()
		{
			Run(form =>
			{
				string sBitmap = Path.Combine(m_dir, "snap.bmp");
				AddBars(form, 1);
				Click(form, "buttonApply");
				bool bCaptures;
				// Capturing is tried directly first, to learn which path the button will take
				// here.
				try
				{
					int hBitmap;
					Video(form).CaptureBitmap(out hBitmap, 0);
					bCaptures = true;
				}
				catch (Exception)
				{
					// 64-bit: the bitmap handle does not fit in the int.
					bCaptures = false;
				}

				bool bAsked = false;
				string sText = null;
				if (bCaptures)
					Ui.OnNextDialog(d => { bAsked = true; Ui.SaveAs(d, sBitmap, 1); });
				else
					OnNextMessage("OK", t => sText = t);
				Click(form, "buttonBitmap");
				Ui.Wait(300);
				Assert.Equal(bCaptures, bAsked);
				Assert.Equal(bCaptures, File.Exists(sBitmap));
				// A failed capture is reported.
				if (!bCaptures)
					Assert.StartsWith("Snapshot FAILED:", sText);
				// A failed snapshot only reports the error and leaves the main window open.
				Assert.False(form.IsDisposed);
			});
		}
	}
}
