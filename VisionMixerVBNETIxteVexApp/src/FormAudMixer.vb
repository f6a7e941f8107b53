' Shows and edits per-stream audio settings of a mixer object in a form with five groups of
' controls, each with a left and right track bar, two labels and a mute check box. Stream numbers
' 0 to 3 map to the first four groups, and every other number, which in practice means -1, maps to
' the fifth group through the default branches of the Num2 helpers. UpdateAudioProperties pulls
' values from m_pMixerAudio into the controls. The scroll and check handlers push user changes
' back. Closing only hides the form, so the same instance can be refreshed and shown again.
Imports VelneLor

Partial Public Class FormAudMixer
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Must be assigned before UpdateAudioProperties or any handler runs; if it is Nothing, each
    ''' call throws and is caught, so every group box ends up disabled.
    ''' </summary>
    Public m_pMixerAudio As IMGMixerAudio

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Inverse of Num2TrackBar for streams 0 to 3; trackBarL0 and trackBarR0 fall through to -1,
    ''' which Num2TrackBar maps back to the same bars.
    ''' </summary>
    Private Function TrackBar2Num(ByVal trackBar As TrackBar) As Integer
        If trackBar Is trackBarL1 OrElse trackBar Is trackBarR1 Then
            Return 0
        End If
        If trackBar Is trackBarL2 OrElse trackBar Is trackBarR2 Then
            Return 1
        End If
        If trackBar Is trackBarL3 OrElse trackBar Is trackBarR3 Then
            Return 2
        End If
        If trackBar Is trackBarL4 OrElse trackBar Is trackBarR4 Then
            Return 3
        End If
        Return -1
    End Function
    ''' <summary>
    ''' Channel 0 selects the left bar and any other value the right one.
    ''' </summary>
    Private Function Num2TrackBar(ByVal nNumber As Integer, ByVal nChannel As Integer) As TrackBar
        Select Case nNumber
            Case 0
                Return (CType(IIf(nChannel = 0, trackBarL1, trackBarR1), TrackBar))
            Case 1
                Return (CType(IIf(nChannel = 0, trackBarL2, trackBarR2), TrackBar))
            Case 2
                Return (CType(IIf(nChannel = 0, trackBarL3, trackBarR3), TrackBar))
            Case 3
                Return (CType(IIf(nChannel = 0, trackBarL4, trackBarR4), TrackBar))
        End Select
        Return (CType(IIf(nChannel = 0, trackBarL0, trackBarR0), TrackBar))
    End Function
    Private Function Num2Label(ByVal nNumber As Integer, ByVal nChannel As Integer) As Label
        Select Case nNumber
            Case 0
                Return (CType(IIf(nChannel = 0, labelL1, labelR1), Label))
            Case 1
                Return (CType(IIf(nChannel = 0, labelL2, labelR2), Label))
            Case 2
                Return (CType(IIf(nChannel = 0, labelL3, labelR3), Label))
            Case 3
                Return (CType(IIf(nChannel = 0, labelL4, labelR4), Label))
        End Select
        Return (CType(IIf(nChannel = 0, labelL0, labelR0), Label))
    End Function
    Private Function Num2GroupBox(ByVal nNumber As Integer) As GroupBox
        Select Case nNumber
            Case 0
                Return (groupBox1)
            Case 1
                Return (groupBox2)
            Case 2
                Return (groupBox3)
            Case 3
                Return (groupBox4)
        End Select
        Return (groupBox5)
    End Function
    Private Function Num2CheckBox(ByVal nNumber As Integer) As CheckBox
        Select Case nNumber
            Case 0
                Return (checkBox1)
            Case 1
                Return (checkBox2)
            Case 2
                Return (checkBox3)
            Case 3
                Return (checkBox4)
        End Select
        Return (checkBox5)
    End Function
    'Public methods
    Public Sub UpdateAudioProperties()
        ' Runs -1, 0, 1, 2, 3, refreshing all five groups, with -1 landing on the fifth group.
        Dim nStream As Integer = -1
        While nStream <= 3
            Try
                Dim nMute As Integer
                Dim gainL As Double
                Dim gainR As Double
                ' The value left in gainL after the call is shown with one decimal, for example 5
                ' becomes "5.0".
                m_pMixerAudio.GetAudioGain(nStream, 0, gainL)
                Num2Label(nStream, 0).Text = gainL.ToString("N1")
                m_pMixerAudio.GetAudioGain(nStream, 1, gainR)
                Num2Label(nStream, 1).Text = gainR.ToString("N1")
                ' Fix truncates toward zero, so -3.7 gives -3; a value outside the bar's Minimum
                ' to Maximum makes the Value setter throw, and the group is disabled even though
                ' its labels were already updated.
                Num2TrackBar(nStream, 0).Value = CInt(Fix(gainL))
                Num2TrackBar(nStream, 1).Value = CInt(Fix(gainR))

                m_pMixerAudio.IsAudioMute(nStream, nMute)
                ' Setting Checked here raises CheckedChanged, which the check box handlers ignore
                ' because the box is not focused.
                Num2CheckBox(nStream).Checked = (nMute <> 0)

                Num2GroupBox(nStream).Enabled = True
            Catch e As Exception
                ' Any failure on a stream greys out its group instead of stopping the loop, so
                ' later streams are still refreshed.
                Num2GroupBox(nStream).Enabled = False
            End Try
            nStream = nStream + 1
        End While
    End Sub
    Private Sub trackBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackBarL4.Scroll, trackBarL3.Scroll, trackBarL2.Scroll, trackBarL1.Scroll, trackBarL0.Scroll, trackBarR4.Scroll, trackBarR3.Scroll, trackBarR2.Scroll, trackBarR1.Scroll, trackBarR0.Scroll
        Try
            Dim nNumber As Integer
            nNumber = TrackBar2Num(CType(sender, TrackBar))

            Dim gainL As Double
            Dim gainR As Double
            ' Both bars of the stream are read, so moving either one re-sends the gain of both
            ' channels.
            gainL = Num2TrackBar(nNumber, 0).Value
            gainR = Num2TrackBar(nNumber, 1).Value

            m_pMixerAudio.SetAudioGain(nNumber, 0, gainL)
            Num2Label(nNumber, 0).Text = gainL.ToString("N1")
            m_pMixerAudio.SetAudioGain(nNumber, 1, gainR)
            Num2Label(nNumber, 1).Text = gainR.ToString("N1")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub buttonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonClose.Click
        Me.Hide()
    End Sub

    Private Sub FormAudMixer_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a user close is turned into a hide; other close reasons, such as application exit,
        ' let the form close.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Hide()
            e.Cancel = True
        End If
    End Sub

    Private Sub checkBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBox1.CheckedChanged
        ' Passes on only changes the user makes while the box has focus, so refreshes from
        ' UpdateAudioProperties are not echoed back to the mixer.
        If Not checkBox1.Focused Then
            Exit Sub
        End If
        Try
            ' A checked box sends 1 and an unchecked box sends 0; any exception is caught and
            ' discarded, leaving the box out of step with the mixer until the next refresh.
            m_pMixerAudio.MuteAudio(0, CInt(IIf(checkBox1.Checked, 1, 0)))
        Catch e1 As Exception
        End Try
    End Sub

    Private Sub checkBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBox2.CheckedChanged
        If Not checkBox2.Focused Then
            Exit Sub
        End If
        Try
            m_pMixerAudio.MuteAudio(1, CInt(IIf(checkBox2.Checked, 1, 0)))
        Catch e1 As Exception
        End Try
    End Sub

    Private Sub checkBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBox3.CheckedChanged
        If Not checkBox3.Focused Then
            Exit Sub
        End If
        Try
            m_pMixerAudio.MuteAudio(2, CInt(IIf(checkBox3.Checked, 1, 0)))
        Catch e1 As Exception
        End Try
    End Sub

    Private Sub checkBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBox4.CheckedChanged
        If Not checkBox4.Focused Then
            Exit Sub
        End If
        Try
            m_pMixerAudio.MuteAudio(3, CInt(IIf(checkBox4.Checked, 1, 0)))
        Catch e1 As Exception
        End Try
    End Sub

    Private Sub checkBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBox5.CheckedChanged
        If Not checkBox5.Focused Then
            Exit Sub
        End If
        Try
            ' Uses stream -1, matching the fifth group in the Num2 helpers.
            m_pMixerAudio.MuteAudio(-1, CInt(IIf(checkBox5.Checked, 1, 0)))
        Catch e1 As Exception
        End Try
    End Sub

    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        Try
            ' Exceptions from this call are caught and discarded, and no control is refreshed
            ' afterwards.
            m_pMixerAudio.MuteAudio2(0, 1, 10000)
        Catch e1 As Exception
        End Try
    End Sub
End Class
