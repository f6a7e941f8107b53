' Edits one mixing rectangle of one stream in the mixer object. Init reads the rectangle with
' GetInputRect into the controls. Every later control change calls UpdateRect, which rebuilds a
' whole VM_MIXING_RECT from all the controls and writes it back with SetInputRect. The mask goes
' through UpdateMask instead, using SetRectMask and GetRectMask. Each numeric box and its track
' bar mirror each other, and both handlers end in UpdateRect. The caller sets the mixer, stream
' and rect numbers before Init, and closing only hides the form, so the instance can be loaded
' again.
Imports VelneLor

''' <summary>
''' Editor of one mixing rectangle: position, alpha, border, angles, offsets, flips and mask.
''' </summary>
Partial Public Class FormMixRect
    Inherits System.Windows.Forms.Form
#Region "member data"
    ''' <summary>
    ''' Init, UpdateRect and UpdateMask all call this without a Nothing check, so it must be set
    ''' before Init.
    ''' </summary>
    Public m_pMLVideoMixer As VelneLor.IMLVideoMixer
    ''' <summary>
    ''' Together with m_nRectNumber, this picks the rectangle that every mixer call in this form
    ''' reads or writes.
    ''' </summary>
    Public m_nStreamNumber As Integer
    Public m_nRectNumber As Integer
    ''' <summary>
    ''' Optional; when set, it is brought to the front each time this form hides.
    ''' </summary>
    Public m_pForm1 As Form1
#End Region
#Region "constructor"
    Public Sub New()
        ' Required for Windows Form Designer support
        InitializeComponent()
    End Sub
#End Region
#Region "public functions"
    Public Sub Init()
        ' Each assignment below raises that control's ValueChanged, and those handlers call
        ' UpdateRect, so the mixer is written after each loaded field.
        Try
            Dim pRect As VM_MIXING_RECT
            ' If this call throws, the catch skips all the loading, the controls keep their old
            ' values, and the mask is still read at the end.
            m_pMLVideoMixer.GetInputRect(m_nStreamNumber, m_nRectNumber, pRect)

            ' NumericUpDown.Value throws when a value lies outside the box's Minimum and Maximum,
            ' and that also skips every field after it.
            numericSrcX.Value = pRect.rcSource.left
            numericSrcY.Value = pRect.rcSource.top
            ' Width is shown as right minus left: left 100 and right 740 show 640. UpdateRect adds
            ' it back to X.
            numericSrcW.Value = pRect.rcSource.right - pRect.rcSource.left
            numericSrcH.Value = pRect.rcSource.bottom - pRect.rcSource.top

            numericDstX.Value = pRect.rcTarget.left
            numericDstY.Value = pRect.rcTarget.top
            numericDstW.Value = pRect.rcTarget.right - pRect.rcTarget.left
            numericDstH.Value = pRect.rcTarget.bottom - pRect.rcTarget.top

            ' The engine's alpha runs 0 to 1 and the controls run 0 to 100 (0.75 shows as 75);
            ' Fix truncates, so 0.999 shows as 99.
            trackAlpha.Value = CInt(Fix(pRect.dblAlpha * 100))
            numericAlpha.Value = CInt(Fix(pRect.dblAlpha * 100))
            numericBorderWidth.Value = pRect.nBorderWidth
            colorBorders.Color = Form1.RGB2Color(pRect.nBorderColor)
            labelBorderColor.BackColor = colorBorders.Color

            ' Angles are truncated to whole numbers, so 12.7 shows as 12.
            numericViewAngle.Value = CInt(Fix(pRect.dblViewAngle))
            numericHorzAngle.Value = CInt(Fix(pRect.dblHorzAngle))
            numericVertAngle.Value = CInt(Fix(pRect.dblVertAngle))

            trackBarViewAngle.Value = CInt(Fix(pRect.dblViewAngle))
            trackBarHorzAngle.Value = CInt(Fix(pRect.dblHorzAngle))
            trackBarVertAngle.Value = CInt(Fix(pRect.dblVertAngle))

            ' eProcess is a bit set, and each check box tests its own flag.
            checkBoxFlipVert.Checked = (pRect.eProcess And eVM_Process.ePROCESS_FLIP_VERT) <> 0
            checkBoxFlipHorz.Checked = (pRect.eProcess And eVM_Process.ePROCESS_FLIP_HORZ) <> 0

            ' UpdateRect sends the offsets too, so they are loaded as well; otherwise the
            ' assignments above would write the boxes' old offsets into this rectangle. The
            ' boxes' ValueChanged moves the offset bars.
            numericHorzOffset.Value = CDec(pRect.dblHorzOffset)
            numericVertOffset.Value = CDec(pRect.dblVertOffset)
        Catch ex As System.Exception
        End Try

        ' Checking a radio button here raises radioMask_CheckedChanged, which calls
        ' UpdateMask(True) and sends the mask just read back to the mixer.
        UpdateMask(False)
    End Sub
