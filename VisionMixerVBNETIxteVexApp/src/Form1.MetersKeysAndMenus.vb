' Runs the mixer window's live monitoring, keyboard shortcuts and file menu. A timer redraws the
' main and per-stream level meters, the buffering text and the capture durations from values
' polled from m_objVideoMixer and the capture objects. ProcessCmdKey turns Ctrl, Alt and
' Alt+letter combinations into mixer calls. It then refreshes the device and rectangle lists and
' shows labelShortcut, which timerShortcut hides again. The New, Open and Save items rebuild or
' persist the mixer state and use m_bDirty, which the audio-mixer button sets and a successful
' save clears.
Option Explicit On 

Imports System
Imports System.Drawing
Imports System.Windows.Forms


Partial Public Class Form1

    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each toggle closes any running RTMP output first, so unchecking stops it and re-checking
    ''' restarts it from scratch. The capture object is created once and then reused.
    ''' </summary>
    Private Sub checkBoxRTMP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxRTMP.CheckedChanged
        Try

            If m_objRTMPCapture Is Nothing Then
                m_objRTMPCapture = New RTMPCAPTURELib.CoRTMPCaptureClass()
            End If

            m_objRTMPCapture.Close()
            labelOutRTMP.Visible = False

            ' Streaming starts only when the box is checked and a link is entered; with an empty
            ' link the output simply stays closed.
            If Me.checkBoxRTMP.Checked And Not (textBoxRTMPLink.Text = "") Then
                m_objRTMPCapture.SetFileName(textBoxRTMPLink.Text, 0)
                m_objRTMPCapture.Init(m_objVideoMixer, "MG RTMP Capture")
                m_objRTMPCapture.Start(0)
                labelOutRTMP.Visible = True
                labelOutRTMP.SendToBack()
                labelOutRTMP.BringToFront()
            End If
        Catch ex As Exception
            labelOutRTMP.Visible = False
            ' Clearing the box raises CheckedChanged again, and that second pass closes the
            ' capture and keeps the label hidden.
            Me.checkBoxRTMP.Checked = False
            MessageBox.Show(Me, "Error start RTMP streaming." + ControlChars.Lf + ControlChars.Lf + ex.ToString(), "AlnoDex Vision Mixer")
        End Try
    End Sub

    ''' <summary>
    ''' Maps a stream index and channel to its meter label: channel 0 is left and any other value is
    ''' right. Indexes 0 to 3 pick the four input meters, and every other index, including -1, picks
    ''' the main output meters.
    ''' </summary>
    Private Function Num2Level(ByVal nNumber As Integer, ByVal nChannel As Integer) As Label
        Select (nNumber)
            Case 0
                Return IIf(nChannel = 0, labelLevelL1, labelLevelR1)
            Case 1
                Return IIf(nChannel = 0, labelLevelL2, labelLevelR2)
            Case 2
                Return IIf(nChannel = 0, labelLevelL3, labelLevelR3)
            Case 3
                Return IIf(nChannel = 0, labelLevelL4, labelLevelR4)
            Case Else
                Return IIf(nChannel = 0, labelMainLevelL, labelMainLevelR)
        End Select
    End Function

    ''' <summary>
    ''' Maps stream indexes 0 to 3 to their buffering labels. Any other index falls back to the
    ''' first label.
    ''' </summary>
    Private Function Num2BufStat(ByVal nNumber As Integer) As Label
        Select (nNumber)
            Case 0
                Return labelStreamBuf1
            Case 1
                Return labelStreamBuf2
            Case 2
                Return labelStreamBuf3
            Case 3
                Return labelStreamBuf4
            Case Else
                Return labelStreamBuf1
        End Select
    End Function

    ''' <summary>
    ''' Polls on every tick and redraws all meters and status texts. Each section has its own Try,
    ''' so a failure in one stream or capture does not stop the others from updating.
    ''' </summary>
    Private Sub timerAudioLevel_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerAudioLevel_n_BuffStat.Tick

        Dim dwLevelStreamL As Double
        Dim dwLevelStreamR As Double

        Dim nHeight As Integer
        Try
            ' The -1 readings are the ones drawn on the main meters.
            m_objVideoMixer.GetAudioLevel(-1, 0, dwLevelStreamL)
            m_objVideoMixer.GetAudioLevel(-1, 1, dwLevelStreamR)

            ' Maps a level from -60..0 to 0..560 pixels. For example, -30 gives 560*30/60 = 280,
            ' so Top = 568-280 = 288 and the bottom edge stays fixed at 568. Fix truncates toward
            ' zero, so -61 gives -9, which the next line clamps to 0, and levels above 0 clamp to
            ' 560.
            nHeight = Fix(560.0 * (60.0 + dwLevelStreamL) / 60.0)
            nHeight = CType(IIf(nHeight > 560, 560, IIf(nHeight < 0, 0, nHeight)), Integer)
            labelMainLevelL.Height = nHeight
            labelMainLevelL.Top = 568 - nHeight

            nHeight = Fix(560.0 * (60.0 + dwLevelStreamR) / 60.0)
            nHeight = CType(IIf(nHeight > 560, 560, IIf(nHeight < 0, 0, nHeight)), Integer)
            labelMainLevelR.Height = nHeight
            labelMainLevelR.Top = 568 - nHeight
        Catch ex As Exception
        End Try

        ' The stream count is read outside any Try, so a failure here leaves this handler without
        ' updating the per-stream meters or the capture labels.
        Dim nNumStreams As Integer = 0
        m_objVideoMixer.GetStreamCount(nNumStreams)

        Dim nStream As Integer
        For nStream = 0 To nNumStreams - 1
            Try
                Dim stat1 As VelneLor.MGVM_BUFFER_STAT
                m_objVideoMixer.GetBufferingStat(nStream, stat1)
                ' Text reads dropped/reset/buffered frames, then the buffered audio in
                ' milliseconds padded to four digits; for example, 2/0/5 - 0120.
                Num2BufStat(nStream).Text = stat1.nFramesDropped & "/" & stat1.nFramesReset & "/" & stat1.nFramesBuffered &
                    " - " & stat1.nMsecAudioBuffered.ToString("0000")
            Catch ex As Exception
            End Try

            Try
                m_objVideoMixer.GetAudioLevel(nStream, 0, dwLevelStreamL)
                m_objVideoMixer.GetAudioLevel(nStream, 1, dwLevelStreamR)

                ' Same mapping as the main meters, on a 124-pixel scale with the bottom edge at
                ' 130. For example, -15 gives 124*45/60 = 93, so Top = 37.
                nHeight = Fix(124.0 * (60.0 + dwLevelStreamL) / 60.0)
                nHeight = CType(IIf(nHeight > 124, 124, IIf(nHeight < 0, 0, nHeight)), Integer)
                Num2Level(nStream, 0).Height = nHeight
                Num2Level(nStream, 0).Top = 130 - nHeight

                nHeight = Fix(124.0 * (60.0 + dwLevelStreamR) / 60.0)
                nHeight = CType(IIf(nHeight > 124, 124, IIf(nHeight < 0, 0, nHeight)), Integer)
                Num2Level(nStream, 1).Height = nHeight
                Num2Level(nStream, 1).Top = 130 - nHeight
            Catch ex As Exception
            End Try
        Next

        If Not (m_objASFCapture Is Nothing) Then
            Try
                Dim objCaptureStat As MLCAPTUREASFLib.MG_CAPTURE_STAT
                m_objASFCapture.GetStatistics(objCaptureStat)

                ' The suffix lists each Windows Media output whose box is checked. With HTTP and
                ' File checked it reads " HTTP File". IIf evaluates both branches, which is
                ' harmless here because they are constants.
                labelOutputWMV.Text = "Out [" & TC2Str(objCaptureStat.currentDuration) & "]: Windows Media" &
                        (IIf((checkBoxHTTP.Checked), " HTTP", "") + IIf((checkBoxMMS.Checked), " MMS", "") + IIf((checkBoxWMVFile.Checked), " File", ""))
            Catch ex As Exception
            End Try
        End If

        If Not (m_objDVFileCapture Is Nothing) Then
            Try
                Dim objCaptureStat As DVCAPTURELib.MG_CAPTURE_STAT
                m_objDVFileCapture.GetStatistics(objCaptureStat)
                labelOutputDV.Text = "Out [" & TC2Str(objCaptureStat.currentDuration) & "]: AVI DV File"
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a buffering label flushes the stream shown in it, using the same 0-3
    ''' numbering as Num2BufStat.
    ''' </summary>
    Private Sub labelStreamBuf1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labelStreamBuf1.DoubleClick
        Try
            m_objVideoMixer.FlushBuffers(0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub labelStreamBuf2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labelStreamBuf2.DoubleClick
        Try
            m_objVideoMixer.FlushBuffers(1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub labelStreamBuf3_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labelStreamBuf3.DoubleClick
        Try
            m_objVideoMixer.FlushBuffers(2)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub labelStreamBuf4_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labelStreamBuf4.DoubleClick
        Try
            m_objVideoMixer.FlushBuffers(3)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the audio-mixer window only when the mixer reports audio support. If the support query
    ''' itself throws, the exception is swallowed and the window opens anyway.
    ''' </summary>
    Private Sub buttonAudioMixer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAudioMixer.Click
        Try
            Dim nValue As Integer = 0
            m_objVideoMixer.IsAudioSupported(nValue)
            If nValue = 0 Then
                MessageBox.Show("'AlnoDex Audio Mixer Filter' required for audio mixing support." & vbLf & vbLf & _
                                "Please contact AlnoDex (http://www.vendor.example) for order 'AlnoDex Audio Mixer Filter'", _
                                "AlnoDex Vision Mixer")
                Return
            End If
        Catch ex As Exception
        End Try

        ' The window needs its mixer reference before UpdateAudioProperties reads from it, so this
        ' assignment must come first.
        m_formAudMixer.m_pMixerAudio = m_objVideoMixer
        m_formAudMixer.Hide()
        m_formAudMixer.Show(Me)
        m_formAudMixer.UpdateAudioProperties()
        ' Opening the audio mixer is treated as an unsaved change; only a successful Save clears
        ' the flag.
        m_bDirty = True
    End Sub

    ''' <summary>
    ''' Returning True marks the key as consumed. Nothing is handled while the mixer is Nothing, and
    ''' any exception ends processing with whatever bHandled already holds.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, _
                                                  ByVal keyData As Keys) As Boolean
        Dim bHandled As Boolean = False

        Try

            If Not (m_objVideoMixer Is Nothing) Then

                Select Case (keyData)
                    ' Ctrl+1..4 moves the currently selected stream into slot 1..4. The checkbox
                    ' becomes a 1/0 flag, and the scene-change time is truncated to whole units.
                    Case Keys.Control Or Keys.D1
                        m_objVideoMixer.SetStreamOrder(0, m_nSelStreamOrder, CType(IIf(checkBoxRearrangeScene.Checked, 1, 0), Integer), _
                                                   Convert.ToInt32(Fix(numericSceneChnageTime.Value)))
                        labelShortcut.Text = "Change Order: Stream " & _
                            (m_nSelStreamOrder + 1).ToString & " to 1"
                        bHandled = True
                    Case Keys.Control Or Keys.D2
                        m_objVideoMixer.SetStreamOrder(1, m_nSelStreamOrder, CType(IIf(checkBoxRearrangeScene.Checked, 1, 0), Integer), _
                                                   Convert.ToInt32(Fix(numericSceneChnageTime.Value)))
                        labelShortcut.Text = "Change Order: Stream " & _
                            (m_nSelStreamOrder + 1).ToString & " to 2"
                        bHandled = True
                    Case Keys.Control Or Keys.D3
                        m_objVideoMixer.SetStreamOrder(2, m_nSelStreamOrder, CType(IIf(checkBoxRearrangeScene.Checked, 1, 0), Integer), _
                                                   Convert.ToInt32(Fix(numericSceneChnageTime.Value)))
                        labelShortcut.Text = "Change Order: Stream " & _
                            (m_nSelStreamOrder + 1).ToString & " to 3"
                        bHandled = True
                    Case Keys.Control Or Keys.D4
                        m_objVideoMixer.SetStreamOrder(3, m_nSelStreamOrder, CType(IIf(checkBoxRearrangeScene.Checked, 1, 0), Integer), _
                                                   Convert.ToInt32(Fix(numericSceneChnageTime.Value)))
                        labelShortcut.Text = "Change Order: Stream " & _
                            (m_nSelStreamOrder + 1).ToString & " to 4"
                        bHandled = True

                    ' Ctrl+F and Ctrl+R seek only the selected stream, or all streams when
                    ' GetSelStream returns a negative value. The mixer is cast to its seeking
                    ' interface for the move.
                    Case Keys.Control Or Keys.F, Keys.Control Or Keys.R
                        Try
                            Dim nSelStream As Integer = GetSelStream()
                            If nSelStream >= 0 Then
                                m_objVideoMixer.SetSeekingFile(nSelStream)
                                labelShortcut.Text = "Stream " & _
                                    (nSelStream + 1).ToString & ": "
                            Else
                                m_objVideoMixer.SetSeekingFile(-1)
                                labelShortcut.Text = "All Streams: "
                            End If
                            Dim seeking As VelneLor.IMediaSeeking = m_objVideoMixer
                            ' 150000000 is the relative step; Ctrl+R negates it to move backwards.
                            Dim lngPosition As Long = CLng(IIf(keyData = (Keys.R Or Keys.Control), -150000000, 150000000))
                            ' The current position moves by 15 s from where it is; the stop position
                            ' is left unchanged.
                            seeking.SetPositions(lngPosition, CUInt(VelneLor.AM_SEEKING_SeekingFlags.AM_SEEKING_RelativePositioning), lngPosition, CUInt(VelneLor.AM_SEEKING_SeekingFlags.AM_SEEKING_NoPositioning))
                            labelShortcut.Text += IIf(keyData = (Keys.R Or Keys.Control), "Back 15 second", "Forward 15 seconds")
                        Catch ex As Exception
                        End Try
                        bHandled = True
                End Select

                ' Alt+1..4 reads which stream sits in slot 1..4 and then transitions to it from
                ' the selected stream. The value stays -1 when no Alt digit was pressed, and that
                ' skips the transition.
                Dim nNewStreamOrder As Integer = -1
                Select Case (keyData)
                    Case Keys.Alt Or Keys.D1
                        m_objVideoMixer.GetStreamOrder(0, nNewStreamOrder)
                        bHandled = True
                    Case Keys.Alt Or Keys.D2
                        m_objVideoMixer.GetStreamOrder(1, nNewStreamOrder)
                        bHandled = True
                    Case Keys.Alt Or Keys.D3
                        m_objVideoMixer.GetStreamOrder(2, nNewStreamOrder)
                        bHandled = True
                    Case Keys.Alt Or Keys.D4
                        m_objVideoMixer.GetStreamOrder(3, nNewStreamOrder)
                        bHandled = True
                End Select

                If nNewStreamOrder >= 0 Then
                    ' With no transition chosen in the combo, transInfo is Nothing, and the
                    ' resulting exception skips the rest of this handler.
                    Dim transInfo As CTransInfo = CType(comboTrans.SelectedItem, CTransInfo)
                    m_objVideoMixer.MakeTransition(m_nSelStreamOrder, nNewStreamOrder, transInfo.m_sTransString, _
                        CType(IIf(checkBothTrans.Checked, 1, 0), Integer), _
                        0, Convert.ToInt32(Fix(numericSceneChnageTime.Value)))
                    labelShortcut.Text = "Transition: Stream " & _
                        (m_nSelStreamOrder + 1).ToString & " to " & _
                        (nNewStreamOrder + 1).ToString
                End If

                ' Keys combines the modifier and key-code bits, so only plain Alt+letter values
                ' fall in this range. Ctrl combinations are below it, and Ctrl+Alt combinations
                ' are above it. Alt+C gives index 2, the third scene in the list; letters beyond
                ' the list's length are ignored.
                If (keyData >= (Keys.Alt Or Keys.A)) And (keyData <= (Keys.Alt Or Keys.Z)) Then
                    Dim nSelScene As Integer = CType((keyData - (Keys.Alt Or Keys.A)), Integer)
                    If (nSelScene < listScene.Items.Count) Then
                        m_objVideoMixer.SelectScene2(listScene.Items(nSelScene).Text, Convert.ToInt32(Fix(numericSceneChnageTime.Value)))
                        labelShortcut.Text = "Select Scene: " & listScene.Items(nSelScene).Text
                        bHandled = True
                    End If
                End If

                ' Once any shortcut has acted, the device order and state are redrawn to match the
                ' mixer. The label is then shown on top, and the timer's first tick hides it
                ' again.
                If bHandled Then

                    listDevices.Sort()
                    listDevices.ListViewItemSorter = New ListViewItemComparer(m_pMLVideoMixerScene)

                    UpdateDeviceListState()
                    UpdateRectList()
                    labelShortcut.Visible = True
                    labelShortcut.SendToBack()
                    labelShortcut.BringToFront()
                    timerShortcut.Enabled = True
                End If
            End If
        Catch ex As Exception
        End Try

        Return (bHandled)
    End Function


    ''' <summary>
    ''' Closes capture outputs before closing the mixer. The lists are refreshed and configuration
    ''' opens even if closing failed.
    ''' </summary>
    Private Sub newToolStripMenuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newToolStripMenuNew.Click
        Try
            CloseCapture()
            If Not (m_objVideoMixer Is Nothing) Then
                m_objVideoMixer.Close()
            End If

        Catch ex As Exception
        End Try

        UpdateDeviceList()
        UpdateRectList()
        buttonConfig_Click(Me, e)
    End Sub

    Private Sub openToolStripMenuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openToolStripMenuOpen.Click
        Try
            Dim dlg As OpenFileDialog = New OpenFileDialog()
            dlg.Filter = "Alnodex Vision Mixer Files (*.vms)|*.vms"

            If dlg.ShowDialog(Me) = DialogResult.OK Then
                ' Outputs are closed before loading. If the load fails, the error is shown but the
                ' UI is still rebuilt and the mixer restarted from whatever state it holds.
                CloseCapture()
                Try
                    m_objVideoMixer.LoadFromFile(dlg.FileName)
                Catch ex As Exception
                    MessageBox.Show(Me, "Error load from '" & dlg.FileName & "' file:" & vbLf & ex.ToString(), "AlnoDex Vision Mixer")
                End Try

                UpdateVidDeviceSelector(0, True)
                UpdateAudDeviceSelector(0, True)

                UpdateDeviceList()
                UpdateRectList()
                UpdateSceneList()

                UpdateBackround(False)
                UpdateAudio()
                UpdateRate()

                ' The mixer is started only after the selectors, lists, background, audio and rate
                ' are pushed to it; meters and capture follow once it runs.
                m_objVideoMixer.Start(0)

                BringLevelMeters()
                InitCapture()

                ' When the inputs panel is drawn with a single border, the close-button handler
                ' runs too.
                If (panelInputs.BorderStyle = BorderStyle.FixedSingle) Then
                    buttonClose_Click(sender, e)
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub saveToolStripMenuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveToolStripMenuSave.Click
        Dim dlg = New SaveFileDialog()

        dlg.DefaultExt = "vms"
        dlg.Filter = "Alnodex Vision Mixer Files (*.vms)|*.vms"
        ' Pre-fills the dialog with the last known name when one is set.
        If Not (m_sFileName Is Nothing) Then
            dlg.FileName = m_sFileName
        End If

