' Startup and input management for the main mixer form. Load creates the mixer and its child forms
' and fills the selectors, then the one-shot timerStart shows the start dialog, which either opens
' a project or routes to configuration. Inputs are added or removed through buttons that Reset the
' mixer, change its sources and rebuild the device list with UpdateDeviceList. buttonApply then
' calls InitVidMixer to set the output format, start the mixer and begin capture. The shared
' m_bDirty flag records unsaved changes and is checked on closing, which offers to save. Two
' helpers convert between Color and an integer that holds red in its lowest byte.
Option Strict Off

Partial Public Class Form1

  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Windows Forms and the COM mixer objects created on this thread need a single-threaded
  ''' apartment.
  ''' </summary>
  <System.STAThread()> _
  Public Shared Sub Main()

    Application.EnableVisualStyles()

    Application.DoEvents()

    Application.Run(New Form1())

  End Sub 'Main

  ''' <summary>
  ''' Packs the bytes as A, B, G, R from high to low, so red sits in the lowest byte: A=FF, R=12,
  ''' G=34, B=56 gives FF563412. BitConverter reinterprets the bits as a signed value, which avoids
  ''' the overflow error CType would raise when alpha is 80 or more.
  ''' </summary>
  Public Shared Function Color2RGB(ByVal _col As Color) As Integer
    Dim _rgba As UInteger = (CType(_col.A, UInteger) << 24) Or (CType(_col.B, UInteger) << 16) Or (CType(_col.G, UInteger) << 8) Or _col.R
    Return BitConverter.ToInt32(BitConverter.GetBytes(_rgba), 0)
  End Function

  ''' <summary>
  ''' Inverse of Color2RGB, except that alpha is always forced to FF and the input's top byte is
  ''' dropped: 00563412 becomes FF123456, so R=12, G=34, B=56.
  ''' </summary>
  Public Shared Function RGB2Color(ByVal _rgba As Integer) As Color
    Dim _col As UInteger = CType((&HFF000000L Or (_rgba And &HFF) << 16 Or (_rgba And &HFF00) Or (_rgba And &HFF0000) >> 16), UInteger)
    Dim _rgbx As Integer = BitConverter.ToInt32(BitConverter.GetBytes(_col), 0)
    Return Color.FromArgb(_rgbx)
  End Function


#Region "start Timers & Dialog"

  ' FileOpen or FileNew dialog
  Private Sub timerStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerStart.Tick
    ' Disabling first makes the timer one-shot, and it also stops the tick from firing again while
    ' ShowDialog pumps messages.
    timerStart.Enabled = False

    Dim _Result As System.Windows.Forms.DialogResult
    Dim StartDlg As New FormStart()
    StartDlg.Owner = Me
    Dim pt As Point = Nothing
    ' Centres the dialog on this form: with X=100, Width=800 and a dialog 400 wide, X is
    ' 100+400-200=300.
    pt.X = Me.Location.X + Me.Width \ 2 - StartDlg.Width \ 2
    pt.Y = Me.Location.Y + Me.Height \ 2 - StartDlg.Height \ 2
    StartDlg.ptLeftTop = pt
    StartDlg.m_pMixerConfig = m_objVideoMixer
    _Result = StartDlg.ShowDialog(Me)
    Me.Opacity = 100

    ' A file name returned by the dialog takes priority over its result. The mixer is started
    ' first, and the Update calls then read the loaded project's devices, rects, scenes,
    ' background, audio and rate into the form before capture is initialised.
    If Not (StartDlg.m_sFileName Is Nothing) Then
      ' open file
      m_objVideoMixer.Start(0)
      m_sFileName = StartDlg.m_sFileName
      UpdateVidDeviceSelector(0, True)
      UpdateAudDeviceSelector(0, True)
      UpdateDeviceList()
      UpdateRectList()
      UpdateSceneList()
      UpdateBackround(False)
      UpdateAudio()
      UpdateRate()
      BringLevelMeters()
      InitCapture()
    ElseIf _Result = DialogResult.Cancel Then
      Me.Close()
    ElseIf _Result = DialogResult.OK Then
      buttonConfig_Click(Me, e)
    End If

  End Sub


  Private Sub Form1_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
    If m_bDirty Then
      Dim _Result As System.Windows.Forms.DialogResult = MessageBox.Show(Me, "Save current project ?", "AlnoDex Vision Mixer              ", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
      If _Result = DialogResult.Yes Then

        Dim _SaveDlg As New System.Windows.Forms.SaveFileDialog()
        _SaveDlg.DefaultExt = "vms"
        _SaveDlg.Filter = "Alnodex Vision Mixer Files (*.vms)|*.vms"
        ' Set the starting file name 
        If Not (m_sFileName Is Nothing) Then
          _SaveDlg.FileName = m_sFileName
        End If
        ' Jumps to the save dialog first. OK there jumps to Save; a failed save answered Yes
        ' returns to the dialog, and a dismissed dialog falls through to SaveDone, so closing
        ' continues without saving.
        GoTo ShowDlg

Save:
        Try
          m_objVideoMixer.SaveToFile(_SaveDlg.FileName)
          m_bDirty = False
        Catch ex As Exception
          If MessageBox.Show(Me, "Save to '" & _SaveDlg.FileName & "' file FAILED:" & ControlChars.Lf & ex.ToString() & ControlChars.Lf & ControlChars.Lf & "Try save to other file ?", "AlnoDex Vision Mixer", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            m_sFileName = Nothing
            GoTo ShowDlg
          End If
        End Try
        GoTo SaveDone

ShowDlg:
        If _SaveDlg.ShowDialog(Me) = DialogResult.OK Then
          GoTo Save
        End If
SaveDone:
      ElseIf _Result = DialogResult.Cancel Then
        ' Cancelling here returns before the shutdown below, so the capture and the mixer stay
        ' open.
        e.Cancel = True
        Exit Sub
      End If

    End If

    ' Reached after No, after a save, or after the save dialog is dismissed. Errors are swallowed
    ' so that they cannot block the form from closing.
    Try
      CloseCapture()
      If Not (m_objVideoMixer Is Nothing) Then
        m_objVideoMixer.Close()
      End If
    Catch ex As Exception
    End Try
  End Sub

#End Region


  Private Sub checkBoxUseAudio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxUseAudio.CheckedChanged
    Try
      Dim pProps As VelneLor.MG_AUD_PROPS = Nothing
      Dim pVidProps As VelneLor.MG_VID_PROPS = Nothing
      m_objVideoMixer.GetOutputProps(pVidProps, pProps)
      ' Read-modify-write keeps the video properties as they were: nChannels is 2 when checked and
      ' -1 otherwise. If a mixer call throws, comboAudInputs keeps its old Enabled state.
      pProps.nChannels = CType(IIf(checkBoxUseAudio.Checked, 2, -1), Int32)
      m_objVideoMixer.SetOutputProps(pVidProps, pProps)
      comboAudInputs.Enabled = checkBoxUseAudio.Checked
    Catch ex As Exception
    End Try
  End Sub


#Region "LevelMeters. Volume. Peak. -InOut"

  Private Sub BringLevelMeters()
    timerAudioLevel_n_BuffStat.Enabled = True

    ' Sending each label to the back and then bringing it to the front leaves it at the top of its
    ' container's z-order.
    labelMainLevelL.SendToBack()
    labelMainLevelL.BringToFront()
    labelMainLevelR.SendToBack()
    labelMainLevelR.BringToFront()

    For iAudio As Integer = 0 To 3
      Num2Level(iAudio, 0).SendToBack()
      Num2Level(iAudio, 0).BringToFront()
      Num2Level(iAudio, 1).SendToBack()
      Num2Level(iAudio, 1).BringToFront()
    Next
  End Sub


  ''' <summary>
  ''' Creates the mixer, the child forms and the character generator, and fills the selectors,
  ''' before timerStart opens the start dialog. The lists of resolutions, colour formats and
  ''' transitions are filled before anything reads comboRes, comboFCC or comboTrans.
  ''' </summary>
  Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    m_objVideoMixer = New VelneLor.CoIxteVexClass()
    ' The interface fields are the same mixer object seen through other interfaces.
    m_pMLVideoMixer = m_objVideoMixer
    m_pMLVideoMixerScene = m_objVideoMixer
    AddHandler CType(m_objVideoMixer, VelneLor.IMGEvents_Event).OnEvent, AddressOf VideoMixer_OnEvent

    ' Preview 0 draws the mixed output into panelPreview, with this form as the notify window.
    ' Streams 0 to 3 draw into panelStream1 to panelStream4.
    m_objVideoMixer.SetOutputWindow(0, panelPreview.Handle.ToInt32(), Me.Handle.ToInt32())
    m_objVideoMixer.SetStreamPreviewWindow(0, panelStream1.Handle.ToInt32())
    m_objVideoMixer.SetStreamPreviewWindow(1, panelStream2.Handle.ToInt32())
    m_objVideoMixer.SetStreamPreviewWindow(2, panelStream3.Handle.ToInt32())
    m_objVideoMixer.SetStreamPreviewWindow(3, panelStream4.Handle.ToInt32())

    ' The child forms are created once and reused with Hide and Show(Me).
    m_formChroma = New FormChromaKey()
    m_formAudMixer = New FormAudMixer()
    m_formMixRect = New FormMixRect()
    m_formMixRect.m_pForm1 = Me
    m_formAddFile = New FormChangeStream()

    m_objMLCharGen = New MLCHARGENLib.CoMLCharGenClass()
    m_formCG = New FormCG()

    ' The DeckLink key inputs are the values of eMGDeckLinkVidInput; UpdateOutputDevice casts the
    ' selected item back to that type.
    For Each _eInput As Object In [Enum].GetValues(GetType(MGDECKLINKLib.eMGDeckLinkVidInput))
      comboBoxKeyInput.Items.Add(_eInput)
    Next
    If comboBoxKeyInput.Items.Count > 0 Then
      comboBoxKeyInput.SelectedIndex = 0
    End If

    FillResolution()
    FillTransitionsList()

    ' False offers every device name except "<None>", with no comparison against listDevices.
    UpdateVidDeviceSelector(0, False)
    UpdateAudDeviceSelector(0, False)
    UpdateSinkSelector()
    UpdateDeviceList()

    ' The CG controls stay disabled until a template with their compositions is loaded.
    UpdateDemoMode()
    UpdateCompositions()
    UpdateCheckState()
  End Sub


  ''' <summary>
  ''' Sets the output format from comboRes and comboFCC, then starts the mixer and capture. Returns
  ''' False only when an exception is caught; every other path returns True.
  ''' </summary>
  Private Function InitVidMixer() As Boolean
    Try
      Dim _Info As VelneLor.MGO_INFO
      m_objVideoMixer.GetInfo(_Info)
      ' Output format and start-up run only while the mixer state is below eMGSTATE_INIT. In any
      ' other state nothing is reconfigured and the device list is just refreshed.
      If _Info.eState < VelneLor.eMGState.eMGSTATE_INIT Then

        ' set output props
        Dim CurrentRes As CResInfo = CType(comboRes.SelectedItem, CResInfo)

        Dim pProps As New VelneLor.VM_VIDEO_PROPS
        ' With Option Strict Off, Fix truncates the late-bound selected item to a whole number.
        pProps.picProps.fccType = Fix(comboFCC.SelectedItem)
        pProps.picProps.nWidth = Convert.ToInt32(CurrentRes.m_nWidth)
        pProps.picProps.nHeight = CurrentRes.m_nHeight
        pProps.nAspectX = CurrentRes.m_nAspectX
        pProps.nAspectY = CurrentRes.m_nAspectY
        pProps.dblStreamFPS = CurrentRes.m_dblFps
        pProps.eInterlace = CurrentRes.m_eInterlace
        m_pMLVideoMixer.SetOutputProps(pProps)

        ' layers Z-order count
        Dim _nCount As Integer = 0
        m_objVideoMixer.GetInputStreamCount(_nCount)
        ' With no inputs, only the output properties are applied: nothing is started, m_bDirty is
        ' left as it was and the device list is not refreshed.
        If _nCount <= 0 Then Return True

        ' update preview 
        m_objVideoMixer.UseStreamPreview(IIf(checkBoxVideo.Checked, 1, 0))

        ' Start processing frames 
        m_dblRate = CType(IIf(CurrentRes.m_dblFps > 0R, CurrentRes.m_dblFps, 25R), Double)
        m_pMLVideoMixer.SetBackground(VelneLor.eVM_Background.ePrimaryImage, 0, "")

        ' Init runs after the output format and background are set, and Start(0) follows it.
        ' InitCapture runs only once the mixer has started.
        m_objVideoMixer.Init(New Object, "C Sharp")

        m_objVideoMixer.SetPreviewDeinterlace(0, VelneLor.eMGPreviewDeinterlace.eMGPD_SMART)

        m_objVideoMixer.Start(0)

        m_bDirty = True
        BringLevelMeters()

        InitCapture()

      End If

    Catch ex As System.Exception
      ' Any failure in the sequence returns False, so buttonApply leaves the inputs panel
      ' expanded.
      MessageBox.Show(Me, "Error initialize input devices - some device not work now." & ControlChars.Lf & "Remove some devices and try again" & ControlChars.Lf & ControlChars.Lf & ControlChars.Lf & "Error:" & ex.ToString(), "AlnoDex Vision Mixer")
      Return False
    End Try

    UpdateDeviceList()
    Return True
  End Function


  Private Sub UpdateRate()
    Try
      Dim pProps As VelneLor.VM_VIDEO_PROPS
      ' Reads the properties of output 0; on failure m_dblRate keeps its previous value.
      m_objVideoMixer.GetOutputProps(0, pProps)
      m_dblRate = pProps.dblStreamFPS
    Catch ex As Exception
    End Try
  End Sub

