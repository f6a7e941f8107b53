' Lets the user switch one mixer stream between a media file and a capture device. The caller
' assigns m_pMixerConfig, m_nStream and m_pForm1, then calls UpdateProps to fill the controls from
' the stream's current state. Combo handlers push device, line and format choices to the library
' right away. The OK handler commits the file or device change, and Cancel resets the prepared
' device. A timer can keep swapping between the current and the previous file to repeat the
' change. Closing only hides the form, and most library errors are either swallowed or shown in a
' message box, after which the control is reset to the value read back.
Option Strict Off

Imports System.Runtime.InteropServices.Marshal
Imports VelneLor
Partial Public Class FormChangeStream
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Casts of this one object to IMGMixerFiles, IMLVideoMixerScene and IMGDeviceConfig feed the
	''' file, scene and device paths, so it must support each interface on the path being used.
	''' Handlers use it without a null check, and most of those uses sit inside Try blocks.
	''' </summary>
	Public m_pMixerConfig As VelneLor.IMGMixerConfig
	''' <summary>
	''' Passed to every per-stream call. The IMGDeviceConfig calls take no stream index, so
	''' SetTargetStream(m_nStream) has to run before them.
	''' </summary>
	Public m_nStream As Integer
       ''' <summary>
       ''' The timer tick calls buttonChangeName_Click on this form without checking for Nothing,
       ''' while the hide paths do check.
       ''' </summary>
       Public m_pForm1 As Form1
       ''' <summary>
       ''' Filled only by UpdateProps through GetInfo. The device handler later compares its eState
       ''' with eMGRunning, so that comparison uses the state from the last UpdateProps call.
       ''' </summary>
       Public m_mgInfo As VelneLor.MGO_INFO
       ''' <summary>
       ''' Cached by UpdateProps only; the other handlers call GetStreamType again into a local
       ''' variable.
       ''' </summary>
       Public m_eType As VelneLor.eMGStreamType
       ''' <summary>
       ''' Holds the path that was in textPath before the last Browse. Each timer tick swaps it with
       ''' textPath, so the two paths alternate. An empty value keeps the test from starting.
       ''' </summary>
       Public m_sLastFile As String
       ''' <summary>
       ''' Counts the changes the timer has made. It is reset to 0 when a test starts, or when the
       ''' button is pressed with no previous file.
       ''' </summary>
       Public m_nCount As Integer

       Public Sub New()
           ' This call is required by the Windows Form Designer.
           InitializeComponent()
       End Sub

       ''' <summary>
       ''' Swap first so that bottonOk_Click applies the other path. For example, with textPath
       ''' "a.avi" and m_sLastFile "b.avi", this tick applies "b.avi" and the next one applies
       ''' "a.avi" again. bottonOk_Click also hides this form on success.
       ''' </summary>
       Private Sub timerTest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerTest.Tick
           If m_sLastFile <> "" Then
               Dim sTmp As String = m_sLastFile
               m_sLastFile = textPath.Text
               textPath.Text = sTmp
           End If
           bottonOk_Click(sender, e)
           m_nCount = m_nCount + 1
           labelCount.Text = "Count: " & m_nCount
           m_pForm1.buttonChangeName_Click(sender, e)
       End Sub

       Private Sub buttonTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonTest.Click
           ' Seconds become milliseconds with truncation, so 2.7 in numericTime gives Fix 2 and an
           ' interval of 2000.
           timerTest.Interval = CInt(Fix(numericTime.Value)) * 1000
           ' With no previous file the button only stops the timer. Otherwise it toggles the timer
           ' and resets the count only when the timer is starting.
           If m_sLastFile = "" Then
               timerTest.Enabled = False
               m_nCount = 0
           Else
               If Not timerTest.Enabled Then
                   m_nCount = 0
               End If
               timerTest.Enabled = Not timerTest.Enabled
           End If
           labelCount.Text = "Count: " & m_nCount
       End Sub

       Private Sub bottonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bottonOk.Click
           ' The in and out points count only while checkBoxInOut is checked, and are 0 otherwise.
           ' IIf returns Object, and Option Strict Off lets it convert to Double without a cast.
           Dim dIn As Double = IIf(checkBoxInOut.Checked, CDbl(numericIn.Value), 0)
           Dim dOut As Double = IIf(checkBoxInOut.Checked, CDbl(numericOut.Value), 0)
           Try
               If radioButtonFile.Checked Then
                   Dim pMixerFiles As IMGMixerFiles = CType(m_pMixerConfig, IMGMixerFiles)
                   ' An empty path opens the file dialog. If the user cancels, the empty text goes
                   ' on to the calls below.
                   If textPath.Text = "" Then
                       If openFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                           textPath.Text = openFileDialog1.FileName
                       End If
                   End If
                   ' Checked preload uses mode 1, and the file plays when the current one reaches
                   ' its end. Otherwise paths starting with "mms:" or "http:" go through PreLoadFile
                   ' with mode 2. StartsWith is case-sensitive, and "https:" does not match
                   ' "http:".
                   If checkBoxPreLoad.Checked Then
                       pMixerFiles.PreLoadFile(m_nStream, textPath.Text, dIn, dOut, 1)
                   ElseIf textPath.Text.StartsWith("mms:") OrElse textPath.Text.StartsWith("http:") Then
                       pMixerFiles.PreLoadFile(m_nStream, textPath.Text, dIn, dOut, 2)
                   Else
                       ' Only the immediate ChangeFile path refreshes the owner's device list. The
                       ' two preload calls leave it as it is.
                       pMixerFiles.ChangeFile(m_nStream, textPath.Text, dIn, dOut)
                       m_pForm1.UpdateDeviceList()
                   End If
                   ' Runs after every file change. It is the same reset that Cancel makes, and
                   ' that the device handler makes when the selection equals the current device.
                   m_pMixerConfig.SetPreparedDevice(m_nStream, 0)
               Else
                   ' The current scene is saved under a fixed name before the device settings
                   ' change, and is selected and removed once they are applied. Scene errors are
                   ' ignored on both sides.
                   Dim pScene As IMLVideoMixerScene = CType(m_pMixerConfig, IMLVideoMixerScene)
                   Try
                       pScene.AddCurrentScene("Before_Change_File", "")
                   Catch ex As Exception
                   End Try
                   Dim sAudName As String
                   Dim pAudDevProps As Object
                   Dim sVidName As String
                   ' The current device names are read so that only the audio device and video
                   ' device that differ from the combo selections get applied.
                   m_pMixerConfig.GetInputDevice(m_nStream, sVidName, sAudName, pAudDevProps)
                   Dim pDevConfig As IMGDeviceConfig
                   m_pMixerConfig.SetTargetStream(m_nStream)
                   ' The plain assignment works only because Option Strict Off allows the implicit
                   ' interface cast.
                   pDevConfig = m_pMixerConfig
                   ' If nothing is selected, ToString on Nothing throws. The outer Catch then
                   ' returns and the dialog stays open.
                   If sAudName <> comboAudDevice.SelectedItem.ToString() Then
                       Try
                           pDevConfig.SetDevice(comboAudDevice.SelectedItem.ToString(), eMGDeviceType.eMGAudioDevice)
                       Catch ex As Exception
                           ' On failure the combo goes back to the stream's audio device, and the
                           ' method returns with the form still shown. Because of the early
                           ' return, the saved "Before_Change_File" scene is not selected or
                           ' removed.
                           Dim nIndex As Integer = comboAudDevice.FindStringExact(sAudName)
                           If nIndex >= 0 Then
                               comboAudDevice.SelectedIndex = nIndex
                           End If
                           MessageBox.Show( _
                                   "Error select '" & comboAudDevice.SelectedItem.ToString() & _
                                   "' audio device", Text)
                           Return
                       End Try
                   End If
                   ' The list is empty only if UpdateFormatList failed before it added the
                   ' "<Custom Format>" entry. In that case the format step is skipped.
                   If comboFormatVid.Items.Count > 0 Then
                       Try
                           ' For the custom entry, width and height are truncated from the numeric
                           ' boxes, the rate is taken as is, and the audio properties are left at
                           ' their defaults.
                           If comboFormatVid.SelectedItem.ToString() = "<Custom Format>" Then
                               Dim sProps As New MG_VID_PROPS
                               sProps.nWidth = Fix(numericW.Value)
                               sProps.nHeight = Fix(numericH.Value)
                               sProps.dblRate = numericRate.Value
                               Dim aCustomAudioProps As New MG_AUD_PROPS
                               pDevConfig.SetCustomFormat(sProps, aCustomAudioProps, eMGDeviceType.eMGVideoDevice)
                           Else
                               pDevConfig.SetFormat(comboFormatVid.SelectedIndex, eMGDeviceType.eMGVideoDevice)
                           End If
                       Catch ex As Exception
                           MessageBox.Show( _
                                           "Error select '" & comboFormatVid.SelectedItem.ToString() & _
                                           "' video format", Text)
                           ' After a failure the current format is read back. An index of -1 means
                           ' none of the listed formats is active, so the custom entry is
                           ' selected.
                           Dim nCurIndex As Integer
                           Dim sCurFormatName As String
                           pDevConfig.GetFormat(nCurIndex, sCurFormatName, eMGDeviceType.eMGVideoDevice)
                           If nCurIndex <> -1 Then
                               comboFormatVid.SelectedIndex = nCurIndex
                           Else 'Original format or custom, enable custom
                               Dim nIndex As Integer = comboFormatVid.FindString("<Custom Format>")
                               comboFormatVid.SelectedIndex = nIndex
                           End If
                           Return
                       End Try
                   End If
                   ' comboVidDevice_SelectedIndexChanged has already prepared a different video
                   ' device with PrepareDevice. This call with 1 commits it, and its errors are
                   ' ignored.
                   If sVidName <> comboVidDevice.SelectedItem.ToString() Then
                       Try
                           m_pMixerConfig.SetPreparedDevice(m_nStream, 1)
                       Catch ex As Exception
                       End Try
                   End If
                   Try
                       pScene.SelectScene("Before_Change_File")
                       pScene.RemoveScene("Before_Change_File")
                   Catch ex As Exception
                   End Try
                   m_pForm1.UpdateDeviceList()
               End If
           Catch ex As Exception
               Return
           End Try
           ' Hiding instead of closing keeps this instance and its fields for the next time it is
           ' shown.
           Me.Hide()
           If Not m_pForm1 Is Nothing Then
               m_pForm1.BringToFront()
           End If
       End Sub

       ''' <summary>
       ''' Only the prepared device is reset. Audio, line and format changes that the combo handlers
       ''' already applied stay in effect.
       ''' </summary>
       Private Sub bottonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bottonCancel.Click
           Try
               m_pMixerConfig.SetPreparedDevice(m_nStream, 0)
           Catch ex As Exception
           End Try
           Me.Hide()
           If Not m_pForm1 Is Nothing Then
               m_pForm1.BringToFront()
           End If
       End Sub

       ''' <summary>
       ''' The old path becomes the "previous" one and the test button is enabled. Once two paths
       ''' are known, the timer can alternate between them.
       ''' </summary>
       Private Sub buttonBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonBrowse.Click
           If openFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
               m_sLastFile = textPath.Text
               textPath.Text = openFileDialog1.FileName
               buttonTest.Enabled = True
               labelLast.Text = "Previous: " & m_sLastFile
           End If
       End Sub

       Private Sub checkBoxInOut_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxInOut.CheckedChanged
           numericIn.Enabled = checkBoxInOut.Checked
           numericOut.Enabled = checkBoxInOut.Checked
       End Sub

       ''' <summary>
       ''' Only a close by the user is turned into a hide. Other close reasons, such as application
       ''' shutdown, are not cancelled.
       ''' </summary>
       Private Sub FormAddFile_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
           If e.CloseReason = CloseReason.UserClosing Then
               Me.Hide()
               e.Cancel = True
               If Not m_pForm1 Is Nothing Then
                   m_pForm1.BringToFront()
               End If
           End If
       End Sub
       ''' <summary>
       ''' Device and action streams load the device panel, and every other stream type is treated
       ''' as a file. The title joins the two names, so "Cam1" and "Mic" give "[Cam1+Mic]" and
       ''' "Cam1" with no audio gives "[Cam1]". Audio selection is allowed unless the mixer is
       ''' running and the stream is not an action stream, so a running device stream gets a
       ''' disabled audio combo. Exceptions stop the fill partway through without any message.
       ''' </summary>
       Public Sub UpdateProps(ByVal _bCheckPreLoad As Boolean)
           Try
               m_pMixerConfig.GetInfo(m_mgInfo)
               m_pMixerConfig.GetStreamType(m_nStream, m_eType)
               If eMGStreamType.eMGDeviceStream = m_eType OrElse eMGStreamType.eMGActionStream = m_eType Then
                   radioButtonDevice.Checked = True
                   panelDevice.Enabled = True
                   panelFile.Enabled = False
                   Dim pAudDevProps As Object
                   Dim sAudName, sVidName As String
                   m_pMixerConfig.GetInputDevice(m_nStream, sVidName, sAudName, pAudDevProps)
                   Text = "Change Stream: [" & sVidName & IIf(sAudName.Length > 0, "+", "") & sAudName & "]"
                   UpdateDeviceList(Not (m_mgInfo.eState >= eMGState.eMGRunning AndAlso m_eType <> eMGStreamType.eMGActionStream))
               Else
                   Dim pMixerFiles As IMGMixerFiles = CType(m_pMixerConfig, IMGMixerFiles)
                   radioButtonFile.Checked = True
                   panelDevice.Enabled = False
                   panelFile.Enabled = True
                   Dim dIn As Double = 0
                   Dim dOut As Double = 0
                   Dim sFileName As String
                   pMixerFiles.GetFileName(m_nStream, sFileName, dIn, dOut)
                   Text = "Change Stream: [" & sFileName & "]"
                   ' Negative or zero in and out values are shown as 0. A value above a control's
                   ' Maximum throws, and the outer Catch swallows it.
                   numericIn.Value = IIf(dIn > 0, dIn, 0)
                   numericOut.Value = IIf(dOut > 0, dOut, 0)
                   checkBoxPreLoad.Checked = _bCheckPreLoad
                   textPath.Text = sFileName

                   ' File streams also get the device lists, with audio enabled, so switching to
                   ' the device radio has entries ready.
                   UpdateDeviceList(True)
               End If
           Catch ex As Exception
           End Try
       End Sub

       ''' <summary>
       ''' The dialog opens only when the radio has focus, which means the user clicked it. It does
       ''' not open when UpdateProps checks the radio in code.
       ''' </summary>
       Private Sub radioButtonFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioButtonFile.CheckedChanged
           If radioButtonFile.Checked Then
               If radioButtonFile.Focused Then
                   If textPath.Text = "" Then
                       If openFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                           textPath.Text = openFileDialog1.FileName
                       End If
                   End If
               End If
               panelFile.Enabled = True
               panelDevice.Enabled = False
           End If
       End Sub
       Private Sub radioButtonDevice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioButtonDevice.CheckedChanged
           If radioButtonDevice.Checked Then
               panelFile.Enabled = False
               panelDevice.Enabled = True
               ' Running the video-device handler again prepares or refreshes the device shown in
               ' the combo, and rebuilds the line and format lists.
               comboVidDevice_SelectedIndexChanged(sender, e)
           End If
       End Sub


       ''' <summary>
       ''' Three cases apply. If the selection equals the stream's current video device, the
       ''' prepared device is reset and format and audio stay editable only below eMGRunning. On an
       ''' action stream the device is set at once. On any other non-file stream, or a file stream
       ''' with the device radio checked, the device is prepared together with the selected audio
       ''' device, or "" when there is none. A file stream with the file radio checked changes
       ''' nothing, and its format combo ends up disabled.
       ''' </summary>
       Private Sub comboVidDevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboVidDevice.SelectedIndexChanged
           Dim bUpdateFormats As Boolean = False
           Try
               m_pMixerConfig.SetTargetStream(m_nStream)
               Dim sAudName As String
               Dim pAudDevProps As Object
               Dim sVidName As String
               m_pMixerConfig.GetInputDevice(m_nStream, sVidName, sAudName, pAudDevProps)
               Dim eType As eMGStreamType
               m_pMixerConfig.GetStreamType(m_nStream, eType)
               If sVidName = comboVidDevice.SelectedItem.ToString() Then
                   m_pMixerConfig.SetPreparedDevice(m_nStream, 0)
                   comboFormatVid.Enabled = m_mgInfo.eState < eMGState.eMGRunning
                   comboAudDevice.Enabled = m_mgInfo.eState < eMGState.eMGRunning
                   bUpdateFormats = (m_mgInfo.eState < eMGState.eMGRunning)

               ElseIf eType = eMGStreamType.eMGActionStream Then
                   Try
                       CType(m_pMixerConfig, IMGDeviceConfig).SetDevice(comboVidDevice.SelectedItem.ToString(), eMGDeviceType.eMGVideoDevice)
                   Catch ex As Exception
                       ' Setting SelectedIndex raises this handler again. With the current device
                       ' selected, that nested call takes the first branch. If there is no current
                       ' device, "<None>" is selected.
                       Dim nIndex As Integer = comboVidDevice.FindStringExact(sVidName)
                       If nIndex >= 0 Then
                           comboVidDevice.SelectedIndex = nIndex
                       Else
                           nIndex = comboVidDevice.FindStringExact("<None>")
                           comboVidDevice.SelectedIndex = nIndex
                       End If
                       ' The error is shown only if the user changed the combo. A selection made
                       ' in code that fails is reverted without a message.
                       If comboVidDevice.Focused Then
                           MessageBox.Show( _
                                   "Error select '" & comboVidDevice.SelectedItem.ToString() & _
                                   "' video device", Text)
                       End If
                       Return
                   End Try
                   comboFormatVid.Enabled = True
                   comboAudDevice.Enabled = True
                   bUpdateFormats = True
               ElseIf eType <> eMGStreamType.eMGFileStream OrElse radioButtonDevice.Checked Then
                   Try
                       ' The audio name comes from the current audio selection. When
                       ' UpdateDeviceList runs, that combo still holds its earlier items at this
                       ' point, because the video selection is made before the audio list is
                       ' rebuilt.
                       m_pMixerConfig.PrepareDevice(m_nStream, comboVidDevice.SelectedItem.ToString(), IIf(comboAudDevice.SelectedIndex >= 0, comboAudDevice.SelectedItem.ToString(), ""))
                   Catch ex As Exception
                       Dim nIndex As Integer = comboVidDevice.FindStringExact(sVidName)
                       If nIndex >= 0 Then
                           comboVidDevice.SelectedIndex = nIndex
                       Else
                           nIndex = comboVidDevice.FindStringExact("<None>")
                           comboVidDevice.SelectedIndex = nIndex
                       End If
                       If comboVidDevice.Focused Then
                           MessageBox.Show( _
                                   "Error prepare '" & comboVidDevice.SelectedItem.ToString() & _
                                   "' video device", Text)
                       End If
                       Return
                   End Try
                   comboFormatVid.Enabled = True
                   comboAudDevice.Enabled = True
                   bUpdateFormats = True
               End If
           Catch ex As Exception
           End Try
           ' Both lists are rebuilt even after the outer Catch. The early Return in the inner
           ' Catch blocks skips them.
           UpdateLineList()
           UpdateFormatList(bUpdateFormats)
       End Sub
       Private Sub comboInput_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboInput.SelectedIndexChanged
           Try
               m_pMixerConfig.SetTargetStream(m_nStream)
               Dim pDevConfig As IMGDeviceConfig = m_pMixerConfig
               pDevConfig.SetLine(comboInput.SelectedIndex, eMGDeviceType.eMGVideoDevice)
           Catch ex As Exception
               Try
                   Dim pDevConfig As IMGDeviceConfig = m_pMixerConfig
                   Dim nIndex As Integer
                   pDevConfig.GetLine(nIndex, eMGDeviceType.eMGVideoDevice)
                   comboInput.SelectedIndex = nIndex
               Catch ex1 As Exception
                   comboInput.SelectedIndex = 0
               End Try
           End Try
       End Sub

       ''' <summary>
       ''' Choosing the custom entry only enables the custom panel, and buttonSetCustom applies it.
       ''' Any other entry is applied at once, because combo indexes match the library's format
       ''' indexes.
       ''' </summary>
       Private Sub comboFormatVid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboFormatVid.SelectedIndexChanged
           Dim pDevConfig As IMGDeviceConfig = m_pMixerConfig
           Try
               Dim eType As eMGStreamType
               m_pMixerConfig.GetStreamType(m_nStream, eType)
               m_pMixerConfig.SetTargetStream(m_nStream)
               If comboFormatVid.SelectedItem.ToString() = "<Custom Format>" Then
                   panelCustom.Enabled = True
               Else
                   panelCustom.Enabled = False
                   pDevConfig.SetFormat(comboFormatVid.SelectedIndex, eMGDeviceType.eMGVideoDevice)
               End If
           Catch ex As Exception
               MessageBox.Show( _
                               "Error select '" & comboFormatVid.SelectedItem.ToString() & _
                               "' video format", Text)
               Dim nCurIndex As Integer
               Dim sCurFormatName As String
               pDevConfig.GetFormat(nCurIndex, sCurFormatName, eMGDeviceType.eMGVideoDevice)
               If nCurIndex <> -1 Then
                   comboFormatVid.SelectedIndex = nCurIndex
               Else 'Original format or custom, enable custom
                   Dim nIndex As Integer = comboFormatVid.FindString("<Custom Format>")
                   comboFormatVid.SelectedIndex = nIndex
               End If
           End Try
       End Sub
       ''' <summary>
       ''' Only action streams apply the audio device at once. Other stream types wait for the
       ''' comparison in bottonOk_Click.
       ''' </summary>
       Private Sub comboAudDevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboAudDevice.SelectedIndexChanged
           Dim pDevConfig As IMGDeviceConfig = m_pMixerConfig
           Try
               Dim eType As eMGStreamType
               m_pMixerConfig.GetStreamType(m_nStream, eType)
               If eType = eMGStreamType.eMGActionStream Then
                   m_pMixerConfig.SetTargetStream(m_nStream)
                   pDevConfig.SetDevice(comboAudDevice.SelectedItem.ToString(), eMGDeviceType.eMGAudioDevice)
               End If
           Catch ex As Exception
               Dim sDevName As String
               ' The combo goes back to the audio device the library reports. If that name is not
               ' in the list, the bad selection stays and only the message is shown.
               pDevConfig.GetDevice(sDevName, eMGDeviceType.eMGAudioDevice)
               Dim nIndex As Integer = comboAudDevice.FindStringExact(sDevName)
               If nIndex >= 0 Then
                   comboAudDevice.SelectedIndex = nIndex
               End If
               MessageBox.Show( _
                       "Error select '" & comboAudDevice.SelectedItem.ToString() & _
                       "' audio device", Text)
           End Try
       End Sub
       ''' <summary>
       ''' The combo stays disabled and empty when the device has no lines or the library throws.
       ''' Selecting the current line raises comboInput_SelectedIndexChanged, which calls SetLine
       ''' with that same index.
       ''' </summary>
       Private Sub UpdateLineList()
           comboInput.Enabled = False
           comboInput.Items.Clear()
           Try
               m_pMixerConfig.SetTargetStream(m_nStream)
               Dim pDevConfig As IMGDeviceConfig = CType(m_pMixerConfig, IMGDeviceConfig)
               Dim nLines As Integer = 0
               pDevConfig.GetLinesCount(nLines, eMGDeviceType.eMGVideoDevice)

               For nIndex As Integer = 0 To nLines - 1
                   Dim sLineName As String
                   pDevConfig.GetLineName(nIndex, sLineName, eMGDeviceType.eMGVideoDevice)
                   comboInput.Items.Add(sLineName)
               Next
               If comboInput.Items.Count > 0 Then
                   comboInput.Enabled = True
                   Dim nSelLine As Integer = 0
                   pDevConfig.GetLine(nSelLine, eMGDeviceType.eMGVideoDevice)
                   comboInput.SelectedIndex = nSelLine
               End If
           Catch ex As Exception
           End Try
       End Sub
       ''' <summary>
       ''' The custom entry is appended after the library's formats, so with 3 formats it sits at
       ''' index 3 and indexes 0 to 2 still map directly to SetFormat. Selecting the current format
       ''' raises comboFormatVid_SelectedIndexChanged, which may call SetFormat again with that
       ''' index.
       ''' </summary>
       Private Sub UpdateFormatList(ByVal bEnable As Boolean)
           comboFormatVid.Enabled = False
           comboFormatVid.Items.Clear()
           Try
               m_pMixerConfig.SetTargetStream(m_nStream)
               Dim pDevConfig As IMGDeviceConfig = CType(m_pMixerConfig, IMGDeviceConfig)
               Dim nItems As Integer = 0
               pDevConfig.GetFormatCount(nItems, eMGDeviceType.eMGVideoDevice)

               For nIndex As Integer = 0 To nItems - 1
                   Dim sName As String
                   pDevConfig.GetFormatName(nIndex, sName, eMGDeviceType.eMGVideoDevice)
                   comboFormatVid.Items.Add(sName)
               Next
               comboFormatVid.Items.Add("<Custom Format>")
               ' This test is always true once the custom entry is added. bEnable alone decides
               ' whether the user can change the format.
               If comboFormatVid.Items.Count > 0 Then
                   comboFormatVid.Enabled = bEnable
                   Dim nSelFormat As Integer = 0
                   Dim sFormatName As String
                   pDevConfig.GetFormat(nSelFormat, sFormatName, eMGDeviceType.eMGVideoDevice)
                   If nSelFormat <> -1 Then
                       comboFormatVid.SelectedIndex = nSelFormat
                   Else 'Original format or custom, enable custom
                       Dim nIndex As Integer = comboFormatVid.FindString("<Custom Format>")
                       comboFormatVid.SelectedIndex = nIndex
                   End If

               End If
           Catch ex As Exception
           End Try
       End Sub

       ''' <summary>
       ''' After a custom format is applied, the list is rebuilt so the combo shows what the library
       ''' now reports. That may be the custom entry if GetFormat returns -1.
       ''' </summary>
       Private Sub buttonSetCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSetCustom.Click
           Dim pDevConfig As IMGDeviceConfig = m_pMixerConfig
           Try
               Dim eType As eMGStreamType
               m_pMixerConfig.GetStreamType(m_nStream, eType)

               m_pMixerConfig.SetTargetStream(m_nStream)
               Dim sProps As New MG_VID_PROPS
               sProps.nWidth = Fix(numericW.Value)
               sProps.nHeight = Fix(numericH.Value)
               sProps.dblRate = numericRate.Value
               Dim aCustomAudioProps As MG_AUD_PROPS = New MG_AUD_PROPS
               pDevConfig.SetCustomFormat(sProps, aCustomAudioProps, eMGDeviceType.eMGVideoDevice)

           Catch ex As Exception
               MessageBox.Show( _
                               "Error select '" & comboFormatVid.SelectedItem.ToString() & _
                               "' video format", Text)
               Dim nCurIndex As Integer
               Dim sCurFormatName As String
               pDevConfig.GetFormat(nCurIndex, sCurFormatName, eMGDeviceType.eMGVideoDevice)
               If nCurIndex <> -1 Then
                   comboFormatVid.SelectedIndex = nCurIndex
               Else 'Original format or custom, enable custom
                   Dim nIndex As Integer = comboFormatVid.FindString("<Custom Format>")
                   comboFormatVid.SelectedIndex = nIndex
               End If
               Return
           End Try

           UpdateFormatList(True)

       End Sub
       ''' <summary>
       ''' Video devices whose names contain both of the two fixed substrings are left out of the
       ''' list. The stream's current device is selected, or the first entry if the current one is
       ''' not found. Clearing the items resets the selection, so selecting an entry always raises
       ''' comboVidDevice_SelectedIndexChanged, which may prepare the device. The audio combo is
       ''' rebuilt the same way, and bEnableAudio decides whether it is enabled.
       ''' </summary>
       Private Sub UpdateDeviceList(ByVal bEnableAudio As Boolean)
           Try
               m_pMixerConfig.SetTargetStream(m_nStream)
               Dim pDevConfig As IMGDeviceConfig = CType(m_pMixerConfig, IMGDeviceConfig)
               comboVidDevice.Items.Clear()
               comboVidDevice.Enabled = False
               Dim nDevices As Integer = 0
               pDevConfig.GetAvailableDeviceCount(nDevices, eMGDeviceType.eMGVideoDevice)
               For nIndex As Integer = 0 To nDevices - 1
                   Dim sDevName As String
                   pDevConfig.GetDeviceName(nIndex, sDevName, eMGDeviceType.eMGVideoDevice)
                   If Not (sDevName.Contains("MediaLooks") AndAlso sDevName.Contains("Vision Mixer")) Then
                       comboVidDevice.Items.Add(sDevName)
                   End If
               Next
               If comboVidDevice.Items.Count > 0 Then
                   comboVidDevice.Enabled = True
                   Try
                       Dim sDevName As String
                       pDevConfig.GetDevice(sDevName, eMGDeviceType.eMGVideoDevice)
                       Dim nIndex As Integer = comboVidDevice.FindStringExact(sDevName)
                       If nIndex >= 0 Then
                           comboVidDevice.SelectedIndex = nIndex
                       Else
                           comboVidDevice.SelectedIndex = 0
                       End If
                   Catch
                       comboVidDevice.SelectedIndex = 0
                   End Try
               End If

               comboAudDevice.Items.Clear()
               comboAudDevice.Enabled = False
               Dim nAudDevices As Integer = 0
               pDevConfig.GetAvailableDeviceCount(nAudDevices, eMGDeviceType.eMGAudioDevice)
               For nIndex As Integer = 0 To nAudDevices - 1
                   Dim sDevName As String
                   pDevConfig.GetDeviceName(nIndex, sDevName, eMGDeviceType.eMGAudioDevice)
                   comboAudDevice.Items.Add(sDevName)
               Next
               If comboAudDevice.Items.Count > 0 Then
                   comboAudDevice.Enabled = bEnableAudio
                   Try
                       Dim sDevName As String
                       pDevConfig.GetDevice(sDevName, eMGDeviceType.eMGAudioDevice)
                       Dim nIndex As Integer = comboAudDevice.FindStringExact(sDevName)
                       If nIndex >= 0 Then
                           comboAudDevice.SelectedIndex = nIndex
                       Else
                           comboAudDevice.SelectedIndex = 0
                       End If
                   Catch ex As Exception
                       comboAudDevice.SelectedIndex = 0
                   End Try
               End If
           Catch ex As Exception
           End Try
       End Sub
       ''' <summary>
       ''' The format list is rebuilt after the device property dialog, so the combo shows any
       ''' format change made there.
       ''' </summary>
       Private Sub buttonDevProps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonDevProps.Click
           Try
               m_pMixerConfig.SetTargetStream(m_nStream)
               Dim pDevConfig As IMGDeviceConfig = CType(m_pMixerConfig, IMGDeviceConfig)
               pDevConfig.ShowDeviceProps(eMGDeviceProps.eMGDevProps, eMGDeviceType.eMGVideoDevice)
               UpdateFormatList(True)
           Catch ex As Exception
           End Try

       End Sub

       ''' <summary>
       ''' The format list is rebuilt after the stream property dialog as well, for the same reason
       ''' as the device property dialog.
       ''' </summary>
       Private Sub buttonStmProps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonStmProps.Click
           Try
               m_pMixerConfig.SetTargetStream(m_nStream)
               Dim pDevConfig As IMGDeviceConfig = CType(m_pMixerConfig, IMGDeviceConfig)
               pDevConfig.ShowDeviceProps(eMGDeviceProps.eMGStreamProps, eMGDeviceType.eMGVideoDevice)
               UpdateFormatList(True)
           Catch ex As Exception
           End Try

       End Sub

   End Class
