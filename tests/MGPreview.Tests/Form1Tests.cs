using System;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using MGCORELib;
using MPEGCAPTURELib;
using TestUi;
using Xunit;

namespace MGPreview.Tests
{
	/// <summary>What the preview and MPEG-2 capture program does, driven through Form1 as Main creates it.</summary>
	public class Form1Tests : IDisposable
	{
		/// <summary>
		/// The folder name includes a new GUID, so each instance gets a folder of its own, and
		/// Dispose deletes the folder with everything in it.
		/// </summary>
		readonly string m_dir = Path.Combine(Path.GetTempPath(), "mgpreview-tests-" + Guid.NewGuid().ToString("N"));

		public Form1Tests()
		{
			Directory.CreateDirectory(m_dir);
			// The text after the bar in Studio B becomes its second column in the sink list, while
			// Studio A shows Video + Audio there.
			Environment.SetEnvironmentVariable("MG_OBJECTS", "Studio A;Studio B|Video 1080i");
			Environment.SetEnvironmentVariable("MG_VIDEO_OUTPUTS", "Screen 1;Screen 2");
			Environment.SetEnvironmentVariable("MG_AUDIO_OUTPUTS", "Speakers;Headphones");
		}

		public void Dispose()
		{
			Directory.Delete(m_dir, true);
		}

		static T Field<T>(object obj, string name) { return Ui.Field<T>(obj, name); }

		/// <summary>The name under which the sink list shows the object that the preview is connected to.</summary>
		static string SourceName(Form1 form, CoMGPreviewClass preview)
		{
			// The preview's source is found by reference among the row tags. Single throws if no
			// row, or more than one row, holds that source.
			object source = Field<object>(preview, "m_objSource");
			return Field<ListView>(form, "listSinks").Items.Cast<ListViewItem>().Single(item => ReferenceEquals(item.Tag, source)).Text;
		}
		static CoMGPreviewClass Preview(Form1 form) { return Field<CoMGPreviewClass>(form, "m_objMGPreview"); }
		static CoMPEGCaptureClass Capture(Form1 form) { return Field<CoMPEGCaptureClass>(form, "m_objMPEGCapturing"); }

		/// <summary>
		/// There are two State overloads because the preview library and the capture library each
		/// declare their own eMGState and MGO_INFO.
		/// </summary>
		static MGCORELib.eMGState State(CoMGPreviewClass preview)
		{
			MGCORELib.MGO_INFO info;
			preview.GetInfo(out info);
			return info.eState;
		}

		static MPEGCAPTURELib.eMGState State(CoMPEGCaptureClass capture)
		{
			MPEGCAPTURELib.MGO_INFO info;
			capture.GetInfo(out info);
			return info.eState;
		}

		static void Connect(Form1 form, int sink)
		{
			// A row must be selected first, because Connect is disabled until one is.
			Field<ListView>(form, "listSinks").Items[sink].Selected = true;
			Field<Button>(form, "buttonConnect").PerformClick();
		}

		/// <summary>Clicks Start and answers the save dialog with the name and file type.</summary>
		void StartCapture(Form1 form, string name, int filterIndex)
		{
			// The handler has to be registered before the click, because the save dialog is modal.
			// Filter 1 produces a program stream in a .mpg file, and filter 2 a transport stream
			// in a .ts file.
			Ui.OnNextDialog(d => Ui.SaveAs(d, Path.Combine(m_dir, name), filterIndex));
			Field<Button>(form, "buttonStart").PerformClick();
		}

		// --- what the program does ---