#End Region


#Region "Update device"

  Private Sub UpdateDeviceListState()
    For iStream As Integer = 0 To listDevices.Items.Count - 1
      Dim nEnabled As Integer = 0
      Dim nStreamOrder As Integer = 0
      Try
        ' If either call throws, nStreamOrder stays 0 and row 0 receives this stream's checked
        ' state.
        m_pMLVideoMixer.IsStreamEnabled(iStream, nEnabled)
        m_objVideoMixer.GetStreamOrder(iStream, nStreamOrder)
      Catch _ex As Exception
      End Try
      ' Rows are addressed by stream order, not by stream index.
      listDevices.Items.Item(nStreamOrder).Checked = Not (nEnabled = 0)
    Next
  End Sub

  Public Sub UpdateDeviceList()
    ' The selection is remembered by row index and restored after the rebuild when that index
    ' still exists.
    Dim _nSelect As Integer = -1
    If listDevices.SelectedIndices.Count > 0 Then
      _nSelect = listDevices.SelectedIndices(0)
    End If
    listDevices.Items.Clear()
    comboBoxTransTo.Items.Clear()

    Try
      Dim _nCount As Integer
      m_objVideoMixer.GetInputStreamCount(_nCount)

      For _i As Integer = 0 To _nCount - 1

        ' The combo only grows, to hold _i+1 entries, so existing entries and their selection
        ' survive; surplus entries are trimmed after the loop.
        If comboBoxTransTo.Items.Count < _i + 1 Then
          comboBoxTransTo.Items.Add((_i + 1).ToString())
        End If

        Dim _sName As String
        Dim _sFilterName As String
        Dim _pUserData As Object
        m_objVideoMixer.GetInputDevice(_i, _sName, _sFilterName, _pUserData)

        Dim pProps As New VelneLor.VM_VIDEO_PROPS
        m_objVideoMixer.GetInputStreamProps(_i, pProps)

        Dim _sDeviceResAsText As String = pProps.picProps.nWidth & "x" & pProps.picProps.nHeight
        _sDeviceResAsText = _sDeviceResAsText & "@" & pProps.dblStreamFPS.ToString("N2")
        If (pProps.eInterlace = VelneLor.eVM_Interlace.eVMI_BOTTOM_FIRST) Then
          _sDeviceResAsText = _sDeviceResAsText & "i (Bottom)"
        ElseIf pProps.eInterlace = VelneLor.eVM_Interlace.eVMI_TOP_FIRST Then
          _sDeviceResAsText = _sDeviceResAsText & "i (Top)"
        Else
          _sDeviceResAsText = _sDeviceResAsText & "p"
        End If
        If pProps.nAspectX > 0 AndAlso pProps.nAspectY > 0 Then
          _sDeviceResAsText = _sDeviceResAsText & " " & pProps.nAspectX & ":" & pProps.nAspectY
        End If

        Dim nEnabled As Integer = 0
        Dim nStreamOrder As Integer = _i
        Try
          m_pMLVideoMixer.IsStreamEnabled(_i, nEnabled)
          m_objVideoMixer.GetStreamOrder(_i, nStreamOrder)
        Catch _ex As Exception
        End Try

        Dim _sKey As String = "device"
        ' For file sources the 7-character prefix is stripped and the shell icon is cached in
        ' imageList1 under the extension, such as ".mp4". If the path cannot be read, the key
        ' "wmp" is used instead.
        If _sName.Length > 7 AndAlso _sName.Substring(0, 7) = "file://" Then
          _sName = _sName.Substring(7)
          Try
            Dim _fileinfo As New System.IO.FileInfo(_sName)
            Dim _icon As Icon = SystemIcons.WinLogo
            If Not (imageList1.Images.ContainsKey(_fileinfo.Extension)) Then
              _icon = System.Drawing.Icon.ExtractAssociatedIcon(_sName)
              imageList1.Images.Add(_fileinfo.Extension, _icon)
            End If
            _sKey = _fileinfo.Extension
          Catch _ex As Exception
            _sKey = "wmp" ' some other file with file:// prefix
          End Try
        End If

        ' The item text is the 1-based number, while Tag holds the 0-based stream index.
        Dim _lvi As System.Windows.Forms.ListViewItem = listDevices.Items.Add((_i + 1).ToString())
        _lvi.ImageKey = _sKey
        _lvi.Tag = _i
        _lvi.SubItems.Add(_sName)
        _lvi.SubItems.Add(_sFilterName)
        _lvi.SubItems.Add(_sDeviceResAsText)
        _lvi.Checked = Not (nEnabled = 0)

      Next _i

      'Remove extra elements after a device  was closed
      While comboBoxTransTo.Items.Count > _nCount
        comboBoxTransTo.Items.RemoveAt(comboBoxTransTo.Items.Count - 1)
      End While

      If comboBoxTransTo.SelectedIndex < 0 AndAlso comboBoxTransTo.Items.Count > 0 Then
        comboBoxTransTo.SelectedIndex = 0
      End If

      ' Resets the selected stream order to 0 once it points past the last stream.
      If m_nSelStreamOrder >= _nCount Then m_nSelStreamOrder = 0

      listDevices.Sort()
      ' The comparer reads order from the mixer's scene interface.
      listDevices.ListViewItemSorter = New ListViewItemComparer(m_pMLVideoMixerScene)

      ' Each stream preview panel and its checkbox are enabled only if that stream exists: two
      ' streams enable panels 1 and 2 only.
      EnablePanel(panelStream1, _nCount > 0)
      checkStream1.Enabled = _nCount > 0
      EnablePanel(panelStream2, _nCount > 1)
      checkStream2.Enabled = _nCount > 1
      EnablePanel(panelStream3, _nCount > 2)
      checkStream3.Enabled = _nCount > 2
      EnablePanel(panelStream4, _nCount > 3)
      checkStream4.Enabled = _nCount > 3

      buttonApply.Enabled = _nCount > 0

      ' A width of -2 asks the ListView to auto-size each column.
      listDevices.Columns(0).Width = -2
      listDevices.Columns(1).Width = -2
      listDevices.Columns(2).Width = -2
      listDevices.Columns(3).Width = -2

      If _nSelect >= 0 AndAlso _nSelect < listDevices.Items.Count Then
        listDevices.Items(_nSelect).Selected = True
      End If

      ' Audio can be toggled only while no inputs exist.
      checkBoxUseAudio.Enabled = (_nCount = 0)

    Catch e As Exception
      ' On failure the selection handler below is skipped.
      MessageBox.Show(Me, "Create list of devices FAILED:" & ControlChars.Lf & e.ToString(), "AlnoDex Vision Mixer")
      Exit Sub
    End Try

    ' Lets the controls that depend on the selection refresh against the rebuilt list.
    listDevices_SelectedIndexChanged(Me, New System.EventArgs())
  End Sub

