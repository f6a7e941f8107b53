' Lets the user build mixing rectangles with the mouse, manage the rectangle and scene lists, and
' control file-stream playback on the video mixer. A mouse release first completes a source
' rectangle drawn on a capture panel and moves the user to the preview panel. A second release
' there completes the target rectangle, scales both to the mixer's input and output picture sizes,
' and adds them. Rectangle list entries pack stream and rectangle numbers into one Tag integer.
' Playback handlers take the stream from the selected device's Tag, call SetSeekingFile to point
' seeking at it, then read or set position through the mixer's IMediaSeeking view. Mixer events
' raised off the GUI thread are re-invoked onto it.
Imports VelneLor

Imports MLCAPTUREASFLib
Imports AVICAPTURELib
Imports RTMPCAPTURELib
Imports MLCHARGENLib
Imports DVCAPTURELib
Imports MGDECKLINKLib

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Mouse operations"

    ''' <summary>
    ''' Runs as a two-step state machine driven by m_bSourceRect and m_bTargetRect. m_rcSource and
    ''' m_rcTarget must already hold the press point in Left and Top. Width and height come from the
    ''' release point, so dragging up or left gives a negative size.
    ''' </summary>
    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles panelPreview.MouseUp, panelStream1.MouseUp, panelStream2.MouseUp, panelStream4.MouseUp, panelStream3.MouseUp, Me.MouseUp
        ' The source step runs only when a stream has been chosen; -1 in m_nStream means none.
        If m_bSourceRect AndAlso m_nStream <> -1 Then
            m_rcSource.Width = e.X - m_rcSource.Left
            m_rcSource.Height = e.Y - m_rcSource.Top

            labelHelp.Left = panelStream1.Left + 25
            labelHelp.Top = panelStream2.Top + 25
            labelHelp.Text = "Select Target Rectangle On Mixed Preview Window." & vbLf & "Right-Click for whole frame"
            labelHelp.Visible = True

            ' Giving labelDstRect the form as parent means the target check below fails on this
            ' same release, even though m_bTargetRect is set a few lines later. So one release
            ' cannot finish both steps.
            labelDstRect.Parent = Me

            Dim ptOrgPrev As Point = panelPreview.Location
            ' panelPreview.Location is in the form's client coordinates, so PointToScreen turns it
            ' into the screen point the cursor needs.
            System.Windows.Forms.Cursor.Position = PointToScreen(ptOrgPrev)

            m_bSourceRect = False
            m_bTargetRect = True
        End If
        ' The target step runs only after labelDstRect has been given panelPreview as its parent.
        ' e.X and e.Y are then relative to the panel that raised the event.
        If m_bTargetRect AndAlso labelDstRect.Parent Is panelPreview Then
            m_rcTarget.Width = e.X - m_rcTarget.Left
            m_rcTarget.Height = e.Y - m_rcTarget.Top

            labelSrcRect.Visible = False
            labelDstRect.Visible = False

            m_bTargetRect = False
            labelDstRect.Parent = Me
            labelHelp.Visible = False


            'add mixing rect
            If -1 <> m_nStream Then

                ' A failure anywhere in this block is shown. The stream is not enabled, the lists
                ' are not refreshed and m_bDirty stays unchanged.
                Try
                    Dim pProps As VM_VIDEO_PROPS
                    m_pMLVideoMixer.GetInputProps(m_nStream, pProps)
                    ' Converts panel pixels to picture pixels. For example, a 1920-wide input
                    ' shown on a 480-wide capture panel gives 4.0, so a source Left of 30 becomes
                    ' 120. Abs keeps the scale positive when nHeight is negative.
                    Dim dblSourceWidthScale As Double = CDbl(pProps.picProps.nWidth) / CDbl(m_panelCapture.Width)
                    Dim dblSourceHeightScale As Double = CDbl(System.Math.Abs(pProps.picProps.nHeight)) / CDbl(m_panelCapture.Height)

                    ' pProps is reused for output 0, so the input sizes must be read into the
                    ' scale factors before this call overwrites them.
                    m_pMLVideoMixer.GetOutputProps(0, pProps)
                    Dim dblTargetWidthScale As Double = CDbl(pProps.picProps.nWidth) / CDbl(panelPreview.Width)
                    Dim dblTargetHeightScale As Double = CDbl(System.Math.Abs(pProps.picProps.nHeight)) / CDbl(panelPreview.Height)

                    Dim mixRectangle As New VM_MIXING_RECT

                    mixRectangle.dblAlpha = 1.0
                    mixRectangle.nBorderWidth = 2
                    mixRectangle.nBorderColor = -1

                    ' Fix truncates toward zero. For example, 30.9 × 4.0 = 123.6 becomes 123, so
                    ' edges can shift by up to one picture pixel.
                    mixRectangle.rcSource.left = CInt(Fix(m_rcSource.Left * dblSourceWidthScale))
                    mixRectangle.rcSource.right = CInt(Fix(m_rcSource.Right * dblSourceWidthScale))
                    mixRectangle.rcSource.top = CInt(Fix(m_rcSource.Top * dblSourceHeightScale))
                    mixRectangle.rcSource.bottom = CInt(Fix(m_rcSource.Bottom * dblSourceHeightScale))
                    mixRectangle.rcTarget.left = CInt(Fix(m_rcTarget.Left * dblTargetWidthScale))
                    mixRectangle.rcTarget.right = CInt(Fix(m_rcTarget.Right * dblTargetWidthScale))
                    mixRectangle.rcTarget.top = CInt(Fix(m_rcTarget.Top * dblTargetHeightScale))
                    mixRectangle.rcTarget.bottom = CInt(Fix(m_rcTarget.Bottom * dblTargetHeightScale))

                    ' nIndex starts at -1 before SetInputRect, and its value afterwards is not
                    ' read here.
                    Dim nIndex As Integer = -1
                    m_pMLVideoMixer.SetInputRect(m_nStream, nIndex, mixRectangle)

                    'enable input stream
                    m_pMLVideoMixer.EnableStream(m_nStream, 1)

                    ' Both lists are refreshed so the new rectangle and the enabled stream appear
                    ' right away.
                    UpdateDeviceList()
                    UpdateRectList()
                    m_bDirty = True
                Catch ex As Exception
                    MessageBox.Show(Me, "Add mixing rectangle FAILED:" & vbLf & ex.ToString, "AlnoDex Vision Mixer")
                End Try
            End If

        End If
    End Sub

#End Region
#Region "Mixing rectangles"

    Private Sub buttonRemoveRect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonRemoveRect.Click

        If 0 < listRects.SelectedIndices.Count Then

            ' Tag packs the stream number into the high 16 bits and the rectangle number into the
            ' low 16. For example, &H20001 (131073) gives stream 2, rectangle 1.
            Dim nStreamAndRect As Integer = CInt(Fix(listRects.Items.Item(listRects.SelectedIndices(0)).Tag))
            Dim nStream As Integer = nStreamAndRect >> 16
            Dim nRectNumber As Integer = nStreamAndRect And &HFFFF

            ' Removal errors are ignored silently, and the list is rebuilt below either way so it
            ' matches the mixer's actual state.
            Try
                m_pMLVideoMixer.RemoveInputRect(nStream, nRectNumber)
                m_bDirty = True
            Catch ex As Exception
            End Try
        End If

        UpdateRectList()
    End Sub

    Private Sub buttonChangeRect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonChangeRect.Click

        If 0 < listRects.SelectedIndices.Count Then
            Dim nStreamAndRect As Integer = CInt(Fix(listRects.Items.Item(listRects.SelectedIndices(0)).Tag))

            m_formMixRect.m_nStreamNumber = nStreamAndRect >> 16
            m_formMixRect.m_nRectNumber = nStreamAndRect And &HFFFF
            m_formMixRect.m_pMLVideoMixer = m_pMLVideoMixer

            ' The stream, rectangle and mixer fields are set before Show and Init, so Init works
            ' on the newly selected rectangle. Hide then Show(Me) re-shows the form as owned by
            ' this one even if it was already open. m_bDirty is set whether or not anything is
            ' edited.
            m_formMixRect.Hide()
            m_formMixRect.Show(Me)
            m_formMixRect.Init()
            m_bDirty = True
        End If

    End Sub

    ''' <summary>
    ''' Double-clicking a rectangle behaves exactly like the Change button.
    ''' </summary>
    Private Sub listRects_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles listRects.DoubleClick
        buttonChangeRect_Click(sender, e)
    End Sub