		[Fact]
		public void OpenListsTheSinksAndTheOutputDevices()
		{
			Ui.Run(() =>
			{
				Form1 form = Ui.Show(new Form1());
				ListView sinks = Field<ListView>(form, "listSinks");
				// Each row is joined with a bar in this order: name, description, Remote, Running.
				Assert.Equal(new[] { "Studio A|Video + Audio|Remote|Running", "Studio B|Video 1080i|Remote|Running" },
					sinks.Items.Cast<ListViewItem>().Select(i => string.Join("|", i.SubItems.Cast<ListViewItem.ListViewSubItem>().Select(s => s.Text))));
				Assert.Equal(new object[] { "Screen 1", "Screen 2" }, Field<ComboBox>(form, "comboVidDevice").Items.Cast<object>());
				// The first device in each combo box is selected when the form opens.
				Assert.Equal("Screen 1", Field<ComboBox>(form, "comboVidDevice").SelectedItem);
				Assert.Equal(new object[] { "Speakers", "Headphones" }, Field<ComboBox>(form, "comboAudDevice").Items.Cast<object>());
				Assert.Equal("Speakers", Field<ComboBox>(form, "comboAudDevice").SelectedItem);
				Assert.False(Field<Button>(form, "buttonConnect").Enabled);
			});
		}

		[Fact]
		public void RefreshListShowsTheSinksOfNow()
		{
			Ui.Run(() =>
			{
				Form1 form = Ui.Show(new Form1());
				// The sink list is changed after the form is shown, so only Refresh can bring
				// Studio C into the list.
				Environment.SetEnvironmentVariable("MG_OBJECTS", "Studio C");
				Field<Button>(form, "buttonRefresh").PerformClick();
				Assert.Equal(new[] { "Studio C" }, Field<ListView>(form, "listSinks").Items.Cast<ListViewItem>().Select(i => i.Text));
			});
		}

		[Fact]
		public void ConnectStartsThePreviewOnTheSinkAndDevicesAndInitsTheCapture()
		{
			Ui.Run(() =>
			{
				Form1 form = Ui.Show(new Form1());
				// The second video and audio devices are chosen before connecting, so the preview
				// must pick up both.
				Field<ComboBox>(form, "comboVidDevice").SelectedIndex = 1;
				Field<ComboBox>(form, "comboAudDevice").SelectedIndex = 1;
				Connect(form, 1);

				CoMGPreviewClass preview = Preview(form);
				Assert.Equal(MGCORELib.eMGState.STATE_RUNNING, State(preview));
				Assert.Equal("Studio B", SourceName(form, preview));
				Assert.Equal("Screen 2", Field<string>(preview, "m_strVideoDevice"));
				Assert.Equal("Headphones", Field<string>(preview, "m_strAudioDevice"));
				Assert.Equal(1, Field<int>(preview, "m_nStartMode"));
				// The preview draws into the handle of panelPreview.
				Assert.Equal(Field<Panel>(form, "panelPreview").Handle.ToInt32(), Field<int>(preview, "m_hwndOutput"));
				Assert.Same(Field<object>(preview, "m_objSource"), Field<object>(Capture(form), "m_objSource"));
				// The capture is set up but not running until Start is clicked.
				Assert.Equal(MPEGCAPTURELib.eMGState.STATE_INIT, State(Capture(form)));
				Assert.True(Field<Button>(form, "buttonDisconnect").Enabled);
				Assert.True(Field<Panel>(form, "panelMPEG").Enabled);
			});
		}

		[Fact]
		public void DisconnectDuringACaptureClosesThePreviewAndTheCaptureAndStopGivesStartBack()
		{
			Ui.Run(() =>
			{
				Form1 form = Ui.Show(new Form1());
				Connect(form, 0);
				StartCapture(form, "take.mpg", 1);
				// Disconnecting during a capture puts both the preview and the capture into the
				// null state, and the MPEG panel is disabled.
				Field<Button>(form, "buttonDisconnect").PerformClick();

				Assert.Equal(MGCORELib.eMGState.STATE_NULL, State(Preview(form)));
				Assert.Equal(MPEGCAPTURELib.eMGState.STATE_NULL, State(Capture(form)));
				Assert.False(Field<Button>(form, "buttonDisconnect").Enabled);
				Assert.False(Field<Panel>(form, "panelMPEG").Enabled);

				Connect(form, 0);
				// After reconnecting, Stop leaves Start enabled and Stop disabled again.
				Field<Button>(form, "buttonStop").PerformClick();
				Assert.True(Field<Button>(form, "buttonStart").Enabled);
				Assert.False(Field<Button>(form, "buttonStop").Enabled);
			});
		}