#End Region


  Private Sub UpdateSinkSelector()
    comboBoxSinks.Items.Clear()

    Dim objDevInfo As MGCORELib.CoMGObjectInfo
    Dim nDevicesCount As Integer
    Try
      objDevInfo = New MGCORELib.CoMGObjectInfo()
      nDevicesCount = 0
      ' On failure a message is shown and the combo stays empty, with nothing selected.
      objDevInfo.GetObjectsCount(nDevicesCount, 0)

      For iDev As Integer = 0 To nDevicesCount - 1
        Dim _name As String
        objDevInfo.GetObjectName(iDev, _name)
        comboBoxSinks.Items.Add(_name)
      Next
    Catch e As Exception
      MessageBox.Show(Me, "objDevInfo.GetObjectsCount() FAILED:" & ControlChars.Lf & e.ToString(), "AlnoDex Vision Mixer")
      Exit Sub
    End Try

    ' Update UI
    If comboBoxSinks.Items.Count > 0 Then
      comboBoxSinks.SelectedIndex = 0
    End If
  End Sub


  ''' <summary>
  ''' Fills comboVidInputs with video device names and then selects _nSelect. When bCheckDeviceList
  ''' is True, names already shown in the second column of listDevices are left out.
  ''' </summary>
  Private Sub UpdateVidDeviceSelector(ByVal _nSelect As Integer, ByVal bCheckDeviceList As Boolean)
    Try
      comboVidInputs.Items.Clear()

      Dim nDevicesCount As Integer
      Try
        nDevicesCount = 0
        m_objVideoMixer.GetAvailableDeviceCount(VelneLor.eMGDeviceType.eMGDEVICE_TYPE_VIDEO, nDevicesCount)

      Catch e As Exception
        MessageBox.Show(Me, "m_objVideoMixer.GetDeviceCount() FAILED:" & ControlChars.Lf & e.ToString(), "AlnoDex Vision Mixer")
        Exit Sub
      End Try

      Dim _i As Integer
      For _i = 0 To nDevicesCount - 1
        Dim _bDevNotInList As Boolean = True
        Dim _sDeviceName As String = ""
        Try
          m_objVideoMixer.GetDeviceName(VelneLor.eMGDeviceType.eMGDEVICE_TYPE_VIDEO, _i, _sDeviceName)
          ' "<None>" is left out whether or not the list is checked.
          If _sDeviceName = "<None>" Then _bDevNotInList = False
        Catch e As Exception
          MessageBox.Show(Me, " m_objVideoMixer.GetDeviceName(" & _i.ToString() & ") FAILED:" & ControlChars.Lf & e.ToString(), "AlnoDex Vision Mixer")
          Exit Sub
        End Try
        If bCheckDeviceList Then
          For iDevice As Integer = 0 To listDevices.Items.Count - 1
            ' Names beginning with "<" are kept even when already in use, so they can be added
            ' more than once.
            If listDevices.Items(iDevice).SubItems(1).Text = _sDeviceName AndAlso _sDeviceName.Chars(0) <> "<"c Then
              _bDevNotInList = False
              Exit For
            End If
          Next
        End If
        If _bDevNotInList Then
          comboVidInputs.Items.Add(_sDeviceName)
        End If
      Next
      If comboVidInputs.Items.Count > 0 Then
        ' A _nSelect of -1 clears the selection; a value past the end throws and is silently
        ' caught by the outer Try.
        comboVidInputs.SelectedIndex = _nSelect
      End If
    Catch ex As Exception

    End Try

  End Sub

  ''' <summary>
  ''' Same as the video selector, but for audio devices, which are compared with the third column of
  ''' listDevices (the filter name).
  ''' </summary>
  Private Sub UpdateAudDeviceSelector(ByVal _nSelect As Integer, ByVal bCheckDeviceList As Boolean)
    Try
      Dim nAudioSupported As Integer = 0
      m_objVideoMixer.IsAudioSupported(nAudioSupported)
      ' When audio is unsupported, the combo is disabled and keeps its previous items.
      If nAudioSupported = 0 Then
        comboAudInputs.Enabled = False
        Exit Sub
      End If

      comboAudInputs.Items.Clear()

      Dim nDevicesCount As Integer
      Try
        nDevicesCount = 0
        m_objVideoMixer.GetAvailableDeviceCount(VelneLor.eMGDeviceType.eMGDEVICE_TYPE_AUDIO, nDevicesCount)

      Catch e As Exception
        MessageBox.Show(Me, "m_objVideoMixer.GetDeviceCount() FAILED:" & ControlChars.Lf & e.ToString(), "AlnoDex Vision Mixer")
        Exit Sub
      End Try

      Dim _i As Integer
      For _i = 0 To nDevicesCount - 1
        Dim _bDevNotInList As Boolean = True
        Dim _sDeviceName As String = ""
        Try
          m_objVideoMixer.GetDeviceName(VelneLor.eMGDeviceType.eMGDEVICE_TYPE_AUDIO, _i, _sDeviceName)
        Catch e As Exception
          MessageBox.Show(Me, " m_objVideoMixer.GetDeviceName(" & _i.ToString() & ") FAILED:" & ControlChars.Lf & e.ToString(), "AlnoDex Vision Mixer")
          Exit Sub
        End Try

        If bCheckDeviceList Then
          For iDevice As Integer = 0 To listDevices.Items.Count - 1
            If listDevices.Items(iDevice).SubItems(2).Text = _sDeviceName Then
              _bDevNotInList = False
              Exit For
            End If
          Next
        End If
        If _bDevNotInList Then
          comboAudInputs.Items.Add(_sDeviceName)
        End If
      Next
      If comboAudInputs.Items.Count > 0 Then
        comboAudInputs.SelectedIndex = _nSelect
      Else
        ' This method only disables comboAudInputs; it is re-enabled by the checkBoxUseAudio
        ' handler.
        comboAudInputs.Enabled = False
      End If
    Catch ex As Exception

    End Try
  End Sub

  Private Sub EnablePanel(ByVal pPanel As System.Windows.Forms.Panel, ByVal bEnable As Boolean)
    If (bEnable) Then
      pPanel.Enabled = True
      pPanel.BorderStyle = BorderStyle.FixedSingle
      pPanel.BackColor = Color.DodgerBlue
    Else
      pPanel.Enabled = False
      pPanel.BorderStyle = BorderStyle.FixedSingle
      pPanel.BackColor = Color.LightGray
    End If
  End Sub

