' Hosts the chroma-key dialog for one mixer stream, editing the key through a key-adjust object
' that the mixer creates over the preview panel. The caller fills the public mixer, stream number
' and stream name fields and then calls Init, which binds the stream, creates the key adjuster and
' copies the device settings into the controls. Control handlers push the edited values back with
' UpdateValues(True), and reloads go the other way with UpdateValues(False). Each handler only
' acts while its control has focus, so values that UpdateValues writes into the controls do not
' send changes back to the device. OK, Cancel and the window close box all close the adjuster and
' hide the form without disposing it, and mouse input on the preview either samples colours into a
' key or pans the zoomed view.
Partial Public Class FormChromaKey
    Inherits System.Windows.Forms.Form
#Region "member data"
    ''' <summary>
    ''' Set by the caller before Init, and cast to IMLChromaKey to create the adjuster and to apply
    ''' the finished key.
    ''' </summary>
    Public m_pMLVideoMixer As VelneLor.IMLVideoMixer
    ''' <summary>
    ''' Filled by CreateKeyAdjust in Init and used by every handler afterwards, so nothing here
    ''' works before Init succeeds.
    ''' </summary>
    Public m_pKeyAdjust As VelneLor.IKeyAdjust
    Public m_nStream As Integer
    Public m_sStreamName As String
    ''' <summary>
    ''' Local copy of the key that Init reads. It also holds each slot's last delta while that key
    ''' is disabled, and buttonReset uses it as the base it writes back.
    ''' </summary>
    Public m_vmKey As VelneLor.VM_CHROMA_KEY3
    ''' <summary>
    ''' True only between a right-button press at a positive zoom and the button release or the
    ''' mouse leaving the panel.
    ''' </summary>
    Private m_bDrag As Boolean
    ''' <summary>
    ''' Preview origin at the moment the drag began. Each move measures its offset from this value,
    ''' so moves do not add up their rounding errors.
    ''' </summary>
    Private m_ptDragStartOrg As Point
    Private m_ptDragStart As Point
#End Region
#Region "constructor"
    Public Sub New()
        '
        ' Erforderlich für die Windows Form-Designerunterstützung
        '
        InitializeComponent()
    End Sub