' A failed save can loop back here to reopen the dialog. The loop repeats until a save succeeds,
' the dialog is cancelled or the user answers No.
NewFIleName:
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            Try
                m_objVideoMixer.SaveToFile(dlg.FileName)
                m_bDirty = False
            Catch ex As Exception
                If MessageBox.Show(Me, "Save to '" & dlg.FileName & "' file FAILED:" & vbLf & ex.ToString() & vbLf & vbLf & "Try save to other file ?", _
                                "AlnoDex Vision Mixer", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    m_sFileName = Nothing
                    GoTo NewFIleName
                End If
            End Try
        End If
    End Sub

    Private Sub exitToolStripMenuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitToolStripMenuExit.Click
        Me.Close()
    End Sub

    Private Sub alnoDexWebSiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles alnoDexWebSiteToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.vendor.example")
    End Sub

    Private Sub videoMixerSDKPageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles videoMixerSDKPageToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.vendor.example/products/software_development_kits/vision_mixer_sdk.html")
    End Sub

    Private Sub shorcutsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shorcutsToolStripMenuItem.Click
        ' This help text describes the combinations handled in ProcessCmdKey and needs editing
        ' alongside it.
        Dim sText As String = "The following key combination can be used for control of Vision Mixer:" & vbLf & vbLf & _
            "Ctrl+1, Ctrl+2, Ctrl+3, Ctrl+4 - for fast chnage stream order." & vbLf & _
            "This command put the stream 1, 2, 3 or 4 at the selected stream place." & vbLf & vbLf & _
            "Alt+1, Alt+2, Alt+3, Alt+4 - for fast transition." & vbLf & _
            "This command make the transition between stream 1, 2, 3 or 4 and the selected stream." & vbLf & vbLf & _
            "Alt+A .... Alt+Z - for fast scene selection." & vbLf & vbLf & _
            "Ctrl+R, Ctrl+F - for seek on 15 sec forward/before." & vbLf

        MessageBox.Show(Me, sText, "AlnoDex Vision Mixer", MessageBoxButtons.OK, MessageBoxIcon.Information) 
    End Sub

    Private Sub toolStripMenuItemAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripMenuItemAbout.Click
        Dim formStart As New FormStart()
        formStart.Owner = Me
        formStart.m_bAbout = True
        ' The height is set before the centering maths, so the Y offset uses the final dialog
        ' height.
        formStart.Height = 186

        Dim pt As New Point()
        ' Centers the dialog over this form with integer division. For example, a form at X 100
        ' and 800 wide with a 400-wide dialog gives 100+400-200 = 300.
        pt.X = Me.Location.X + Me.Width \ 2 - formStart.Width \ 2
        pt.Y = Me.Location.Y + Me.Height \ 2 - formStart.Height \ 2
        formStart.ptLeftTop = pt
        formStart.m_pMixerConfig = m_objVideoMixer
        formStart.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' One-shot hide: the timer disables itself, and ProcessCmdKey re-enables it for the next
    ''' shortcut.
    ''' </summary>
    Private Sub timerShortcut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerShortcut.Tick
        labelShortcut.Visible = False
        timerShortcut.Enabled = False
    End Sub

    Private Sub buttonMakeTrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonMakeTrans.Click
        Try
            Dim transInfo As CTransInfo = CType(comboTrans.SelectedItem, CTransInfo)
            ' Unlike Alt+1..4, the target comes straight from the combo index rather than from
            ' GetStreamOrder. With nothing selected, -1 is passed, and any error is swallowed.
            Dim nNewStreamOrder As Integer = comboBoxTransTo.SelectedIndex
            m_objVideoMixer.MakeTransition(m_nSelStreamOrder, nNewStreamOrder, transInfo.m_sTransString, _
                CType(IIf(checkBothTrans.Checked, 1, 0), Integer), _
                0, Convert.ToInt32(Fix(numericSceneChnageTime.Value)))

        Catch ex As Exception
        End Try
    End Sub

End Class
