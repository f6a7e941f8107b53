Imports VelneLor
Imports VisionMixerVBNET.IxteVexApp

''' <summary>The rules, branches and error paths that the vision mixer's features rest on.</summary>
Public Class RulesTests
    Inherits DeskTests

    <Fact>
    Public Sub Color2RGBPutsRedLowAndRGB2ColorMakesItOpaque()
        ' Color2RGB puts red in the low byte and keeps alpha in the high byte, so opaque red (A
        ' 255, R 255) gives &HFF0000FF, which is -16776961 as an Integer, and (0, 1, 2, 3) gives
        ' &H030201.
        Assert.Equal(-16776961, Form1.Color2RGB(Color.FromArgb(255, 255, 0, 0)))
        Assert.Equal(&H30201, Form1.Color2RGB(Color.FromArgb(0, 1, 2, 3)))
        ' RGB2Color reads the low byte as red and always returns full alpha: &HFF becomes opaque
        ' red, and in the round trip below the alpha of 128 comes back as 255.
        Assert.Equal(Color.FromArgb(255, 255, 0, 0).ToArgb(), Form1.RGB2Color(&HFF).ToArgb())
        Assert.Equal(Color.FromArgb(255, 10, 20, 30).ToArgb(), Form1.RGB2Color(Form1.Color2RGB(Color.FromArgb(128, 10, 20, 30))).ToArgb())
    End Sub

    <Fact>
    Public Sub ListViewItemComparerOrdersByStreamOrderAndRanksFailuresFirst()
        ' The scene exists only so the comparer has stream orders to look up; no form or UI thread
        ' is needed.
        Dim scene As New CoIxteVexClass()
        Dim stream As Integer
        ' AddFile returns the new stream's index through the ByRef argument, which the test
        ' ignores.
        scene.AddFile("bars", 0, 0, stream)
        scene.AddFile("bars", 0, 0, stream)
        ' After this call the assertions expect the item tagged 0 to sort after the item tagged 1.
        scene.SetStreamOrder(1, 0, 0, 0)
        Dim comparer As New Form1.ListViewItemComparer(scene)
        Dim first As New ListViewItem("1") With {.Tag = 0}
        Dim second As New ListViewItem("2") With {.Tag = 1}
        ' A tag that is not an integer makes the lookup fail.
        Dim odd As New ListViewItem("x") With {.Tag = "x"}
        Assert.Equal(1, comparer.Compare(first, second))
        Assert.Equal(-1, comparer.Compare(second, first))
        Assert.Equal(0, comparer.Compare(first, first))
        ' A failed comparison gives -1 whichever side holds the odd item, so such items sort
        ' first.
        Assert.Equal(-1, comparer.Compare(odd, first))
        Assert.Equal(-1, comparer.Compare(first, odd))
    End Sub

    <Fact>
    Public Sub TheFifthStreamIsRefusedWithTheSampleLimitMessage()
        ' The file only has to exist so that the file button has a name to add.
        Dim clip As String = NewFile("clip.avi")
        RunMixer(Sub(form)
                     ' Four streams reach the limit, so each of the four add buttons below is
                     ' refused with the same message.
                     AddBars(form, 4)
                     Ui.Field(Of TextBox)(form, "textBoxFile").Text = clip
                     For Each button As String In {"buttonAdd", "buttonAddSink", "buttonAddFile", "buttonAddFake"}
                         Dim shown As String = AnswerTo(Sub() Click(form, button), "OK")
                         Assert.StartsWith("The Vision Mixer Sample supports 4 input streams.", shown)
                     Next
                     Dim count As Integer
                     ' The mixer itself must still hold four inputs, not just the list on the
                     ' form.
                     Mixer(form).GetInputStreamCount(count)
                     Assert.Equal(4, count)
                 End Sub)
    End Sub

    <Fact>
    Public Sub VirtualDevicesStayOfferedAfterAdding()
        RunMixer(Sub(form)
                     Dim combo As ComboBox = Ui.Field(Of ComboBox)(form, "comboVidInputs")
                     ' Index 2 is "Virtual Cam", the third of the three devices in the combo.
                     combo.SelectedIndex = 2
                     Click(form, "buttonAdd")
                     Click(form, "buttonAdd")
                     ' A device added to the mix is not removed from the combo, so the same device
                     ' can be added twice.
                     Assert.Equal({"Camera A", "Camera B", "Virtual Cam"}, combo.Items.Cast(Of String)())
                     Assert.Equal({"Virtual Cam", "Virtual Cam"}, Ui.Field(Of ListView)(form, "listDevices").Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
                 End Sub)
    End Sub

    <Fact>
    Public Sub AddFileWithoutANameAsksForOneAndAddsNothingWhenCancelled()
        RunMixer(Sub(form)
                     ' Closing the name dialog cancels it, so no stream is added and the audio
                     ' option keeps its state.
                     Ui.WhileDialog(Sub() Click(form, "buttonAddFile"), Sub(d) d.Close())
                     Assert.Empty(Ui.Field(Of ListView)(form, "listDevices").Items)
                     Assert.True(Ui.Field(Of CheckBox)(form, "checkBoxUseAudio").Enabled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub SceneHotkeysRunFromAltAToAltZAndSelectOnlyListedScenes()
        RunMixer(Sub(form)
                     Mix(form, 1)
                     ' Twenty-six scenes are added straight to the mixer, enough to use every
                     ' letter from A to Z.
                     For i As Integer = 1 To 26
                         Mixer(form).AddCurrentScene("S" & i, "")
                     Next
                     ' The 27th scene goes through the form and gets no hotkey, because the
                     ' letters have run out.
                     AddScene(form, "S27", "last")
                     Dim scenes As String() = Rows(Ui.Field(Of ListView)(form, "listScene"))
                     Assert.Equal(27, scenes.Length)
                     ' Each row joins its columns with "|": name, hotkey, then the comment given
                     ' when the scene was added.
                     Assert.Equal("S1|Alt+A|", scenes(0))
                     Assert.Equal("S26|Alt+Z|", scenes(25))
                     Assert.Equal("S27||last", scenes(26))
                 End Sub)
        RunMixer(Sub(form)
                     Mix(form, 2)
                     AddScene(form, "Start", "")
                     ' Moving stream 2 up changes the order that the "Start" scene recorded, so
                     ' selecting the scene has something to restore.
                     SelectRow(form, "listDevices", 1)
                     Click(form, "buttonStreamUp")
                     ' Alt+B has no scene, so the key is not handled and the order stays as moved.
                     Assert.False(Ui.Key(form, Keys.Alt Or Keys.B))
                     Assert.Equal(0, Order(form, 1))
                     ' Alt+A selects "Start", which puts the order back as it was when the scene
                     ' was stored.
                     Assert.True(Ui.Key(form, Keys.Alt Or Keys.A))
                     Assert.Equal(1, Order(form, 1))
                     Assert.Equal("Select Scene: Start", Ui.Field(Of Label)(form, "labelShortcut").Text)
                     Assert.Equal({"bars", "bars"}, Ui.Field(Of ListView)(form, "listDevices").Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
                     ' The rows keep their stream tags 0 and 1 after the order changes.
                     Assert.Equal({0, 1}, Ui.Field(Of ListView)(form, "listDevices").Items.Cast(Of ListViewItem)().Select(Function(i) CInt(i.Tag)))
                 End Sub)
    End Sub

    <Fact>
    Public Sub ShortcutKeysMoveStreamsMakeTransitionsAndSeek()
        RunMixer(Sub(form)
                     Mix(form, 3)
                     SelectRow(form, "listDevices", 2)
                     ' Ctrl+1 with the third row selected moves stream 3 to the first place, and
                     ' the label names the change.
                     Assert.True(Ui.Key(form, Keys.Control Or Keys.D1))
                     Assert.Equal({2, 0, 1}, {Order(form, 0), Order(form, 1), Order(form, 2)})
                     Assert.Equal("Change Order: Stream 3 to 1", Ui.Field(Of Label)(form, "labelShortcut").Text)
                     Assert.True(Ui.Field(Of Label)(form, "labelShortcut").Visible)

                     Assert.True(Ui.Key(form, Keys.Alt Or Keys.D2))
                     Assert.Equal({0, 2, 1}, {Order(form, 0), Order(form, 1), Order(form, 2)})
                     Assert.Equal("Transition: Stream 3 to 1", Ui.Field(Of Label)(form, "labelShortcut").Text)
                     ' Ctrl+5 is not handled when only three streams are mixed.
                     Assert.False(Ui.Key(form, Keys.Control Or Keys.D5))
                 End Sub)
        RunMixer(Sub(form)
                     Mix(form, 1)
                     SelectRow(form, "listDevices", 0)
                     ' The stream plays first, so the seek keys below act on a running graph.
                     Click(form, "buttonPlayPause")
                     Dim seeking As IMediaSeeking = Mixer(form)
                     Dim start, pos As Long
                     seeking.GetCurrentPosition(start)
                     Assert.True(Ui.Key(form, Keys.Control Or Keys.F))
                     seeking.GetCurrentPosition(pos)
                     ' IMediaSeeking positions count 100 ns units, so dividing by 10,000,000 gives
                     ' seconds: Ctrl+F moves 15 s on.
                     Assert.Equal(15.0, (pos - start) / 10000000.0, 5)
                     Assert.Equal("Stream 1: Forward 15 seconds", Ui.Field(Of Label)(form, "labelShortcut").Text)
                     Assert.True(Ui.Key(form, Keys.Control Or Keys.R))
                     seeking.GetCurrentPosition(pos)
                     ' Ctrl+R seeks back 15 s, to the start position again.
                     Assert.Equal(0.0, (pos - start) / 10000000.0, 5)
                     Assert.Equal("Stream 1: Back 15 second", Ui.Field(Of Label)(form, "labelShortcut").Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub DeckLinkKeyTypeTurnsKeyingOffOrOnInModeZeroOrOne()
        RunMixer(Sub(form)
                     Mix(form, 1)
                     ' Output 1 with the output box checked sets up the sink in m_objDLCapture
                     ' before the key type is changed.
                     Ui.Field(Of ComboBox)(form, "comboOutput").SelectedIndex = 1
                     Ui.Field(Of CheckBox)(form, "checkOutput").Checked = True
                     Dim sink As MGDECKLINKLib.CoDeckLinkSinkClass = Ui.Field(Of MGDECKLINKLib.CoDeckLinkSinkClass)(form, "m_objDLCapture")
                     Dim keyType As ComboBox = Ui.Field(Of ComboBox)(form, "comboBoxKeyType")
                     ' Key type 1 turns alpha blending on in mode 0 at a full alpha level of 255,
                     ' type 2 switches to mode 1, and type 0 turns blending off.
                     keyType.SelectedIndex = 1
                     Assert.True(Ui.Field(Of Boolean)(sink, "m_bAlphaBlend"))
                     Assert.Equal(0, sink.AlphaBlendModeOn)
                     Assert.Equal(255, sink.AlphaLevel)
                     keyType.SelectedIndex = 2
                     Assert.Equal(1, sink.AlphaBlendModeOn)
                     keyType.SelectedIndex = 0
                     Assert.False(Ui.Field(Of Boolean)(sink, "m_bAlphaBlend"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub FileOutputsWithoutANameAreUncheckedWhenTheDialogIsCancelled()
        RunMixer(Sub(form)
                     Mix(form, 1)
                     For Each box As String In {"checkBoxWMVFile", "checkBoxDV", "checkBoxAVIMJPEG"}
                         ' Checking the box opens a file dialog, and closing it unchecks the box
                         ' again.
                         Ui.WhileDialog(Sub() Ui.Field(Of CheckBox)(form, box).Checked = True, Sub(d) d.Close())
                         Assert.False(Ui.Field(Of CheckBox)(form, box).Checked)
                     Next
                     Assert.False(Ui.Field(Of Label)(form, "labelOutputWMV").Visible)
                     Assert.False(Ui.Field(Of Label)(form, "labelOutputDV").Visible)
                     Assert.False(Ui.Field(Of Label)(form, "labelOutputMJPEG").Visible)
                     ' No cancelled output may leave a file in the test folder.
                     Assert.Empty(Directory.GetFiles(m_dir))

                     ' With HTTP streaming on, the capture goes on streaming alone.
                     Ui.Field(Of CheckBox)(form, "checkBoxHTTP").Checked = True
                     ' With HTTP on, the cancelled WMV dialog still leaves the ASF capture
                     ' running, with file capture off and streaming on. The flags are Short
                     ' fields, hence 0S and 1S.
                     Ui.WhileDialog(Sub() Ui.Field(Of CheckBox)(form, "checkBoxWMVFile").Checked = True, Sub(d) d.Close())
                     Dim asf As MLCAPTUREASFLib.CoMLCaptureASFClass = Ui.Field(Of MLCAPTUREASFLib.CoMLCaptureASFClass)(form, "m_objASFCapture")
                     Dim publish As MLCAPTUREASFLib.PUBLISH_PROPS = Ui.Field(Of MLCAPTUREASFLib.PUBLISH_PROPS)(asf, "m_publishProps")
                     Assert.Equal(0S, publish.bFileCapture)
                     Assert.Equal(1S, publish.bHTTPStreaming)
                     Assert.True(Ui.Field(Of Boolean)(asf, "m_bRunning"))
                     Assert.True(Ui.Field(Of Label)(form, "labelOutputWMV").Visible)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ClosingADirtyProjectAsksToSaveFirst()
        Dim project As String = Path.Combine(m_dir, "closing.vms")
        Ui.Run(Sub()
                   Dim form As Form1 = Start()
                   Mix(form, 1)
                   ' Cancel keeps the form open and the graph running.
                   Dim asked As String = AnswerTo(Sub() Menu(form, "exitToolStripMenuExit"), "Cancel")
                   Assert.Equal("Save current project ?", asked)
                   Assert.False(form.IsDisposed)
                   Assert.Equal(eMGState.eMGRunning, State(form))

                   ' No closes the form without saving, which also tears the graph down to the
                   ' null state.
                   AnswerTo(Sub() Menu(form, "exitToolStripMenuExit"), "No")
                   Assert.True(form.IsDisposed)
                   Assert.Equal(eMGState.eMGSTATE_NULL, State(form))
                   Assert.False(File.Exists(project))

                   form = Start()
                   Mix(form, 1)
                   Ui.WhileDialog(Sub() Menu(form, "exitToolStripMenuExit"),
                                  Sub(d)
                                      ' The file dialog opens only after Yes is clicked, so its
                                      ' handler is queued from inside the message box handler,
                                      ' before the click.
                                      Ui.OnNextDialog(Sub(fd) Ui.ChooseFile(fd, project))
                                      Ui.Answer(d, "Yes")
                                  End Sub)
                   ' Closing and saving finish after the message box has gone, so the test waits
                   ' for the dispose.
                   Ui.WaitFor(Function() form.IsDisposed)
                   Assert.True(File.Exists(project))
               End Sub)
    End Sub

    <Fact>
    Public Sub LoadingABadProjectShowsTheErrorAndKeepsTheStartDialogOpen()
        ' The text is not a valid project, so loading it must fail.
        Dim bad As String = NewFile("bad.vms", "not a project")
        Dim shown As String = Nothing
        Dim stillOpen As Boolean = False
        Ui.Run(Sub()
                   Dim form As Form1 = Start(Sub(d)
                                                 ' The handlers nest in the order the dialogs appear:
                                                 ' start dialog, then file dialog, then the error
                                                 ' message box.
                                                 Ui.OnNextDialog(Sub(fd)
                                                                     Ui.OnNextDialog(Sub(mb)
                                                                                         shown = Ui.Text(mb)
                                                                                         Ui.Answer(mb, "OK")
                                                                                     End Sub)
                                                                     Ui.ChooseFile(fd, bad)
                                                                 End Sub)
                                                 Ui.Field(Of Button)(d, "buttonOpen").PerformClick()
                                                 ' After the error, the start dialog must still be
                                                 ' visible with no file name taken from the bad
                                                 ' project.
                                                 stillOpen = d.Visible AndAlso Ui.Field(Of String)(d, "m_sFileName") Is Nothing
                                                 ' Exiting the start dialog disposes the main form as
                                                 ' well, as checked below.
                                                 Ui.Field(Of Button)(d, "buttonExit").PerformClick()
                                             End Sub)
                   Assert.True(form.IsDisposed)
               End Sub)
        ' The message names the file that failed, followed by the error text.
        Assert.StartsWith("Error load from '" & bad & "' file:", shown)
        Assert.True(stillOpen)
    End Sub
End Class