#End Region
#Region "private functions"
    Private Sub UpdateRect()
        ' The structure starts from defaults, so any field or eProcess bit not set below is sent
        ' as zero.
        Dim r As New VM_MIXING_RECT()

        r.rcSource.left = CInt(Fix(numericSrcX.Value))
        r.rcSource.top = CInt(Fix(numericSrcY.Value))
        ' Right is X plus width: X 10 with W 320 gives right 330.
        r.rcSource.right = CInt(Fix(numericSrcW.Value)) + r.rcSource.left
        r.rcSource.bottom = CInt(Fix(numericSrcH.Value)) + r.rcSource.top

        r.rcTarget.left = CInt(Fix(numericDstX.Value))
        r.rcTarget.top = CInt(Fix(numericDstY.Value))
        r.rcTarget.right = CInt(Fix(numericDstW.Value)) + r.rcTarget.left
        r.rcTarget.bottom = CInt(Fix(numericDstH.Value)) + r.rcTarget.top

        r.nBorderWidth = CInt(Fix(numericBorderWidth.Value))
        r.nBorderColor = Form1.Color2RGB(colorBorders.Color)
        ' This converts back from percent: 75 gives 0.75.
        r.dblAlpha = CDbl(numericAlpha.Value) / 100

        r.dblViewAngle = CDbl(numericViewAngle.Value)
        r.dblHorzAngle = CDbl(numericHorzAngle.Value)
        r.dblVertAngle = CDbl(numericVertAngle.Value)

        r.dblHorzOffset = CDbl(numericHorzOffset.Value)
        r.dblVertOffset = CDbl(numericVertOffset.Value)

        If checkBoxFlipVert.Checked Then r.eProcess = r.eProcess Or eVM_Process.ePROCESS_FLIP_VERT
        If checkBoxFlipHorz.Checked Then r.eProcess = r.eProcess Or eVM_Process.ePROCESS_FLIP_HORZ

        Try
            ' The rect number is passed ByRef, so m_nRectNumber may hold a different value
            ' after this call.
            m_pMLVideoMixer.SetInputRect(m_nStreamNumber, m_nRectNumber, r)
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' True sends the selected mask to the mixer; False reads the mixer's mask back into the
    ''' radio buttons. The shape names must match in both branches, since any other non-empty
    ''' string is taken as a file path.
    ''' </summary>
    Private Sub UpdateMask(ByVal _bSet As Boolean)
        Dim strMask As String

        If _bSet Then
            ' The first checked radio button picks the string. Custom uses the remembered file
            ' name, and None gives "".
            strMask = If(radioMaskRect.Checked, "RECT", If(radioMaskCircle.Checked, "CIRCLE", If(radioMaskRoundRect.Checked, "ROUNDED RECT", If(radioMaskCustom.Checked, openFileMask.FileName, ""))))

            ' A custom mask with no file yet asks for one. If that dialog is cancelled, the radio
            ' buttons are reset to the mixer's current mask.
            If radioMaskCustom.Checked AndAlso openFileMask.FileName = "" Then
                If openFileMask.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    UpdateMask(False)
                    Return
                End If
                strMask = openFileMask.FileName
                textBoxMask.Text = strMask
            End If

            Try
                m_pMLVideoMixer.SetRectMask(m_nStreamNumber, m_nRectNumber, strMask)
            Catch ex As System.Exception
                ' When the mixer rejects the mask, the buttons are reset to the mask the mixer
                ' still holds. Only a custom file failure shows a message.
                UpdateMask(False)

                If radioMaskCustom.Checked Then
                    MessageBox.Show("Error load '" & openFileMask.FileName & "' image file." & vbLf & "Check file format." & vbLf & vbLf & vbLf & "Note: Only 32 or 24 bit BMP images or JPEG images supported.", "AlnoDex Video Mixer")
                End If
            End Try
        Else
            strMask = ""
            Try
                m_pMLVideoMixer.GetRectMask(m_nStreamNumber, m_nRectNumber, strMask)
            Catch ex As System.Exception
            End Try

            ' An empty or Nothing result falls through to None.
            If strMask = "RECT" Then
                radioMaskRect.Checked = True
            ElseIf strMask = "CIRCLE" Then
                radioMaskCircle.Checked = True
            ElseIf strMask = "ROUNDED RECT" Then
                radioMaskRoundRect.Checked = True
            ElseIf strMask IsNot Nothing AndAlso strMask <> "" Then
                radioMaskCustom.Checked = True

                textBoxMask.Text = strMask
                openFileMask.FileName = strMask
            Else
                radioMaskNone.Checked = True
            End If
        End If
    End Sub
#End Region
#Region "event handlers"
    Private Sub buttonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonClose.Click
        ' Hiding keeps the instance and its fields, so the owner can call Init and show it again.
        Me.Hide()
        If m_pForm1 IsNot Nothing Then
            m_pForm1.BringToFront()
        End If
    End Sub

    Private Sub FormMixRect_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A user close behaves like the Close button. Other close reasons are allowed through.
        If e.CloseReason = CloseReason.UserClosing Then
            Hide()
            e.Cancel = True
            If m_pForm1 IsNot Nothing Then
                m_pForm1.BringToFront()
            End If
        End If
    End Sub

    Private Sub numericPostion_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles numericDstH.ValueChanged, numericDstW.ValueChanged, numericDstY.ValueChanged, numericDstX.ValueChanged, _
    numericSrcH.ValueChanged, numericSrcW.ValueChanged, numericSrcY.ValueChanged, numericSrcX.ValueChanged
        ' All eight boxes resend the whole rectangle, not just the changed edge.
        UpdateRect()
    End Sub

    Private Sub numericBorderWidth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numericBorderWidth.ValueChanged
        UpdateRect()
    End Sub

    Private Sub trackAlpha_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackAlpha.Scroll
        Try
            ' Setting the box raises numericAlpha_ValueChanged, which also calls UpdateRect. A
            ' changed scroll therefore writes the mixer twice.
            numericAlpha.Value = trackAlpha.Value
        Catch ex As System.Exception
        End Try

        UpdateRect()
    End Sub

    Private Sub numericAlpha_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numericAlpha.ValueChanged
        Try
            ' Fix truncates, so 75.9 moves the bar to 75.
            trackAlpha.Value = CInt(Fix(numericAlpha.Value))
        Catch ex As System.Exception
        End Try

        UpdateRect()
    End Sub

    Private Sub labelBorderColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labelBorderColor.Click
        colorBorders.Color = labelBorderColor.BackColor
        If colorBorders.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            labelBorderColor.BackColor = colorBorders.Color
            ' With zero border width the color is not sent now. It stays in colorBorders and goes
            ' out with the next UpdateRect.
            If numericBorderWidth.Value > 0 Then
                UpdateRect()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any one of the five bars copies all five into their boxes. Each changed box raises
    ''' numericAngle_ValueChanged, which writes the bars back and calls UpdateRect.
    ''' </summary>
    Private Sub trackBarAngle_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles trackBarVertOffset.Scroll, trackBarHorzOffset.Scroll, trackBarVertAngle.Scroll, trackBarHorzAngle.Scroll, trackBarViewAngle.Scroll
        Try
            numericViewAngle.Value = trackBarViewAngle.Value
            numericHorzAngle.Value = trackBarHorzAngle.Value
            numericVertAngle.Value = trackBarVertAngle.Value

            ' Offset bars are in hundredths: bar value 25 gives 0.25.
            numericHorzOffset.Value = CDec(trackBarHorzOffset.Value) / 100
            numericVertOffset.Value = CDec(trackBarVertOffset.Value) / 100
        Catch ex As System.Exception
        End Try
        UpdateRect()
    End Sub

    Private Sub numericAngle_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles numericVertOffset.ValueChanged, numericHorzOffset.ValueChanged, numericVertAngle.ValueChanged, numericHorzAngle.ValueChanged, numericViewAngle.ValueChanged
        Try
            trackBarViewAngle.Value = CInt(Fix(numericViewAngle.Value))
            trackBarHorzAngle.Value = CInt(Fix(numericHorzAngle.Value))
            trackBarVertAngle.Value = CInt(Fix(numericVertAngle.Value))

            ' This is the reverse scaling, truncated: 0.257 gives bar value 25.
            trackBarHorzOffset.Value = CInt(Fix(numericHorzOffset.Value * 100))
            trackBarVertOffset.Value = CInt(Fix(numericVertOffset.Value * 100))
        Catch ex As System.Exception
        End Try

        UpdateRect()
    End Sub

    Private Sub radioMask_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles radioMaskCustom.CheckedChanged, radioMaskRoundRect.CheckedChanged, radioMaskRect.CheckedChanged, radioMaskCircle.CheckedChanged, radioMaskNone.CheckedChanged
        ' CheckedChanged fires for the button losing its check and for the one gaining it, so one
        ' click sends the mask twice.
        UpdateMask(True)
    End Sub

    Private Sub buttonBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonBrowse.Click
        If openFileMask.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            textBoxMask.Text = openFileMask.FileName
            ' The chosen file is sent only if Custom is checked. Otherwise the current shape is
            ' resent and the file waits in openFileMask.
            UpdateMask(True)
        End If
    End Sub

    Private Sub FormMixRect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub checkBoxFlipVert_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxFlipVert.CheckedChanged
        ' Each flip box sets only its own bit, because UpdateRect rebuilds eProcess from both
        ' boxes.
        UpdateRect()
    End Sub

    Private Sub checkBoxFlipHorz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxFlipHorz.CheckedChanged
        UpdateRect()
    End Sub
#End Region
End Class
