' Connects Form1's stream controls to the mixer objects m_objVideoMixer and m_pMLVideoMixer. The
' device list enables and disables streams, changes their order and opens the property and chroma
' forms. Other controls drive preview, audio, background and the list of mixing rectangles. Most
' handlers turn a control's state into a 0/1 integer and make one mixer call inside a Try, so a
' failing call leaves the mixer and the UI unchanged. GetSelStream supplies the selected stream to
' the order buttons, the chroma form, UpdateRectList and rectangle drawing. Drawing a rectangle
' runs in steps: buttonAddRect arms m_bSourceRect, MouseDown anchors a corner on a stream panel,
' and MouseMove stretches it, with m_bTargetRect doing the same on panelPreview.
Imports VelneLor

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sizes panelInputs to end 4 px past buttonAddFake's right edge and buttonApply's bottom edge,
    ''' and sets listDevices to 280 px wide. Because the offsets use +=, each click moves
    ''' listDevices another 8 px right and down.
    ''' </summary>
    Private Sub buttonConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonConfig.Click

        panelInputs.Width = buttonAddFake.Right + 4
        Me.panelInputs.Height = buttonApply.Bottom + 4

        listDevices.Width = 280
        listDevices.Left += 8
        listDevices.Top += 8

        panelInputs.BorderStyle = BorderStyle.FixedSingle
    End Sub

    ''' <summary>
    ''' ItemCheck is raised before the check state changes, so assigning e.NewValue here still
    ''' decides the final state.
    ''' </summary>
    Private Sub listDevices_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles listDevices.ItemCheck
        Try
            ' The cursor is converted to list coordinates, and an X left of column 0's right edge
            ' counts as a click on the check column.
            If (listDevices.PointToClient(Cursor.Position).X < listDevices.Columns(0).Width) Then

                If (e.CurrentValue <> e.NewValue) Then
                    Dim nEnable As Integer = IIf(e.NewValue = CheckState.Checked, 1, 0)
                    ' Each item's Tag holds its stream index, which need not equal the item's
                    ' position in the list.
                    Dim nStream As Integer = CInt(Fix(listDevices.Items(e.Index).Tag))

                    Dim nWasEnabled As Integer = 0
                    ' Reads the mixer's current state so the mixer is only called on a real
                    ' change, e.g. checking an item whose stream is already enabled makes no call.
                    m_pMLVideoMixer.IsStreamEnabled(nStream, nWasEnabled)

                    ' Compares both values as zero or nonzero, so any nonzero value from
                    ' IsStreamEnabled counts as enabled.
                    If ((nEnable = 0) <> (nWasEnabled = 0)) Then
                        m_pMLVideoMixer.EnableStream(nStream, nEnable)
                        ' The audio flag is the inverse of the enable flag: enabling (1) sends 0
                        ' to unmute, and disabling (0) sends 1 to mute.
                        m_objVideoMixer.MuteAudio(nStream, IIf(nEnable = 0, 1, 0))
                    End If
                End If
            Else
                ' A click outside the check column while the list has focus is cancelled by
                ' restoring the old value; without focus the change goes through.
                If (listDevices.Focused) Then
                    e.NewValue = e.CurrentValue
                End If
            End If
        Catch ex As Exception
            ' Reverting the checkbox keeps it matching the mixer state after a failed call.
            e.NewValue = e.CurrentValue
            MessageBox.Show(Me, "Enable or disable stream FAILED:" & ControlChars.Lf & ex.ToString, "AlnoDex Vision Mixer")
        End Try
    End Sub

    ''' <summary>
    ''' A double-click to the right of the check column opens m_formAddFile for the first selected
    ''' stream; any exception is swallowed.
    ''' </summary>
    Private Sub listDevices_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles listDevices.DoubleClick
        Try
            If (listDevices.PointToClient(Cursor.Position).X > listDevices.Columns(0).Width) AndAlso (listDevices.SelectedIndices.Count > 0) Then
                Dim nStream As Integer = CInt(Fix(listDevices.SelectedItems.Item(0).Tag))
                If (nStream >= 0) Then
                    m_formAddFile.m_pForm1 = Me
                    m_formAddFile.m_pMixerConfig = m_objVideoMixer
                    m_formAddFile.m_nStream = nStream
                    ' Form.Show(owner) throws if the form is already visible, so hiding it first
                    ' lets a form that is already open be shown again with this form as owner.
                    m_formAddFile.Hide()

                    m_formAddFile.Show(Me)
                    ' UpdateProps runs after m_pForm1, m_pMixerConfig and m_nStream have been set
                    ' above.
                    m_formAddFile.UpdateProps(False)

                    m_bDirty = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enables the remove button and the property group only while a row is selected, then
    ''' refreshes the file properties for that stream.
    ''' </summary>
    Private Sub listDevices_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listDevices.SelectedIndexChanged

        If (listDevices.SelectedIndices.Count > 0) Then
            Me.buttonRemove.Enabled = True
            Me.groupInputStreamProps.Enabled = True

            Dim nEnabled As Integer = 0
            Dim nOrder As Integer = 0

            Try
                Dim nIndex As Integer = GetSelStream()

                m_pMLVideoMixer.IsStreamEnabled(nIndex, nEnabled)
                m_objVideoMixer.GetStreamOrder(nIndex, nOrder)

                UpdateFileProps(nIndex)
            Catch ex As System.Exception

            End Try

            ' The label uses the 1-based list position, e.g. the first row gives "Stream 1 To".
            labelTransFrom.Text = "Stream " & (listDevices.SelectedIndices.Item(0) + 1).ToString & " To"
            ' Stores the list position, not the stream index held in the Tag.
            m_nSelStreamOrder = listDevices.SelectedIndices.Item(0)

        Else
            Me.buttonRemove.Enabled = False
            Me.groupInputStreamProps.Enabled = False

            ' UpdateFileProps receives -1 when no row is selected.
            UpdateFileProps(-1)
        End If

        ' Runs in both branches, so the rectangle list always shows either the selected stream or
        ' every stream.
        UpdateRectList()
        Return
    End Sub

    ''' <summary>
    ''' Moves the selected stream one place earlier, e.g. order 2 becomes 1. The rearrange checkbox
    ''' is passed as 1/0, and the scene change time is truncated to a whole number.
    ''' </summary>
    Private Sub buttonStreamUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonStreamUp.Click

        Dim nStream As Integer = GetSelStream()
        If (nStream <> -1) Then
            Try
                Dim nOrder As Integer = 0
                m_objVideoMixer.GetStreamOrder(nStream, nOrder)
                nOrder = nOrder - 1

                m_objVideoMixer.SetStreamOrder(nStream, nOrder, CInt(IIf(Me.checkBoxRearrangeScene.Checked, 1, 0)), CInt(Fix(Me.numericSceneChnageTime.Value)))

                ' Assigning ListViewItemSorter also makes the ListView sort again, this time with
                ' the comparer built on m_pMLVideoMixerScene.
                listDevices.Sort()

                listDevices.ListViewItemSorter = New ListViewItemComparer(Me.m_pMLVideoMixerScene)

                ' The early Return means a failing call skips UpdateDeviceListState.
                UpdateDeviceListState()
                Return

            Catch ex As System.Exception
            End Try
        End If

        Return
    End Sub

    ''' <summary>
    ''' Works like buttonStreamUp_Click but adds 1, e.g. order 2 becomes 3.
    ''' </summary>
    Private Sub buttonStreamDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonStreamDown.Click
        Dim nStream As Integer = GetSelStream()
        If (nStream <> -1) Then
            Try
                Dim nOrder As Integer = 0
                m_objVideoMixer.GetStreamOrder(nStream, nOrder)
                nOrder = nOrder + 1

                m_objVideoMixer.SetStreamOrder(nStream, nOrder, CInt(IIf(Me.checkBoxRearrangeScene.Checked, 1, 0)), CInt(Fix(Me.numericSceneChnageTime.Value)))

                listDevices.Sort()

                listDevices.ListViewItemSorter = New ListViewItemComparer(Me.m_pMLVideoMixerScene)

                UpdateDeviceListState()
                Return
            Catch ex As System.Exception
            End Try
        End If

        Return
    End Sub

    ''' <summary>
    ''' Sends the four preview checkboxes to streams 0 to 3 in order. When _bDisableAll is True,
    ''' every stream gets 0 whatever its box shows. A failure stops the remaining calls, because all
    ''' four share one Try.
    ''' </summary>
    Private Sub UpdateStreamPreview(ByVal _bDisableAll As Boolean)
        Try
            m_objVideoMixer.EnableStreamPreview(0, CInt(IIf((checkStream1.Checked AndAlso Not _bDisableAll), 1, 0)))
            m_objVideoMixer.EnableStreamPreview(1, CInt(IIf((checkStream2.Checked AndAlso Not _bDisableAll), 1, 0)))
            m_objVideoMixer.EnableStreamPreview(2, CInt(IIf((checkStream3.Checked AndAlso Not _bDisableAll), 1, 0)))
            m_objVideoMixer.EnableStreamPreview(3, CInt(IIf((checkStream4.Checked AndAlso Not _bDisableAll), 1, 0)))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens m_formChroma for the selected stream and passes the name shown in the row's second
    ''' column.
    ''' </summary>
    Private Sub buttonChroma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonChroma.Click
        If (listDevices.SelectedIndices.Count > 0) Then
            m_formChroma.m_nStream = GetSelStream()

            m_formChroma.m_sStreamName = listDevices.SelectedItems.Item(0).SubItems(1).Text

            m_formChroma.m_pMLVideoMixer = m_pMLVideoMixer

            ' Hides before Show(Me), as for m_formAddFile, and calls Init only after the fields
            ' above are set.
            m_formChroma.Hide()
            m_formChroma.Show(Me)

            m_formChroma.Init()

            m_bDirty = True
        End If
        Return
    End Sub

#Region " stream preview checkboxes "
    ''' <summary>
    ''' Each preview checkbox sends all four states again, not only its own.
    ''' </summary>
    Private Sub checkStream1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkStream1.CheckedChanged
        UpdateStreamPreview(False)
    End Sub

    Private Sub checkStream2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkStream2.CheckedChanged
        UpdateStreamPreview(False)
    End Sub

    Private Sub checkStream3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkStream3.CheckedChanged
        UpdateStreamPreview(False)
    End Sub

    Private Sub checkStream4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkStream4.CheckedChanged
        UpdateStreamPreview(False)
    End Sub
