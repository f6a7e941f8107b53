' Manages the form's outputs: live device output to a DV tape device or a DeckLink sink line, ASF
' streaming and file capture, DV file capture, MJPEG AVI file capture, and the resolution and
' pixel-format lists. Most outputs follow one pattern: a checkbox handler creates its capture
' object on first use, closes it, and if the box is checked configures it, calls Init with
' m_objVideoMixer and then Start. An unchecked box, or an exception that unchecks it, re-enters
' the same handler and leaves the object closed. InitCapture fills the device list once, guarded
' by m_bCaptureInit, which a user change of resolution or pixel format clears before the mixer is
' reset. CloseCapture stops and closes the capture objects that exist.
Imports VelneLor
Imports MGDECKLINKLib
Imports DVCAPTURELib
Imports MLCAPTUREASFLib
Imports AVICAPTURELib
Imports RTMPCAPTURELib

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills comboOutput with output devices and enables the output controls. m_bCaptureInit turns
    ''' True only when at least one entry was found, so with no devices each call enumerates again;
    ''' once it is set, later calls only re-enable panel3.
    ''' </summary>
    Private Sub InitCapture()
        If (Not m_bCaptureInit) Then
            ' Unchecking first closes any running sink through checkOutput_CheckedChanged (only if
            ' it was checked, since an unchanged value raises no event). It also keeps the
            ' SelectedIndex = 0 below from restarting output through
            ' comboOutput_SelectedIndexChanged.
            Me.checkOutput.Checked = False
            Me.comboOutput.Items.Clear()

            ' Each library is enumerated in its own Try, so a missing or failing DV component
            ' still lets DeckLink devices be listed; entries added before an exception stay in the
            ' list.
            Try
                If m_objDVCapture Is Nothing Then
                    ' The DV object is kept even when it reports no devices;
                    ' checkOutput_CheckedChanged and CloseCapture close it later.
                    m_objDVCapture = New CoDVTapeCaptureClass()
                End If
                Dim nDevCount As Integer = 0
                m_objDVCapture.GetAvailableDeviceCount(nDevCount)
                ' With a count of 0 the loop body never runs. Each DV entry gets 0 as its first
                ' and third argument and the device name as both device and label.
                For nDev As Integer = 0 To nDevCount - 1 Step 1
                    Dim DevName As String
                    m_objDVCapture.GetDeviceName(nDev, DevName)
                    Me.comboOutput.Items.Add(New COutputDevInfo(0, DevName, 0, DevName))
                Next nDev
            Catch exp As Exception
            End Try

            Try
                If m_objDLCapture Is Nothing Then
                    m_objDLCapture = New CoDeckLinkSinkClass()
                End If
                Dim nDevCount As Integer = 0
                m_objDLCapture.GetAvailableDeviceCount(nDevCount, MGDECKLINKLib.eMGDeviceType.eMG_DECKLINK_SINK)

                For nDev As Integer = 0 To nDevCount - 1 Step 1
                    Dim DevName As String
                    m_objDLCapture.GetDeviceName(nDev, DevName, MGDECKLINKLib.eMGDeviceType.eMG_DECKLINK_SINK)
                    Dim nLinesCount As Integer = 0
                    ' Enum all device lines
                    m_objDLCapture.SetDevice(DevName, MGDECKLINKLib.eMGDeviceType.eMG_DECKLINK_SINK)
                    ' SetDevice must come first: GetLinesCount and GetLineName take no device
                    ' argument, so they work on the device just set.
                    m_objDLCapture.GetLinesCount(nLinesCount, MGDECKLINKLib.eMGDeviceType.eMG_DECKLINK_SINK)
                    For nLine As Integer = 0 To nLinesCount - 1 Step 1
                        Dim strLineName As String
                        m_objDLCapture.GetLineName(nLine, strLineName, MGDECKLINKLib.eMGDeviceType.eMG_DECKLINK_SINK)
                        ' One entry per line, with 1 as first argument and the line index as
                        ' third. Example: a device Dev with lines A and B adds 'Dev [A]' with
                        ' index 0 and 'Dev [B]' with index 1.
                        Me.comboOutput.Items.Add(New COutputDevInfo(1, DevName, nLine, DevName & " [" & strLineName & "]"))
                    Next nLine
                Next nDev

            Catch exp As Exception
            End Try

            If (Me.comboOutput.Items.Count > 0) Then
                ' We have at least one supported output device
                Me.checkOutput.Enabled = True
                Me.comboOutput.Enabled = True
                ' Raises comboOutput_SelectedIndexChanged, which does nothing here because
                ' checkOutput was unchecked above.
                Me.comboOutput.SelectedIndex = 0
                m_bCaptureInit = True
            Else
                Me.checkOutput.Enabled = False
                Me.comboOutput.Enabled = False
            End If
        End If

        ' Runs on every call, whether devices were found or enumeration was skipped.
        Me.panel3.Enabled = True
    End Sub


    ''' <summary>
    ''' Stops, then closes, each capture object that has been created; each gets its own Try so one
    ''' failure does not leave the others open. The file and streaming objects are created lazily by
    ''' their checkbox handlers, so the Nothing checks cover outputs never used.
    ''' </summary>
    Private Sub CloseCapture()
        Try
            If (Not m_objDVCapture Is Nothing) Then
                m_objDVCapture.Stop()
                m_objDVCapture.Close()
            End If
        Catch exp As Exception
        End Try

        Try
            If (Not m_objDLCapture Is Nothing) Then
                m_objDLCapture.Stop()
                m_objDLCapture.Close()
            End If
        Catch exp As Exception
        End Try

        Try
            If (Not m_objASFCapture Is Nothing) Then
                ' Stop is written in brackets because it is a Visual Basic keyword; the call is
                ' the same as Stop() above.
                m_objASFCapture.[Stop]()
                m_objASFCapture.Close()
            End If
        Catch exp As Exception
        End Try

        Try
            If (Not m_objDVFileCapture Is Nothing) Then
                m_objDVFileCapture.[Stop]()
                m_objDVFileCapture.Close()
            End If
        Catch exp As Exception
        End Try

        Try
            If (Not m_objAVIFileCapture Is Nothing) Then
                m_objAVIFileCapture.[Stop]()
                m_objAVIFileCapture.Close()
            End If
        Catch exp As Exception
        End Try

        Try
            If (Not m_objRTMPCapture Is Nothing) Then
                m_objRTMPCapture.[Stop]()
                m_objRTMPCapture.Close()
            End If
        Catch exp As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds both format lists. Each CResInfo gets width, height, the two aspect terms,
    ''' interlace mode, a rate and the label shown in the list.
    ''' </summary>
    Private Sub FillResolution()
        Me.comboRes.Items.Clear()
        ' Standard Formats
        Me.comboRes.Items.Add(New CResInfo(720, 576, 4, 3, VelneLor.eVM_Interlace.eVM_INTERLACE_FIELDS, 25.0, "720x576@25.0 PAL 4:3"))
        ' NTSC entries use the inverse field order, PAL entries the plain field order.
        Me.comboRes.Items.Add(New CResInfo(720, 480, 4, 3, VelneLor.eVM_Interlace.eVM_INTERLACE_FIELDS_INVERSE, 29.970, "720x480@29.97 NTSC 4:3 (Digital)"))
        Me.comboRes.Items.Add(New CResInfo(720, 486, 4, 3, VelneLor.eVM_Interlace.eVM_INTERLACE_FIELDS_INVERSE, 29.970, "720x486@29.97 NTSC 4:3 (Analog)"))
        Me.comboRes.Items.Add(New CResInfo(720, 576, 16, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_FIELDS, 25.0, "720x576@25.0 PAL 16:9"))
        Me.comboRes.Items.Add(New CResInfo(720, 480, 16, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_FIELDS_INVERSE, 29.970, "720x480@29.97 NTSC 16:9 (Digital)"))
        Me.comboRes.Items.Add(New CResInfo(720, 486, 16, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_FIELDS_INVERSE, 29.970, "720x486@29.97 NTSC 16:9 (Analog)"))
        ' HD
        Me.comboRes.Items.Add(New CResInfo(1280, 720, 16, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 23.976, "1280x720@23.98 HD720 23.98p"))
        Me.comboRes.Items.Add(New CResInfo(1280, 720, 16, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 24.0, "1280x720@24.0 HD720 24p"))
        Me.comboRes.Items.Add(New CResInfo(1280, 720, 16, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 25.0, "1280x720@25.0 HD720 25p"))
        Me.comboRes.Items.Add(New CResInfo(1280, 720, 16, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 29.970, "1280x720@29.97 HD720 29.97p"))
        Me.comboRes.Items.Add(New CResInfo(1280, 720, 16, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 50.0, "1280x720@50.0 HD720 50p"))
        Me.comboRes.Items.Add(New CResInfo(1280, 720, 16, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 59.94, "1280x720@59.94 HD720 59.94p"))
        Me.comboRes.Items.Add(New CResInfo(1280, 720, 16, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 60.0, "1280x720@60 HD720 60p"))
        Me.comboRes.Items.Add(New CResInfo(1440, 1080, 16, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_FIELDS, 25.0, "1440x1080@25.0 HD1080 (HDV PAL)"))
        Me.comboRes.Items.Add(New CResInfo(1440, 1080, 16, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_FIELDS, 29.970, "1440x1080@29.97 HD1080 (HDV NTSC)"))
        Me.comboRes.Items.Add(New CResInfo(1920, 1080, 16, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 23.976, "1920x1080@23.98 HD1080 23.98p"))
        Me.comboRes.Items.Add(New CResInfo(1920, 1080, 16, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 24.0, "1920x1080@24.0 HD1080 24p"))
        ' For interlaced entries the rate is in frames, so 25.0 with field interlacing is labelled
        ' 50i and 29.970 is labelled 59.94i.
        Me.comboRes.Items.Add(New CResInfo(1920, 1080, 16, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_FIELDS, 25.0, "1920x1080@25.0 HD1080 50i"))
        Me.comboRes.Items.Add(New CResInfo(1920, 1080, 16, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_FIELDS, 29.970, "1920x1080@29.97 HD1080 59.94i"))
        Me.comboRes.Items.Add(New CResInfo(1920, 1080, 16, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_FIELDS, 30.0, "1920x1080@30.0 HD1080 60i"))
        ' Computer
        Me.comboRes.Items.Add(New CResInfo(1280, 1024, 5, 4, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 30.0, "1280x1024@30.0 SXGA"))
        Me.comboRes.Items.Add(New CResInfo(1280, 1024, 5, 4, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 25.0, "1280x1024@25.0 SXGA"))
        Me.comboRes.Items.Add(New CResInfo(1280, 1024, 5, 4, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 15.0, "1280x1024@15.0 SXGA"))
        Me.comboRes.Items.Add(New CResInfo(1024, 768, 4, 3, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 30.0, "1024x768@30.0 XGA"))
        Me.comboRes.Items.Add(New CResInfo(1024, 768, 4, 3, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 25.0, "1024x768@25.0 XGA"))
        Me.comboRes.Items.Add(New CResInfo(1024, 768, 4, 3, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 15.0, "1024x768@15.0 XGA"))
        Me.comboRes.Items.Add(New CResInfo(800, 600, 4, 3, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 30.0, "800x600@30.0 SVGA"))
        Me.comboRes.Items.Add(New CResInfo(800, 600, 4, 3, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 25.0, "800x600@25.0 SVGA"))
        Me.comboRes.Items.Add(New CResInfo(800, 600, 4, 3, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 15.0, "800x600@15.0 SVGA"))
        Me.comboRes.Items.Add(New CResInfo(640, 480, 4, 3, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 30.0, "640x480@30.0 VGA"))
        Me.comboRes.Items.Add(New CResInfo(640, 480, 4, 3, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 25.0, "640x480@25.0 VGA"))
        Me.comboRes.Items.Add(New CResInfo(640, 480, 4, 3, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 15.0, "640x480@15.0 VGA"))
        ' Video conference etc.
        Me.comboRes.Items.Add(New CResInfo(352, 288, 11, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 30.0, "352x288@30.0 QCIF"))
        ' 352/288 reduces to 11/9, which is why these entries use 11 and 9 as aspect terms.
        Me.comboRes.Items.Add(New CResInfo(352, 288, 11, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 25.0, "352x288@25.0 QCIF"))
        Me.comboRes.Items.Add(New CResInfo(352, 288, 11, 9, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 15.0, "352x288@15.0 QCIF"))
        Me.comboRes.Items.Add(New CResInfo(320, 240, 4, 3, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 30.0, "320x240@30.0 QVGA"))
        Me.comboRes.Items.Add(New CResInfo(320, 240, 4, 3, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 25.0, "320x240@25.0 QVGA"))
        Me.comboRes.Items.Add(New CResInfo(320, 240, 4, 3, VelneLor.eVM_Interlace.eVM_INTERLACE_PROGRESSIVE, 15.0, "320x240@15.0 QVGA"))
        ' Selects 720x576 PAL 4:3. comboRes_SelectedIndexChanged fires but acts only when comboRes
        ' or comboFCC has focus.
        Me.comboRes.SelectedIndex = 0

        ' The items are the enum values themselves, so SelectedItem yields an eMGFCC value and the
        ' order below fixes what each index means.
        Me.comboFCC.Items.Clear()
        ' 0 - RGB
        Me.comboFCC.Items.Add(VelneLor.eMGFCC.eMG_FCC_RGB)
        ' UYVY
        Me.comboFCC.Items.Add(VelneLor.eMGFCC.eMG_FCC_UYVY)
        ' HDYC
        Me.comboFCC.Items.Add(VelneLor.eMGFCC.eMG_FCC_HDYC)
        ' YUY2
        Me.comboFCC.Items.Add(VelneLor.eMGFCC.eMG_FCC_YUY2)
        ' RGB32
        Me.comboFCC.Items.Add(VelneLor.eMGFCC.eMG_FCC_RGB32)
        ' ARGB32
        Me.comboFCC.Items.Add(VelneLor.eMGFCC.eMG_FCC_ARGB32)

        ' Index 1 is eMG_FCC_UYVY in the order above.
        Me.comboFCC.SelectedIndex = 1
    End Sub


    ''' <summary>
    ''' Routes the selected entry to the DV or DeckLink sink by m_nType. A failure in the DeckLink
    ''' keying settings sets the key type back to off. Any other exception, including an empty
    ''' selection, unchecks the output, which closes both sinks and hides the label, and is shown.
    ''' </summary>
    Private Sub UpdateOutputDevice()
        Try
            Dim objOutputInfo As COutputDevInfo
            objOutputInfo = CType(Me.comboOutput.SelectedItem, COutputDevInfo)
            ' InitCapture adds DV entries with 0 and DeckLink lines with 1, so everything other
            ' than 0 is routed to the DeckLink sink.
            If (objOutputInfo.m_nType = 0) Then
                ' DV OUTPUT
                ' Select device
                m_objDVCapture.SelectDevice(objOutputInfo.ToString())
                ' Init 
                m_objDVCapture.Init(m_objVideoMixer, "MG DV Capture")
                ' Start
                m_objDVCapture.Start(&H1)
            Else
                ' DeckLink output
                ' Select device
                m_objDLCapture.SetDevice(objOutputInfo.m_sDevice, MGDECKLINKLib.eMGDeviceType.eMG_DECKLINK_SINK)
                ' Select device line (output)
                m_objDLCapture.SetLine(objOutputInfo.m_nOutput, MGDECKLINKLib.eMGDeviceType.eMG_DECKLINK_SINK)
                ' Init 
                m_objDLCapture.Init(m_objVideoMixer, "MG DeckLink Capture")
                ' Start
                m_objDLCapture.Start(-1)
                ' Update output statistic
                Me.timerDLOutput.Enabled = True

                ' The keying block has its own Try so that a device rejecting these settings does
                ' not reach the outer handler, which would uncheck the output.
                Try
                    If (Me.comboBoxKeyType.SelectedIndex = 0) Then
                        m_objDLCapture.set_AlphaBlendModeOff()
                    Else
                        ' IIf evaluates both branches and returns Object, hence CInt. Key type
                        ' index 1 gives AlphaBlendModeOn = 0; index 2 or above gives 1.
                        m_objDLCapture.AlphaBlendModeOn = CInt(IIf(Me.comboBoxKeyType.SelectedIndex = 1, 0, 1))
                        m_objDLCapture.AlphaLevel = &HFF
                        m_objDLCapture.VideoInput = CType(Me.comboBoxKeyInput.SelectedItem, MGDECKLINKLib.eMGDeckLinkVidInput)
                    End If
                Catch
                    ' If the index was not already 0, this raises
                    ' comboBoxKeyType_SelectedIndexChanged, which calls UpdateOutputDevice again
                    ' with keying off while output is checked.
                    Me.comboBoxKeyType.SelectedIndex = 0
                    ' Leaving here skips the label update below; the nested call from the line
                    ' above sets the label if it gets through.
                    Exit Sub
                End Try

            End If

            Me.labelOutput.Text = "Out: " & Me.comboOutput.SelectedItem.ToString()
            Me.labelOutput.Visible = True
            ' SendToBack followed by BringToFront leaves the label at the front of the z-order.
            Me.labelOutput.SendToBack()
            Me.labelOutput.BringToFront()
        Catch exp As Exception
            ' Its handler also stops timerDLOutput before the message is shown.
            Me.checkOutput.Checked = False
            MessageBox.Show(Me, "Error start output to '" & Me.comboOutput.Text & "'" & Chr(10) & Chr(10) & exp.ToString(), "AlnoDex Vision Mixer")
        End Try
    End Sub

    ''' <summary>
    ''' UpdateOutputDevice enables this timer for DeckLink output and unchecking output disables it.
    ''' The source counts are shown as buffered/buffers/used, for example 'V: 3/8/5'.
    ''' </summary>
    Private Sub timerDLOutput_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerDLOutput.Tick
        Try
            Dim sMuxInfo As MGDECKLINKLib.MG_MLMUX_BUFFERS
            Dim sSourceInfo As MGDECKLINKLib.MG_MLSOURCE_BUFFERS
            m_objDLCapture.GetBufferingInfo(sMuxInfo, sSourceInfo)
            Me.labelOutBuffers.Text = "V: " & sSourceInfo.nVideoBuffered & "/" & sSourceInfo.nVideoBuffers & "/" & sSourceInfo.nVideoBuffersUsed & vbCrLf & "A: " & sSourceInfo.nAudioBuffered & "/" & sSourceInfo.nAudioBuffers & "/" & sSourceInfo.nAudioBuffersUsed & vbCrLf
        Catch
            ' Any failure in the query shows dashes in place of the counts.
            Me.labelOutBuffers.Text = "V: --/--/--" & vbCrLf & "A: --/--/--"
        End Try
    End Sub

    ''' <summary>
    ''' Unchecking closes both sinks with Close only, unlike CloseCapture, which calls Stop first;
    ''' each Close has its own Try so a failure in one does not skip the other. Checking starts the
    ''' selected device.
    ''' </summary>
    Private Sub checkOutput_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkOutput.CheckedChanged
        If Not Me.checkOutput.Checked Then
            Try
                m_objDVCapture.Close()
            Catch exp As Exception
            End Try
            Try
                m_objDLCapture.Close()
            Catch exp As Exception
            End Try
            Me.labelOutput.Visible = False
            Me.timerDLOutput.Enabled = False
        Else
            Me.UpdateOutputDevice()
        End If
    End Sub

    Private Sub comboOutput_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboOutput.SelectedIndexChanged
        ' Unchecking closes the sink of the previous device, and checking again starts the
        ' selected one.
        If Me.checkOutput.Checked Then
            ' Setting Checked to its current value raises no event, so the box has to pass through
            ' False to get a close followed by a restart.
            Me.checkOutput.Checked = False
            Me.checkOutput.Checked = True
        End If
    End Sub

    Private Sub comboBoxKeyType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBoxKeyType.SelectedIndexChanged
        ' Keying changes apply only while output runs, and they go through a full set-up and start
        ' of the device in UpdateOutputDevice.
        If Me.checkOutput.Checked Then UpdateOutputDevice()
    End Sub

    Private Sub comboBoxKeyInput_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBoxKeyInput.SelectedIndexChanged
        ' Same as the key type handler.
        If Me.checkOutput.Checked Then UpdateOutputDevice()
    End Sub

    ''' <summary>
    ''' One handler serves both combo boxes. The Focused test keeps programmatic changes, such as
    ''' the SelectedIndex assignments in FillResolution, from resetting the mixer.
    ''' </summary>
    Private Sub comboRes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboFCC.SelectedIndexChanged, comboRes.SelectedIndexChanged
        ' If user changed resolution of the mixer reinitialize
        If (Me.comboRes.Focused OrElse Me.comboFCC.Focused) Then

            ' The current scene is saved under a temporary name across Reset, then selected and
            ' removed again so the scene list keeps no trace of it. Exceptions are swallowed, so a
            ' failed change shows no message.
            Try
                If (Not m_objVideoMixer Is Nothing) Then
                    ' Save current selected scene
                    m_objVideoMixer.AddCurrentScene("Resolution Change Temp", "")
                End If
                ' With the flag cleared, the next InitCapture call enumerates output devices again
                ' instead of only re-enabling panel3.
                Me.m_bCaptureInit = False
                m_objVideoMixer.Reset()
                Me.InitVidMixer()
                ' Replace last scene
                If (Not m_objVideoMixer Is Nothing) Then
                    m_objVideoMixer.SelectScene("Resolution Change Temp")
                    m_objVideoMixer.RemoveScene("Resolution Change Temp")
                    Me.UpdateSceneList()
                End If
            Catch exp As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Restarts ASF capture from the current HTTP, push and file settings, and is called by the
    ''' three checkbox handlers. The object is always closed first, so any toggle takes effect as a
    ''' full restart; with no box checked it stays closed.
    ''' </summary>
    Private Sub UpdateWMVCapture()
        Try
            If (m_objASFCapture Is Nothing) Then
                m_objASFCapture = New CoMLCaptureASFClass
            End If
            m_objASFCapture.Close()
            Me.labelOutputWMV.Visible = False

            If (Me.checkBoxHTTP.Checked OrElse Me.checkBoxMMS.Checked OrElse Me.checkBoxWMVFile.Checked) Then

                Dim sPublishProps As MLCAPTUREASFLib.PUBLISH_PROPS
                sPublishProps = New MLCAPTUREASFLib.PUBLISH_PROPS
                ' PUBLISH_PROPS takes Short flags, 1 for checked and 0 for unchecked; IIf returns
                ' Object, hence Fix and CShort.
                sPublishProps.bFileCapture = CShort(Fix(IIf(Me.checkBoxWMVFile.Checked, 1, 0)))
                ' With file output checked but no file name, the user is asked for one. Cancelling
                ' unchecks the box, which re-enters UpdateWMVCapture through
                ' checkBoxWMVFile_CheckedChanged; that call restarts the capture with the other
                ' outputs, so this one ends.
                If ((Me.checkBoxWMVFile.Checked) AndAlso (Me.textBoxWMVFile.Text = "")) Then
                    If (Me.saveFileWMV.ShowDialog(Me) <> (System.Windows.Forms.DialogResult.OK)) Then
                        Me.checkBoxWMVFile.Checked = False
                        Exit Sub
                    End If
                    Me.textBoxWMVFile.Text = Me.saveFileWMV.FileName
                End If
                sPublishProps.bsFileName = Me.textBoxWMVFile.Text
                sPublishProps.bHTTPStreaming = CShort(Fix(IIf(Me.checkBoxHTTP.Checked, 1, 0)))
                ' Fix drops any fraction of the NumericUpDown Decimal before the Int32 conversion.
                sPublishProps.nHTTPPort = CType(Fix(Me.numericPort.Value), System.Int32)
                sPublishProps.bPushStreaming = CShort(Fix(IIf(Me.checkBoxMMS.Checked, 1, 0)))
                sPublishProps.bsServerURL = Me.textServerURL.Text
                m_objASFCapture.SetPublishProps(sPublishProps)

                Dim sProps As MLCAPTUREASFLib.ASF_PROPS
                ' Reading the current properties first means only the profile or the bitrate field
                ' changes, and the rest are written back as they were.
                m_objASFCapture.GetASFProps(sProps)
                ' The profile path comes from openFileProfile.FileName, the full path of the last
                ' dialog pick, not from textBoxProfile. Without a profile the bitrate is taken in
                ' units of 1024: a value of 500 gives 512000.
                If ((Me.checkBoxProfile.Checked) AndAlso (Me.openFileProfile.FileName.Length > 0)) Then
                    sProps.bsASFProfile = Me.openFileProfile.FileName
                Else
                    sProps.nBitrate = CType(Fix(Me.numericBitrate.Value), Int32) * 1024
                End If
                m_objASFCapture.SetASFProps(sProps)

                ' Init attaches the capture to m_objVideoMixer and must precede Start, as with the
                ' other outputs here.
                m_objASFCapture.Init(m_objVideoMixer, "MG ASF Capture")
                m_objASFCapture.Start(0)

                Me.labelOutputWMV.Visible = True
                Me.labelOutputWMV.SendToBack()
                Me.labelOutputWMV.BringToFront()
            End If
        Catch exp As Exception
            ' Each assignment that changes a box raises its CheckedChanged handler, which
            ' re-enters UpdateWMVCapture with the boxes not yet cleared still set; after the last
            ' one it finds none checked and leaves the capture closed.
            Me.labelOutputWMV.Visible = False
            Me.checkBoxHTTP.Checked = False
            Me.checkBoxMMS.Checked = False
            Me.checkBoxWMVFile.Checked = False
            MessageBox.Show(Me, "Error start network streaming" & Chr(10) & "Please check port number and server URL." & Chr(10) & Chr(10) & exp.ToString(), "MediaLooks Vision Mixer")
        End Try
    End Sub

    ''' <summary>
    ''' Turning the profile on with no profile shown opens the dialog; cancelling unchecks the box,
    ''' which re-enters this handler with Checked False. The bitrate box is enabled exactly when no
    ''' profile is used, matching UpdateWMVCapture. Nothing here restarts capture; the choice
    ''' applies the next time UpdateWMVCapture runs.
    ''' </summary>
    Private Sub checkBoxProfile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxProfile.CheckedChanged
        If ((Me.checkBoxProfile.Checked) AndAlso (Me.textBoxProfile.Text.Length = 0)) Then
            If (Me.openFileProfile.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
                ' Only the file name is shown here, while buttonBrowseProfile_Click shows the full
                ' path.
                Me.textBoxProfile.Text = System.IO.Path.GetFileName(Me.openFileProfile.FileName)
            Else
                Me.checkBoxProfile.Checked = False
            End If
        End If
        Me.numericBitrate.Enabled = Not Me.checkBoxProfile.Checked
    End Sub

    Private Sub buttonBrowseProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonBrowseProfile.Click
        If (Me.openFileProfile.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Me.textBoxProfile.Text = Me.openFileProfile.FileName
        End If
    End Sub

    Private Sub checkBoxHTTP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxHTTP.CheckedChanged
        UpdateWMVCapture()
    End Sub

    Private Sub checkBoxMMS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxMMS.CheckedChanged
        UpdateWMVCapture()
    End Sub

    Private Sub buttonWMVBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonWMVBrowse.Click
        ' Seeds the dialog with the current name. A new choice is used at the next restart of ASF
        ' capture, not at once.
        Me.saveFileWMV.FileName = Me.textBoxWMVFile.Text
        If (Me.saveFileWMV.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Me.textBoxWMVFile.Text = Me.saveFileWMV.FileName
        End If
    End Sub

    Private Sub checkBoxWMVFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxWMVFile.CheckedChanged
        UpdateWMVCapture()
    End Sub

    ''' <summary>
    ''' Same pattern as UpdateWMVCapture, for DV file capture: the object is created on first use,
    ''' closed on every change and started only while checked. A cancelled file dialog unchecks the
    ''' box, which re-enters this handler, closes again and returns.
    ''' </summary>
    Private Sub checkBoxDV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxDV.CheckedChanged
        Try
            If (m_objDVFileCapture Is Nothing) Then
                m_objDVFileCapture = New CoDVFileCaptureClass
            End If
            m_objDVFileCapture.Close()
            Me.labelOutputDV.Visible = False

            If (Me.checkBoxDV.Checked) Then
                If (Me.textBoxDV.Text = "") Then
                    If (Me.saveFileDV.ShowDialog(Me) <> (System.Windows.Forms.DialogResult.OK)) Then
                        Me.checkBoxDV.Checked = False
                        Exit Sub
                    Else
                        Me.textBoxDV.Text = Me.saveFileDV.FileName
                    End If
                End If
                m_objDVFileCapture.SetFileName(Me.textBoxDV.Text, 0)
                m_objDVFileCapture.Init(m_objVideoMixer, "MG DV Capture")
                m_objDVFileCapture.Start(0)
                Me.labelOutputDV.Visible = True
                Me.labelOutputDV.SendToBack()
                Me.labelOutputDV.BringToFront()
            End If
        Catch exp As Exception
            Me.labelOutputDV.Visible = False
            ' Unchecking re-enters this handler, which closes the object and hides the label
            ' again.
            Me.checkBoxDV.Checked = False
            MessageBox.Show(Me, "Error start DV capturing (file: " & textBoxDV.Text & ") - check destination file name." & Chr(10) & Chr(10) & exp.ToString(), "MediaLooks Vision Mixer")
        End Try
    End Sub

    Private Sub buttonDVBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonDVBrowse.Click
        ' A running DV capture keeps its old file until the box is toggled.
        Me.saveFileDV.FileName = Me.textBoxDV.Text
        If (Me.saveFileDV.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Me.textBoxDV.Text = Me.saveFileDV.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same flow as checkBoxDV_CheckedChanged, for an AVI file with MJPEG video. It shares the
    ''' saveFileDV dialog with DV capture, so an empty name opens the dialog with the last DV file
    ''' name in it.
    ''' </summary>
    Private Sub checkBoxAVIMJPEG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxAVIMJPEG.CheckedChanged
        Try
            If (m_objAVIFileCapture Is Nothing) Then
                m_objAVIFileCapture = New CoAVICaptureClass
            End If
            m_objAVIFileCapture.Close()
            Me.labelOutputMJPEG.Visible = False

            If (Me.checkBoxAVIMJPEG.Checked) Then
                If (Me.textBoxMJPEG.Text = "") Then
                    If (Me.saveFileDV.ShowDialog(Me) <> (System.Windows.Forms.DialogResult.OK)) Then
                        Me.checkBoxAVIMJPEG.Checked = False
                        Exit Sub
                    Else
                        Me.textBoxMJPEG.Text = Me.saveFileDV.FileName
                    End If
                End If
                m_objAVIFileCapture.SetFileName(Me.textBoxMJPEG.Text, 0)
                ' The codec is chosen by name before Init. If this step or any later one throws,
                ' the catch below unchecks the box.
                m_objAVIFileCapture.SetVideoCodec("MediaLooks MJPEG Encoder")
                m_objAVIFileCapture.Init(m_objVideoMixer, "MG AVI Capture")
                m_objAVIFileCapture.Start(0)
                Me.labelOutputMJPEG.Visible = True
                Me.labelOutputMJPEG.SendToBack()
                Me.labelOutputMJPEG.BringToFront()
            End If
        Catch exp As Exception
            Me.labelOutputMJPEG.Visible = False
            Me.checkBoxAVIMJPEG.Checked = False
            MessageBox.Show(Me, "Error start MJPEG capturing (file: " & textBoxMJPEG.Text & ") - check destination file name." & Chr(10) & Chr(10) & "Note:" & Chr(13) & "MediaLooks MJPEG Compressor required" & Chr(10) & Chr(10) & exp.ToString(), "MediaLooks Vision Mixer")
        End Try
    End Sub

    Private Sub buttonMJPGBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonMJPGBrowse.Click
        ' Uses the dialog shared with DV browsing, seeded with the MJPEG file name.
        Me.saveFileDV.FileName = Me.textBoxMJPEG.Text
        If (Me.saveFileDV.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Me.textBoxMJPEG.Text = Me.saveFileDV.FileName
        End If
    End Sub

End Class