#End Region

#Region "Mixing scenes"

    ''' <summary>
    ''' Rebuilds listScene from scratch on every call. Each row holds the name (image index 2), the
    ''' hotkey column and the description.
    ''' </summary>
    Private Sub UpdateSceneList()
        Dim nCount As Integer = 0
        Dim nIndex As Integer

        listScene.Items.Clear()

        Try
            '
            ' Enumerate available scenes
            '
            m_pMLVideoMixerScene.GetSceneCount(nCount)

            For nIndex = 0 To nCount - 1
                '
                ' Get scene name and description
                '
                Dim bstrName, bstrDescription As String
                ' Scenes are read by position 0 to nCount-1, so row order follows the mixer's
                ' scene order.
                m_pMLVideoMixerScene.GetSceneInfo(nIndex, bstrName, bstrDescription)

                ' ChrW(65 + nIndex) <= "Z"c gives scenes 0 to 25 the hotkeys Alt+A to Alt+Z. Scene
                ' 26 onwards gets an empty hotkey column.
                Dim lvi As System.Windows.Forms.ListViewItem = listScene.Items.Add(bstrName, 2)

                'assign hotkeys
                If ChrW(65 + nIndex) <= "Z"c Then
                    lvi.SubItems.Add("Alt+" & ChrW(65 + nIndex))
                Else
                    lvi.SubItems.Add("")
                End If
                lvi.SubItems.Add(bstrDescription)
            Next

        Catch ex As Exception
            MessageBox.Show(Me, "Create list of mixing scenes FAILED:" & vbLf & ex.ToString, "AlnoDex Vision Mixer")
            ' A failure to list scenes closes the whole form, not just the list.
            Me.Close()
        End Try


    End Sub

    Private Sub buttonAddScene_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonAddScene.Click

        Dim dlg As FormAddScene = New FormAddScene

        If System.Windows.Forms.DialogResult.OK = dlg.ShowDialog(Me) Then
            Try
                ' The scene is stored under the name and description typed in the dialog. On
                ' failure the list is not rebuilt, and no message is shown.
                m_pMLVideoMixerScene.AddCurrentScene(dlg.strName, dlg.strDesc)
                UpdateSceneList()
                m_bDirty = True
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub buttonRemoveScene_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonRemoveScene.Click

        If 0 < listScene.SelectedIndices.Count Then

            Try
                ' Scenes are removed by the name shown in the row's first column, not by position.
                ' The list is rebuilt afterwards even if removal failed.
                m_pMLVideoMixerScene.RemoveScene(listScene.Items.Item(listScene.SelectedIndices(0)).Text)
                m_bDirty = True
            Catch ex As Exception
            End Try

            UpdateSceneList()
        End If
    End Sub

    Private Sub buttonApplyScene_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonApplyScene.Click
        listScene_DoubleClick(sender, e)
    End Sub

    ''' <summary>
    ''' Applies the selected scene by name. The transition time is the numeric control's value
    ''' truncated by Fix, so 2.7 becomes 2.
    ''' </summary>
    Private Sub listScene_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles listScene.DoubleClick

        If 0 < listScene.SelectedIndices.Count Then

            Try
                m_pMLVideoMixerScene.SelectScene2(listScene.Items.Item(listScene.SelectedIndices(0)).Text, CInt(Fix(numericSceneChnageTime.Value)))
                m_bDirty = True
                ' Audio properties are refreshed only when the scene switch succeeded, because a
                ' throw skips this line.
                m_formAudMixer.UpdateAudioProperties()
            Catch ex As Exception
                MessageBox.Show(Me, "Select scene FAILED:" & vbLf & ex.ToString, "AlnoDex Vision Mixer")
            End Try

            ' These refreshes run even after a failed switch, keeping the device, rectangle and
            ' background views in line with the mixer.
            UpdateDeviceListState()
            UpdateRectList()
            UpdateBackround(False)
        End If
    End Sub