		[Fact]
		public void KeepAspectAudioAndVideoBoxesSetThePreview()
		{
			Ui.Run(() =>
			{
				Form1 form = Ui.Show(new Form1());
				Connect(form, 0);
				CoMGPreviewClass preview = Preview(form);
				Field<CheckBox>(form, "checkKeepAspect").Checked = true;
				Assert.True(Field<bool>(preview, "m_bKeepAspect"));
				Field<CheckBox>(form, "checkBoxAudio").Checked = false;
				Assert.False(Field<bool>(preview, "m_bAudio"));
				Field<CheckBox>(form, "checkBoxVideo").Checked = false;
				Assert.False(Field<bool>(preview, "m_bVideo"));
			});
		}

		[Fact]
		public void FullScreenIsLeftByAClickOnThePreview()
		{
			Ui.Run(() =>
			{
				Form1 form = Ui.Show(new Form1());
				Connect(form, 0);
				Field<Button>(form, "buttonFullScreen").PerformClick();
				Assert.True(Field<bool>(Preview(form), "m_bFullScreen"));
				// Raise calls the panel's OnMouseDown as a left click at (10, 10).
				Ui.Raise(Field<Panel>(form, "panelPreview"), "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0));
				Assert.False(Field<bool>(Preview(form), "m_bFullScreen"));
			});
		}

		[Fact]
		public void DeviceChangeClosesThePreview()
		{
			Ui.Run(() =>
			{
				Form1 form = Ui.Show(new Form1());
				Connect(form, 0);
				// Changing the audio device while connected closes the preview and disables
				// Disconnect.
				Field<ComboBox>(form, "comboAudDevice").SelectedIndex = 1;
				Assert.Equal(MGCORELib.eMGState.STATE_NULL, State(Preview(form)));
				Assert.False(Field<Button>(form, "buttonDisconnect").Enabled);
			});
		}

		[Fact]
		public void CaptureStartWritesTheFileChosenInTheSaveDialog()
		{
			Ui.Run(() =>
			{
				Form1 form = Ui.Show(new Form1());
				Connect(form, 0);
				// With checkBoxAddTime, the file name gets an underscore, eight digits, another
				// underscore and six digits before the extension.
				Field<CheckBox>(form, "checkBoxAddTime").Checked = true;
				Field<CheckBox>(form, "checkBoxDirect").Checked = true;
				StartCapture(form, "take.ts", 2);

				CoMPEGCaptureClass capture = Capture(form);
				Assert.True(State(capture) == MPEGCAPTURELib.eMGState.STATE_RUNNING);
				// Filter 2 gives a transport stream, and checkBoxDirect sets m_bDirectConnect on
				// the capture.
				Assert.Equal(eMPEG_StreamType.MLMUX_TRANSP_STREAM, Field<MG_MPEG2_PROPS>(capture, "m_props").eStreamType);
				Assert.True(Field<bool>(capture, "m_bDirectConnect"));
				Assert.Equal(m_dir, Path.GetDirectoryName(Field<string>(capture, "m_strCurrentFile")));
				Assert.Matches(@"^take_\d{8}_\d{6}\.ts$", Path.GetFileName(Field<string>(capture, "m_strCurrentFile")));
				Assert.True(File.Exists(Field<string>(capture, "m_strCurrentFile")));
				// Without checkBoxCapture_w_Preview, the preview is closed while the capture runs.
				Assert.Equal(MGCORELib.eMGState.STATE_NULL, State(Preview(form)));
				Assert.True(Field<Label>(form, "labelMPEG").Visible);
				Assert.False(Field<Button>(form, "buttonStart").Enabled);
				Assert.False(Field<Button>(form, "buttonProps").Enabled);
				Assert.True(Field<Button>(form, "buttonStop").Enabled);
				Assert.True(Field<Button>(form, "buttonSwitch").Enabled);
				Assert.False(Field<CheckBox>(form, "checkBoxDirect").Enabled);
			});
		}

		[Fact]
		public void CaptureShowsItsDurationAndBuffers()
		{
			Ui.Run(() =>
			{
				Form1 form = Ui.Show(new Form1());
				Connect(form, 0);
				StartCapture(form, "take.mpg", 1);
				// Waiting 1.3 s lets the duration reach at least one second.
				Ui.Wait(1300);
				Assert.Matches(@"^MPEG-2 Capturing: 00:00:0[1-9]:\d\d$", Field<Label>(form, "labelMPEG").Text);
				// The buffer label shows the same three numbers for video and for audio, each line
				// ending in CRLF.
				Assert.Equal("V: 3/16/3\r\nA: 3/16/3\r\n", Field<Label>(form, "labelOutBuffers").Text);
			});
		}

		[Fact]
		public void SwitchGoesOnInTheNextFile()
		{
			Ui.Run(() =>
			{
				Form1 form = Ui.Show(new Form1());
				Connect(form, 0);
				StartCapture(form, "take.mpg", 1);
				Field<Button>(form, "buttonSwitch").PerformClick();

				CoMPEGCaptureClass capture = Capture(form);
				// Switch moves the capture on to take_2.mpg, a new file, and the capture keeps
				// running.
				Assert.Equal(new[] { "take.mpg", "take_2.mpg" }, Field<System.Collections.Generic.List<string>>(capture, "m_listFiles").Select(Path.GetFileName));
				Assert.True(File.Exists(Field<string>(capture, "m_strCurrentFile")));
				Assert.True(State(capture) == MPEGCAPTURELib.eMGState.STATE_RUNNING);
			});
		}

		[Fact]
		public void StopEndsTheCaptureAndReconnectsThePreview()
		{
			Ui.Run(() =>
			{
				Form1 form = Ui.Show(new Form1());
				Connect(form, 0);
				StartCapture(form, "take.mpg", 1);
				Field<Button>(form, "buttonStop").PerformClick();

				Assert.False(State(Capture(form)) == MPEGCAPTURELib.eMGState.STATE_RUNNING);
				Assert.False(Field<Label>(form, "labelMPEG").Visible);
				Assert.True(Field<Button>(form, "buttonStart").Enabled);
				Assert.True(Field<Button>(form, "buttonProps").Enabled);
				Assert.False(Field<Button>(form, "buttonStop").Enabled);
				Assert.False(Field<Button>(form, "buttonSwitch").Enabled);
				Assert.True(Field<CheckBox>(form, "checkBoxDirect").Enabled);
				// Stop reconnects the preview to the same sink, Studio A.
				Assert.Equal(MGCORELib.eMGState.STATE_RUNNING, State(Preview(form)));
				Assert.Equal("Studio A", SourceName(form, Preview(form)));

				// Closing the window during a capture stops it too.
				StartCapture(form, "take2.mpg", 1);
				CoMPEGCaptureClass capture = Capture(form);
				// Closing the form during the second capture puts the capture in the null state.
				form.Close();
				Assert.Equal(MPEGCAPTURELib.eMGState.STATE_NULL, State(capture));
			});
		}

		[Fact]
		public void PropsShowsTheCaptureSettings()
		{
			Ui.Run(() =>
			{
				Form1 form = Ui.Show(new Form1());
				Connect(form, 1);
				string shown = null;
				// The settings are shown in a dialog with a single text box, which is read and
				// then closed.
				Ui.OnNextDialog(d => { shown = d.Controls.OfType<TextBox>().Single().Text; Ui.Accept(d); });
				Field<Button>(form, "buttonProps").PerformClick();
				Assert.Contains("MPEG-2 program stream", shown);
				Assert.Contains("Source: Studio B", shown);
			});
		}

		// --- the rules behind it ---

		[Fact]
		public void LiveInputRestartsThePreviewAsMasterAndBack()
		{
			Ui.Run(() =>
			{
				Form1 form = Ui.Show(new Form1());
				Connect(form, 1);
				Field<CheckBox>(form, "checkBoxLive").Checked = true;
				// Live input restarts the preview with start mode -1 on the same sink, and
				// unchecking it returns to mode 1.
				Assert.Equal(-1, Field<int>(Preview(form), "m_nStartMode"));
				Assert.Equal(MGCORELib.eMGState.STATE_RUNNING, State(Preview(form)));
				Assert.Equal("Studio B", SourceName(form, Preview(form)));
				Field<CheckBox>(form, "checkBoxLive").Checked = false;
				Assert.Equal(1, Field<int>(Preview(form), "m_nStartMode"));
			});
		}

		[Fact]
		public void VolumeSliderMapsOntoHalfToFullOnBothChannels()
		{
			Ui.Run(() =>
			{
				Form1 form = Ui.Show(new Form1());
				Connect(form, 0);
				TrackBar slider = Field<TrackBar>(form, "trackBarAudio");
				slider.Value = 40;
				// Setting Value does not raise Scroll, so OnScroll is called directly, as a drag
				// of the slider would.
				Ui.Raise(slider, "OnScroll", EventArgs.Empty);
				Assert.Equal("40%", Field<Label>(form, "labelAudioVolume").Text);
				// The slider maps onto the range from half to full: 0.5 + 0.5 × 40 / 100 = 0.7,
				// and both channels get that value.
				Assert.Equal(0.7, Field<double[]>(Preview(form), "m_arrVolume")[0], 6);
				Assert.Equal(0.7, Field<double[]>(Preview(form), "m_arrVolume")[1], 6);

				// The other settings send the same volume again.
				Preview(form).SetAudioVolume(0, 0, 1.0);
				// After the direct change to 1.0, another setting makes the form send the slider's
				// 0.7 again.
				Field<CheckBox>(form, "checkKeepAspect").Checked = true;
				Assert.Equal(0.7, Field<double[]>(Preview(form), "m_arrVolume")[0], 6);
			});
		}

		[Fact]
		public void ConnectOnARunningPreviewOnlyConnects()
		{
			Ui.Run(() =>
			{
				Form1 form = Ui.Show(new Form1());
				Connect(form, 0);
				// Video is switched off before connecting to the second sink, to show that the
				// preview is not set up again.
				Field<CheckBox>(form, "checkBoxVideo").Checked = false;
				Connect(form, 1);

				Assert.Equal("Studio B", SourceName(form, Preview(form)));
				Assert.Same(Field<object>(Preview(form), "m_objSource"), Field<object>(Capture(form), "m_objSource"));
				// Init would have switched the video on again.
				Assert.False(Field<bool>(Preview(form), "m_bVideo"));
			});
		}

		[Fact]
		public void ProgramStreamFilterGivesAProgramStream()
		{
			Ui.Run(() =>
			{
				Form1 form = Ui.Show(new Form1());
				Connect(form, 0);
				StartCapture(form, "take.mpg", 1);
				Assert.Equal(eMPEG_StreamType.MLMUX_PROG_STREAM, Field<MG_MPEG2_PROPS>(Capture(form), "m_props").eStreamType);
				// Without checkBoxAddTime, the file keeps the name chosen in the dialog.
				Assert.Equal("take.mpg", Path.GetFileName(Field<string>(Capture(form), "m_strCurrentFile")));
			});
		}

		[Fact]
		public void CaptureWithPreviewKeepsThePreviewRunning()
		{
			Ui.Run(() =>
			{
				Form1 form = Ui.Show(new Form1());
				Connect(form, 0);
				// With this box checked, the preview keeps running during the capture.
				Field<CheckBox>(form, "checkBoxCapture_w_Preview").Checked = true;
				StartCapture(form, "take.mpg", 1);
				Assert.True(State(Capture(form)) == MPEGCAPTURELib.eMGState.STATE_RUNNING);
				Assert.Equal(MGCORELib.eMGState.STATE_RUNNING, State(Preview(form)));
			});
		}

		[Fact]
		public void CancelledSaveDialogStartsNoCapture()
		{
			Ui.Run(() =>
			{
				Form1 form = Ui.Show(new Form1());
				Connect(form, 0);
				// Cancelling the save dialog starts no capture, keeps Start enabled, and leaves
				// the preview running.
				Ui.OnNextDialog(d => d.CancelButton.PerformClick());
				Field<Button>(form, "buttonStart").PerformClick();
				Assert.False(State(Capture(form)) == MPEGCAPTURELib.eMGState.STATE_RUNNING);
				Assert.True(Field<Button>(form, "buttonStart").Enabled);
				Assert.Equal(MGCORELib.eMGState.STATE_RUNNING, State(Preview(form)));
			});
		}
	}
}