#Region "MANAGE Inputs"


#Region "InputStreams"

  ''' <summary>
  ''' Adds the device named in the video and audio combos as a new input stream, then rebuilds the
  ''' list.
  ''' </summary>
  Private Sub buttonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAdd.Click
    Try
      Dim nCount As Integer = 0
      m_objVideoMixer.GetInputStreamCount(nCount)
      ' The cap of 4 matches the four stream preview panels and checkboxes that UpdateDeviceList
      ' enables.
      If nCount >= 4 Then
        MessageBox.Show(Me, "The Vision Mixer Sample supports 4 input streams." & ControlChars.Lf & ControlChars.Lf & "It is a limitation of sample application only:" & ControlChars.Lf & "- The Vision Mixer SDK supports any number of streams.", "AlnoDex Vision Mixer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Exit Sub
      End If

      Dim _stream As Integer = 0
      ' Capture is marked uninitialised and panel3 is disabled before Reset, so InitVidMixer must
      ' run again to restart.
      m_bCaptureInit = False
      panel3.Enabled = False

      m_objVideoMixer.Reset()
      ' The combos' Text is used, so the current text is what gets passed, whatever is selected.
      m_objVideoMixer.AddInputDevice(comboVidInputs.Text, comboAudInputs.Text, _stream)
      m_bDirty = True

      ' allow disable AUDIO
      checkBoxUseAudio.Enabled = False
    Catch ex As Exception
      MessageBox.Show(Me, "Error create '" & comboVidInputs.Text & "' device." & ControlChars.Lf & "Possible device already in use" & ControlChars.Lf & ControlChars.Lf & ex.ToString(), "AlnoDex Vision Mixer")
      Exit Sub
    End Try
    ' Devices named with "<" or containing either listed word stay in the combo; others are
    ' removed so they cannot be added twice. Removing the last of 3 items at index 2 selects index
    ' 1, and removing the only item selects -1.
    If comboVidInputs.Text.Chars(0) <> "<"c AndAlso Not comboVidInputs.Text.ToLower().Contains("virtual") AndAlso Not comboVidInputs.Text.ToLower().Contains("manycam") Then
      Dim nOldSelIndex As Integer = comboVidInputs.SelectedIndex
      comboVidInputs.Items.RemoveAt(comboVidInputs.SelectedIndex)
      comboVidInputs.SelectedIndex = CType(IIf(nOldSelIndex >= comboVidInputs.Items.Count, nOldSelIndex - 1, nOldSelIndex), Int32)
    End If

    UpdateDeviceList()
  End Sub

  ' Add Sink
  Private Sub buttonAddSink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAddSink.Click
    ' Same flow as buttonAdd, with an external source named by comboBoxSinks; the sinks combo is
    ' not pruned afterwards.
    Try
      Dim nCount As Integer = 0
      m_objVideoMixer.GetInputStreamCount(nCount)
      If nCount >= 4 Then
        MessageBox.Show(Me, "The Vision Mixer Sample supports 4 input streams." & ControlChars.Lf & ControlChars.Lf & "It is a limitation of sample application only:" & ControlChars.Lf & "- The Vision Mixer SDK supports any number of streams.", "AlnoDex Vision Mixer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Exit Sub
      End If

      Dim nStream As Integer = 0
      m_bCaptureInit = False
      panel3.Enabled = False

      m_objVideoMixer.Reset()
      m_objVideoMixer.AddExternalSource(comboBoxSinks.Text, nStream)
      m_bDirty = True

      ' allow disable AUDIO
      checkBoxUseAudio.Enabled = False
    Catch ex As Exception
      MessageBox.Show(Me, "Error add '" & comboBoxSinks.Text & "' Sink." & ControlChars.Lf & ControlChars.Lf & ControlChars.Lf & "Error:" & ex.ToString(), "AlnoDex Vision Mixer")
      Exit Sub
    End Try

    UpdateDeviceList()
  End Sub

  Private Sub buttonDeviceProps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Try
      If listDevices.SelectedIndices.Count > 0 Then
        ' The properties dialog is owned by this form. The project is marked dirty whenever the
        ' dialog is shown.
        m_objVideoMixer.ShowDeviceProps(GetSelStream(), Me.Handle.ToInt32())
        m_bDirty = True
      End If
    Catch ex As Exception
    End Try
  End Sub

  Private Sub buttonVideoProps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
  End Sub

  ''' <summary>
  ''' Removes the selected stream, stops the demo, and then rebuilds the list and both selectors.
  ''' </summary>
  Private Sub buttonRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonRemove.Click
    Try
      If listDevices.SelectedIndices.Count > 0 Then
        m_bCaptureInit = False
        m_objVideoMixer.Reset()
        m_objVideoMixer.RemoveDevice(GetSelStream())
        m_bDirty = True
      End If
    Catch ex As Exception
    End Try

    timerDemo.Enabled = False
    buttonDemo.Text = "Start Demo"
    UpdateDeviceList()
    ' True keeps the devices still in use out of the selectors, so the removed device is offered
    ' again, and the previous selection indexes are reused.
    UpdateVidDeviceSelector(comboVidInputs.SelectedIndex, True)
    UpdateAudDeviceSelector(comboAudInputs.SelectedIndex, True)
  End Sub

#End Region

  ''' <summary>
  ''' Closes the mixer and the DV, DL and ASF capture objects, then re-enables panel3 and stops the
  ''' demo.
  ''' </summary>
  Private Sub buttonRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonRemoveAll.Click
    Try
      m_bCaptureInit = False
      panel3.Enabled = True
      m_objVideoMixer.Close()
      m_objDVCapture.Close()
      m_objDLCapture.Close()
      m_objASFCapture.Close()

      ' allow disable AUDIO
      checkBoxUseAudio.Enabled = False
    Catch ex As System.Exception
      ' ignor
    End Try

    timerDemo.Enabled = False
    buttonDemo.Text = "Start Demo"
    UpdateDeviceList()
    ' False offers every device again, as the inputs were closed.
    UpdateVidDeviceSelector(comboVidInputs.SelectedIndex, False)
    UpdateAudDeviceSelector(comboAudInputs.SelectedIndex, False)

    timerDemo.Enabled = False
    buttonDemo.Text = "Start Demo"
  End Sub

#End Region

  ''' <summary>
  ''' Only on a successful InitVidMixer does the inputs panel collapse to the list, sized to
  ''' buttonConfig's width, shifted 8 pixels up and left, and drawn without a border.
  ''' </summary>
  Private Sub buttonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonApply.Click
    If InitVidMixer() Then
      listDevices.Width = buttonConfig.Width
      panelInputs.Width = listDevices.Width
      panelInputs.Height = listDevices.Height
      listDevices.Left -= 8
      listDevices.Top -= 8
      panelInputs.BorderStyle = BorderStyle.None
    End If

  End Sub


  Private Sub buttonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonClose.Click

    ' Collapses the inputs panel in the same way as buttonApply, without initialising the mixer.
    listDevices.Width = buttonConfig.Width
    panelInputs.Width = listDevices.Width
    panelInputs.Height = listDevices.Height
    listDevices.Left -= 8
    listDevices.Top -= 8
    panelInputs.BorderStyle = BorderStyle.None

  End Sub

End Class
