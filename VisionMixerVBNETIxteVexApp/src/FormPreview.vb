' A Windows Forms window that plays the source object in m_pMGSrcObject through an MGCORELib
' preview object, drawing into panelPreview and sending sound and picture to the chosen output
' devices. On Load it creates the preview object, hooks its event, fills the device and
' deinterlace lists, then InitPreview sets up and starts playback and enables timerStat. From then
' on, the timer polls quality and buffer figures into labels. The control handlers adjust the
' running preview, and changing a device or the master option closes and restarts it. Most preview
' calls sit in empty Catch blocks, so failures there leave the form unchanged.
Imports VelneLor
Imports MGCORELib


Public Partial Class FormPreview
    Private m_objMGPreview As MGCORELib.CoMGPreviewClass
    ''' <summary>
    ''' Must be set by the caller before the form loads, because InitPreview and
    ''' checkBoxMaster_CheckedChanged pass it to Init.
    ''' </summary>
    Public m_pMGSrcObject As VelneLor.IMGObject
    ''' <summary>
    ''' Filled by GetInitialProps in InitPreview; DBL2String reads its dblRate, which is still zero
    ''' before that call.
    ''' </summary>
    Private m_vidProps As MGCORELib.MG_VID_PROPS
    Private m_audProps As MGCORELib.MG_AUD_PROPS

    Public Sub New()
        InitializeComponent()

        AddHandler Load, AddressOf FormPreview_Load
    End Sub

    ''' <summary>
    ''' Turns the check boxes into the 1/0 flags the preview calls take;
    ''' checkBoxMaster_CheckedChanged negates the result to get -1/0.
    ''' </summary>
    Private Function Bool2Int(ByVal _bValue As Boolean) As Integer
        If _bValue Then
            Return 1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Formats a time in seconds as HH:MM:SS:FF, or "-1" for a negative time. For example, at 25
    ''' fps 3725.48 s gives lSeconds = Fix(3725.50) = 3725 and frames Round(0.48 / 0.04) = 12, so
    ''' the result is 01:02:05:12.
    ''' </summary>
    Private Function DBL2String(ByVal dblValue As Double) As String
        If dblValue < 0 Then
            Return "-1"
        End If

        ' Without a positive frame rate, a frame is taken to last 0.04 s, which is 25 fps.
        Dim dblFramesDuration As Double = 0.04
        If m_vidProps.dblRate > 0 Then
            dblFramesDuration = 1 / m_vidProps.dblRate
        End If

        ' The whole seconds are taken at the nearest frame, so a fraction within half a frame of
        ' the next second carries into it: at 25 fps, 5.99 s gives 00:00:06:00 and not frame 25.
        Dim lSeconds As Long = CType(Fix(dblValue + dblFramesDuration / 2), Long)
        Dim lHours As Long = lSeconds \ 3600
        Dim lMinutes As Long = (lSeconds Mod 3600) \ 60
        Dim lSeconds2 As Long = lSeconds Mod 60
        Dim lFrames As Long = CType(Math.Round((dblValue - lSeconds) / dblFramesDuration), Long)

        Return lHours.ToString("00") & ":" & lMinutes.ToString("00") & ":" & lSeconds2.ToString("00") & ":" & lFrames.ToString("00")
    End Function

    ''' <summary>
    ''' Lists the video and audio output devices into their combo boxes and selects the first of
    ''' each. If enumeration throws partway, the names added so far are kept. An empty list leaves
    ''' nothing selected, and then InitPreview's SetDevice call fails and is reported in its message
    ''' box.
    ''' </summary>
    Private Sub FillDeviceList()
        Dim i As Integer
        Dim lCount As Integer = 0
        comboVidDevice.Items.Clear()
        Try
            m_objMGPreview.GetAvailableDeviceCount(lCount, MGCORELib.eMGDeviceType.eDeviceVideoOutput)

            For i = 0 To lCount - 1
                Dim str As String
                m_objMGPreview.GetDeviceName(i, str, MGCORELib.eMGDeviceType.eDeviceVideoOutput)
                comboVidDevice.Items.Add(str)
            Next
        Catch ex As System.Exception
        End Try
        ' Setting SelectedIndex raises the combo's SelectedIndexChanged handler during Load.
        If comboVidDevice.Items.Count > 0 Then comboVidDevice.SelectedIndex = 0

        comboAudDevice.Items.Clear()
        lCount = 0
        Try
            m_objMGPreview.GetAvailableDeviceCount(lCount, MGCORELib.eMGDeviceType.eDeviceAudioOutput)

            For i = 0 To lCount - 1
                Dim str As String
                m_objMGPreview.GetDeviceName(i, str, MGCORELib.eMGDeviceType.eDeviceAudioOutput)
                comboAudDevice.Items.Add(str)
            Next
        Catch ex As System.Exception
        End Try
        If comboAudDevice.Items.Count > 0 Then comboAudDevice.SelectedIndex = 0


    End Sub

    ''' <summary>
    ''' The preview object may raise this event off the UI thread, so the call is re-sent through
    ''' Invoke with the same four arguments. Invoke waits until the UI thread has handled it. Events
    ''' that arrive after the form is disposed are dropped.
    ''' </summary>
    Private Sub m_objMGPreview_OnEvent(ByVal _lEventCode As Integer, ByVal _lParam1 As Integer, ByVal _lParam2 As Integer, ByVal _lExtParam As Integer)
        If Me.IsDisposed Then
            Return
        End If

        If InvokeRequired Then
            Dim d As New m_objMGPreview_OnEvent_Callback(AddressOf m_objMGPreview_OnEvent)
            Me.Invoke(d, New Object() {_lEventCode, _lParam1, _lParam2, _lExtParam})

        Else
            ' Only event code 32769 is handled: it reads the original time of stream 0 and shows
            ' it with DBL2String.
            If _lEventCode = 32769 Then
                Dim dblTime As Double = 0
                Dim nPresent As Integer = 0
                m_objMGPreview.GetVideoOriginalTimes(0, dblTime, nPresent)
                labelPosOrg.Text = "Original Pos: " & DBL2String(dblTime)
            End If
        End If
    End Sub

    ''' <summary>
    ''' If the preview object cannot be created, the form closes before any handler is attached or
    ''' list is filled.
    ''' </summary>
    Private Sub FormPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The preview object must exist before FillDeviceList, which queries it.
        Try
            m_objMGPreview = New MGCORELib.CoMGPreviewClass()
        Catch ex As System.Exception
            MessageBox.Show("Error create MG Preview Object:" & vbLf & vbLf & ex.ToString(), "MGPreview Demo")
            Me.Close()
            Return
        End Try
        AddHandler m_objMGPreview.OnEvent, AddressOf m_objMGPreview_OnEvent

        FillDeviceList()

        ' comboBoxDI_SelectedIndexChanged casts the selected item back to the enum.
        comboBoxDI.Items.Clear()
        For Each eDI As MGCORELib.eMGPreviewDeinterlace In [Enum].GetValues(GetType(MGCORELib.eMGPreviewDeinterlace))
            comboBoxDI.Items.Add(eDI)
        Next

        InitPreview()
    End Sub

    ''' <summary>
    ''' Matches the event handler's signature so that Invoke can call it back on the UI thread.
    ''' </summary>
    Private Delegate Sub m_objMGPreview_OnEvent_Callback(ByVal _lEventCode As Integer, ByVal _lParam1 As Integer, ByVal _lParam2 As Integer, ByVal _lExtParam As Integer)

    ''' <summary>
    ''' Does the full set-up only when the preview reports eStop. Streams, output window and devices
    ''' are set before Init attaches the source, and GetInitialProps then fills the stored video and
    ''' audio properties before Start. The timer is enabled even when the preview was already
    ''' running or the set-up throws partway.
    ''' </summary>
    Private Sub InitPreview()
        Try
            Dim oInfo As MGCORELib.MGO_INFO
            m_objMGPreview.GetInfo(oInfo)
            If oInfo.eState = MGCORELib.eMGState.eStop Then
                m_objMGPreview.EnableVideo(0, 1)
                m_objMGPreview.EnableAudio(0, 1)

                m_objMGPreview.SetOutputWindow(0, panelPreview.Handle.ToInt32(), panelPreview.Handle.ToInt32())

                m_objMGPreview.SetDevice(comboVidDevice.SelectedItem.ToString(), MGCORELib.eMGDeviceType.eDeviceVideoOutput)
                m_objMGPreview.SetDevice(comboAudDevice.SelectedItem.ToString(), MGCORELib.eMGDeviceType.eDeviceAudioOutput)

                m_objMGPreview.Init(m_pMGSrcObject, "MG Preview")

                Dim initialProps As MGCORELib.MG_VID_PROPS
                m_objMGPreview.GetInitialProps(m_vidProps, m_audProps, initialProps)

                ' Start takes -1 when the master box is checked and 0 otherwise.
                If checkBoxMaster.Checked Then
                    m_objMGPreview.Start(-1)
                Else
                    m_objMGPreview.Start(0)
                End If

                ' Runs after Start so the current aspect, audio and volume settings apply to the
                ' started preview.
                UpdateProps()
            End If
            timerStat.Enabled = True
        Catch ex As System.Exception
            MessageBox.Show("Error init or connect MG Preview object:" & vbLf & vbLf & ex.ToString(), "MGPreview Demo")
        End Try
    End Sub

    ''' <summary>
    ''' Pushes the aspect, audio enable and volume controls to the preview.
    ''' </summary>
    Private Sub UpdateProps()
        Try
            m_objMGPreview.KeepAspect(0, Bool2Int(checkKeepAspect.Checked))


            'Audio
            m_objMGPreview.EnableAudio(0, Bool2Int(checkBoxAudio.Checked))
            Dim k As Double
            ' VB's / on two integers gives a Double, so k runs from 0 to 1. The volume on channels
            ' 0 and 1 then runs from 0.5 to 1.0: Value 40 of Maximum 100 gives 0.7.
            k = trackBarAudio.Value / trackBarAudio.Maximum
            m_objMGPreview.SetAudioVolume(0, 0, 0.5 + 0.5 * k)
            m_objMGPreview.SetAudioVolume(0, 1, 0.5 + 0.5 * k)


        Catch ex As System.Exception
        End Try
    End Sub


    ''' <summary>
    ''' Restarts the preview on the same source in the new master mode. GetInitialProps is not
    ''' called again, so m_vidProps keeps its earlier values.
    ''' </summary>
    Private Sub checkBoxMaster_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxMaster.CheckedChanged
        Try

            m_objMGPreview.Close()
            m_objMGPreview.Init(m_pMGSrcObject, "MG Preview")
            ' Master starts with -1, as in InitPreview.
            m_objMGPreview.Start(-Bool2Int(checkBoxMaster.Checked))
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub checkKeepAspect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkKeepAspect.CheckedChanged
        UpdateProps()
    End Sub


    ''' <summary>
    ''' Clicking the panel (panelPreview_MouseDown) leaves full screen again.
    ''' </summary>
    Private Sub buttonFullScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonFullScreen.Click
        Try
            m_objMGPreview.FullScreen(0, 1)
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub checkBoxAudio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxAudio.CheckedChanged
        UpdateProps()
    End Sub

    ''' <summary>
    ''' Uses the same volume mapping as UpdateProps, but the label shows k rather than the volume.
    ''' For Value 40 of 100 it reads "40%" while 0.7 is sent.
    ''' </summary>
    Private Sub trackBarAudio_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackBarAudio.Scroll
        Try
            Dim k As Double
            k = trackBarAudio.Value / trackBarAudio.Maximum
            m_objMGPreview.SetAudioVolume(0, 0, 0.5 + 0.5 * k)
            m_objMGPreview.SetAudioVolume(0, 1, 0.5 + 0.5 * k)
            labelAudioVolume.Text = (k * 100).ToString("N0") & "%"
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Asks the preview whether it is full screen and leaves full screen only if so.
    ''' </summary>
    Private Sub panelPreview_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelPreview.MouseDown
        Try
            Dim nIsFS As Integer = 0
            m_objMGPreview.IsFullScreen(0, nIsFS)

            If nIsFS <> 0 Then
                m_objMGPreview.FullScreen(0, 0) ' end full screen
            End If
        Catch ex As System.Exception

        End Try
    End Sub

    ''' <summary>
    ''' timerStat is first enabled by InitPreview, so it serves as the sign that set-up has
    ''' happened. Before then, for example when FillDeviceList selects index 0 during Load, this
    ''' only calls Close.
    ''' </summary>
    Private Sub comboVidDevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboVidDevice.SelectedIndexChanged
        Try
            m_objMGPreview.Close()
            If timerStat.Enabled Then InitPreview()
        Catch ex As System.Exception
        End Try
    End Sub


    Private Sub comboAudDevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboAudDevice.SelectedIndexChanged
        Try
            m_objMGPreview.Close()
            If timerStat.Enabled Then InitPreview()
        Catch ex As System.Exception
        End Try

    End Sub

    ''' <summary>
    ''' Polls buffer, video and audio statistics once per tick and writes them to the two labels.
    ''' </summary>
    Private Sub timerStat_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerStat.Tick

        Dim oBufState As MGCORELib.MG_MLSOURCE_BUFFERS
        ' Starting from Nothing zeroes the struct, so if GetBufferingInfo fails the buffer counts
        ' show as 0.
        oBufState = Nothing

        Try
            m_objMGPreview.GetBufferingInfo(Nothing, oBufState)
        Catch ex As System.Exception
        End Try

        Dim vq As MGCORELib.MG_VID_QUALITY
        vq = Nothing

        Try
            m_objMGPreview.GetVideoQuality(vq)
        Catch ex As System.Exception
            ' A failed video query shows a rate of -1 with the other figures at zero.
            vq.dblAvgFrameRate = -1
        End Try

        labelVidQ.Text = "  Rate: " & vq.dblAvgFrameRate.ToString("00.00") & "   Frames: " & vq.dblFramesDrawn.ToString("00000") & "   Jitter: " & vq.dblJitter.ToString("00.00") & "   AS Off: " & vq.dblAvgSyncOffset.ToString("00.00") & "   DS Off: " & vq.dblDevSyncOffset.ToString("00.00") & "   Dropped: " & vq.dblFramesDroppedInRenderer.ToString("00") & "   Buffers: " & oBufState.nVideoBuffered & "/" & oBufState.nVideoBuffers & "/" & oBufState.nVideoBuffersUsed


        Dim aq As MGCORELib.MG_AUD_QUALITY
        aq = Nothing

        Try
            m_objMGPreview.GetAudioQuality(aq)
        Catch ex As System.Exception
            ' Likewise, a failed audio query shows a buffer duration of -1.
            aq.nBufferDuration = -1
        End Try
        labelAudQ.Text = "  Buffer: " & aq.nBufferDuration & " msec   Break Count: " & aq.nBreakCount & "   Disc: " & aq.nDiscontinuities & "   Silence: " & aq.nSilenceDup & " msec   Mode: " & aq.nMode & "   Fullness: " & aq.nBufferFullness & "%   Buffers: " & oBufState.nAudioBuffered & "/" & oBufState.nAudioBuffers & "/" & oBufState.nAudioBuffersUsed

    End Sub

    ''' <summary>
    ''' Closes the preview when the window closes.
    ''' </summary>
    Private Sub FormPreview_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Try
            m_objMGPreview.Close()
        Catch ex As System.Exception
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the panel sized to the form minus fixed margins and gives the preview its handle
    ''' again. If this runs before Load has created the preview object, the call throws and is
    ''' ignored after the panel has already been resized.
    ''' </summary>
    Private Sub FormPreview_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            panelPreview.Width = Me.Width - 25
            panelPreview.Height = Me.Height - 157
            m_objMGPreview.SetOutputWindow(0, panelPreview.Handle.ToInt32(), panelPreview.Handle.ToInt32())
        Catch ex As System.Exception

        End Try
    End Sub

    Private Sub comboBoxDI_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBoxDI.SelectedIndexChanged
        Try

            ' The list holds the enum values added in FormPreview_Load, so the selected item casts
            ' straight back.
            m_objMGPreview.SetPreviewDeinterlace(0, CType(comboBoxDI.SelectedItem, MGCORELib.eMGPreviewDeinterlace))
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' When cropping is off, the rectangle stays at its zeroed default. Fix drops the fraction of
    ''' each NumericUpDown value, so 10.7 becomes 10.
    ''' </summary>
    Private Sub checkBoxCrop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxCrop.CheckedChanged
        Try
            Dim rcSrc As tagRECT = Nothing
            If checkBoxCrop.Checked Then
                rcSrc.left = CInt(Fix(numericL.Value))
                rcSrc.top = CInt(Fix(numericT.Value))
                rcSrc.right = CInt(Fix(numericR.Value))
                rcSrc.bottom = CInt(Fix(numericB.Value))
            End If
            Me.m_objMGPreview.SetVideoCropping(rcSrc, 0)

        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Handles all four edge controls with the same logic as checkBoxCrop_CheckedChanged, so an
    ''' edit made while cropping is off sends the zero rectangle again.
    ''' </summary>
    Private Sub numericL_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles numericL.ValueChanged, numericT.ValueChanged, numericR.ValueChanged, numericB.ValueChanged
        Try
            Dim rcSrc As tagRECT = Nothing
            If checkBoxCrop.Checked Then
                rcSrc.left = CInt(Fix(numericL.Value))
                rcSrc.top = CInt(Fix(numericT.Value))
                rcSrc.right = CInt(Fix(numericR.Value))
                rcSrc.bottom = CInt(Fix(numericB.Value))
            End If
            Me.m_objMGPreview.SetVideoCropping(rcSrc, 0)

        Catch ex As System.Exception
        End Try
    End Sub

  End Class