#End Region

#Region "File player"

    ''' <summary>
    ''' lDuration is in units of 1/10,000,000 second, and m_dblRate is used as frames per second.
    ''' For example, 3,725,000,000 is 372 s with a remainder of 5,000,000. At rate 25 that gives
    ''' 12.5, truncated to 12, so the result is "00:06:12:12".
    ''' </summary>
    Private Function RefTime2String(ByVal lDuration As Long) As String
        Dim nHours, nMinutes, nSeconds, nFrames As Long

        nSeconds = lDuration \ 10000000
        nHours = nSeconds \ 3600
        nMinutes = (nSeconds Mod 3600) \ 60
        lDuration -= nSeconds * 10000000
        nSeconds = nSeconds Mod 60
        nFrames = CLng(Fix(lDuration * m_dblRate / 10000000.0))

        Return nHours.ToString("00") & ":" & nMinutes.ToString("00") & ":" & nSeconds.ToString("00") & ":" & nFrames.ToString("00")
    End Function

    ''' <summary>
    ''' Same layout as RefTime2String, but the input is seconds as a Double. For example, 3725.48 at
    ''' rate 25 gives 1 h, 2 min, 5 s and 0.48 × 25 = 12 frames, so "01:02:05:12".
    ''' </summary>
    Private Function Dbl2String(ByVal dblDuration As Double) As String
        Dim nHours, nMinutes, nSeconds, nFrames As Long

        'Timecode
        Dim lDuration As Long
        lDuration = CLng(Fix(dblDuration))
        nHours = lDuration \ 3600
        nMinutes = (lDuration Mod 3600) \ 60
        dblDuration -= lDuration
        nSeconds = lDuration Mod 60
        nFrames = CLng(Fix(dblDuration * m_dblRate))

        Return nHours.ToString("00") & ":" & nMinutes.ToString("00") & ":" & nSeconds.ToString("00") & ":" & nFrames.ToString("00")
    End Function

    ''' <summary>
    ''' Two overloads give the same hh:mm:ss:ff text for the timecode structures of the two capture
    ''' libraries.
    ''' </summary>
    Private Function TC2Str(ByVal tcValue As MLCAPTUREASFLib.MG_TIMECODE) As String
        Dim nHours, nMinutes, nSeconds, nFrames As Long

        'Timecode
        nHours = tcValue.nHours
        nMinutes = tcValue.nMinutes
        nSeconds = tcValue.nSeconds
        nFrames = tcValue.nFrames

        Return nHours.ToString("00") & ":" & nMinutes.ToString("00") & ":" & nSeconds.ToString("00") & ":" & nFrames.ToString("00")
    End Function
    Private Function TC2Str(ByVal tcValue As DVCAPTURELib.MG_TIMECODE) As String
        Dim nHours, nMinutes, nSeconds, nFrames As Long

        'Timecode
        nHours = tcValue.nHours
        nMinutes = tcValue.nMinutes
        nSeconds = tcValue.nSeconds
        nFrames = tcValue.nFrames

        Return nHours.ToString("00") & ":" & nMinutes.ToString("00") & ":" & nSeconds.ToString("00") & ":" & nFrames.ToString("00")
    End Function

    ''' <summary>
    ''' Device list items hold their stream index in Tag. Only the first selected item is used.
    ''' </summary>
    Private Function GetSelStream() As Integer
        Try
            If 0 < listDevices.SelectedIndices.Count Then
                ' Returns -1 when nothing is selected or the Tag cannot be converted.
                ' Callers treat any negative value as no file stream.
                Return Fix(listDevices.SelectedItems(0).Tag)
            End If
        Catch ex As Exception
        End Try
        Return -1
    End Function


    ''' <summary>
    ''' Everything is disabled first and re-enabled only on success, so an exception leaves the file
    ''' controls disabled. A negative nStream points seeking at -1 and leaves the loop box and
    ''' position label disabled.
    ''' </summary>
    Private Sub UpdateFileProps(ByVal nStream As Integer)
        panelFiles.Enabled = False
        labelFileName.Visible = False
        labelFileName.Text = ""
        labelFileName.SendToBack()

        timerPos.Enabled = False
        checkBoxLoop.Enabled = False
        labelPosCur.Enabled = False

        Try
            If 0 <= nStream Then
                Dim pausedState As Integer = 0
                m_objVideoMixer.IsSoftPause(nStream, pausedState)
                If 0 <> pausedState Then
                    buttonPlayPause.Text = "Play"
                Else
                    buttonPlayPause.Text = "Pause"
                End If

                panelFiles.Enabled = True
                ' Calling the tick handler directly fills in the position right away instead of
                ' waiting for the next timer tick.
                timerPos_Tick(Me, New System.EventArgs())

                Dim nLoop As Integer = 0
                Dim lOffset As Integer = 0
                m_objVideoMixer.IsStreamLooped(nStream, nLoop, lOffset)
                checkBoxLoop.Checked = (0 <> nLoop)

                Dim strName As String
                Dim dblStart, dblEnd As Double

                dblStart = 0.0
                dblEnd = 0.0
                m_objVideoMixer.GetFileName(nStream, strName, dblStart, dblEnd)
                ' SetSeekingFile must come before any timer read, because later IMediaSeeking
                ' calls act on whichever stream it selected.
                m_objVideoMixer.SetSeekingFile(nStream)
                ' The range is appended only when both ends are non-negative and ordered. For
                ' example, at rate 25 this gives "clip [ 00:00:10:00 - 00:00:20:00 ]".
                If 0 <= dblStart AndAlso 0 <= dblEnd AndAlso dblStart < dblEnd Then
                    strName += " [ " + Dbl2String(dblStart) + " - " + Dbl2String(dblEnd) + " ]"
                End If
                labelFileName.Text = strName
                labelFileName.Visible = True
                labelFileName.SendToBack()
                labelFileName.BringToFront()

                timerPos.Enabled = True
                checkBoxLoop.Enabled = True
                labelPosCur.Enabled = True

            Else
                m_objVideoMixer.SetSeekingFile(-1)

                Dim pausedState As Integer = 0
                m_objVideoMixer.IsSoftPause(-1, pausedState)

                If 0 <> pausedState Then
                    buttonPlayPause.Text = "Play"
                Else
                    buttonPlayPause.Text = "Pause"
                End If

                timerPos.Enabled = True
                panelFiles.Enabled = True
            End If
        Catch ex As Exception
        End Try


    End Sub

    Private Sub buttonAddFake_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonAddFake.Click

        Try
            Dim nCount As Integer = 0
            m_objVideoMixer.GetInputStreamCount(nCount)
            ' New streams are refused once the mixer already reports four or more inputs.
            If 4 <= nCount Then
                MessageBox.Show(Me, "The Vision Mixer Sample supports 4 input streams." & vbLf & vbLf & "It is a limitation of sample application only:" & vbLf & "- The Vision Mixer SDK supports any number of streams.", "AlnoDex Vision Mixer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim nStream As Integer = 0
            ' Adding a file turns off capture initialisation and its panel; capture and file input
            ' are not set up together here.
            m_bCaptureInit = False
            panel3.Enabled = False

            m_objVideoMixer.Reset()

            m_objVideoMixer.AddFile("bars", 0.0, 0.0, nStream)

            m_bDirty = True
            checkBoxUseAudio.Enabled = False
        Catch ex As Exception
            MessageBox.Show(Me, "Error add '" & textBoxFile.Text & "' file." & vbLf & vbLf & vbLf & "Error:" & ex.ToString, "AlnoDex Vision Mixer")
            Exit Sub
        End Try

        ' The list is refreshed only after success, because the Catch exits early.
        UpdateDeviceList()
    End Sub

    '
    ' Change device options and properties
    '
    Private Sub buttonProps_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonProps.Click

        Try
            ' SelectedItems(0) throws when nothing is selected, and the Catch turns that into a
            ' silent no-op.
            Dim nIndex As Integer = Fix(listDevices.SelectedItems(0).Tag)
            If 0 <= nIndex Then
                m_formAddFile.m_pForm1 = Me
                m_formAddFile.m_pMixerConfig = m_objVideoMixer
                m_formAddFile.m_nStream = nIndex
                m_formAddFile.Hide()
                m_formAddFile.Show(Me)
                m_formAddFile.UpdateProps(False)
                m_bDirty = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub buttonAddFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonAddFile.Click

        Try
            Dim nCount As Integer = 0
            m_objVideoMixer.GetInputStreamCount(nCount)
            If 4 <= nCount Then
                MessageBox.Show(Me, "The Vision Mixer Sample supports 4 input streams." & vbLf & vbLf & "It is a limitation of sample application only:" & vbLf & "- The Vision Mixer SDK supports any number of streams.", "AlnoDex Vision Mixer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' An empty path opens the browse dialog first. If the user cancels, nothing is added.
            If textBoxFile.Text = "" Then
                buttonBrowse_Click(sender, e)
                If textBoxFile.Text = "" Then
                    Exit Sub
                End If
            End If

            Dim nStream As Integer = 0
            m_bCaptureInit = False
            panel3.Enabled = False

            m_objVideoMixer.Reset()

            m_objVideoMixer.AddFile(textBoxFile.Text, 0.0, 0.0, nStream)

            m_bDirty = True
            checkBoxUseAudio.Enabled = False
        Catch ex As Exception
            MessageBox.Show(Me, "Error add '" & textBoxFile.Text & "' file." & vbLf & vbLf & vbLf & "Error:" & ex.ToString, "AlnoDex Vision Mixer")
            Exit Sub
        End Try

        UpdateDeviceList()
    End Sub

    Private Sub buttonBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonBrowse.Click
        If Windows.Forms.DialogResult.OK = openFileSource.ShowDialog(Me) Then
            textBoxFile.Text = openFileSource.FileName
        End If
    End Sub

    Private Sub buttonPlayPause_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonPlayPause.Click
        Try
            ' A negative result from GetSelStream is passed to the mixer unchanged, just as
            ' UpdateFileProps uses -1 when no file stream is selected.
            Dim nStream As Integer = GetSelStream()
            Dim nPaused As Integer = 0
            m_objVideoMixer.IsSoftPause(nStream, nPaused)
            If 0 <> nPaused Then
                m_objVideoMixer.SoftPlay(nStream)
                buttonPlayPause.Text = "Pause"
            Else
                m_objVideoMixer.SoftPause(nStream)
                buttonPlayPause.Text = "Play"
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rewinding a file stream also resumes its playback. With no file stream selected, it only
    ''' rewinds with -1.
    ''' </summary>
    Private Sub buttonRewind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonRewind.Click
        Try
            Dim nStream As Integer = GetSelStream()
            If 0 <= nStream Then
                m_objVideoMixer.RewindToStart(nStream)
                m_objVideoMixer.SoftPlay(nStream)
            Else
                m_objVideoMixer.RewindToStart(-1)
            End If
        Catch ex As Exception
        End Try
    End Sub


    ' Change file and options
    '
    Public Sub buttonChangeName_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonChangeName.Click
        Try

            ' Does the same as buttonProps_Click, but reads the stream through GetSelStream, so an
            ' empty selection simply skips the block.
            Dim nStream As Integer = GetSelStream()
            If 0 <= nStream Then
                m_formAddFile.m_pForm1 = Me
                m_formAddFile.m_pMixerConfig = m_objVideoMixer
                m_formAddFile.m_nStream = nStream
                m_formAddFile.Hide()
                m_formAddFile.Show(Me)
                m_formAddFile.UpdateProps(False)
                m_bDirty = True
            End If

        Catch ex As Exception
        End Try
    End Sub

    '
    ' Switch between looping on/off
    '
    Private Sub checkBoxLoop_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles checkBoxLoop.CheckedChanged
        Dim nStream As Integer = GetSelStream()
        If 0 <= nStream Then
            Try
                ' The loop offset is always reset to 0; only the on or off flag comes from the
                ' checkbox.
                m_objVideoMixer.LoopStream(nStream, IIf(checkBoxLoop.Checked, 1, 0), 0)
            Catch ex As Exception
            End Try
        End If
    End Sub


    '
    ' Change position in file
    '
    Private Sub trackBarFilePos_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trackBarFilePos.Scroll
        ' While the thumb is being dragged, only the label is updated. The actual seek happens
        ' when mouse capture is released.
        Try
            Dim nStream As Integer = GetSelStream()
            If 0 <= nStream Then
                m_objVideoMixer.SetSeekingFile(nStream)

                Dim seeking As VelneLor.IMediaSeeking = m_objVideoMixer
                Dim duration As Long = 0

                seeking.GetDuration(duration)
                ' Maps the slider onto the duration. For example, with Maximum 1000, Value 250 and
                ' a duration of 600,000,000, pos is 150,000,000, shown as "00:00:15:00".
                Dim pos As Long = trackBarFilePos.Value * duration / trackBarFilePos.Maximum

                labelPosCur.Text = RefTime2String(pos) & " / " & RefTime2String(duration)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub trackBarFilePos_MouseCaptureChanged(ByVal sender As Object, ByVal e As EventArgs) Handles trackBarFilePos.MouseCaptureChanged
        ' Losing capture marks the end of a click or drag, and the seek is made once at that
        ' point.
        If Not trackBarFilePos.Capture Then
            Try
                Dim nStream As Integer = GetSelStream()
                If 0 <= nStream Then
                    m_objVideoMixer.SetSeekingFile(nStream)
                Else
                    m_objVideoMixer.SetSeekingFile(-1)
                End If

                Dim seeking As VelneLor.IMediaSeeking = m_objVideoMixer
                Dim duration As Long = 0
                Dim pos As Long
                seeking.GetDuration(duration)
                pos = trackBarFilePos.Value * duration / trackBarFilePos.Maximum
                ' The current position is set to pos with flag 1, and the stop argument gets the
                ' same value with flag 0.
                seeking.SetPositions(pos, 1, pos, 0)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub trackBarFilePos_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles trackBarFilePos.MouseDown
        Dim rect As Rectangle = trackBarFilePos.ClientRectangle
        ' Maps the click's x to a value, assuming a 12-pixel margin on each side. For example,
        ' width 224, x 112 and Maximum 1000 give 100 × 1000 / 200 = 500. The result is then
        ' clamped to 0 to Maximum, so the capture release seeks to the clicked point.
        Dim pos As Integer = (e.X - 12) * trackBarFilePos.Maximum / (rect.Width - 24)
        pos = IIf(pos > 0, pos, 0)
        pos = IIf(pos < trackBarFilePos.Maximum, pos, trackBarFilePos.Maximum)
        trackBarFilePos.Value = pos
    End Sub


    Private Sub timerPos_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timerPos.Tick
        ' Updates are skipped while the thumb is held, so the timer does not pull the slider back
        ' during a drag.
        If Not trackBarFilePos.Capture Then
            Try
                Dim nStream As Integer = GetSelStream()
                If nStream >= 0 Then
                    m_objVideoMixer.SetSeekingFile(nStream)
                    Dim seeking As VelneLor.IMediaSeeking = m_objVideoMixer
                    Dim duration As Long = 0
                    seeking.GetDuration(duration)
                    Dim pos As Long = 0
                    seeking.GetCurrentPosition(pos)
                    ' For example, pos 150,000,000 of 600,000,000 with Maximum 1000 moves the
                    ' slider to 250.
                    trackBarFilePos.Value = CInt(Fix(pos * trackBarFilePos.Maximum / duration))
                    labelPosCur.Text = RefTime2String(pos) & " / " & RefTime2String(duration)
                End If
            Catch ex As Exception
            End Try
        End If

    End Sub

    Private Sub VideoMixer_OnEvent(ByVal _lEventCode As Integer, ByVal _lParam1 As Integer, ByVal _lParam2 As Integer, ByVal _lExtParam As Integer)
        Dim asyncOnEvent As VideoMixer_OnEvent_Callback

        ' Events arriving after the form is disposed are dropped before any Invoke is tried.
        If IsDisposed Then
            Exit Sub
        End If

        ' We need to use Invoke to process event synchronously within the 
        ' main GUI thread. Otherwise the GUI may be blocked for a noticeable
        ' amount of time while processing the events.

        If Me.InvokeRequired Then
            ' The delegate points back at this method, so the GUI thread runs it again and then
            ' takes the non-invoke path.
            asyncOnEvent = AddressOf VideoMixer_OnEvent
            Invoke(asyncOnEvent, _lEventCode, _lParam1, _lParam2, _lExtParam)
            Exit Sub
        End If

        Try
            Select Case _lEventCode
                ' Code 32769 is handled by doing nothing.
                Case 32769
                    ' ProcAmp parameters adjusted using custom GUI
                Case 1

                    ' Available input streams
                    ' have changed, update GUI

                    Dim nStream As Long = _lExtParam And &HFFFF
                    ' The extra parameter packs the stream number in its low 16 bits and a window
                    ' value in its high 16. The device list is refreshed only when the stream is
                    ' within the list's item count and the window value is non-negative.
                    Dim nWnd As Long = _lExtParam >> 16

                    If 0 <= nStream AndAlso nStream < listDevices.Items.Count Then
                        Dim i As Integer
                        For i = 0 To listDevices.Items.Count - 1
                            If CInt(Fix(listDevices.Items.Item(i).Tag)) = nStream Then
                                Exit For
                            End If
                        Next

                        If 0 <= nWnd Then
                            UpdateDeviceList()
                        End If
                    End If

                Case 31

                    ' ASIO device is lost and no more
                    ' available. Inform user and show
                    ' audio mixer setup dialog

                    If 0 <= _lExtParam AndAlso _lExtParam < listDevices.Items.Count Then
                        ' _lExtParam is used as a row index into listDevices, and the device name
                        ' is read from the row's second column.
                        MessageBox.Show("The '" & listDevices.Items.Item(_lExtParam).SubItems.Item(1).Text & "' lost, please initialize Vision Mixer again...", "AlnoDex Vision Mixer")
                        UpdateDeviceList()
                        UpdateVidDeviceSelector(0, True)
                        ' After the lost-device message and refreshes, the configuration dialog is
                        ' opened so the mixer can be set up again.
                        buttonConfig_Click(Me, New System.EventArgs())
                    End If
                Case Else
            End Select

        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
