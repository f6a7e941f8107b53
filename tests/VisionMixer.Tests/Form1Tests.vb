Imports VelneLor
Imports VisionMixerVBNET.IxteVexApp

''' <summary>What the vision mixer does, driven through Form1 as Sub Main creates it.</summary>
Public Class Form1Tests
    Inherits DeskTests

    ' --- Start ---

    <Fact>
    Public Sub NewProjectOpensTheInputsPanelWithTheDeviceLists()
        ' RunMixer answers the start dialog with Accept, which is New Project, so the form starts
        ' with no streams and the inputs panel open.
        RunMixer(Sub(form)
                     Assert.Equal(BorderStyle.FixedSingle, Ui.Field(Of Panel)(form, "panelInputs").BorderStyle)
                     ' The panel is expected to end four pixels to the right of the Add Test Bars
                     ' button.
                     Assert.Equal(Ui.Field(Of Button)(form, "buttonAddFake").Right + 4, Ui.Field(Of Panel)(form, "panelInputs").Width)
                     ' These names come from the MG_* environment variables that the DeskTests
                     ' constructor sets.
                     Assert.Equal({"Camera A", "Camera B", "Virtual Cam"}, Ui.Field(Of ComboBox)(form, "comboVidInputs").Items.Cast(Of String)())
                     Assert.Equal({"Mic A", "Mic B"}, Ui.Field(Of ComboBox)(form, "comboAudInputs").Items.Cast(Of String)())
                     Assert.Equal({"Studio A", "Studio B"}, Ui.Field(Of ComboBox)(form, "comboBoxSinks").Items.Cast(Of String)())
                     Assert.Equal("Studio A", Ui.Field(Of ComboBox)(form, "comboBoxSinks").Text)
                     Assert.Empty(Ui.Field(Of ListView)(form, "listDevices").Items)
                     Assert.True(form.Visible)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ExitInTheStartDialogClosesTheMainWindow()
        ' Ui.Run is called directly rather than RunMixer, so none of RunMixer's cleanup runs on
        ' the form that Exit has disposed.
        Ui.Run(Sub()
                   Dim form As Form1 = Start(Sub(d) Ui.Field(Of Button)(d, "buttonExit").PerformClick())
                   Assert.True(form.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub LoadProjectInTheStartDialogStartsTheSavedProject()
        ' The project is built with a separate mixer object and saved before the form exists, so
        ' the form must rebuild it from the file alone.
        Dim project As String = Path.Combine(m_dir, "show.vms")
        Dim saved As New CoIxteVexClass()
        Dim stream As Integer
        saved.AddFile("bars", 0, 0, stream)
        saved.AddCurrentScene("Opening", "bars only")
        saved.SaveToFile(project)
        Ui.Run(Sub()
                   Dim form As Form1 = Start(Sub(d)
                                                 ' The Open button raises a file dialog, so its
                                                 ' answer is registered before the click that opens
                                                 ' it.
                                                 Ui.OnNextDialog(Sub(fd) Ui.ChooseFile(fd, project))
                                                 Ui.Field(Of Button)(d, "buttonOpen").PerformClick()
                                             End Sub)
                   Try
                       Assert.Equal(project, Ui.Field(Of String)(form, "m_sFileName"))
                       Assert.Equal(eMGState.eMGRunning, State(form))
                       Assert.Equal("bars", Ui.Field(Of ListView)(form, "listDevices").Items(0).SubItems(1).Text)
                       ' A scene row holds name, shortcut and description, and the first scene
                       ' gets Alt+A.
                       Assert.Equal({"Opening|Alt+A|bars only"}, Rows(Ui.Field(Of ListView)(form, "listScene")))
                       ' A running project is expected to drop the inputs panel's border, against
                       ' FixedSingle for a new one.
                       Assert.Equal(BorderStyle.None, Ui.Field(Of Panel)(form, "panelInputs").BorderStyle)
                       Assert.True(Ui.Field(Of Panel)(form, "panel3").Enabled)
                   Finally
                       ' Without RunMixer the mixer is closed here, and the Finally closes it even
                       ' when an assert fails.
                       Mixer(form).Close()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpShowsTheShortcutsAndTheStartDialogAsAbout()
        RunMixer(Sub(form)
                     Dim shortcuts As String = AnswerTo(Sub() Menu(form, "shorcutsToolStripMenuItem"), "OK")
                     Assert.Contains("Alt+A .... Alt+Z - for fast scene selection.", shortcuts)
                     Dim closeText As String = Nothing
                     Dim height As Integer = 0
                     Ui.WhileDialog(Sub() Menu(form, "toolStripMenuItemAbout"),
                                    Sub(d)
                                        ' About reuses the start dialog, expected with its New
                                        ' button captioned Close and a height of 186.
                                        closeText = Ui.Field(Of Button)(d, "buttonNew").Text
                                        height = d.Height
                                        Ui.Accept(d)
                                    End Sub)
                     Assert.Equal("Close", closeText)
                     Assert.Equal(186, height)
                     Assert.True(form.Visible)
                 End Sub)
    End Sub

    ' --- Inputs panel ---

    <Fact>
    Public Sub AddDeviceAddsAStreamAndTakesTheDeviceOffTheList()
        RunMixer(Sub(form)
                     ' The second audio device is picked, so the row shows Mic B beside the first
                     ' camera.
                     Ui.Field(Of ComboBox)(form, "comboAudInputs").SelectedIndex = 1
                     Click(form, "buttonAdd")
                     ' Columns are stream number, video device, audio device and format.
                     Assert.Equal("1|Camera A|Mic B|720x576@25.00i (Top) 4:3", Rows(Ui.Field(Of ListView)(form, "listDevices")).Single())
                     ' The added camera leaves the list and the next one is selected.
                     Assert.Equal({"Camera B", "Virtual Cam"}, Ui.Field(Of ComboBox)(form, "comboVidInputs").Items.Cast(Of String)())
                     Assert.Equal("Camera B", Ui.Field(Of ComboBox)(form, "comboVidInputs").Text)
                     ' Once a stream exists the audio choice is locked; after Remove All the test
                     ' further down expects it unlocked again.
                     Assert.False(Ui.Field(Of CheckBox)(form, "checkBoxUseAudio").Enabled)
                     Assert.True(Ui.Field(Of Button)(form, "buttonApply").Enabled)
                     ' Each stream enables its own panel, so one stream unlocks panel one only.
                     Assert.True(Ui.Field(Of Panel)(form, "panelStream1").Enabled)
                     Assert.False(Ui.Field(Of Panel)(form, "panelStream2").Enabled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub AddSinkFileAndTestBarsAddTheirStreams()
        ' NewFile with no text writes an empty file at this path.
        Dim clip As String = NewFile("clip.avi")
        RunMixer(Sub(form)
                     Ui.Field(Of ComboBox)(form, "comboBoxSinks").SelectedIndex = 1
                     Click(form, "buttonAddSink")
                     Ui.Field(Of TextBox)(form, "textBoxFile").Text = clip
                     Click(form, "buttonAddFile")
                     Click(form, "buttonAddFake")
                     Dim list As ListView = Ui.Field(Of ListView)(form, "listDevices")
                     Assert.Equal({"Studio B", clip, "bars"}, list.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
                     ' Image keys follow the source kind: a sink is "device", a file its
                     ' extension, and test bars "wmp".
                     Assert.Equal({"device", ".avi", "wmp"}, list.Items.Cast(Of ListViewItem)().Select(Function(i) i.ImageKey))
                     Dim name As String = Nothing, audio As String = Nothing, obj As Object = Nothing
                     ' GetInputDevice takes the stream index and returns name, audio and object
                     ' through ByRef arguments.
                     Mixer(form).GetInputDevice(0, name, audio, obj)
                     Assert.Equal("Studio B", name)
                     Mixer(form).GetInputDevice(2, name, audio, obj)
                     Assert.Equal("file://bars", name)
                 End Sub)
    End Sub

    <Fact>
    Public Sub RemoveDropsTheSelectedStreamAndRemoveAllEmptiesTheMixer()
        RunMixer(Sub(form)
                     Click(form, "buttonAdd")
                     AddBars(form, 1)
                     SelectRow(form, "listDevices", 0)
                     Click(form, "buttonRemove")
                     ' Removing the camera leaves only the bars stream and puts Camera A back in
                     ' the combo.
                     Assert.Equal({"bars"}, Ui.Field(Of ListView)(form, "listDevices").Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
                     Assert.Contains("Camera A", Ui.Field(Of ComboBox)(form, "comboVidInputs").Items.Cast(Of String)())
                     Dim count As Integer
                     Mixer(form).GetInputStreamCount(count)
                     Assert.Equal(1, count)

                     Click(form, "buttonAdd")
                     Click(form, "buttonRemoveAll")
                     Mixer(form).GetInputStreamCount(count)
                     Assert.Equal(0, count)
                     Assert.Empty(Ui.Field(Of ListView)(form, "listDevices").Items)
                     Assert.True(Ui.Field(Of CheckBox)(form, "checkBoxUseAudio").Enabled)
                     ' After Remove All the combo again holds all three cameras.
                     Assert.Equal(3, Ui.Field(Of ComboBox)(form, "comboVidInputs").Items.Count)
                 End Sub)
    End Sub

    <Fact>
    Public Sub UpAndDownMoveTheSelectedStreamInTheOrder()
        ' Order(form, stream) gives a stream's position. Stream indices stay fixed while positions
        ' change.
        RunMixer(Sub(form)
                     Click(form, "buttonAdd")
                     Click(form, "buttonAdd")
                     SelectRow(form, "listDevices", 1)
                     ' Up moves stream 1 into position 0, and the list rows follow the new order.
                     Click(form, "buttonStreamUp")
                     Assert.Equal(0, Order(form, 1))
                     Assert.Equal(1, Order(form, 0))
                     Assert.Equal({"Camera B", "Camera A"}, Ui.Field(Of ListView)(form, "listDevices").Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
                     Click(form, "buttonStreamDown")
                     Assert.Equal(1, Order(form, 1))
                     Assert.Equal({"Camera A", "Camera B"}, Ui.Field(Of ListView)(form, "listDevices").Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
                 End Sub)
    End Sub

    <Fact>
    Public Sub UncheckingAStreamDisablesAndMutesIt()
        RunMixer(Sub(form)
                     AddBars(form, 2)
                     Dim list As ListView = Ui.Field(Of ListView)(form, "listDevices")
                     ' The pointer is placed near the list's left edge, inside the first column,
                     ' before the check change. The double-click test places it past that column
                     ' instead.
                     PointAt(list, 5)
                     list.Items(1).Checked = False
                     Dim enabled, mute As Integer
                     Mixer(form).IsStreamEnabled(1, enabled)
                     Mixer(form).IsAudioMute(1, mute)
                     ' An unchecked stream is both disabled and muted, and checking it again
                     ' undoes both.
                     Assert.Equal(0, enabled)
                     Assert.Equal(1, mute)
                     list.Items(1).Checked = True
                     Mixer(form).IsStreamEnabled(1, enabled)
                     Mixer(form).IsAudioMute(1, mute)
                     Assert.Equal(1, enabled)
                     Assert.Equal(0, mute)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ApplyStartsMixingInTheChosenOutputFormat()
        RunMixer(Sub(form)
                     ' Audio is switched off before the first stream is added, and nChannels is
                     ' then expected as -1.
                     Ui.Field(Of CheckBox)(form, "checkBoxUseAudio").Checked = False
                     AddBars(form, 1)
                     ' Index 8 of the resolution list and index 3 of the colour-format list are
                     ' expected to give 1280x720 at 25 fps and YUY2.
                     Ui.Field(Of ComboBox)(form, "comboRes").SelectedIndex = 8
                     Ui.Field(Of ComboBox)(form, "comboFCC").SelectedIndex = 3
                     Click(form, "buttonApply")

                     Dim info As MGO_INFO
                     Mixer(form).GetInfo(info)
                     Assert.Equal(eMGState.eMGRunning, info.eState)
                     Assert.Equal(1280, info.nWidth)
                     Assert.Equal(720, info.nHeight)
                     Assert.Equal(25.0, info.dblFPS)
                     Assert.Equal(eMGFCC.eMG_FCC_YUY2, info.fccType)
                     Assert.Equal(-1, info.nChannels)
                     ' Apply is expected to remove the inputs panel's border, enable the main
                     ' controls and start the level timer.
                     Assert.Equal(BorderStyle.None, Ui.Field(Of Panel)(form, "panelInputs").BorderStyle)
                     Assert.True(Ui.Field(Of Panel)(form, "panel3").Enabled)
                     Assert.True(Ui.Field(Of System.Windows.Forms.Timer)(form, "timerAudioLevel_n_BuffStat").Enabled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickOpensTheChangeStreamDialogThatChangesTheFile()
        Dim clip As String = NewFile("clip.mpg")
        RunMixer(Sub(form)
                     Mix(form, 1)
                     Dim list As ListView = Ui.Field(Of ListView)(form, "listDevices")
                     SelectRow(form, "listDevices", 0)
                     ' The pointer is 20 pixels past the first column's width, so the double-click
                     ' falls beyond that column.
                     PointAt(list, list.Columns(0).Width + 20)
                     Ui.Raise(list, "OnDoubleClick", EventArgs.Empty)

                     Dim dialog As Form = Ui.Field(Of Form)(form, "m_formAddFile")
                     Assert.True(dialog.Visible)
                     ' The dialog title carries the current source name in brackets.
                     Assert.Equal("Change Stream: [bars]", dialog.Text)
                     Ui.Field(Of TextBox)(dialog, "textPath").Text = clip
                     Ui.Field(Of CheckBox)(dialog, "checkBoxInOut").Checked = True
                     Ui.Field(Of NumericUpDown)(dialog, "numericIn").Value = 1.5D
                     Ui.Field(Of NumericUpDown)(dialog, "numericOut").Value = 5D
                     Click(dialog, "bottonOk")

                     Assert.False(dialog.Visible)
                     Dim name As String = Nothing, dIn, dOut As Double
                     Mixer(form).GetFileName(0, name, dIn, dOut)
                     Assert.Equal(clip, name)
                     Assert.Equal(1.5, dIn)
                     Assert.Equal(5.0, dOut)
                     Assert.Equal(clip, list.Items(0).SubItems(1).Text)
                     ' The label shows the in and out points as timecode at 25 fps. 1.5 s is 37.5
                     ' frames, shown as second 1 frame 12, and 5 s as 00:00:05:00.
                     Assert.Equal(clip & " [ 00:00:01:12 - 00:00:05:00 ]", Ui.Field(Of Label)(form, "labelFileName").Text)
                 End Sub)
    End Sub

    ' --- Preview ---

    <Fact>
    Public Sub PreviewControlsSetTheMixersPreviews()
        RunMixer(Sub(form)
                     Mix(form, 1)
                     Dim m As CoIxteVexClass = Mixer(form)
                     ' The mixer is expected to draw into the preview panel's window handle,
                     ' compared as a 32-bit integer.
                     Assert.Equal(Ui.Field(Of Panel)(form, "panelPreview").Handle.ToInt32(), Ui.Field(Of Integer)(m, "m_hWndPreview"))
                     Ui.Field(Of CheckBox)(form, "checkStream1").Checked = False
                     ' Unchecking the first stream's preview clears entry 0 of the mixer's preview
                     ' map and leaves entry 1 set.
                     Assert.Equal(0, Ui.Field(Of Dictionary(Of Integer, Integer))(m, "m_mapStreamPreview")(0))
                     Assert.Equal(1, Ui.Field(Of Dictionary(Of Integer, Integer))(m, "m_mapStreamPreview")(1))
                     Ui.Field(Of CheckBox)(form, "checkKeepAspect").Checked = True
                     Assert.Equal(1, Ui.Field(Of Integer)(m, "m_bKeepAspect"))
                     Ui.Field(Of CheckBox)(form, "checkBoxVideo").Checked = False
                     Assert.Equal(0, Ui.Field(Of Integer)(m, "m_bVideoEnabled"))
                     ' Full screen is entered by the button and left by a mouse-down on the
                     ' preview panel.
                     Click(form, "buttonFullScreen")
                     Assert.Equal(1, Ui.Field(Of Integer)(m, "m_bFullScreen"))
                     Ui.Mouse(Ui.Field(Of Panel)(form, "panelPreview"), "OnMouseDown", 10, 10)
                     Assert.Equal(0, Ui.Field(Of Integer)(m, "m_bFullScreen"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub PreviewWindowShowsTheMixerOnAnOutputDevice()
        ' These two variables are not among those DeskTests sets, so their values stay in the
        ' process for any test that runs after this one.
        Environment.SetEnvironmentVariable("MG_VIDEO_OUTPUTS", "Screen 1;Screen 2")
        Environment.SetEnvironmentVariable("MG_AUDIO_OUTPUTS", "Speakers")
        RunMixer(Sub(form)
                     Mix(form, 1)
                     Click(form, "buttonPreview")
                     ' DoEvents lets the preview window open before it is looked up among the open
                     ' forms.
                     Application.DoEvents()
                     Dim preview As FormPreview = Application.OpenForms.OfType(Of FormPreview)().Single()
                     Dim obj As MGCORELib.CoMGPreviewClass = Ui.Field(Of MGCORELib.CoMGPreviewClass)(preview, "m_objMGPreview")
                     Dim info As MGCORELib.MGO_INFO
                     obj.GetInfo(info)
                     Assert.Equal(MGCORELib.eMGState.STATE_RUNNING, info.eState)
                     ' The preview object is expected to take the mixer itself as source and to
                     ' open the first listed video output.
                     Assert.Same(Mixer(form), Ui.Field(Of Object)(obj, "m_objSource"))
                     Assert.Equal("Screen 1", Ui.Field(Of String)(obj, "m_strVideoDevice"))
                     ' Closing it here keeps a later Single lookup of FormPreview from finding two
                     ' windows.
                     preview.Close()
                 End Sub)
    End Sub

    <Fact>
    Public Sub PreviewWindowWithoutOutputDevicesOpensAndShowsTheError()
        ' With no usable device names the preview object fails to start. The test expects the
        ' error box, plus an open window with an empty device list.
        Environment.SetEnvironmentVariable("MG_VIDEO_OUTPUTS", ";")
        Environment.SetEnvironmentVariable("MG_AUDIO_OUTPUTS", ";")
        RunMixer(Sub(form)
                     Mix(form, 1)
                     Dim shown As String = AnswerTo(Sub() Click(form, "buttonPreview"), "OK")
                     Assert.StartsWith("Error init or connect MG Preview object:", shown)
                     Dim preview As FormPreview = Application.OpenForms.OfType(Of FormPreview)().Single()
                     Assert.True(preview.Visible)
                     Assert.Empty(Ui.Field(Of ComboBox)(preview, "comboVidDevice").Items)
                     preview.Close()
                 End Sub)
    End Sub

    ' --- Mixing rectangles ---

    ''' <summary>Add, then the source drawn on stream 1's panel and the target on the mixed preview.</summary>
    Private Shared Sub DrawRect(ByVal form As Form1)
        ' The Add click starts a new rectangle; the first drag then sets its source and the second
        ' its target.
        Click(form, "buttonAddRect")
        Dim source As Panel = Ui.Field(Of Panel)(form, "panelStream1")
        ' The source drag runs from 16,12 to 96,72. Scaled by 720/160 and 576/120 that is 72, 57.6
        ' and 432, 345.6, stored truncated as 72, 57, 432, 345.
        Ui.Mouse(source, "OnMouseDown", 16, 12)
        Ui.Mouse(source, "OnMouseMove", 96, 72)
        Ui.Mouse(source, "OnMouseUp", 96, 72)
        Dim target As Panel = Ui.Field(Of Panel)(form, "panelPreview")
        ' The target drag scales by 720/512 and 576/384, so 64,48 to 320,240 becomes 90,72 to
        ' 450,360.
        Ui.Mouse(target, "OnMouseDown", 64, 48)
        Ui.Mouse(target, "OnMouseMove", 320, 240)
        Ui.Mouse(target, "OnMouseUp", 320, 240)
    End Sub

    <Fact>
    Public Sub DrawingSourceAndTargetAddsAMixingRectangleAndRemoveRemovesOne()
        RunMixer(Sub(form)
                     Mix(form, 1)
                     DrawRect(form)
                     ' 720x576 in a 160x120 panel and on a 512x384 preview.
                     Assert.Equal(2, RectCount(form, 0))
                     Dim r As VM_MIXING_RECT = Rect(form, 0, 1)
                     Assert.Equal({72, 57, 432, 345}, {r.rcSource.left, r.rcSource.top, r.rcSource.right, r.rcSource.bottom})
                     Assert.Equal({90, 72, 450, 360}, {r.rcTarget.left, r.rcTarget.top, r.rcTarget.right, r.rcTarget.bottom})
                     Assert.Equal(1.0, r.dblAlpha)
                     ' New rectangles are expected fully opaque with a two-pixel border.
                     Assert.Equal(2, r.nBorderWidth)
                     ' The row shows source name, source and target corners, and alpha as a
                     ' percentage.
                     Assert.Equal("file://bars|[72, 57] - [432, 345]|[90, 72] - [450, 360]|100%", Rows(Ui.Field(Of ListView)(form, "listRects"))(1))
                     Assert.False(Ui.Field(Of Label)(form, "labelHelp").Visible)

                     SelectRow(form, "listRects", 0)
                     ' Removing rectangle 0 shifts the drawn one down to index 0, which its target
                     ' left of 90 confirms.
                     Click(form, "buttonRemoveRect")
                     Assert.Equal(1, RectCount(form, 0))
                     Assert.Equal(90, Rect(form, 0, 0).rcTarget.left)
                     Assert.Single(Ui.Field(Of ListView)(form, "listRects").Items)
                 End Sub)
    End Sub

    <Fact>
    Public Sub RectangleEditorChangesTheSelectedRectangle()
        RunMixer(Sub(form)
                     Mix(form, 1)
                     SelectRow(form, "listRects", 0)
                     Click(form, "buttonChangeRect")
                     ' The editor is the FormMixRect instance the form keeps. Rectangle 0 is the
                     ' full-frame one, so its target width is 720.
                     Dim editor As Form = Ui.Field(Of Form)(form, "m_formMixRect")
                     Assert.True(editor.Visible)
                     Assert.Equal(720D, Ui.Field(Of NumericUpDown)(editor, "numericDstW").Value)
                     ' Each control change reaches the mixer at once through UpdateRect: alpha 40
                     ' becomes 0.4, and width 360 on left 0 gives right 360.
                     Ui.Field(Of NumericUpDown)(editor, "numericAlpha").Value = 40
                     Ui.Field(Of NumericUpDown)(editor, "numericDstW").Value = 360
                     Ui.Field(Of CheckBox)(editor, "checkBoxFlipHorz").Checked = True
                     ' Checking the circle radio sends the "CIRCLE" mask through UpdateMask.
                     Ui.Field(Of RadioButton)(editor, "radioMaskCircle").Checked = True

                     Dim r As VM_MIXING_RECT = Rect(form, 0, 0)
                     Assert.Equal(0.4, r.dblAlpha, 6)
                     Assert.Equal(360, r.rcTarget.right)
                     ' Only the horizontal flip is checked, so eProcess equals that flag alone.
                     Assert.Equal(eVM_Process.ePROCESS_FLIP_HORZ, r.eProcess)
                     Dim mask As String = Nothing
                     Mixer(form).GetRectMask(0, 0, mask)
                     Assert.Equal("CIRCLE", mask)
                 End Sub)
    End Sub

    ' --- Scenes ---

    <Fact>
    Public Sub AddSceneStoresTheArrangementByNameAndDescriptionAndRemoveDropsIt()
        RunMixer(Sub(form)
                     Mix(form, 2)
                     AddScene(form, "Wide", "Both streams")
                     Assert.Equal({"Wide|Alt+A|Both streams"}, Rows(Ui.Field(Of ListView)(form, "listScene")))
                     Dim name As String = Nothing, desc As String = Nothing
                     Mixer(form).GetSceneInfo(0, name, desc)
                     Assert.Equal({"Wide", "Both streams"}, {name, desc})
                     ' Adding a scene marks the project dirty.
                     Assert.True(Ui.Field(Of Boolean)(form, "m_bDirty"))

                     AddScene(form, "Tight", "")
                     ' After the first scene is removed the remaining one takes Alt+A, so
                     ' shortcuts follow list position.
                     SelectRow(form, "listScene", 0)
                     Click(form, "buttonRemoveScene")
                     Assert.Equal({"Tight|Alt+A|"}, Rows(Ui.Field(Of ListView)(form, "listScene")))
                     Dim count As Integer
                     Mixer(form).GetSceneCount(count)
                     Assert.Equal(1, count)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ApplySceneRestoresTheStoredArrangement()
        RunMixer(Sub(form)
                     Mix(form, 2)
                     ' The scene keeps the stream order it was added with, and applying it after a
                     ' move restores that order.
                     AddScene(form, "Start", "")
                     SelectRow(form, "listDevices", 1)
                     Click(form, "buttonStreamUp")
                     Assert.Equal(0, Order(form, 1))
                     SelectRow(form, "listScene", 0)
                     Click(form, "buttonApplyScene")
                     Assert.Equal(1, Order(form, 1))
                     Assert.Equal(0, Order(form, 0))
                 End Sub)
    End Sub

    <Fact>
    Public Sub MakeTransitionSwapsTheSelectedStreamWithTheChosenOne()
        RunMixer(Sub(form)
                     Mix(form, 3)
                     SelectRow(form, "listDevices", 0)
                     ' Index 2 of the target combo is the third stream. The transition swaps its
                     ' position with that of the selected stream 0.
                     Ui.Field(Of ComboBox)(form, "comboBoxTransTo").SelectedIndex = 2
                     ' Index 3 of the transition list is expected to be the Fade transform, whose
                     ' name string the mixer records as its last transition.
                     Ui.Field(Of ComboBox)(form, "comboTrans").SelectedIndex = 3
                     Click(form, "buttonMakeTrans")
                     Assert.Equal(2, Order(form, 0))
                     Assert.Equal(0, Order(form, 2))
                     Assert.Equal("Name=DXImageTransform.Microsoft.Fade", Ui.Field(Of String)(Mixer(form), "m_sLastTransition"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub DemoButtonStartsAndStopsTheCycling()
        RunMixer(Sub(form)
                     Mix(form, 2)
                     Dim timer As System.Windows.Forms.Timer = Ui.Field(Of System.Windows.Forms.Timer)(form, "timerDemo")
                     ' A value of 200 is expected to give a timer interval of 5200 ms.
                     Ui.Field(Of NumericUpDown)(form, "numericSceneChnageTime").Value = 200
                     Click(form, "buttonDemo")
                     Assert.True(timer.Enabled)
                     Assert.Equal(5200, timer.Interval)
                     Assert.Equal("Stop Demo", Ui.Field(Of Button)(form, "buttonDemo").Text)
                     Click(form, "buttonDemo")
                     Assert.False(timer.Enabled)
                     Assert.Equal("Start Demo", Ui.Field(Of Button)(form, "buttonDemo").Text)
                 End Sub)
    End Sub

    ' --- Background ---

    <Fact>
    Public Sub BackgroundColourPictureAndNoneReachTheMixer()
        ' An 8x8 bitmap is written so the picture background has a real file to load.
        Dim picture As String = Path.Combine(m_dir, "back.bmp")
        Using bmp As New Bitmap(8, 8)
            bmp.Save(picture, Imaging.ImageFormat.Bmp)
        End Using
        RunMixer(Sub(form)
                     Mix(form, 1)
                     ' The form is activated, and each radio is focused before it is checked, as a
                     ' user click would do.
                     form.Activate()
                     Dim type As eVM_Background, rgb As Integer, file As String = Nothing
                     ' Red is set on the colour label. The mixer gets it with red in the low byte,
                     ' as in a Windows COLORREF, so the low 24 bits are &HFF.
                     Ui.Field(Of Label)(form, "labelBackgroundColor").BackColor = Color.FromArgb(255, 0, 0)
                     Dim radio As RadioButton = Ui.Field(Of RadioButton)(form, "radioBGColor")
                     radio.Focus()
                     radio.Checked = True
                     Mixer(form).GetBackground(type, rgb, file)
                     Assert.Equal(eVM_Background.VM_BACKGROUND_COLOR, type)
                     Assert.Equal(&HFF, rgb And &HFFFFFF)

                     radio = Ui.Field(Of RadioButton)(form, "radioBGPicture")
                     radio.Focus()
                     ' Checking Picture opens a file dialog, so its answer is registered first.
                     Ui.OnNextDialog(Sub(d) Ui.ChooseFile(d, picture))
                     radio.Checked = True
                     Mixer(form).GetBackground(type, rgb, file)
                     Assert.Equal(eVM_Background.VM_BACKGROUND_PICTURE, type)
                     Assert.Equal(picture, file)

                     radio = Ui.Field(Of RadioButton)(form, "radioBGNone")
                     radio.Focus()
                     radio.Checked = True
                     Mixer(form).GetBackground(type, rgb, file)
                     ' None is expected to fall back to a colour background of 0.
                     Assert.Equal(eVM_Background.VM_BACKGROUND_COLOR, type)
                     Assert.Equal(0, rgb)
                 End Sub)
    End Sub

    ' --- Chroma key ---

    <Fact>
    Public Sub ChromaKeyDialogKeysTheSelectedStream()
        RunMixer(Sub(form)
                     Mix(form, 2)
                     ' Row 1 selects the second stream, and the dialog title names its source.
                     SelectRow(form, "listDevices", 1)
                     Click(form, "buttonChroma")
                     Dim dialog As Form = Ui.Field(Of Form)(form, "m_formChroma")
                     Assert.True(dialog.Visible)
                     Assert.Equal("Chroma-Key [bars]", dialog.Text)
                     Ui.Field(Of RadioButton)(dialog, "radioButtonRGB").Checked = True
                     Click(dialog, "buttonOK")
                     Assert.False(dialog.Visible)
                     ' The selected stream's key changes, while stream 0 keeps vmCKTYPE_NONE.
                     Assert.Equal(eVM_ChromaKey.vmCKTYPE_RGB, StreamField(Of VM_CHROMA_KEY3)(form, 1, "m_vmKey").eType)
                     Assert.Equal(eVM_ChromaKey.vmCKTYPE_NONE, StreamField(Of VM_CHROMA_KEY3)(form, 0, "m_vmKey").eType)
                 End Sub)
    End Sub

    ' --- Audio ---

    <Fact>
    Public Sub VolumeSliderAndAudioBoxSetTheOutputAudio()
        RunMixer(Sub(form)
                     Mix(form, 1)
                     Dim slider As TrackBar = Ui.Field(Of TrackBar)(form, "trackBarAudio")
                     slider.Value = 40
                     ' The slider's handler runs on Scroll, so OnScroll is raised by hand after
                     ' Value is set.
                     Ui.Raise(slider, "OnScroll", EventArgs.Empty)
                     Dim left, right As Double
                     Mixer(form).GetAudioVolume(0, 0, left)
                     Mixer(form).GetAudioVolume(0, 1, right)
                     ' Slider 40 becomes volume 0.4 on both channels and "40%" on the label.
                     Assert.Equal({0.4, 0.4}, {left, right})
                     Assert.Equal("40%", Ui.Field(Of Label)(form, "labelAudioVolume").Text)
                     Ui.Field(Of CheckBox)(form, "checkBoxAudio").Checked = False
                     Dim enabled As Integer
                     Mixer(form).IsAudioEnabled(0, enabled)
                     Assert.Equal(0, enabled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub AudioMixerDialogSetsGainAndMutePerStreamAndOutput()
        RunMixer(Sub(form)
                     Mix(form, 2)
                     Click(form, "buttonAudioMixer")
                     Dim dialog As Form = Ui.Field(Of Form)(form, "m_formAudMixer")
                     Assert.True(dialog.Visible)
                     ' Slider suffixes map to mixer indexes: L2 is stream 1's left channel and R0
                     ' is index -1's right channel, as the gain reads below show.
                     Dim slider As TrackBar = Ui.Field(Of TrackBar)(dialog, "trackBarL2")
                     slider.Value = -12
                     Ui.Raise(slider, "OnScroll", EventArgs.Empty)
                     slider = Ui.Field(Of TrackBar)(dialog, "trackBarR0")
                     slider.Value = 6
                     Ui.Raise(slider, "OnScroll", EventArgs.Empty)
                     Dim gain As Double
                     Mixer(form).GetAudioGain(1, 0, gain)
                     Assert.Equal(-12.0, gain)
                     Mixer(form).GetAudioGain(-1, 1, gain)
                     Assert.Equal(6.0, gain)
                     ' The gain label shows one decimal place.
                     Assert.Equal("-12.0", Ui.Field(Of Label)(dialog, "labelL2").Text)

                     ' checkBox2 mutes stream 1, the same index the L2 slider drives.
                     Dim box As CheckBox = Ui.Field(Of CheckBox)(dialog, "checkBox2")
                     box.Focus()
                     box.Checked = True
                     Dim mute As Integer
                     Mixer(form).IsAudioMute(1, mute)
                     Assert.Equal(1, mute)
                 End Sub)
    End Sub

    <Fact>
    Public Sub LevelMetersAndBufferFiguresFollowTheStreamsAndDoubleClickFlushes()
        RunMixer(Sub(form)
                     Mix(form, 2)
                     ' The wait lets the level timer tick before the meters are read.
                     Ui.Wait(300)
                     ' A sounding stream is at -20 dB: 124 * 40 / 60 = 82 px on a stream meter, 560 * 40 / 60 = 373 on the main one.
                     Assert.Equal(82, Ui.Field(Of Label)(form, "labelLevelL2").Height)
                     ' Meters grow upward from a bottom edge at 130, so top is 130 minus height;
                     ' the main meter's bottom edge is 568.
                     Assert.Equal(130 - 82, Ui.Field(Of Label)(form, "labelLevelL2").Top)
                     Assert.Equal(373, Ui.Field(Of Label)(form, "labelMainLevelR").Height)
                     Assert.Equal(568 - 373, Ui.Field(Of Label)(form, "labelMainLevelR").Top)
                     Assert.Equal("0/0/2 - 0040", Ui.Field(Of Label)(form, "labelStreamBuf2").Text)

                     ' Double-clicking a buffer label acts on that stream only. The second figure
                     ' of stream 2's label changes, and stream 1's label stays as it was.
                     Ui.Raise(Ui.Field(Of Label)(form, "labelStreamBuf2"), "OnDoubleClick", EventArgs.Empty)
                     Ui.Wait(300)
                     Assert.Equal("0/2/2 - 0040", Ui.Field(Of Label)(form, "labelStreamBuf2").Text)
                     Assert.Equal("0/0/2 - 0040", Ui.Field(Of Label)(form, "labelStreamBuf1").Text)
                 End Sub)
    End Sub

    ' --- Files ---

    <Fact>
    Public Sub PlayPauseRewindAndLoopDriveTheSelectedFile()
        RunMixer(Sub(form)
                     Mix(form, 2)
                     SelectRow(form, "listDevices", 1)
                     ' Selecting the bars stream, a file source, enables the file panel.
                     Assert.True(Ui.Field(Of Panel)(form, "panelFiles").Enabled)
                     Dim paused As Integer
                     ' Play/Pause acts on the selected stream: stream 1 pauses, stream 0 does not,
                     ' and the caption flips to Play.
                     Click(form, "buttonPlayPause")
                     Mixer(form).IsSoftPause(1, paused)
                     Assert.Equal(1, paused)
                     Assert.Equal("Play", Ui.Field(Of Button)(form, "buttonPlayPause").Text)
                     Mixer(form).IsSoftPause(0, paused)
                     Assert.Equal(0, paused)
                     Click(form, "buttonPlayPause")
                     Mixer(form).IsSoftPause(1, paused)
                     Assert.Equal(0, paused)
                     Assert.Equal("Pause", Ui.Field(Of Button)(form, "buttonPlayPause").Text)

                     Ui.Field(Of CheckBox)(form, "checkBoxLoop").Checked = True
                     ' IsStreamLooped also returns a stop-all flag through its third argument.
                     Dim looped, stopAll As Integer
                     Mixer(form).IsStreamLooped(1, looped, stopAll)
                     Assert.Equal(1, looped)

                     ' The mixer also answers as DirectShow's IMediaSeeking, whose positions are
                     ' in 100 ns units, so 200000000 is 20 s.
                     Dim seeking As IMediaSeeking = Mixer(form)
                     Dim pos As Long = 200000000, stopPos As Long = 0
                     ' NoPositioning leaves the stop position unchanged.
                     seeking.SetPositions(pos, 1, stopPos, AM_SEEKING_SeekingFlags.AM_SEEKING_NoPositioning)
                     Click(form, "buttonRewind")
                     seeking.GetCurrentPosition(pos)
                     ' Rewind is expected to bring the position back within the first second,
                     ' which is 10000000 units.
                     Assert.InRange(pos, 0L, 10000000L)
                 End Sub)
    End Sub

    <Fact>
    Public Sub SeekBarMovesTheFileAndShowsThePosition()
        RunMixer(Sub(form)
                     Mix(form, 1)
                     SelectRow(form, "listDevices", 0)
                     ' As in the test above, this click pauses the selected file.
                     Click(form, "buttonPlayPause")
                     Dim bar As TrackBar = Ui.Field(Of TrackBar)(form, "trackBarFilePos")
                     bar.Value = 500
                     Ui.Raise(bar, "OnScroll", EventArgs.Empty)
                     ' Bar value 500 is expected to show 30 s of the 60 s file while dragging.
                     Assert.Equal("00:00:30:00 / 00:01:00:00", Ui.Field(Of Label)(form, "labelPosCur").Text)
                     ' The position is expected to change only once the bar loses mouse capture,
                     ' which ends the drag; 300000000 units is 30 s.
                     Ui.Raise(bar, "OnMouseCaptureChanged", EventArgs.Empty)
                     Dim pos As Long
                     Mixer(form).GetCurrentPosition(pos)
                     Assert.Equal(300000000L, pos)
                 End Sub)
    End Sub

    ' --- Outputs ---

    <Fact>
    Public Sub OutputDeviceStartsOnDvOrOnTheChosenDeckLinkLineWithKeying()
        RunMixer(Sub(form)
                     Mix(form, 1)
                     Dim combo As ComboBox = Ui.Field(Of ComboBox)(form, "comboOutput")
                     ' DV devices come first, then one entry per DeckLink card and line, built
                     ' from MG_DV_DEVICES, MG_DECKLINK_DEVICES and MG_DECKLINK_LINES.
                     Assert.Equal({"DV 1", "Card 1 [Out A]", "Card 1 [Out B]"}, combo.Items.Cast(Of Object)().Select(Function(o) o.ToString()))
                     ' With the first entry selected, checking Output starts DV capture on DV 1
                     ' and labels it.
                     Ui.Field(Of CheckBox)(form, "checkOutput").Checked = True
                     Dim dv As DVCAPTURELib.CoDVTapeCaptureClass = Ui.Field(Of DVCAPTURELib.CoDVTapeCaptureClass)(form, "m_objDVCapture")
                     Assert.True(Ui.Field(Of Boolean)(dv, "m_bRunning"))
                     Assert.Equal("DV 1", Ui.Field(Of String)(dv, "m_strDevice"))
                     Assert.Equal("Out: DV 1", Ui.Field(Of Label)(form, "labelOutput").Text)
                     Ui.Field(Of CheckBox)(form, "checkOutput").Checked = False
                     Assert.False(Ui.Field(Of Boolean)(dv, "m_bRunning"))

                     ' Choosing a key input while Output is unchecked starts nothing and keeps the
                     ' output label hidden.
                     Ui.Field(Of ComboBox)(form, "comboBoxKeyInput").SelectedIndex = 1
                     Assert.False(Ui.Field(Of Boolean)(dv, "m_bRunning"))
                     Assert.False(Ui.Field(Of Label)(form, "labelOutput").Visible)
                     combo.SelectedIndex = 2
                     Ui.Field(Of CheckBox)(form, "checkOutput").Checked = True
                     Ui.Field(Of ComboBox)(form, "comboBoxKeyType").SelectedIndex = 2

                     Dim sink As MGDECKLINKLib.CoDeckLinkSinkClass = Ui.Field(Of MGDECKLINKLib.CoDeckLinkSinkClass)(form, "m_objDLCapture")
                     Assert.True(Ui.Field(Of Boolean)(sink, "m_bRunning"))
                     Assert.Equal("Card 1", Ui.Field(Of String)(sink, "m_strDevice"))
                     Assert.Equal(1, Ui.Field(Of Integer)(sink, "m_nLine"))
                     ' The sink is expected to take the mixer object itself as its source.
                     Assert.Same(Mixer(form), Ui.Field(Of Object)(sink, "m_objSource"))
                     ' Key type 2 is expected to turn alpha blending on, with HDMI as video input.
                     Assert.True(Ui.Field(Of Boolean)(sink, "m_bAlphaBlend"))
                     Assert.Equal(1, sink.AlphaBlendModeOn)
                     Assert.Equal(MGDECKLINKLib.eMGDeckLinkVidInput.HDMI, sink.VideoInput)
                     Assert.Equal("Out: Card 1 [Out B]", Ui.Field(Of Label)(form, "labelOutput").Text)
                     Assert.True(Ui.Field(Of Label)(form, "labelOutput").Visible)
                     ' The wait lets the status timer refresh the buffer label.
                     Ui.Wait(700)
                     Assert.StartsWith("V: 2/8/2", Ui.Field(Of Label)(form, "labelOutBuffers").Text)

                     ' Switching entries while Output is checked stops the DeckLink sink and
                     ' starts DV instead.
                     combo.SelectedIndex = 0
                     Assert.False(Ui.Field(Of Boolean)(sink, "m_bRunning"))
                     Assert.True(Ui.Field(Of Boolean)(dv, "m_bRunning"))
                     Assert.Equal("Out: DV 1", Ui.Field(Of Label)(form, "labelOutput").Text)

                     Ui.Field(Of CheckBox)(form, "checkOutput").Checked = False
                     Assert.False(Ui.Field(Of Boolean)(dv, "m_bRunning"))
                     Assert.False(Ui.Field(Of Label)(form, "labelOutput").Visible)
                 End Sub)
    End Sub

    <Fact>
    Public Sub WindowsMediaOutputStartsWithItsPublishSettings()
        Dim target As String = Path.Combine(m_dir, "out.wmv")
        RunMixer(Sub(form)
                     Mix(form, 1)
                     ' The bitrate is set in units of 1024, so 300 becomes 307200.
                     Ui.Field(Of NumericUpDown)(form, "numericBitrate").Value = 300
                     Ui.Field(Of NumericUpDown)(form, "numericPort").Value = 8080
                     Ui.Field(Of CheckBox)(form, "checkBoxHTTP").Checked = True
                     ' Checking the file box asks for the target through a file dialog, answered
                     ' by the handler registered here.
                     Ui.OnNextDialog(Sub(d) Ui.ChooseFile(d, target))
                     Ui.Field(Of CheckBox)(form, "checkBoxWMVFile").Checked = True

                     Dim asf As MLCAPTUREASFLib.CoMLCaptureASFClass = Ui.Field(Of MLCAPTUREASFLib.CoMLCaptureASFClass)(form, "m_objASFCapture")
                     Dim publish As MLCAPTUREASFLib.PUBLISH_PROPS = Ui.Field(Of MLCAPTUREASFLib.PUBLISH_PROPS)(asf, "m_publishProps")
                     ' The publish flags are 16-bit values, hence the 1S and 0S literals.
                     Assert.Equal(1S, publish.bFileCapture)
                     Assert.Equal(1S, publish.bHTTPStreaming)
                     Assert.Equal(0S, publish.bPushStreaming)
                     Assert.Equal(8080, publish.nHTTPPort)
                     Assert.Equal(target, publish.bsFileName)
                     Dim props As MLCAPTUREASFLib.ASF_PROPS
                     asf.GetASFProps(props)
                     Assert.Equal(300 * 1024, props.nBitrate)
                     Assert.True(File.Exists(target))
                     ' After more than a second the label's elapsed time lies between 1 and 9 s,
                     ' which the pattern allows.
                     Ui.Wait(1200)
                     ' The label names each active Windows Media target after the elapsed time,
                     ' here HTTP and File.
                     Assert.Matches("^Out \[00:00:0[1-9]:\d\d\]: Windows Media HTTP File$", Ui.Field(Of Label)(form, "labelOutputWMV").Text)
                     Assert.True(Ui.Field(Of Label)(form, "labelOutputWMV").Visible)
                 End Sub)
    End Sub

    <Fact>
    Public Sub DvFileAviAndRtmpOutputsStartWithTheirTargets()
        Dim dvFile As String = Path.Combine(m_dir, "out.avi")
        Dim mjpegFile As String = Path.Combine(m_dir, "mjpeg.avi")
        RunMixer(Sub(form)
                     Mix(form, 1)
                     ' DV and MJPEG take their targets from text boxes and RTMP takes its link, so
                     ' no dialog is answered here.
                     Ui.Field(Of TextBox)(form, "textBoxDV").Text = dvFile
                     Ui.Field(Of CheckBox)(form, "checkBoxDV").Checked = True
                     Ui.Field(Of TextBox)(form, "textBoxMJPEG").Text = mjpegFile
                     Ui.Field(Of CheckBox)(form, "checkBoxAVIMJPEG").Checked = True
                     Ui.Field(Of TextBox)(form, "textBoxRTMPLink").Text = "rtmp://stream.invalid/live/key"
                     Ui.Field(Of CheckBox)(form, "checkBoxRTMP").Checked = True

                     ' Each checked file output is expected to create its file at once.
                     Assert.True(File.Exists(dvFile))
                     Assert.True(File.Exists(mjpegFile))
                     Dim rtmp As RTMPCAPTURELib.CoRTMPCaptureClass = Ui.Field(Of RTMPCAPTURELib.CoRTMPCaptureClass)(form, "m_objRTMPCapture")
                     Assert.Equal("rtmp://stream.invalid/live/key", Ui.Field(Of String)(rtmp, "m_strURL"))
                     Assert.True(Ui.Field(Of Boolean)(rtmp, "m_bRunning"))
                     Assert.True(Ui.Field(Of Label)(form, "labelOutputDV").Visible)
                     Assert.True(Ui.Field(Of Label)(form, "labelOutputMJPEG").Visible)
                     Assert.True(Ui.Field(Of Label)(form, "labelOutRTMP").Visible)
                     Ui.Wait(1200)
                     ' The DV label follows the same elapsed-time pattern as the Windows Media
                     ' one.
                     Assert.Matches("^Out \[00:00:0[1-9]:\d\d\]: AVI DV File$", Ui.Field(Of Label)(form, "labelOutputDV").Text)

                     ' Unchecking RTMP stops that capture and hides its label.
                     Ui.Field(Of CheckBox)(form, "checkBoxRTMP").Checked = False
                     Assert.False(Ui.Field(Of Boolean)(rtmp, "m_bRunning"))
                     Assert.False(Ui.Field(Of Label)(form, "labelOutRTMP").Visible)
                 End Sub)
    End Sub

    ' --- Project ---

    <Fact>
    Public Sub SaveNewAndOpenKeepTheProjectInAFile()
        Dim project As String = Path.Combine(m_dir, "show.vms")
        RunMixer(Sub(form)
                     Mix(form, 2)
                     AddScene(form, "Both", "")
                     ' Save on a new project has no file name yet, so it asks for one through the
                     ' save dialog.
                     Ui.WhileDialog(Sub() Menu(form, "saveToolStripMenuSave"), Sub(d) Ui.ChooseFile(d, project))
                     Assert.True(File.Exists(project))
                     ' Saving clears the dirty flag that adding the scene set.
                     Assert.False(Ui.Field(Of Boolean)(form, "m_bDirty"))

                     ' New empties the streams and gives the inputs panel its border back.
                     Menu(form, "newToolStripMenuNew")
                     Assert.Empty(Ui.Field(Of ListView)(form, "listDevices").Items)
                     Assert.Equal(BorderStyle.FixedSingle, Ui.Field(Of Panel)(form, "panelInputs").BorderStyle)

                     ' Open reloads both streams and the scene, and starts mixing again.
                     Ui.WhileDialog(Sub() Menu(form, "openToolStripMenuOpen"), Sub(d) Ui.ChooseFile(d, project))
                     Assert.Equal(2, Ui.Field(Of ListView)(form, "listDevices").Items.Count)
                     Assert.Equal({"Both|Alt+A|"}, Rows(Ui.Field(Of ListView)(form, "listScene")))
                     Assert.Equal(eMGState.eMGRunning, State(form))
                     Assert.Equal(BorderStyle.None, Ui.Field(Of Panel)(form, "panelInputs").BorderStyle)
                 End Sub)
    End Sub

    <Fact>
    Public Sub SnapshotSavesTheOutputOrShowsTheErrorWhenTheCaptureFails()
        Dim bitmap As String = Path.Combine(m_dir, "snap.bmp")
        RunMixer(Sub(form)
                     Mix(form, 1)
                     Dim captures As Boolean
                     Try
                         Dim handle As Integer
                         ' This probe decides which dialog the button will raise: a save dialog
                         ' when capture works, an error box when it throws.
                         Mixer(form).CaptureBitmap(handle, 0)
                         captures = True
                     Catch ex As Exception
                         ' 64-bit: the bitmap handle does not fit in the Integer.
                         captures = False
                     End Try
                     Dim shown As String = Nothing
                     ' One handler covers both dialogs, and Ui.Text records what either showed
                     ' before it is answered.
                     Ui.OnNextDialog(Sub(d)
                                         shown = Ui.Text(d)
                                         If captures Then Ui.ChooseFile(d, bitmap) Else Ui.Answer(d, "OK")
                                     End Sub)
                     Click(form, "buttonBitmap")
                     ' The wait lets the dialog handling finish before the checks.
                     Ui.Wait(300)
                     ' The message start is checked only on the failure path; on success the
                     ' dialog was the save dialog.
                     If Not captures Then Assert.StartsWith("Snapshot FAILED:", shown)
                     Assert.NotNull(shown)
                     ' The bitmap exists exactly when capture worked, and the form stays open
                     ' either way.
                     Assert.Equal(captures, File.Exists(bitmap))
                     Assert.False(form.IsDisposed)
                 End Sub)
    End Sub
End Class