#End Region
#Region "public functions"
    'Init
    Public Sub Init()
        ' Fields must be set first. The panel handle is passed twice to CreateKeyAdjust, and
        ' reading Handle creates the panel's window if it does not exist yet.
        Try
            MyBase.Text = "Chroma-Key [" & m_sStreamName & "]"
            ' Selects the stream before the adjuster is created, so the adjuster edits this
            ' stream's key.
            m_pMLVideoMixer.SetStreamForChromaKey(m_nStream)
            Dim Chroma As VelneLor.IMLChromaKey = CType(m_pMLVideoMixer, VelneLor.IMLChromaKey)
            Chroma.CreateKeyAdjust(m_pKeyAdjust, panelPreview.Handle.ToInt32, panelPreview.Handle.ToInt32)
            m_pKeyAdjust.GetChromaKey(m_vmKey)
            ' False means read from the device, which fills the radio buttons, ranges and sliders
            ' from the key just loaded.
            UpdateValues(False)
        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region "private functions"
    ''' <summary>
    ''' A colour is packed with the first channel in the low byte, so &amp;H302010 gives 16 here, 32
    ''' from GetGValue and 48 from GetBValue.
    ''' </summary>
    Private Function GetRValue(ByVal color As Integer) As Integer
        Return color And &HFF
    End Function

    Private Function GetGValue(ByVal color As Integer) As Integer
        Return ((color >> 8) And &HFF)
    End Function

    Private Function GetBValue(ByVal color As Integer) As Integer
        Return ((color >> 16) And &HFF)
    End Function

    ''' <summary>
    ''' Each channel is masked to 8 bits before shifting, so (16, 32, 48) packs to &amp;H302010, and
    ''' an overflowing 300 is stored as 44.
    ''' </summary>
    Private Function RGB(ByVal R As Integer, ByVal G As Integer, ByVal B As Integer) As Integer
        Return (R And &HFF) Or ((G And &HFF) << 8) Or ((B And &HFF) << 16)
    End Function

    ''' <summary>
    ''' HLS uses H 0..360 and L, S 0..100. RGB and YUV use 0..255 for all three channels. Only the
    ''' colour key types enable the key, value and cancel panels, so None and Alpha grey them out.
    ''' </summary>
    Private Sub UpdateKeyType(_eType As VelneLor.eVM_ChromaKey)
        If _eType = VelneLor.eVM_ChromaKey.vmCKTYPE_HLS Then
            trackBarR.Maximum = 360
            numericR.Maximum = 360
            numericDeltaR.Maximum = 360
            labelR.Text = "H:"
            trackBarG.Maximum = 100
            numericG.Maximum = 100
            numericDeltaG.Maximum = 100
            labelG.Text = "L:"
            trackBarB.Maximum = 100
            numericB.Maximum = 100
            numericDeltaB.Maximum = 100
            labelB.Text = "S:"
        Else
            trackBarR.Maximum = 255
            numericR.Maximum = 255
            numericDeltaR.Maximum = 255
            trackBarG.Maximum = 255
            numericG.Maximum = 255
            numericDeltaG.Maximum = 255
            trackBarB.Maximum = 255
            numericB.Maximum = 255
            numericDeltaB.Maximum = 255
            If _eType = VelneLor.eVM_ChromaKey.vmCKTYPE_YUV Then
                labelR.Text = "Y:"
                labelG.Text = "U:"
                labelB.Text = "V:"
            Else
                labelR.Text = "R:"
                labelG.Text = "G:"
                labelB.Text = "B:"
            End If
        End If
        ' True only for HLS, RGB and YUV.
        panelKey.Enabled = _eType = VelneLor.eVM_ChromaKey.vmCKTYPE_HLS OrElse _eType = VelneLor.eVM_ChromaKey.vmCKTYPE_RGB OrElse _eType = VelneLor.eVM_ChromaKey.vmCKTYPE_YUV
        panelValues.Enabled = _eType = VelneLor.eVM_ChromaKey.vmCKTYPE_HLS OrElse _eType = VelneLor.eVM_ChromaKey.vmCKTYPE_RGB OrElse _eType = VelneLor.eVM_ChromaKey.vmCKTYPE_YUV
        panelCancel.Enabled = _eType = VelneLor.eVM_ChromaKey.vmCKTYPE_HLS OrElse _eType = VelneLor.eVM_ChromaKey.vmCKTYPE_RGB OrElse _eType = VelneLor.eVM_ChromaKey.vmCKTYPE_YUV
    End Sub

    'UpdateValues
    Private Sub UpdateValues(ByVal _bSet As Boolean)
        ' _bSet True builds a key from the controls and sends it to the device. False reads the
        ' device key and fills the controls. Any exception ends the pass with only part of the
        ' work done.
        Try
            If _bSet Then
                Dim vmKey As VelneLor.VM_CHROMA_KEY3
                Dim nKey As Integer
                ' Starts from the device's current key, so the two key slots not being edited and
                ' any fields not set below keep their device values.
                m_pKeyAdjust.GetChromaKey(vmKey)
                If radioButtonRGB.Checked Then
                    vmKey.eType = VelneLor.eVM_ChromaKey.vmCKTYPE_RGB
                ElseIf radioButtonHLS.Checked Then
                    vmKey.eType = VelneLor.eVM_ChromaKey.vmCKTYPE_HLS
                ElseIf radioButtonYUV.Checked Then
                    vmKey.eType = VelneLor.eVM_ChromaKey.vmCKTYPE_YUV
                ElseIf radioButtonAlpha.Checked Then
                    vmKey.eType = VelneLor.eVM_ChromaKey.vmCKTYPE_ALPHA
                Else
                    vmKey.eType = VelneLor.eVM_ChromaKey.vmCKTYPE_NONE
                End If
                ' The combo index (0..2) picks the arrKeys slot being edited.
                nKey = comboKeys.SelectedIndex
                labelKey.Text = "Values for: " & comboKeys.SelectedItem.ToString()
                ' Control values are rescaled to 0..255 per channel. For example, HLS H=180 with
                ' Maximum 360 gives Fix(180*255/360)=Fix(127.5)=127. The scaled delta is kept in
                ' m_vmKey even when the key is disabled.
                m_vmKey.arrKeys(nKey).nDelta = RGB(Fix(numericDeltaR.Value * 255 / numericDeltaR.Maximum), Fix(numericDeltaG.Value * 255 / numericDeltaG.Maximum), Fix(numericDeltaB.Value * 255 / numericDeltaB.Maximum))
                ' A disabled key sends delta 0 to the device, while m_vmKey keeps the real delta
                ' so it can be restored when the key is enabled again.
                vmKey.arrKeys(nKey).nDelta = IIf(checkEnabled.Checked, m_vmKey.arrKeys(nKey).nDelta, 0)
                vmKey.arrKeys(nKey).nValue = RGB(Fix(numericR.Value * 255 / numericR.Maximum), Fix(numericG.Value * 255 / numericG.Maximum), Fix(numericB.Value * 255 / numericB.Maximum))
                vmKey.arrKeys(nKey).nSmoothRange = Fix(numericRange.Value)
                vmKey.arrKeys(nKey).nAlpha = Fix(numericAlpha.Value)
                vmKey.arrKeys(nKey).nCancelAlpha = Fix(numericCCAlpha.Value)
                vmKey.arrKeys(nKey).nCancelPower = Fix(numericCCPower.Value)
                vmKey.arrKeys(nKey).nCancelRange = Fix(numericCCRange.Value)
                vmKey.arrKeys(nKey).nCancelChroma = Fix(numericCCChroma.Value)
                vmKey.arrKeys(nKey).nCancelLuma = Fix(numericCCLuma.Value)
                ' 0 means no colour cancel, 1 means anti-spill, and 2 means anti-spill with the
                ' debug view. Debug has no effect unless anti-spill is checked.
                vmKey.bColorCancel = IIf(checkAntiSpill.Checked, IIf(checkBoxDebugSpill.Checked, 2, 1), 0)
                Me.panelCancel.Enabled = Me.checkAntiSpill.Checked
                vmKey.nInverseKey = IIf(checkBoxInverse.Checked, 1, 0)
                vmKey.nEdgesSmooth = Fix(numericSmooth.Value)
                ' Always three slots, matching the three entries added to comboKeys.
                vmKey.nKeysUsed = 3
                m_pKeyAdjust.SetChromaKey(vmKey)
            Else
                Dim vmKey As VelneLor.VM_CHROMA_KEY3
                Dim nKey As Integer

                ' Read direction: the device key becomes the control state.
                m_pKeyAdjust.GetChromaKey(vmKey)
                If (vmKey.eType = VelneLor.eVM_ChromaKey.vmCKTYPE_RGB) Then
                    radioButtonRGB.Checked = True
                ElseIf (vmKey.eType = VelneLor.eVM_ChromaKey.vmCKTYPE_HLS) Then
                    radioButtonHLS.Checked = True
                ElseIf (vmKey.eType = VelneLor.eVM_ChromaKey.vmCKTYPE_ALPHA) Then
                    radioButtonAlpha.Checked = True
                ElseIf (vmKey.eType = VelneLor.eVM_ChromaKey.vmCKTYPE_YUV) Then
                    radioButtonYUV.Checked = True
                Else
                    radioButtonNone.Checked = True
                End If
                ' Maxima are set before any value is written, so an HLS hue above 255 fits the
                ' slider instead of being rejected.
                UpdateKeyType(vmKey.eType)
                nKey = comboKeys.SelectedIndex
                ' A device delta of 0 is how a disabled key is stored. The controls then show the
                ' remembered delta from m_vmKey, and a nonzero delta refreshes that memory.
                If (vmKey.arrKeys(nKey).nDelta = 0) Then
                    checkEnabled.Checked = False
                    vmKey.arrKeys(nKey).nDelta = m_vmKey.arrKeys(nKey).nDelta
                Else
                    checkEnabled.Checked = True
                    m_vmKey.arrKeys(nKey).nDelta = vmKey.arrKeys(nKey).nDelta
                End If
                ' Scales back from 0..255 to the control range. For example, the stored 127
                ' becomes CInt(127*360/255)=CInt(179.29)=179, so an HLS hue can shift by one step
                ' on a round trip.
                trackBarR.Value = CInt(GetRValue(vmKey.arrKeys(nKey).nValue) * trackBarR.Maximum / 255)
                numericR.Value = trackBarR.Value
                trackBarG.Value = CInt(GetGValue(vmKey.arrKeys(nKey).nValue) * trackBarG.Maximum / 255)
                numericG.Value = trackBarG.Value
                trackBarB.Value = CInt(GetBValue(vmKey.arrKeys(nKey).nValue) * trackBarB.Maximum / 255)
                numericB.Value = trackBarB.Value
                ' The delta uses the same scaling but keeps the fractional result, because
                ' NumericUpDown takes a Decimal.
                numericDeltaR.Value = GetRValue(vmKey.arrKeys(nKey).nDelta) * numericDeltaR.Maximum / 255
                numericDeltaG.Value = GetGValue(vmKey.arrKeys(nKey).nDelta) * numericDeltaG.Maximum / 255
                numericDeltaB.Value = GetBValue(vmKey.arrKeys(nKey).nDelta) * numericDeltaB.Maximum / 255
                trackBarRange.Value = vmKey.arrKeys(nKey).nSmoothRange
                numericRange.Value = trackBarRange.Value
                numericAlpha.Value = vmKey.arrKeys(nKey).nAlpha
                numericSmooth.Value = vmKey.nEdgesSmooth
                ' Any nonzero bColorCancel counts as anti-spill on, and only 2 turns on the debug
                ' view.
                checkAntiSpill.Checked = (vmKey.bColorCancel <> 0)
                checkBoxDebugSpill.Checked = (vmKey.bColorCancel = 2)
                Me.panelCancel.Enabled = checkAntiSpill.Checked
                trackBarCCPower.Value = vmKey.arrKeys(nKey).nCancelPower
                numericCCPower.Value = trackBarCCPower.Value
                trackBarCCRange.Value = vmKey.arrKeys(nKey).nCancelRange
                numericCCRange.Value = trackBarCCRange.Value
                trackBarCCAlpha.Value = vmKey.arrKeys(nKey).nCancelAlpha
                numericCCAlpha.Value = trackBarCCAlpha.Value
                trackBarCCChroma.Value = vmKey.arrKeys(nKey).nCancelChroma
                numericCCChroma.Value = trackBarCCChroma.Value
                trackBarCCLuma.Value = vmKey.arrKeys(nKey).nCancelLuma
                numericCCLuma.Value = trackBarCCLuma.Value
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region
    'FormChromaKey_Load
    Private Sub FormChromaKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Item order matters. The comboScale index is passed directly to SetScale, comboBack index
        ' 0 opens a file dialog while other entries pass their text, and the comboKeys index
        ' selects an arrKeys slot.
        comboScale.Items.Add("Whole Image")
        comboScale.Items.Add("x1")
        comboScale.Items.Add("x2")
        comboScale.Items.Add("x3")
        comboScale.Items.Add("x4")
        comboScale.Items.Add("x5")
        comboScale.Items.Add("x6")
        comboScale.SelectedIndex = 0
        comboBack.Items.Add("<Image File>")
        comboBack.Items.Add("Check")
        comboBack.Items.Add("Black")
        comboBack.Items.Add("White")
        comboBack.Items.Add("Blue")
        comboBack.Items.Add("Green")
        ' The combo is not focused during Load, so its handler does not send this default to the
        ' device.
        comboBack.SelectedIndex = 1
        comboKeys.Items.Add("Key 1")
        comboKeys.Items.Add("Key 2")
        comboKeys.Items.Add("Key 3")
        comboKeys.SelectedIndex = 0
    End Sub

    'numeric_ValueChanged
    Private Sub numeric_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numericDeltaR.ValueChanged, numericDeltaG.ValueChanged, numericDeltaB.ValueChanged, numericSmooth.ValueChanged, numericAlpha.ValueChanged, numericR.ValueChanged, numericG.ValueChanged, numericB.ValueChanged, numericRange.ValueChanged
        ' The focus guard ignores ValueChanged events raised when UpdateValues(False) fills these
        ' controls, which would otherwise write a half-loaded key back.
        If (numericR.Focused OrElse numericG.Focused OrElse numericB.Focused OrElse numericDeltaR.Focused OrElse numericDeltaG.Focused OrElse numericDeltaB.Focused OrElse numericSmooth.Focused OrElse numericAlpha.Focused OrElse numericRange.Focused) Then
            ' All four sliders are copied, not just the sender's. The numeric boxes share the
            ' sliders' maxima, so the values stay in range.
            trackBarR.Value = Fix(numericR.Value)
            trackBarG.Value = Fix(numericG.Value)
            trackBarB.Value = Fix(numericB.Value)
            trackBarRange.Value = Fix(numericRange.Value)
            UpdateValues(True)
        End If
    End Sub

    'radioButton_CheckedChanged
    Private Sub radioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioButtonNone.CheckedChanged, radioButtonRGB.CheckedChanged, radioButtonHLS.CheckedChanged, radioButtonYUV.CheckedChanged, radioButtonAlpha.CheckedChanged
        ' CheckedChanged fires for both the radio being cleared and the one being set. Only a
        ' focused radio goes on to send the change.
        If (radioButtonNone.Focused OrElse radioButtonRGB.Focused OrElse radioButtonHLS.Focused OrElse radioButtonYUV.Focused OrElse radioButtonAlpha.Focused) Then
            Try
                Dim vmKey As VelneLor.VM_CHROMA_KEY3
                m_pKeyAdjust.GetChromaKey(vmKey)
                If radioButtonRGB.Checked Then
                    vmKey.eType = VelneLor.eVM_ChromaKey.vmCKTYPE_RGB
                ElseIf radioButtonHLS.Checked Then
                    vmKey.eType = VelneLor.eVM_ChromaKey.vmCKTYPE_HLS
                ElseIf radioButtonAlpha.Checked Then
                    vmKey.eType = VelneLor.eVM_ChromaKey.vmCKTYPE_ALPHA
                ElseIf radioButtonYUV.Checked Then
                    vmKey.eType = VelneLor.eVM_ChromaKey.vmCKTYPE_YUV
                Else
                    vmKey.eType = VelneLor.eVM_ChromaKey.vmCKTYPE_NONE
                End If
                ' The new type is written at once, then read back so UpdateKeyType relabels the
                ' controls and resets their ranges.
                m_pKeyAdjust.SetChromaKey(vmKey)
                UpdateValues(False)
            Catch ex As Exception
            End Try
        End If
    End Sub

    'trackBar_Scroll
    Private Sub trackBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackBarR.Scroll, trackBarG.Scroll, trackBarB.Scroll, trackBarRange.Scroll
        ' Scroll mirrors each slider into its numeric box. Those boxes are not focused, so
        ' numeric_ValueChanged does not send the value a second time.
        If (trackBarR.Focused OrElse trackBarG.Focused OrElse trackBarB.Focused OrElse trackBarRange.Focused) Then
            numericR.Value = trackBarR.Value
            numericG.Value = trackBarG.Value
            numericB.Value = trackBarB.Value
            numericRange.Value = trackBarRange.Value
            UpdateValues(True)
        End If
    End Sub

    'checkAntiSpill_CheckedChanged
    Private Sub checkAntiSpill_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkAntiSpill.CheckedChanged, checkBoxDebugSpill.CheckedChanged
        ' Both check boxes feed bColorCancel, so either one rebuilds the whole key.
        If (checkAntiSpill.Focused OrElse checkBoxDebugSpill.Focused) Then
            UpdateValues(True)
        End If
    End Sub

    'comboScale_SelectedIndexChanged
    Private Sub comboScale_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboScale.SelectedIndexChanged
        ' There is no focus guard here, so the default selection made in Load also calls SetScale,
        ' and any exception it raises is ignored.
        Try
            Dim nScale As Integer = comboScale.SelectedIndex
            m_pKeyAdjust.SetScale(nScale)
        Catch ex As Exception
        End Try
    End Sub

    'comboBack_SelectedIndexChanged
    Private Sub comboBack_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBack.SelectedIndexChanged
        If comboBack.Focused Then
            ' Index 0 is the "<Image File>" entry, which asks for a file instead of passing the
            ' entry text.
            If comboBack.SelectedIndex = 0 Then
                If openFileBackground.ShowDialog(Me) = DialogResult.OK Then
                    Try
                        m_pKeyAdjust.SetPreviewBackground(openFileBackground.FileName)
                    Catch ex As Exception
                    End Try
                Else
                    ' A cancelled dialog selects the "Check" entry again, so the combo does not
                    ' stay on "<Image File>".
                    comboBack.SelectedIndex = 1
                End If
            Else
                Try
                    ' The entry text itself ("Check", "Black" and so on) is passed as the
                    ' background.
                    m_pKeyAdjust.SetPreviewBackground(comboBack.SelectedItem.ToString())
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    'trackBarCC_Scroll
    Private Sub trackBarCC_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackBarCCAlpha.Scroll, trackBarCCChroma.Scroll, trackBarCCLuma.Scroll, trackBarCCPower.Scroll, trackBarCCRange.Scroll
        ' The colour-cancel sliders work like trackBar_Scroll, copying all five values before one
        ' push.
        If (trackBarCCAlpha.Focused OrElse trackBarCCRange.Focused OrElse trackBarCCChroma.Focused OrElse trackBarCCLuma.Focused OrElse trackBarCCPower.Focused) Then
            numericCCAlpha.Value = trackBarCCAlpha.Value
            numericCCRange.Value = trackBarCCRange.Value
            numericCCPower.Value = trackBarCCPower.Value
            numericCCChroma.Value = trackBarCCChroma.Value
            numericCCLuma.Value = trackBarCCLuma.Value
            UpdateValues(True)
        End If
    End Sub

    'numericCC_ValueChanged
    Private Sub numericCC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numericCCAlpha.ValueChanged, numericCCChroma.ValueChanged, numericCCLuma.ValueChanged, numericCCPower.ValueChanged, numericCCRange.ValueChanged
        ' The focus guard is the same as in numeric_ValueChanged. Fix drops fractions, because the
        ' sliders take whole numbers.
        If (numericCCAlpha.Focused OrElse numericCCRange.Focused OrElse numericCCChroma.Focused OrElse numericCCLuma.Focused OrElse numericCCPower.Focused) Then
            trackBarCCAlpha.Value = Fix(numericCCAlpha.Value)
            trackBarCCRange.Value = Fix(numericCCRange.Value)
            trackBarCCPower.Value = Fix(numericCCPower.Value)
            trackBarCCChroma.Value = Fix(numericCCChroma.Value)
            trackBarCCLuma.Value = Fix(numericCCLuma.Value)
            UpdateValues(True)
        End If
    End Sub

    'checkEnabled_CheckedChanged
    Private Sub checkEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkEnabled.CheckedChanged
        ' Enabling or disabling sends either the remembered delta or 0 (see UpdateValues).
        If (checkEnabled.Focused) Then
            UpdateValues(True)
        End If
    End Sub

    'comboKeys_SelectedIndexChanged
    Private Sub comboKeys_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboKeys.SelectedIndexChanged
        ' Only reads the device key, so switching slots shows that slot's values without changing
        ' anything.
        If (comboKeys.Focused) Then
            UpdateValues(False)
        End If
    End Sub

    'checkBoxInverse_CheckedChanged
    Private Sub checkBoxInverse_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkBoxInverse.CheckedChanged
        If (checkBoxInverse.Focused) Then
            UpdateValues(True)
        End If
    End Sub

    'buttonReset_Click
    Private Sub buttonReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonReset.Click
        ' Resets the selected slot's colour, delta and cancel values to 0 in m_vmKey. The other
        ' fields (smooth range, alpha, anti-spill, edge smoothing, inverse) keep the values
        ' m_vmKey held before, and the type is taken from the device.
        Try
            Dim nKey As Integer = comboKeys.SelectedIndex
            Dim vmKey As VelneLor.VM_CHROMA_KEY3
            ' Get Ctrl settings from MP
            Me.m_pKeyAdjust.GetChromaKey(vmKey)
            m_vmKey.eType = vmKey.eType
            m_vmKey.arrKeys(nKey).nDelta = 0
            m_vmKey.arrKeys(nKey).nValue = 0
            m_vmKey.arrKeys(nKey).nCancelAlpha = 0
            m_vmKey.arrKeys(nKey).nCancelChroma = 0
            m_vmKey.arrKeys(nKey).nCancelLuma = 0
            m_vmKey.arrKeys(nKey).nCancelPower = 0
            m_vmKey.arrKeys(nKey).nCancelRange = 0
            m_vmKey.nKeysUsed = 3

            ' The whole of m_vmKey is sent, so the two other slots also get m_vmKey's copies
            ' instead of the device's current values.
            m_pKeyAdjust.SetChromaKey(m_vmKey)
            UpdateValues(False)
        Catch ex As Exception
        End Try
    End Sub

    'buttonPrev_Click
    Private Sub buttonPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonPrev.Click
        Try
            Dim nKey As Integer = comboKeys.SelectedIndex
            ' StepBack acts on the selected slot only, then the controls are reloaded to match.
            m_pKeyAdjust.StepBack(nKey)
            UpdateValues(False)
        Catch ex As Exception
        End Try
    End Sub

    'buttonApply_Click
    Private Sub buttonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonApply.Click
        Try
            ' Pushes the controls first, so ApplyKey uses what is shown.
            UpdateValues(True)
            Dim chroma As VelneLor.IMLChromaKey = CType(m_pMLVideoMixer, VelneLor.IMLChromaKey)
            chroma.ApplyKey(m_pKeyAdjust)
        Catch ex As Exception
        End Try
    End Sub

    'buttonOK_Click
    Private Sub buttonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOK.Click
        ' Calls the Apply handler directly, so OK applies the key before the adjuster is closed.
        buttonApply_Click(sender, e)
        Try
            m_pKeyAdjust.Close()
        Catch ex As Exception
        End Try
        ' Hidden, not disposed. Reopening needs Init again, because the adjuster has been closed.
        MyBase.Hide()
    End Sub

    'buttonCancel_Click
    Private Sub buttonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCancel.Click
        Try
            m_pKeyAdjust.Close()
        Catch ex As Exception
        End Try
        MyBase.Hide()
    End Sub

    'FormChromaKey_FormClosing
    Private Sub FormChromaKey_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a user close becomes close-and-hide. Other reasons, such as the application
        ' exiting, let the form close normally.
        If e.CloseReason = CloseReason.UserClosing Then
            Try
                m_pKeyAdjust.Close()
            Catch ex As Exception
            End Try
            MyBase.Hide()
            e.Cancel = True
        End If
    End Sub

    'panelPreview_MouseMove
    Private Sub panelPreview_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelPreview.MouseMove
        ' While dragging, the origin moves opposite to the mouse by the mouse distance divided by
        ' the zoom. For example, at zoom 2 a move of 40 pixels right from origin X=100 gives
        ' X=100-40/2=80.
        If m_bDrag Then
            Dim dZoom As Double = 0
            m_pKeyAdjust.GetScale(dZoom)
            ' A zoom of 0 or less never pans the view.
            If dZoom > 0 Then
                panelPreview.Cursor = Cursors.Hand
                Dim ptOrigin As Point = New Point(CInt(Math.Round(m_ptDragStartOrg.X - (e.X - m_ptDragStart.X) / dZoom)), CInt(Math.Round(m_ptDragStartOrg.Y - (e.Y - m_ptDragStart.Y) / dZoom)))
                m_pKeyAdjust.SetOrigin(ptOrigin.X, ptOrigin.Y)
            End If
        Else
            ' When not dragging, the cross cursor is shown only while the key is enabled, because
            ' only then does a left click sample a colour.
            If checkEnabled.Checked Then
                panelPreview.Cursor = Cursors.Cross
            End If
        End If
    End Sub

    'panelPreview_MouseDown
    Private Sub panelPreview_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelPreview.MouseDown
        ' A left click adds the clicked panel point to the selected key slot, then reloads the
        ' controls with the values the device derived from it.
        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            If checkEnabled.Checked Then
                panelPreview.Cursor = Cursors.Cross
                Try
                    m_pKeyAdjust.AddPointToKey(e.X, e.Y, comboKeys.SelectedIndex, 0)
                    UpdateValues(False)
                Catch ex As Exception
                End Try
            End If
            ' Return keeps a left click from reaching the right-button pan code below.
            Return
        End If
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            Dim dZoom As Double = 0
            m_pKeyAdjust.GetScale(dZoom)
            ' Panning starts only at a positive zoom. The start origin and mouse position are
            ' stored so MouseMove can measure offsets from them.
            If dZoom > 0 Then
                m_bDrag = True
                panelPreview.Cursor = Cursors.Hand
                Dim x As Integer
                Dim y As Integer
                m_pKeyAdjust.GetOrigin(x, y)
                m_ptDragStartOrg.X = x
                m_ptDragStartOrg.Y = y
                m_ptDragStart.X = e.X
                m_ptDragStart.Y = e.Y
            End If
        End If
    End Sub

    'panelPreview_MouseUp
    Private Sub panelPreview_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelPreview.MouseUp
        ' Only releasing the right button ends a pan. Any button release sets the cursor back to a
        ' cross.
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            m_bDrag = False
        End If
        panelPreview.Cursor = Cursors.Cross
    End Sub

    'panelPreview_MouseLeave
    Private Sub panelPreview_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panelPreview.MouseLeave
        ' Leaving the panel ends the pan, so coming back without the button held does not move the
        ' view.
        m_bDrag = False
    End Sub

End Class