#End Region

    Private Sub buttonFullScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonFullScreen.Click
        Try
            ' Turns full screen on for output 0; every MouseDown in Form1_MouseDown turns it off
            ' again with 0.
            m_objVideoMixer.FullScreen(0, 1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub checkKeepAspect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkKeepAspect.CheckedChanged
        Try
            m_objVideoMixer.KeepAspect(0, CInt(IIf(checkKeepAspect.Checked, 1, 0)))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub checkBoxVideo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxVideo.CheckedChanged
        Try
            m_objVideoMixer.EnableVideo(0, CInt(IIf(checkBoxVideo.Checked, 1, 0)))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub buttonPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonPreview.Click
        Try
            ' Each click opens a new FormPreview window bound to m_objVideoMixer.
            Dim pPreview As New FormPreview()
            pPreview.m_pMGSrcObject = m_objVideoMixer
            pPreview.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Takes a snapshot as a GDI bitmap handle held in an Integer, offers to save it as BMP, then
    ''' frees it.
    ''' </summary>
    Private Sub buttonBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonBitmap.Click
        Try
            Dim hBitmap As Integer = 0
            Dim bCaptureFromDSSource As Boolean = False

            If (bCaptureFromDSSource) Then
                Dim sDeviceName, sDeviceClsName As String
                Dim obj As Object
                m_objVideoMixer.GetInputDevice(0, sDeviceName, sDeviceClsName, obj)

                Dim pIMG As IMGObject = CType(obj, IMGObject)
                pIMG.CaptureVideoFrame(hBitmap, eMGCaptureFields.MGCAPTURE_FIELDS_AUTO)
            Else
                ' CaptureBitmap fills hBitmap with the handle that is wrapped below.
                m_objVideoMixer.CaptureBitmap(hBitmap, 0)
            End If

            Dim ptr As New IntPtr(hBitmap)
            ' Bitmap.FromHbitmap copies the pixels into a managed Bitmap, so the handle still has
            ' to be released separately.
            Dim b As Bitmap = Bitmap.FromHbitmap(ptr)

            Dim dlg As New SaveFileDialog()
            dlg.Filter = "BMP Files (*.bmp)|*.bmp"
            dlg.DefaultExt = ".bmp"

            If (dlg.ShowDialog(Me) = DialogResult.OK) Then
                b.Save(dlg.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
            End If
            b.Dispose()

            ' Releases the GDI handle after the managed copy is disposed, whether or not the user
            ' saved.
            Form1.DeleteObject(ptr)

        Catch ex As Exception
            MessageBox.Show(Me, "Snapshot FAILED:" & ControlChars.Lf & ex.ToString, "AlnoDex Vision Mixer")
        End Try


    End Sub

    ''' <summary>
    ''' Reads audio support, enable state and both channel volumes from the mixer and shows them in
    ''' the audio panel. The two channels are averaged, e.g. left 0.4 and right 0.6 give 0.5, which
    ''' is 50 on a slider with Maximum 100 and the label "50%".
    ''' </summary>
    Private Sub UpdateAudio()

        Try
            Dim bAudioSupported As Integer = 0
            m_objVideoMixer.IsAudioSupported(bAudioSupported)

            ' panelAudio is disabled when the mixer reports no audio support.
            Me.panelAudio.Enabled = (bAudioSupported <> 0)

            Dim bAudioEnabled As Integer = 0
            m_objVideoMixer.IsAudioEnabled(0, bAudioEnabled)
            ' Setting Checked here raises checkBoxAudio_CheckedChanged when the value changes,
            ' which sends the same state back to the mixer.
            checkBoxAudio.Checked = (bAudioEnabled <> 0)

            Dim lvolLeft As Double = 0
            Dim lvolRight As Double = 0

            m_objVideoMixer.GetAudioVolume(0, 0, lvolLeft)
            m_objVideoMixer.GetAudioVolume(0, 1, lvolRight)

            Dim average As Double = (lvolLeft + lvolRight) / 2

            ' The value is clamped to the slider range, e.g. an average of 1.2 with Maximum 100
            ' gives 120, which becomes 100.
            trackBarAudio.Value = Math.Max(trackBarAudio.Minimum, Math.Min(trackBarAudio.Maximum, CInt(Fix(average * trackBarAudio.Maximum))))
            labelAudioVolume.Text = (average * 100).ToString("N0") & "%"
        Catch ex As Exception

        End Try

    End Sub

    Private Sub checkBoxAudio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxAudio.CheckedChanged
        Try
            m_objVideoMixer.EnableAudio(0, CInt(IIf(checkBoxAudio.Checked, 1, 0)))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub trackBarAudio_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trackBarAudio.Scroll
        Try
            ' Maps the slider to 0..1, e.g. 25 of 100 gives 0.25, and sets both channels 0 and 1
            ' to that value.
            Dim fVolume As Double = (CDbl(trackBarAudio.Value) / CDbl(trackBarAudio.Maximum))
            m_objVideoMixer.SetAudioVolume(0, 0, fVolume)
            m_objVideoMixer.SetAudioVolume(0, 1, fVolume)

            labelAudioVolume.Text = (fVolume * 100).ToString("N0") & "%"
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Setting Value in code does not raise Scroll, so the jump made in MouseDown reaches the mixer
    ''' only through this handler.
    ''' </summary>
    Private Sub trackBarAudio_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles trackBarAudio.MouseCaptureChanged
        trackBarAudio_Scroll(sender, e)
    End Sub

    ''' <summary>
    ''' Moves the slider to the clicked point, assuming an 8 px margin on each side. With a width of
    ''' 216 and Maximum 100, a click at X=108 gives 100*100/200 = 50.
    ''' </summary>
    Private Sub trackBarAudio_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trackBarAudio.MouseDown
        Dim r As Rectangle = trackBarAudio.ClientRectangle

        ' CInt rounds the Double result to the nearest integer, and the two lines below clamp it
        ' to 0..Maximum.
        Dim nValue As Integer = CInt(((e.X - 8) * trackBarAudio.Maximum) / (r.Width - 16))

        nValue = CInt(IIf(nValue > 0, nValue, 0))
        nValue = CInt(IIf(nValue < trackBarAudio.Maximum, nValue, trackBarAudio.Maximum))

        trackBarAudio.Value = nValue
    End Sub

    ''' <summary>
    ''' When _bSet is True, sends the radio buttons, colour swatch and file name to the mixer; when
    ''' False, reads the mixer's background back into those controls.
    ''' </summary>
    Private Sub UpdateBackround(ByVal _bSet As Boolean)
        If (_bSet) Then
            ' None is not sent as a type of its own: it is sent as a colour background with value 0,
            ' and reading back a colour of 0 selects None. So pure black cannot be told apart from
            ' no background.
            Dim nType As eVM_Background = IIf(radioBGPicture.Checked, eVM_Background.VM_BACKGROUND_PICTURE, eVM_Background.VM_BACKGROUND_COLOR)

            Try
                ' A picture background chosen with no file yet opens the file dialog; cancelling
                ' it resets the controls to the mixer's current state.
                If (openFileBackground.FileName = "") AndAlso (nType = eVM_Background.VM_BACKGROUND_PICTURE) Then
                    If (openFileBackground.ShowDialog(Me) <> DialogResult.OK) Then
                        UpdateBackround(False)
                        Return
                    End If
                End If

                ' Sends the file name with every type. The colour argument is 0 for None and the
                ' swatch colour otherwise.
                m_objVideoMixer.SetBackground(nType, CInt(IIf(radioBGNone.Checked, 0, Color2RGB(labelBackgroundColor.BackColor))), openFileBackground.FileName)

                m_bDirty = True
            Catch ex As Exception
                ' On failure the controls are reset from the mixer, and a message is shown only
                ' when a picture was being set.
                UpdateBackround(False)

                If (nType = eVM_Background.VM_BACKGROUND_PICTURE) Then
                    MessageBox.Show("Error load '" & openFileBackground.FileName & "' image file." & ControlChars.Lf & _
                        "Check file format." & ControlChars.Lf & ControlChars.Lf & ControlChars.Lf & _
                        "Note: Only 32 or 24 bit BMP images or JPEG images supported.", "AlnoDex Vision Mixer")
                End If
            End Try
        Else
            Dim nRGBColor As Integer = 0
            Dim sFileName As String = ""
            Dim nType As eVM_Background = eVM_Background.VM_BACKGROUND_DISABLED

            Try
                ' If GetBackground throws, nType stays VM_BACKGROUND_DISABLED and the code below
                ' selects None.
                m_objVideoMixer.GetBackground(nType, nRGBColor, sFileName)
            Catch ex As Exception

            End Try

            If (nType = eVM_Background.VM_BACKGROUND_COLOR) Then
                If (nRGBColor <> 0) Then
                    radioBGColor.Checked = True
                    labelBackgroundColor.BackColor = RGB2Color(nRGBColor)
                Else
                    radioBGNone.Checked = True
                End If
            ElseIf (nType = eVM_Background.VM_BACKGROUND_PICTURE) Then
                radioBGPicture.Checked = True
                openFileBackground.FileName = sFileName
            Else
                radioBGNone.Checked = True
            End If
        End If

        Return
    End Sub

    ''' <summary>
    ''' Acts only while one of the three radios has focus, so Checked changes made by
    ''' UpdateBackround(False) are not sent back to the mixer.
    ''' </summary>
    Private Sub radioBG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioBGPicture.CheckedChanged, radioBGColor.CheckedChanged, radioBGNone.CheckedChanged
        If Me.radioBGColor.Focused OrElse radioBGNone.Focused OrElse radioBGPicture.Focused Then
            UpdateBackround(True)
        End If

        Return
    End Sub

    Private Sub buttonBackgroundBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonBackgroundBrowse.Click
        If (openFileBackground.ShowDialog(Me) = DialogResult.OK) Then
            UpdateBackround(True)
        End If
    End Sub

    Private Sub labelBackgroundColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labelBackgroundColor.Click
        ' The colour dialog opens on the swatch's current colour.
        colorBackground.Color = labelBackgroundColor.BackColor
        If (colorBackground.ShowDialog() = DialogResult.OK) Then
            labelBackgroundColor.BackColor = colorBackground.Color
            UpdateBackround(True)
        End If
        Return
    End Sub

    ''' <summary>
    ''' Rebuilds listRects from the mixer: only the selected stream's rectangles when a row is
    ''' selected, otherwise those of every stream. Stream names are fetched only in the all-streams
    ''' case.
    ''' </summary>
    Private Sub UpdateRectList()

        Dim nSelStream As Integer = -1
        If (listDevices.SelectedIndices.Count > 0) Then
            nSelStream = GetSelStream()
        End If

        listRects.Items.Clear()

        Dim nCount As Integer = 0

        Try
            m_pMLVideoMixer.GetStreamCount(nCount)

            Dim nStream As Integer
            For nStream = 0 To nCount - 1
                If (nSelStream < 0) OrElse (nStream = nSelStream) Then
                    Dim sStreamName As String = ""

                    If (nSelStream < 0) Then
                        Dim sType As String
                        Dim obj As Object
                        Try
                            ' A stream whose GetInputDevice call fails is skipped entirely, with
                            ' no rows added for it.
                            m_objVideoMixer.GetInputDevice(nStream, sStreamName, sType, obj)
                        Catch ex As Exception
                            Continue For
                        End Try
                    End If

                    Dim nRectCount As Integer = 0
                    m_pMLVideoMixer.GetInputRectCount(nStream, nRectCount)

                    Dim nRect As Integer
                    Dim pMixingRct As VM_MIXING_RECT
                    For nRect = 0 To nRectCount - 1
                        m_pMLVideoMixer.GetInputRect(nStream, nRect, pMixingRct)

                        ' Source and target rectangles are both shown as "[left, top] - [right,
                        ' bottom]".
                        Dim sSrc As String = "[" & pMixingRct.rcSource.left.ToString & ", " + pMixingRct.rcSource.top.ToString & "]"
                        sSrc += " - [" & pMixingRct.rcSource.right.ToString & ", " + pMixingRct.rcSource.bottom.ToString & "]"

                        Dim sTrg As String = "[" & pMixingRct.rcTarget.left.ToString & ", " + pMixingRct.rcTarget.top.ToString & "]"
                        sTrg += " - [" & pMixingRct.rcTarget.right.ToString & ", " + pMixingRct.rcTarget.bottom.ToString & "]"

                        Dim pItem As ListViewItem = listRects.Items.Add(sStreamName)
                        pItem.SubItems.Add(sSrc)
                        pItem.SubItems.Add(sTrg)
                        ' Alpha is shown as a percentage, e.g. 0.5 gives "50%".
                        pItem.SubItems.Add((pMixingRct.dblAlpha * 100).ToString("N0") & "%")

                        ' Packs the stream into the high 16 bits and the rectangle into the low 16
                        ' bits, e.g. stream 2 and rect 3 give 131072 + 3 = 131075.
                        pItem.Tag = (nStream << 16) Or nRect
                    Next
                End If
            Next

        Catch ex As System.Exception
            ' On failure the message is shown and the column widths below are left unchanged.
            MessageBox.Show(Me, "Create list of mixing rectangles FAILED:" & ControlChars.Lf & ex.ToString, "AlnoDex Vision Mixer")
            Return
        End Try

        ' A width of -2 sizes a column to fit its header and contents. Column 0 gets width 0 and
        ' is hidden when a single stream is shown, because its names were not fetched.
        listRects.Columns(0).Width = IIf(nSelStream < 0, -2, 0)
        listRects.Columns(1).Width = -2
        listRects.Columns(2).Width = -2
        listRects.Columns(3).Width = -2

        Return
    End Sub

    ''' <summary>
    ''' The remove and change buttons are enabled only while a rectangle row is selected.
    ''' </summary>
    Private Sub listRects_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listRects.SelectedIndexChanged

        If (listRects.SelectedIndices.Count > 0) Then
            buttonRemoveRect.Enabled = True
            buttonChangeRect.Enabled = True
        Else
            buttonRemoveRect.Enabled = False
            buttonChangeRect.Enabled = False
        End If

        Return
    End Sub

#Region " add/remove or change  rects "
    ''' <summary>
    ''' Starts drawing a source rectangle: it shows help over the preview, moves the cursor onto the
    ''' selected stream's panel and arms m_bSourceRect. Streams 1 to 3 use panels 2 to 4; stream 0
    ''' and no selection use panelStream1.
    ''' </summary>
    Private Sub buttonAddRect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAddRect.Click
        labelHelp.Left = panelPreview.Left + 25
        labelHelp.Top = panelPreview.Top + 25
        labelHelp.Text = "Select Target Rectangle On Source Preview Window." & ControlChars.Lf & "Right-Click for whole frame"
        labelHelp.Visible = True

        Dim pt As Point = panelStream1.Location
        If (listDevices.SelectedIndices.Count > 0) Then
            If (GetSelStream() = 1) Then
                pt = panelStream2.Location
            ElseIf (GetSelStream() = 2) Then
                pt = panelStream3.Location
            ElseIf (GetSelStream() = 3) Then
                pt = panelStream4.Location
            End If
        End If

        ' Moves the cursor to the panel's Location converted to screen coordinates through this
        ' form.
        Cursor.Position = Me.PointToScreen(pt)

        ' Resets m_nStream to -1 so MouseMove ignores movement until MouseDown picks a panel.
        m_nStream = -1
        m_bSourceRect = True

        Return
    End Sub

    ''' <summary>
    ''' Every mouse press leaves full screen first. In source mode a press on a stream panel picks
    ''' that stream and anchors the rectangle, and a press anywhere else cancels the mode; target
    ''' mode works the same way with panelPreview.
    ''' </summary>
    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, _
    panelStream1.MouseDown, panelStream2.MouseDown, panelStream3.MouseDown, panelStream4.MouseDown, _
    panelPreview.MouseDown
        Try
            m_objVideoMixer.FullScreen(0, 0)
        Catch ex As Exception
        End Try

        If (m_bSourceRect) Then
            If (sender.Equals(panelStream1)) Then
                m_nStream = 0
                m_panelCapture = panelStream1
                labelSrcRect.Parent = panelStream1
            ElseIf (sender.Equals(panelStream2)) Then
                m_nStream = 1
                m_panelCapture = panelStream2
                labelSrcRect.Parent = panelStream2
            ElseIf (sender.Equals(panelStream3)) Then
                m_nStream = 2
                m_panelCapture = panelStream3
                labelSrcRect.Parent = panelStream3
            ElseIf (sender.Equals(panelStream4)) Then
                m_nStream = 3
                m_panelCapture = panelStream4
                labelSrcRect.Parent = panelStream4
            Else
                labelHelp.Visible = False
                labelSrcRect.Visible = False

                m_bSourceRect = False
                Return
            End If

            ' e.X and e.Y are relative to the panel that was pressed, so the rectangle is stored
            ' in that panel's coordinates.
            Dim pt As New Point(e.X, e.Y)

            m_rcSource.Location = pt
            labelSrcRect.Location = pt
            labelSrcRect.Visible = True
            labelSrcRect.Width = 1
            labelSrcRect.Height = 1
            ' Sending the label to the back and then to the front leaves it on top of the panel's
            ' other controls.
            labelSrcRect.SendToBack()
            labelSrcRect.BringToFront()

        ElseIf (m_bTargetRect) Then
            If (sender.Equals(panelPreview)) Then
                labelDstRect.Parent = panelPreview
            Else
                ' A press outside panelPreview ends target mode and moves labelDstRect back onto
                ' the form.
                labelDstRect.Parent = Me
                labelHelp.Visible = False
                labelSrcRect.Visible = False

                m_bTargetRect = False
                Return
            End If

            Dim pt As New Point(e.X, e.Y)

            m_rcTarget.Location = pt
            labelDstRect.Location = pt
            labelDstRect.Visible = True
            labelDstRect.Width = 1
            labelDstRect.Height = 1
            labelDstRect.SendToBack()
            labelDstRect.BringToFront()
        End If

        Return
    End Sub

    ''' <summary>
    ''' Stretches the armed rectangle from its anchor to the cursor, e.g. an anchor at X=10 and the
    ''' cursor at X=60 give a width of 50. Source drawing follows only the panel chosen in
    ''' MouseDown.
    ''' </summary>
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
    panelStream1.MouseMove, panelStream2.MouseMove, panelStream3.MouseMove, panelStream4.MouseMove, _
    panelPreview.MouseMove
        If (m_bSourceRect) AndAlso (m_nStream <> -1) AndAlso (sender.Equals(m_panelCapture)) Then
            m_rcSource.Width = (e.X - m_rcSource.Left)
            m_rcSource.Height = (e.Y - m_rcSource.Top)

            labelSrcRect.Width = m_rcSource.Width
            labelSrcRect.Height = m_rcSource.Height
        End If

        ' Target drawing needs labelDstRect to be parented to panelPreview, which only happens in
        ' MouseDown's target branch.
        If (m_bTargetRect) AndAlso (sender.Equals(panelPreview)) AndAlso (labelDstRect.Parent Is panelPreview) Then
            m_rcTarget.Width = (e.X - m_rcTarget.Left)
            m_rcTarget.Height = (e.Y - m_rcTarget.Top)

            labelDstRect.Width = m_rcTarget.Width
            labelDstRect.Height = m_rcTarget.Height
        End If

        Return
    End Sub

#End Region

End Class
