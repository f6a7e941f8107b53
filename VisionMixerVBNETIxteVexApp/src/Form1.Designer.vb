Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Private WithEvents buttonWMVBrowse As System.Windows.Forms.Button
    Private WithEvents buttonBitmap As System.Windows.Forms.Button
    Private WithEvents newToolStripMenuNew As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents openToolStripMenuOpen As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents saveToolStripMenuSave As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents exitToolStripMenuExit As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents buttonMakeTrans As System.Windows.Forms.Button
    Private WithEvents alnoDexWebSiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents videoMixerSDKPageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents shorcutsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItemAbout As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents buttonDemo As System.Windows.Forms.Button
    Private WithEvents timerDemo As System.Windows.Forms.Timer
    Private WithEvents buttonAddFake As System.Windows.Forms.Button
    Private WithEvents checkBoxProfile As System.Windows.Forms.CheckBox
    Private WithEvents buttonBrowseProfile As System.Windows.Forms.Button
    Private WithEvents checkBoxDV As System.Windows.Forms.CheckBox
    Private WithEvents buttonDVBrowse As System.Windows.Forms.Button
    Private WithEvents timerShortcut As System.Windows.Forms.Timer
    Private WithEvents buttonProps As System.Windows.Forms.Button
    Private WithEvents comboFCC As System.Windows.Forms.ComboBox
    Private WithEvents comboRes As System.Windows.Forms.ComboBox
    Private WithEvents comboBoxKeyInput As System.Windows.Forms.ComboBox
    Private WithEvents comboBoxKeyType As System.Windows.Forms.ComboBox
    Private WithEvents comboOutput As System.Windows.Forms.ComboBox
    Private WithEvents checkOutput As System.Windows.Forms.CheckBox
    Private WithEvents checkBoxVideo As System.Windows.Forms.CheckBox
    Private WithEvents buttonFullScreen As System.Windows.Forms.Button
    Private WithEvents buttonPreview As System.Windows.Forms.Button
    Private WithEvents labelStreamBuf1 As System.Windows.Forms.Label
    Private WithEvents labelStreamBuf2 As System.Windows.Forms.Label
    Private WithEvents labelStreamBuf3 As System.Windows.Forms.Label
    Private WithEvents labelStreamBuf4 As System.Windows.Forms.Label
    Private WithEvents checkBoxRTMP As System.Windows.Forms.CheckBox
    Private WithEvents buttonCGConfig As System.Windows.Forms.Button
    Private WithEvents buttonCGShowPP As System.Windows.Forms.Button
    Private WithEvents checkBoxCGDemo As System.Windows.Forms.CheckBox
    Private WithEvents buttonCGLoad As System.Windows.Forms.Button
    Private WithEvents buttonCGShowBanner As System.Windows.Forms.Button
    Private WithEvents buttonCGBrowseNews As System.Windows.Forms.Button
    Private WithEvents checkBoxCGNews As System.Windows.Forms.CheckBox
    Private WithEvents buttonCGBrowseStocks As System.Windows.Forms.Button
    Private WithEvents buttonCGBrowseWeather As System.Windows.Forms.Button

    '''<summary>
    ''' Creates the controls and components of the form, lays them out and joins them. The
    ''' WithEvents fields get their handlers from the Handles clauses when they are assigned here.
    ''' Geometry the code relies on: the inputs panel is collapsed to the device list (buttonConfig
    ''' opens it to buttonAddFake.Right and buttonApply.Bottom); the main level meters sit in panel6
    ''' with their bottom at 568 and at most 560 px high; each stream's meters sit in their own
    ''' panel (panel1, panel2, panel4, panel5) with their bottom at 130 and at most 124 px high; the
    ''' character generator panels lie right of panelPreview, where buttonCG widens the form.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.menuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.fileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.newToolStripMenuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.openToolStripMenuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.saveToolStripMenuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.exitToolStripMenuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.helpToolStripMenuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.alnoDexWebSiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.videoMixerSDKPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.shorcutsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.buttonConfig = New System.Windows.Forms.Button()
        Me.panelInputs = New System.Windows.Forms.Panel()
        Me.listDevices = New System.Windows.Forms.ListView()
        Me.label5 = New System.Windows.Forms.Label()
        Me.comboVidInputs = New System.Windows.Forms.ComboBox()
        Me.buttonAdd = New System.Windows.Forms.Button()
        Me.label17 = New System.Windows.Forms.Label()
        Me.comboAudInputs = New System.Windows.Forms.ComboBox()
        Me.checkBoxUseAudio = New System.Windows.Forms.CheckBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.comboBoxSinks = New System.Windows.Forms.ComboBox()
        Me.buttonAddSink = New System.Windows.Forms.Button()
        Me.label4 = New System.Windows.Forms.Label()
        Me.textBoxFile = New System.Windows.Forms.TextBox()
        Me.buttonBrowse = New System.Windows.Forms.Button()
        Me.buttonAddFile = New System.Windows.Forms.Button()
        Me.buttonAddFake = New System.Windows.Forms.Button()
        Me.buttonRemove = New System.Windows.Forms.Button()
        Me.buttonRemoveAll = New System.Windows.Forms.Button()
        Me.label14 = New System.Windows.Forms.Label()
        Me.comboRes = New System.Windows.Forms.ComboBox()
        Me.comboFCC = New System.Windows.Forms.ComboBox()
        Me.buttonApply = New System.Windows.Forms.Button()
        Me.buttonClose = New System.Windows.Forms.Button()
        Me.groupInputStreamProps = New System.Windows.Forms.GroupBox()
        Me.buttonStreamUp = New System.Windows.Forms.Button()
        Me.buttonStreamDown = New System.Windows.Forms.Button()
        Me.buttonProps = New System.Windows.Forms.Button()
        Me.buttonChroma = New System.Windows.Forms.Button()
        Me.panelFiles = New System.Windows.Forms.Panel()
        Me.labelFileName = New System.Windows.Forms.Label()
        Me.buttonPlayPause = New System.Windows.Forms.Button()
        Me.buttonRewind = New System.Windows.Forms.Button()
        Me.checkBoxLoop = New System.Windows.Forms.CheckBox()
        Me.buttonChangeName = New System.Windows.Forms.Button()
        Me.trackBarFilePos = New System.Windows.Forms.TrackBar()
        Me.labelPosCur = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.listRects = New System.Windows.Forms.ListView()
        Me.buttonAddRect = New System.Windows.Forms.Button()
        Me.buttonChangeRect = New System.Windows.Forms.Button()
        Me.buttonRemoveRect = New System.Windows.Forms.Button()
        Me.label8 = New System.Windows.Forms.Label()
        Me.listScene = New System.Windows.Forms.ListView()
        Me.buttonAddScene = New System.Windows.Forms.Button()
        Me.buttonApplyScene = New System.Windows.Forms.Button()
        Me.buttonRemoveScene = New System.Windows.Forms.Button()
        Me.label1 = New System.Windows.Forms.Label()
        Me.numericSceneChnageTime = New System.Windows.Forms.NumericUpDown()
        Me.label2 = New System.Windows.Forms.Label()
        Me.checkBoxRearrangeScene = New System.Windows.Forms.CheckBox()
        Me.buttonDemo = New System.Windows.Forms.Button()
        Me.groupBoxBackground = New System.Windows.Forms.GroupBox()
        Me.radioBGNone = New System.Windows.Forms.RadioButton()
        Me.radioBGColor = New System.Windows.Forms.RadioButton()
        Me.labelBackgroundColor = New System.Windows.Forms.Label()
        Me.radioBGPicture = New System.Windows.Forms.RadioButton()
        Me.buttonBackgroundBrowse = New System.Windows.Forms.Button()
        Me.label9 = New System.Windows.Forms.Label()
        Me.panelStream1 = New System.Windows.Forms.Panel()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.labelLevelL1 = New System.Windows.Forms.Label()
        Me.labelLevelR1 = New System.Windows.Forms.Label()
        Me.checkStream1 = New System.Windows.Forms.CheckBox()
        Me.labelStreamBuf1 = New System.Windows.Forms.Label()
        Me.panelStream2 = New System.Windows.Forms.Panel()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.labelLevelL2 = New System.Windows.Forms.Label()
        Me.labelLevelR2 = New System.Windows.Forms.Label()
        Me.checkStream2 = New System.Windows.Forms.CheckBox()
        Me.labelStreamBuf2 = New System.Windows.Forms.Label()
        Me.panelStream3 = New System.Windows.Forms.Panel()
        Me.panel4 = New System.Windows.Forms.Panel()
        Me.labelLevelL3 = New System.Windows.Forms.Label()
        Me.labelLevelR3 = New System.Windows.Forms.Label()
        Me.checkStream3 = New System.Windows.Forms.CheckBox()
        Me.labelStreamBuf3 = New System.Windows.Forms.Label()
        Me.panelStream4 = New System.Windows.Forms.Panel()
        Me.panel5 = New System.Windows.Forms.Panel()
        Me.labelLevelL4 = New System.Windows.Forms.Label()
        Me.labelLevelR4 = New System.Windows.Forms.Label()
        Me.checkStream4 = New System.Windows.Forms.CheckBox()
        Me.labelStreamBuf4 = New System.Windows.Forms.Label()
        Me.groupBox4 = New System.Windows.Forms.GroupBox()
        Me.label7 = New System.Windows.Forms.Label()
        Me.comboTrans = New System.Windows.Forms.ComboBox()
        Me.labelTransFrom = New System.Windows.Forms.Label()
        Me.comboBoxTransTo = New System.Windows.Forms.ComboBox()
        Me.checkBothTrans = New System.Windows.Forms.CheckBox()
        Me.buttonMakeTrans = New System.Windows.Forms.Button()
        Me.label34 = New System.Windows.Forms.Label()
        Me.panel6 = New System.Windows.Forms.Panel()
        Me.labelMainLevelL = New System.Windows.Forms.Label()
        Me.labelMainLevelR = New System.Windows.Forms.Label()
        Me.label35 = New System.Windows.Forms.Label()
        Me.buttonFullScreen = New System.Windows.Forms.Button()
        Me.checkKeepAspect = New System.Windows.Forms.CheckBox()
        Me.checkBoxVideo = New System.Windows.Forms.CheckBox()
        Me.buttonPreview = New System.Windows.Forms.Button()
        Me.buttonBitmap = New System.Windows.Forms.Button()
        Me.buttonCG = New System.Windows.Forms.Button()
        Me.panelPreview = New System.Windows.Forms.Panel()
        Me.panelAudio = New System.Windows.Forms.Panel()
        Me.checkBoxAudio = New System.Windows.Forms.CheckBox()
        Me.trackBarAudio = New System.Windows.Forms.TrackBar()
        Me.labelAudioVolume = New System.Windows.Forms.Label()
        Me.buttonAudioMixer = New System.Windows.Forms.Button()
        Me.labelOutput = New System.Windows.Forms.Label()
        Me.labelOutputWMV = New System.Windows.Forms.Label()
        Me.labelOutputDV = New System.Windows.Forms.Label()
        Me.labelOutputMJPEG = New System.Windows.Forms.Label()
        Me.labelOutRTMP = New System.Windows.Forms.Label()
        Me.labelShortcut = New System.Windows.Forms.Label()
        Me.label18 = New System.Windows.Forms.Label()
        Me.panel3 = New System.Windows.Forms.Panel()
        Me.checkOutput = New System.Windows.Forms.CheckBox()
        Me.comboOutput = New System.Windows.Forms.ComboBox()
        Me.label13 = New System.Windows.Forms.Label()
        Me.comboBoxKeyType = New System.Windows.Forms.ComboBox()
        Me.comboBoxKeyInput = New System.Windows.Forms.ComboBox()
        Me.labelOutBuffers = New System.Windows.Forms.Label()
        Me.checkBoxHTTP = New System.Windows.Forms.CheckBox()
        Me.label33 = New System.Windows.Forms.Label()
        Me.numericPort = New System.Windows.Forms.NumericUpDown()
        Me.checkBoxMMS = New System.Windows.Forms.CheckBox()
        Me.label30 = New System.Windows.Forms.Label()
        Me.textServerURL = New System.Windows.Forms.TextBox()
        Me.checkBoxWMVFile = New System.Windows.Forms.CheckBox()
        Me.textBoxWMVFile = New System.Windows.Forms.TextBox()
        Me.buttonWMVBrowse = New System.Windows.Forms.Button()
        Me.checkBoxProfile = New System.Windows.Forms.CheckBox()
        Me.textBoxProfile = New System.Windows.Forms.TextBox()
        Me.buttonBrowseProfile = New System.Windows.Forms.Button()
        Me.label32 = New System.Windows.Forms.Label()
        Me.numericBitrate = New System.Windows.Forms.NumericUpDown()
        Me.checkBoxDV = New System.Windows.Forms.CheckBox()
        Me.textBoxDV = New System.Windows.Forms.TextBox()
        Me.buttonDVBrowse = New System.Windows.Forms.Button()
        Me.checkBoxAVIMJPEG = New System.Windows.Forms.CheckBox()
        Me.textBoxMJPEG = New System.Windows.Forms.TextBox()
        Me.buttonMJPGBrowse = New System.Windows.Forms.Button()
        Me.checkBoxRTMP = New System.Windows.Forms.CheckBox()
        Me.textBoxRTMPLink = New System.Windows.Forms.TextBox()
        Me.label15 = New System.Windows.Forms.Label()
        Me.panel7 = New System.Windows.Forms.Panel()
        Me.label26 = New System.Windows.Forms.Label()
        Me.checkBoxCGDemo = New System.Windows.Forms.CheckBox()
        Me.buttonCGConfig = New System.Windows.Forms.Button()
        Me.buttonCGShowPP = New System.Windows.Forms.Button()
        Me.labelWarn = New System.Windows.Forms.Label()
        Me.panelTemplate = New System.Windows.Forms.Panel()
        Me.label27 = New System.Windows.Forms.Label()
        Me.comboBoxCGDemoFile = New System.Windows.Forms.ComboBox()
        Me.buttonCGLoad = New System.Windows.Forms.Button()
        Me.label19 = New System.Windows.Forms.Label()
        Me.numericEnterTime = New System.Windows.Forms.NumericUpDown()
        Me.label21 = New System.Windows.Forms.Label()
        Me.numericShowTime = New System.Windows.Forms.NumericUpDown()
        Me.label28 = New System.Windows.Forms.Label()
        Me.checkBoxCGLogo = New System.Windows.Forms.CheckBox()
        Me.checkBoxCGTitle = New System.Windows.Forms.CheckBox()
        Me.label20 = New System.Windows.Forms.Label()
        Me.textBoxTitle = New System.Windows.Forms.TextBox()
        Me.buttonCGChangeTitle = New System.Windows.Forms.Button()
        Me.checkBoxCGNews = New System.Windows.Forms.CheckBox()
        Me.buttonCGBrowseNews = New System.Windows.Forms.Button()
        Me.checkBoxCGStocks = New System.Windows.Forms.CheckBox()
        Me.label24 = New System.Windows.Forms.Label()
        Me.buttonCGBrowseStocks = New System.Windows.Forms.Button()
        Me.buttonCGBrowseWeather = New System.Windows.Forms.Button()
        Me.label25 = New System.Windows.Forms.Label()
        Me.label23 = New System.Windows.Forms.Label()
        Me.textBoxBannerTitle = New System.Windows.Forms.TextBox()
        Me.label22 = New System.Windows.Forms.Label()
        Me.textBoxBannerContent = New System.Windows.Forms.TextBox()
        Me.buttonCGShowBanner = New System.Windows.Forms.Button()
        Me.labelHelp = New System.Windows.Forms.Label()
        Me.labelSrcRect = New System.Windows.Forms.Label()
        Me.labelDstRect = New System.Windows.Forms.Label()
        Me.columnNo = New System.Windows.Forms.ColumnHeader()
        Me.columnVidDevice = New System.Windows.Forms.ColumnHeader()
        Me.columnAudDevice = New System.Windows.Forms.ColumnHeader()
        Me.columnRes = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader0 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.columnHeaderName = New System.Windows.Forms.ColumnHeader()
        Me.columnHeaderHotKey = New System.Windows.Forms.ColumnHeader()
        Me.columnHeaderDesc = New System.Windows.Forms.ColumnHeader()
        Me.imageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.timerStart = New System.Windows.Forms.Timer(Me.components)
        Me.timerPos = New System.Windows.Forms.Timer(Me.components)
        Me.timerAudioLevel_n_BuffStat = New System.Windows.Forms.Timer(Me.components)
        Me.timerDLOutput = New System.Windows.Forms.Timer(Me.components)
        Me.timerShortcut = New System.Windows.Forms.Timer(Me.components)
        Me.timerDemo = New System.Windows.Forms.Timer(Me.components)
        Me.openFileSource = New System.Windows.Forms.OpenFileDialog()
        Me.openFileBackground = New System.Windows.Forms.OpenFileDialog()
        Me.openFileProfile = New System.Windows.Forms.OpenFileDialog()
        Me.openFileImage = New System.Windows.Forms.OpenFileDialog()
        Me.saveFileWMV = New System.Windows.Forms.SaveFileDialog()
        Me.saveFileDV = New System.Windows.Forms.SaveFileDialog()
        Me.colorBackground = New System.Windows.Forms.ColorDialog()
        Me.colorBorders = New System.Windows.Forms.ColorDialog()
        Me.colorDialogText = New System.Windows.Forms.ColorDialog()
        Me.colorDialogKey = New System.Windows.Forms.ColorDialog()
        Me.fontDialogText = New System.Windows.Forms.FontDialog()
        Me.menuStrip1.SuspendLayout()
        Me.panelInputs.SuspendLayout()
        Me.groupInputStreamProps.SuspendLayout()
        Me.panelFiles.SuspendLayout()
        Me.groupBoxBackground.SuspendLayout()
        Me.panel1.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.panel4.SuspendLayout()
        Me.panel5.SuspendLayout()
        Me.groupBox4.SuspendLayout()
        Me.panel6.SuspendLayout()
        Me.panelAudio.SuspendLayout()
        Me.panel3.SuspendLayout()
        Me.panel7.SuspendLayout()
        Me.panelTemplate.SuspendLayout()
        CType(Me.trackBarFilePos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericSceneChnageTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarAudio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericBitrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericEnterTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericShowTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'menuStrip1
        '
        Me.menuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.fileToolStripMenuItem, Me.helpToolStripMenuHelp})
        Me.menuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.menuStrip1.Name = "menuStrip1"
        Me.menuStrip1.Size = New System.Drawing.Size(1034, 24)
        Me.menuStrip1.TabIndex = 0
        '
        'fileToolStripMenuItem
        '
        Me.fileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.newToolStripMenuNew, Me.openToolStripMenuOpen, Me.saveToolStripMenuSave, Me.exitToolStripMenuExit})
        Me.fileToolStripMenuItem.Name = "fileToolStripMenuItem"
        Me.fileToolStripMenuItem.Text = "&File"
        '
        'newToolStripMenuNew
        '
        Me.newToolStripMenuNew.Name = "newToolStripMenuNew"
        Me.newToolStripMenuNew.Text = "&New"
        '
        'openToolStripMenuOpen
        '
        Me.openToolStripMenuOpen.Name = "openToolStripMenuOpen"
        Me.openToolStripMenuOpen.Text = "&Open..."
        '
        'saveToolStripMenuSave
        '
        Me.saveToolStripMenuSave.Name = "saveToolStripMenuSave"
        Me.saveToolStripMenuSave.Text = "&Save..."
        '
        'exitToolStripMenuExit
        '
        Me.exitToolStripMenuExit.Name = "exitToolStripMenuExit"
        Me.exitToolStripMenuExit.Text = "E&xit"
        '
        'helpToolStripMenuHelp
        '
        Me.helpToolStripMenuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.alnoDexWebSiteToolStripMenuItem, Me.videoMixerSDKPageToolStripMenuItem, Me.shorcutsToolStripMenuItem, Me.toolStripMenuItemAbout})
        Me.helpToolStripMenuHelp.Name = "helpToolStripMenuHelp"
        Me.helpToolStripMenuHelp.Text = "&Help"
        '
        'alnoDexWebSiteToolStripMenuItem
        '
        Me.alnoDexWebSiteToolStripMenuItem.Name = "alnoDexWebSiteToolStripMenuItem"
        Me.alnoDexWebSiteToolStripMenuItem.Text = "&Web Site"
        '
        'videoMixerSDKPageToolStripMenuItem
        '
        Me.videoMixerSDKPageToolStripMenuItem.Name = "videoMixerSDKPageToolStripMenuItem"
        Me.videoMixerSDKPageToolStripMenuItem.Text = "&SDK Page"
        '
        'shorcutsToolStripMenuItem
        '
        Me.shorcutsToolStripMenuItem.Name = "shorcutsToolStripMenuItem"
        Me.shorcutsToolStripMenuItem.Text = "Short&cuts..."
        '
        'toolStripMenuItemAbout
        '
        Me.toolStripMenuItemAbout.Name = "toolStripMenuItemAbout"
        Me.toolStripMenuItemAbout.Text = "&About..."
        '
        'buttonConfig
        '
        Me.buttonConfig.Location = New System.Drawing.Point(8, 30)
        Me.buttonConfig.Name = "buttonConfig"
        Me.buttonConfig.Size = New System.Drawing.Size(280, 26)
        Me.buttonConfig.TabIndex = 1
        Me.buttonConfig.Text = "Inputs and Output Format..."
        Me.buttonConfig.UseVisualStyleBackColor = True
        '
        'panelInputs
        '
        Me.panelInputs.Controls.Add(Me.listDevices)
        Me.panelInputs.Controls.Add(Me.label5)
        Me.panelInputs.Controls.Add(Me.comboVidInputs)
        Me.panelInputs.Controls.Add(Me.buttonAdd)
        Me.panelInputs.Controls.Add(Me.label17)
        Me.panelInputs.Controls.Add(Me.comboAudInputs)
        Me.panelInputs.Controls.Add(Me.checkBoxUseAudio)
        Me.panelInputs.Controls.Add(Me.label3)
        Me.panelInputs.Controls.Add(Me.comboBoxSinks)
        Me.panelInputs.Controls.Add(Me.buttonAddSink)
        Me.panelInputs.Controls.Add(Me.label4)
        Me.panelInputs.Controls.Add(Me.textBoxFile)
        Me.panelInputs.Controls.Add(Me.buttonBrowse)
        Me.panelInputs.Controls.Add(Me.buttonAddFile)
        Me.panelInputs.Controls.Add(Me.buttonAddFake)
        Me.panelInputs.Controls.Add(Me.buttonRemove)
        Me.panelInputs.Controls.Add(Me.buttonRemoveAll)
        Me.panelInputs.Controls.Add(Me.label14)
        Me.panelInputs.Controls.Add(Me.comboRes)
        Me.panelInputs.Controls.Add(Me.comboFCC)
        Me.panelInputs.Controls.Add(Me.buttonApply)
        Me.panelInputs.Controls.Add(Me.buttonClose)
        Me.panelInputs.BackColor = System.Drawing.SystemColors.Control
        Me.panelInputs.Location = New System.Drawing.Point(8, 60)
        Me.panelInputs.Name = "panelInputs"
        Me.panelInputs.Size = New System.Drawing.Size(280, 150)
        Me.panelInputs.TabIndex = 2
        '
        'listDevices
        '
        Me.listDevices.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnNo, Me.columnVidDevice, Me.columnAudDevice, Me.columnRes})
        Me.listDevices.CheckBoxes = True
        Me.listDevices.FullRowSelect = True
        Me.listDevices.HideSelection = False
        Me.listDevices.MultiSelect = False
        Me.listDevices.SmallImageList = Me.imageList1
        Me.listDevices.View = System.Windows.Forms.View.Details
        Me.listDevices.Location = New System.Drawing.Point(0, 0)
        Me.listDevices.Name = "listDevices"
        Me.listDevices.Size = New System.Drawing.Size(280, 150)
        Me.listDevices.TabIndex = 3
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(296, 8)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(250, 14)
        Me.label5.TabIndex = 4
        Me.label5.Text = "Video device:"
        '
        'comboVidInputs
        '
        Me.comboVidInputs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboVidInputs.Location = New System.Drawing.Point(296, 24)
        Me.comboVidInputs.Name = "comboVidInputs"
        Me.comboVidInputs.Size = New System.Drawing.Size(250, 21)
        Me.comboVidInputs.TabIndex = 5
        '
        'buttonAdd
        '
        Me.buttonAdd.Location = New System.Drawing.Point(552, 23)
        Me.buttonAdd.Name = "buttonAdd"
        Me.buttonAdd.Size = New System.Drawing.Size(100, 24)
        Me.buttonAdd.TabIndex = 6
        Me.buttonAdd.Text = "Add Device"
        Me.buttonAdd.UseVisualStyleBackColor = True
        '
        'label17
        '
        Me.label17.Location = New System.Drawing.Point(296, 50)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(250, 14)
        Me.label17.TabIndex = 7
        Me.label17.Text = "Audio device:"
        '
        'comboAudInputs
        '
        Me.comboAudInputs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboAudInputs.Location = New System.Drawing.Point(296, 66)
        Me.comboAudInputs.Name = "comboAudInputs"
        Me.comboAudInputs.Size = New System.Drawing.Size(250, 21)
        Me.comboAudInputs.TabIndex = 8
        '
        'checkBoxUseAudio
        '
        Me.checkBoxUseAudio.Checked = True
        Me.checkBoxUseAudio.Location = New System.Drawing.Point(552, 67)
        Me.checkBoxUseAudio.Name = "checkBoxUseAudio"
        Me.checkBoxUseAudio.Size = New System.Drawing.Size(100, 20)
        Me.checkBoxUseAudio.TabIndex = 9
        Me.checkBoxUseAudio.Text = "Use audio"
        Me.checkBoxUseAudio.UseVisualStyleBackColor = True
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(296, 92)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(250, 14)
        Me.label3.TabIndex = 10
        Me.label3.Text = "Sink (object of this system):"
        '
        'comboBoxSinks
        '
        Me.comboBoxSinks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxSinks.Location = New System.Drawing.Point(296, 108)
        Me.comboBoxSinks.Name = "comboBoxSinks"
        Me.comboBoxSinks.Size = New System.Drawing.Size(250, 21)
        Me.comboBoxSinks.TabIndex = 11
        '
        'buttonAddSink
        '
        Me.buttonAddSink.Location = New System.Drawing.Point(552, 107)
        Me.buttonAddSink.Name = "buttonAddSink"
        Me.buttonAddSink.Size = New System.Drawing.Size(100, 24)
        Me.buttonAddSink.TabIndex = 12
        Me.buttonAddSink.Text = "Add Sink"
        Me.buttonAddSink.UseVisualStyleBackColor = True
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(296, 134)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(250, 14)
        Me.label4.TabIndex = 13
        Me.label4.Text = "File:"
        '
        'textBoxFile
        '
        Me.textBoxFile.Location = New System.Drawing.Point(296, 150)
        Me.textBoxFile.Name = "textBoxFile"
        Me.textBoxFile.Size = New System.Drawing.Size(200, 20)
        Me.textBoxFile.TabIndex = 14
        '
        'buttonBrowse
        '
        Me.buttonBrowse.Location = New System.Drawing.Point(500, 149)
        Me.buttonBrowse.Name = "buttonBrowse"
        Me.buttonBrowse.Size = New System.Drawing.Size(46, 24)
        Me.buttonBrowse.TabIndex = 15
        Me.buttonBrowse.Text = "..."
        Me.buttonBrowse.UseVisualStyleBackColor = True
        '
        'buttonAddFile
        '
        Me.buttonAddFile.Location = New System.Drawing.Point(552, 149)
        Me.buttonAddFile.Name = "buttonAddFile"
        Me.buttonAddFile.Size = New System.Drawing.Size(100, 24)
        Me.buttonAddFile.TabIndex = 16
        Me.buttonAddFile.Text = "Add File"
        Me.buttonAddFile.UseVisualStyleBackColor = True
        '
        'buttonAddFake
        '
        Me.buttonAddFake.Location = New System.Drawing.Point(552, 179)
        Me.buttonAddFake.Name = "buttonAddFake"
        Me.buttonAddFake.Size = New System.Drawing.Size(100, 24)
        Me.buttonAddFake.TabIndex = 17
        Me.buttonAddFake.Text = "Add Test Bars"
        Me.buttonAddFake.UseVisualStyleBackColor = True
        '
        'buttonRemove
        '
        Me.buttonRemove.Enabled = False
        Me.buttonRemove.Location = New System.Drawing.Point(8, 166)
        Me.buttonRemove.Name = "buttonRemove"
        Me.buttonRemove.Size = New System.Drawing.Size(90, 24)
        Me.buttonRemove.TabIndex = 18
        Me.buttonRemove.Text = "Remove"
        Me.buttonRemove.UseVisualStyleBackColor = True
        '
        'buttonRemoveAll
        '
        Me.buttonRemoveAll.Location = New System.Drawing.Point(102, 166)
        Me.buttonRemoveAll.Name = "buttonRemoveAll"
        Me.buttonRemoveAll.Size = New System.Drawing.Size(90, 24)
        Me.buttonRemoveAll.TabIndex = 19
        Me.buttonRemoveAll.Text = "Remove All"
        Me.buttonRemoveAll.UseVisualStyleBackColor = True
        '
        'label14
        '
        Me.label14.Location = New System.Drawing.Point(8, 200)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(280, 14)
        Me.label14.TabIndex = 20
        Me.label14.Text = "Output format (resolution, colour format):"
        '
        'comboRes
        '
        Me.comboRes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboRes.Location = New System.Drawing.Point(8, 216)
        Me.comboRes.Name = "comboRes"
        Me.comboRes.Size = New System.Drawing.Size(280, 21)
        Me.comboRes.TabIndex = 21
        '
        'comboFCC
        '
        Me.comboFCC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboFCC.Location = New System.Drawing.Point(296, 216)
        Me.comboFCC.Name = "comboFCC"
        Me.comboFCC.Size = New System.Drawing.Size(120, 21)
        Me.comboFCC.TabIndex = 22
        '
        'buttonApply
        '
        Me.buttonApply.Enabled = False
        Me.buttonApply.Location = New System.Drawing.Point(8, 246)
        Me.buttonApply.Name = "buttonApply"
        Me.buttonApply.Size = New System.Drawing.Size(100, 26)
        Me.buttonApply.TabIndex = 23
        Me.buttonApply.Text = "Apply"
        Me.buttonApply.UseVisualStyleBackColor = True
        '
        'buttonClose
        '
        Me.buttonClose.Location = New System.Drawing.Point(112, 246)
        Me.buttonClose.Name = "buttonClose"
        Me.buttonClose.Size = New System.Drawing.Size(100, 26)
        Me.buttonClose.TabIndex = 24
        Me.buttonClose.Text = "Close"
        Me.buttonClose.UseVisualStyleBackColor = True
        '
        'groupInputStreamProps
        '
        Me.groupInputStreamProps.Controls.Add(Me.buttonStreamUp)
        Me.groupInputStreamProps.Controls.Add(Me.buttonStreamDown)
        Me.groupInputStreamProps.Controls.Add(Me.buttonProps)
        Me.groupInputStreamProps.Controls.Add(Me.buttonChroma)
        Me.groupInputStreamProps.Enabled = False
        Me.groupInputStreamProps.Location = New System.Drawing.Point(8, 216)
        Me.groupInputStreamProps.Name = "groupInputStreamProps"
        Me.groupInputStreamProps.Size = New System.Drawing.Size(280, 82)
        Me.groupInputStreamProps.TabIndex = 25
        Me.groupInputStreamProps.Text = "Selected stream"
        '
        'buttonStreamUp
        '
        Me.buttonStreamUp.Location = New System.Drawing.Point(8, 20)
        Me.buttonStreamUp.Name = "buttonStreamUp"
        Me.buttonStreamUp.Size = New System.Drawing.Size(64, 24)
        Me.buttonStreamUp.TabIndex = 26
        Me.buttonStreamUp.Text = "Up"
        Me.buttonStreamUp.UseVisualStyleBackColor = True
        '
        'buttonStreamDown
        '
        Me.buttonStreamDown.Location = New System.Drawing.Point(76, 20)
        Me.buttonStreamDown.Name = "buttonStreamDown"
        Me.buttonStreamDown.Size = New System.Drawing.Size(64, 24)
        Me.buttonStreamDown.TabIndex = 27
        Me.buttonStreamDown.Text = "Down"
        Me.buttonStreamDown.UseVisualStyleBackColor = True
        '
        'buttonProps
        '
        Me.buttonProps.Location = New System.Drawing.Point(144, 20)
        Me.buttonProps.Name = "buttonProps"
        Me.buttonProps.Size = New System.Drawing.Size(128, 24)
        Me.buttonProps.TabIndex = 28
        Me.buttonProps.Text = "Properties..."
        Me.buttonProps.UseVisualStyleBackColor = True
        '
        'buttonChroma
        '
        Me.buttonChroma.Location = New System.Drawing.Point(8, 50)
        Me.buttonChroma.Name = "buttonChroma"
        Me.buttonChroma.Size = New System.Drawing.Size(132, 24)
        Me.buttonChroma.TabIndex = 29
        Me.buttonChroma.Text = "Chroma Key..."
        Me.buttonChroma.UseVisualStyleBackColor = True
        '
        'panelFiles
        '
        Me.panelFiles.Controls.Add(Me.labelFileName)
        Me.panelFiles.Controls.Add(Me.buttonPlayPause)
        Me.panelFiles.Controls.Add(Me.buttonRewind)
        Me.panelFiles.Controls.Add(Me.checkBoxLoop)
        Me.panelFiles.Controls.Add(Me.buttonChangeName)
        Me.panelFiles.Controls.Add(Me.trackBarFilePos)
        Me.panelFiles.Controls.Add(Me.labelPosCur)
        Me.panelFiles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelFiles.Enabled = False
        Me.panelFiles.Location = New System.Drawing.Point(8, 304)
        Me.panelFiles.Name = "panelFiles"
        Me.panelFiles.Size = New System.Drawing.Size(280, 104)
        Me.panelFiles.TabIndex = 30
        '
        'labelFileName
        '
        Me.labelFileName.Visible = False
        Me.labelFileName.Location = New System.Drawing.Point(4, 4)
        Me.labelFileName.Name = "labelFileName"
        Me.labelFileName.Size = New System.Drawing.Size(270, 14)
        Me.labelFileName.TabIndex = 31
        '
        'buttonPlayPause
        '
        Me.buttonPlayPause.Location = New System.Drawing.Point(4, 22)
        Me.buttonPlayPause.Name = "buttonPlayPause"
        Me.buttonPlayPause.Size = New System.Drawing.Size(56, 24)
        Me.buttonPlayPause.TabIndex = 32
        Me.buttonPlayPause.Text = "Pause"
        Me.buttonPlayPause.UseVisualStyleBackColor = True
        '
        'buttonRewind
        '
        Me.buttonRewind.Location = New System.Drawing.Point(64, 22)
        Me.buttonRewind.Name = "buttonRewind"
        Me.buttonRewind.Size = New System.Drawing.Size(56, 24)
        Me.buttonRewind.TabIndex = 33
        Me.buttonRewind.Text = "Rewind"
        Me.buttonRewind.UseVisualStyleBackColor = True
        '
        'checkBoxLoop
        '
        Me.checkBoxLoop.Enabled = False
        Me.checkBoxLoop.Location = New System.Drawing.Point(126, 25)
        Me.checkBoxLoop.Name = "checkBoxLoop"
        Me.checkBoxLoop.Size = New System.Drawing.Size(56, 20)
        Me.checkBoxLoop.TabIndex = 34
        Me.checkBoxLoop.Text = "Loop"
        Me.checkBoxLoop.UseVisualStyleBackColor = True
        '
        'buttonChangeName
        '
        Me.buttonChangeName.Location = New System.Drawing.Point(186, 22)
        Me.buttonChangeName.Name = "buttonChangeName"
        Me.buttonChangeName.Size = New System.Drawing.Size(88, 24)
        Me.buttonChangeName.TabIndex = 35
        Me.buttonChangeName.Text = "Change..."
        Me.buttonChangeName.UseVisualStyleBackColor = True
        '
        'trackBarFilePos
        '
        Me.trackBarFilePos.AutoSize = False
        Me.trackBarFilePos.Maximum = 1000
        Me.trackBarFilePos.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trackBarFilePos.Location = New System.Drawing.Point(4, 50)
        Me.trackBarFilePos.Name = "trackBarFilePos"
        Me.trackBarFilePos.Size = New System.Drawing.Size(270, 28)
        Me.trackBarFilePos.TabIndex = 36
        '
        'labelPosCur
        '
        Me.labelPosCur.Enabled = False
        Me.labelPosCur.Location = New System.Drawing.Point(4, 82)
        Me.labelPosCur.Name = "labelPosCur"
        Me.labelPosCur.Size = New System.Drawing.Size(270, 14)
        Me.labelPosCur.TabIndex = 37
        Me.labelPosCur.Text = "00:00:00:00 / 00:00:00:00"
        '
        'label6
        '
        Me.label6.Location = New System.Drawing.Point(8, 414)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(280, 14)
        Me.label6.TabIndex = 38
        Me.label6.Text = "Mixing rectangles (stream, source, target, alpha):"
        '
        'listRects
        '
        Me.listRects.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnHeader0, Me.columnHeader1, Me.columnHeader2, Me.columnHeader3})
        Me.listRects.FullRowSelect = True
        Me.listRects.HideSelection = False
        Me.listRects.MultiSelect = False
        Me.listRects.View = System.Windows.Forms.View.Details
        Me.listRects.Location = New System.Drawing.Point(8, 430)
        Me.listRects.Name = "listRects"
        Me.listRects.Size = New System.Drawing.Size(280, 100)
        Me.listRects.TabIndex = 39
        '
        'buttonAddRect
        '
        Me.buttonAddRect.Location = New System.Drawing.Point(8, 534)
        Me.buttonAddRect.Name = "buttonAddRect"
        Me.buttonAddRect.Size = New System.Drawing.Size(88, 24)
        Me.buttonAddRect.TabIndex = 40
        Me.buttonAddRect.Text = "Add"
        Me.buttonAddRect.UseVisualStyleBackColor = True
        '
        'buttonChangeRect
        '
        Me.buttonChangeRect.Enabled = False
        Me.buttonChangeRect.Location = New System.Drawing.Point(100, 534)
        Me.buttonChangeRect.Name = "buttonChangeRect"
        Me.buttonChangeRect.Size = New System.Drawing.Size(88, 24)
        Me.buttonChangeRect.TabIndex = 41
        Me.buttonChangeRect.Text = "Change..."
        Me.buttonChangeRect.UseVisualStyleBackColor = True
        '
        'buttonRemoveRect
        '
        Me.buttonRemoveRect.Enabled = False
        Me.buttonRemoveRect.Location = New System.Drawing.Point(192, 534)
        Me.buttonRemoveRect.Name = "buttonRemoveRect"
        Me.buttonRemoveRect.Size = New System.Drawing.Size(96, 24)
        Me.buttonRemoveRect.TabIndex = 42
        Me.buttonRemoveRect.Text = "Remove"
        Me.buttonRemoveRect.UseVisualStyleBackColor = True
        '
        'label8
        '
        Me.label8.Location = New System.Drawing.Point(8, 564)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(280, 14)
        Me.label8.TabIndex = 43
        Me.label8.Text = "Scenes:"
        '
        'listScene
        '
        Me.listScene.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnHeaderName, Me.columnHeaderHotKey, Me.columnHeaderDesc})
        Me.listScene.FullRowSelect = True
        Me.listScene.HideSelection = False
        Me.listScene.MultiSelect = False
        Me.listScene.SmallImageList = Me.imageList1
        Me.listScene.View = System.Windows.Forms.View.Details
        Me.listScene.Location = New System.Drawing.Point(8, 580)
        Me.listScene.Name = "listScene"
        Me.listScene.Size = New System.Drawing.Size(280, 100)
        Me.listScene.TabIndex = 44
        '
        'buttonAddScene
        '
        Me.buttonAddScene.Location = New System.Drawing.Point(8, 684)
        Me.buttonAddScene.Name = "buttonAddScene"
        Me.buttonAddScene.Size = New System.Drawing.Size(88, 24)
        Me.buttonAddScene.TabIndex = 45
        Me.buttonAddScene.Text = "Add..."
        Me.buttonAddScene.UseVisualStyleBackColor = True
        '
        'buttonApplyScene
        '
        Me.buttonApplyScene.Location = New System.Drawing.Point(100, 684)
        Me.buttonApplyScene.Name = "buttonApplyScene"
        Me.buttonApplyScene.Size = New System.Drawing.Size(88, 24)
        Me.buttonApplyScene.TabIndex = 46
        Me.buttonApplyScene.Text = "Apply"
        Me.buttonApplyScene.UseVisualStyleBackColor = True
        '
        'buttonRemoveScene
        '
        Me.buttonRemoveScene.Location = New System.Drawing.Point(192, 684)
        Me.buttonRemoveScene.Name = "buttonRemoveScene"
        Me.buttonRemoveScene.Size = New System.Drawing.Size(96, 24)
        Me.buttonRemoveScene.TabIndex = 47
        Me.buttonRemoveScene.Text = "Remove"
        Me.buttonRemoveScene.UseVisualStyleBackColor = True
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(8, 717)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(76, 14)
        Me.label1.TabIndex = 48
        Me.label1.Text = "Change time:"
        '
        'numericSceneChnageTime
        '
        Me.numericSceneChnageTime.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numericSceneChnageTime.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numericSceneChnageTime.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numericSceneChnageTime.Location = New System.Drawing.Point(86, 714)
        Me.numericSceneChnageTime.Name = "numericSceneChnageTime"
        Me.numericSceneChnageTime.Size = New System.Drawing.Size(70, 20)
        Me.numericSceneChnageTime.TabIndex = 49
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(160, 717)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(24, 14)
        Me.label2.TabIndex = 50
        Me.label2.Text = "ms"
        '
        'checkBoxRearrangeScene
        '
        Me.checkBoxRearrangeScene.Location = New System.Drawing.Point(188, 714)
        Me.checkBoxRearrangeScene.Name = "checkBoxRearrangeScene"
        Me.checkBoxRearrangeScene.Size = New System.Drawing.Size(100, 20)
        Me.checkBoxRearrangeScene.TabIndex = 51
        Me.checkBoxRearrangeScene.Text = "Rearrange"
        Me.checkBoxRearrangeScene.UseVisualStyleBackColor = True
        '
        'buttonDemo
        '
        Me.buttonDemo.Location = New System.Drawing.Point(8, 740)
        Me.buttonDemo.Name = "buttonDemo"
        Me.buttonDemo.Size = New System.Drawing.Size(100, 24)
        Me.buttonDemo.TabIndex = 52
        Me.buttonDemo.Text = "Start Demo"
        Me.buttonDemo.UseVisualStyleBackColor = True
        '
        'groupBoxBackground
        '
        Me.groupBoxBackground.Controls.Add(Me.radioBGNone)
        Me.groupBoxBackground.Controls.Add(Me.radioBGColor)
        Me.groupBoxBackground.Controls.Add(Me.labelBackgroundColor)
        Me.groupBoxBackground.Controls.Add(Me.radioBGPicture)
        Me.groupBoxBackground.Controls.Add(Me.buttonBackgroundBrowse)
        Me.groupBoxBackground.Location = New System.Drawing.Point(8, 770)
        Me.groupBoxBackground.Name = "groupBoxBackground"
        Me.groupBoxBackground.Size = New System.Drawing.Size(280, 72)
        Me.groupBoxBackground.TabIndex = 53
        Me.groupBoxBackground.Text = "Background"
        '
        'radioBGNone
        '
        Me.radioBGNone.Checked = True
        Me.radioBGNone.Location = New System.Drawing.Point(8, 20)
        Me.radioBGNone.Name = "radioBGNone"
        Me.radioBGNone.Size = New System.Drawing.Size(60, 20)
        Me.radioBGNone.TabIndex = 54
        Me.radioBGNone.Text = "None"
        Me.radioBGNone.UseVisualStyleBackColor = True
        '
        'radioBGColor
        '
        Me.radioBGColor.Location = New System.Drawing.Point(72, 20)
        Me.radioBGColor.Name = "radioBGColor"
        Me.radioBGColor.Size = New System.Drawing.Size(56, 20)
        Me.radioBGColor.TabIndex = 55
        Me.radioBGColor.Text = "Color"
        Me.radioBGColor.UseVisualStyleBackColor = True
        '
        'labelBackgroundColor
        '
        Me.labelBackgroundColor.BackColor = System.Drawing.Color.Blue
        Me.labelBackgroundColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labelBackgroundColor.Location = New System.Drawing.Point(132, 20)
        Me.labelBackgroundColor.Name = "labelBackgroundColor"
        Me.labelBackgroundColor.Size = New System.Drawing.Size(30, 20)
        Me.labelBackgroundColor.TabIndex = 56
        '
        'radioBGPicture
        '
        Me.radioBGPicture.Location = New System.Drawing.Point(8, 44)
        Me.radioBGPicture.Name = "radioBGPicture"
        Me.radioBGPicture.Size = New System.Drawing.Size(68, 20)
        Me.radioBGPicture.TabIndex = 57
        Me.radioBGPicture.Text = "Picture"
        Me.radioBGPicture.UseVisualStyleBackColor = True
        '
        'buttonBackgroundBrowse
        '
        Me.buttonBackgroundBrowse.Location = New System.Drawing.Point(80, 42)
        Me.buttonBackgroundBrowse.Name = "buttonBackgroundBrowse"
        Me.buttonBackgroundBrowse.Size = New System.Drawing.Size(82, 24)
        Me.buttonBackgroundBrowse.TabIndex = 58
        Me.buttonBackgroundBrowse.Text = "Browse..."
        Me.buttonBackgroundBrowse.UseVisualStyleBackColor = True
        '
        'label9
        '
        Me.label9.Location = New System.Drawing.Point(296, 38)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(180, 14)
        Me.label9.TabIndex = 59
        Me.label9.Text = "Input streams:"
        '
        'panelStream1
        '
        Me.panelStream1.BackColor = System.Drawing.Color.LightGray
        Me.panelStream1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelStream1.Enabled = False
        Me.panelStream1.Location = New System.Drawing.Point(296, 60)
        Me.panelStream1.Name = "panelStream1"
        Me.panelStream1.Size = New System.Drawing.Size(160, 120)
        Me.panelStream1.TabIndex = 60
        '
        'panel1
        '
        Me.panel1.Controls.Add(Me.labelLevelL1)
        Me.panel1.Controls.Add(Me.labelLevelR1)
        Me.panel1.BackColor = System.Drawing.Color.Black
        Me.panel1.Location = New System.Drawing.Point(458, 54)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(20, 136)
        Me.panel1.TabIndex = 61
        '
        'labelLevelL1
        '
        Me.labelLevelL1.BackColor = System.Drawing.Color.Lime
        Me.labelLevelL1.Location = New System.Drawing.Point(2, 128)
        Me.labelLevelL1.Name = "labelLevelL1"
        Me.labelLevelL1.Size = New System.Drawing.Size(7, 2)
        Me.labelLevelL1.TabIndex = 62
        '
        'labelLevelR1
        '
        Me.labelLevelR1.BackColor = System.Drawing.Color.Lime
        Me.labelLevelR1.Location = New System.Drawing.Point(11, 128)
        Me.labelLevelR1.Name = "labelLevelR1"
        Me.labelLevelR1.Size = New System.Drawing.Size(7, 2)
        Me.labelLevelR1.TabIndex = 63
        '
        'checkStream1
        '
        Me.checkStream1.Checked = True
        Me.checkStream1.Enabled = False
        Me.checkStream1.Location = New System.Drawing.Point(296, 184)
        Me.checkStream1.Name = "checkStream1"
        Me.checkStream1.Size = New System.Drawing.Size(80, 20)
        Me.checkStream1.TabIndex = 64
        Me.checkStream1.Text = "Preview 1"
        Me.checkStream1.UseVisualStyleBackColor = True
        '
        'labelStreamBuf1
        '
        Me.labelStreamBuf1.Location = New System.Drawing.Point(378, 187)
        Me.labelStreamBuf1.Name = "labelStreamBuf1"
        Me.labelStreamBuf1.Size = New System.Drawing.Size(78, 14)
        Me.labelStreamBuf1.TabIndex = 65
        '
        'panelStream2
        '
        Me.panelStream2.BackColor = System.Drawing.Color.LightGray
        Me.panelStream2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelStream2.Enabled = False
        Me.panelStream2.Location = New System.Drawing.Point(296, 210)
        Me.panelStream2.Name = "panelStream2"
        Me.panelStream2.Size = New System.Drawing.Size(160, 120)
        Me.panelStream2.TabIndex = 66
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.labelLevelL2)
        Me.panel2.Controls.Add(Me.labelLevelR2)
        Me.panel2.BackColor = System.Drawing.Color.Black
        Me.panel2.Location = New System.Drawing.Point(458, 204)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(20, 136)
        Me.panel2.TabIndex = 67
        '
        'labelLevelL2
        '
        Me.labelLevelL2.BackColor = System.Drawing.Color.Lime
        Me.labelLevelL2.Location = New System.Drawing.Point(2, 128)
        Me.labelLevelL2.Name = "labelLevelL2"
        Me.labelLevelL2.Size = New System.Drawing.Size(7, 2)
        Me.labelLevelL2.TabIndex = 68
        '
        'labelLevelR2
        '
        Me.labelLevelR2.BackColor = System.Drawing.Color.Lime
        Me.labelLevelR2.Location = New System.Drawing.Point(11, 128)
        Me.labelLevelR2.Name = "labelLevelR2"
        Me.labelLevelR2.Size = New System.Drawing.Size(7, 2)
        Me.labelLevelR2.TabIndex = 69
        '
        'checkStream2
        '
        Me.checkStream2.Checked = True
        Me.checkStream2.Enabled = False
        Me.checkStream2.Location = New System.Drawing.Point(296, 334)
        Me.checkStream2.Name = "checkStream2"
        Me.checkStream2.Size = New System.Drawing.Size(80, 20)
        Me.checkStream2.TabIndex = 70
        Me.checkStream2.Text = "Preview 2"
        Me.checkStream2.UseVisualStyleBackColor = True
        '
        'labelStreamBuf2
        '
        Me.labelStreamBuf2.Location = New System.Drawing.Point(378, 337)
        Me.labelStreamBuf2.Name = "labelStreamBuf2"
        Me.labelStreamBuf2.Size = New System.Drawing.Size(78, 14)
        Me.labelStreamBuf2.TabIndex = 71
        '
        'panelStream3
        '
        Me.panelStream3.BackColor = System.Drawing.Color.LightGray
        Me.panelStream3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelStream3.Enabled = False
        Me.panelStream3.Location = New System.Drawing.Point(296, 360)
        Me.panelStream3.Name = "panelStream3"
        Me.panelStream3.Size = New System.Drawing.Size(160, 120)
        Me.panelStream3.TabIndex = 72
        '
        'panel4
        '
        Me.panel4.Controls.Add(Me.labelLevelL3)
        Me.panel4.Controls.Add(Me.labelLevelR3)
        Me.panel4.BackColor = System.Drawing.Color.Black
        Me.panel4.Location = New System.Drawing.Point(458, 354)
        Me.panel4.Name = "panel4"
        Me.panel4.Size = New System.Drawing.Size(20, 136)
        Me.panel4.TabIndex = 73
        '
        'labelLevelL3
        '
        Me.labelLevelL3.BackColor = System.Drawing.Color.Lime
        Me.labelLevelL3.Location = New System.Drawing.Point(2, 128)
        Me.labelLevelL3.Name = "labelLevelL3"
        Me.labelLevelL3.Size = New System.Drawing.Size(7, 2)
        Me.labelLevelL3.TabIndex = 74
        '
        'labelLevelR3
        '
        Me.labelLevelR3.BackColor = System.Drawing.Color.Lime
        Me.labelLevelR3.Location = New System.Drawing.Point(11, 128)
        Me.labelLevelR3.Name = "labelLevelR3"
        Me.labelLevelR3.Size = New System.Drawing.Size(7, 2)
        Me.labelLevelR3.TabIndex = 75
        '
        'checkStream3
        '
        Me.checkStream3.Checked = True
        Me.checkStream3.Enabled = False
        Me.checkStream3.Location = New System.Drawing.Point(296, 484)
        Me.checkStream3.Name = "checkStream3"
        Me.checkStream3.Size = New System.Drawing.Size(80, 20)
        Me.checkStream3.TabIndex = 76
        Me.checkStream3.Text = "Preview 3"
        Me.checkStream3.UseVisualStyleBackColor = True
        '
        'labelStreamBuf3
        '
        Me.labelStreamBuf3.Location = New System.Drawing.Point(378, 487)
        Me.labelStreamBuf3.Name = "labelStreamBuf3"
        Me.labelStreamBuf3.Size = New System.Drawing.Size(78, 14)
        Me.labelStreamBuf3.TabIndex = 77
        '
        'panelStream4
        '
        Me.panelStream4.BackColor = System.Drawing.Color.LightGray
        Me.panelStream4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelStream4.Enabled = False
        Me.panelStream4.Location = New System.Drawing.Point(296, 510)
        Me.panelStream4.Name = "panelStream4"
        Me.panelStream4.Size = New System.Drawing.Size(160, 120)
        Me.panelStream4.TabIndex = 78
        '
        'panel5
        '
        Me.panel5.Controls.Add(Me.labelLevelL4)
        Me.panel5.Controls.Add(Me.labelLevelR4)
        Me.panel5.BackColor = System.Drawing.Color.Black
        Me.panel5.Location = New System.Drawing.Point(458, 504)
        Me.panel5.Name = "panel5"
        Me.panel5.Size = New System.Drawing.Size(20, 136)
        Me.panel5.TabIndex = 79
        '
        'labelLevelL4
        '
        Me.labelLevelL4.BackColor = System.Drawing.Color.Lime
        Me.labelLevelL4.Location = New System.Drawing.Point(2, 128)
        Me.labelLevelL4.Name = "labelLevelL4"
        Me.labelLevelL4.Size = New System.Drawing.Size(7, 2)
        Me.labelLevelL4.TabIndex = 80
        '
        'labelLevelR4
        '
        Me.labelLevelR4.BackColor = System.Drawing.Color.Lime
        Me.labelLevelR4.Location = New System.Drawing.Point(11, 128)
        Me.labelLevelR4.Name = "labelLevelR4"
        Me.labelLevelR4.Size = New System.Drawing.Size(7, 2)
        Me.labelLevelR4.TabIndex = 81
        '
        'checkStream4
        '
        Me.checkStream4.Checked = True
        Me.checkStream4.Enabled = False
        Me.checkStream4.Location = New System.Drawing.Point(296, 634)
        Me.checkStream4.Name = "checkStream4"
        Me.checkStream4.Size = New System.Drawing.Size(80, 20)
        Me.checkStream4.TabIndex = 82
        Me.checkStream4.Text = "Preview 4"
        Me.checkStream4.UseVisualStyleBackColor = True
        '
        'labelStreamBuf4
        '
        Me.labelStreamBuf4.Location = New System.Drawing.Point(378, 637)
        Me.labelStreamBuf4.Name = "labelStreamBuf4"
        Me.labelStreamBuf4.Size = New System.Drawing.Size(78, 14)
        Me.labelStreamBuf4.TabIndex = 83
        '
        'groupBox4
        '
        Me.groupBox4.Controls.Add(Me.label7)
        Me.groupBox4.Controls.Add(Me.comboTrans)
        Me.groupBox4.Controls.Add(Me.labelTransFrom)
        Me.groupBox4.Controls.Add(Me.comboBoxTransTo)
        Me.groupBox4.Controls.Add(Me.checkBothTrans)
        Me.groupBox4.Controls.Add(Me.buttonMakeTrans)
        Me.groupBox4.Location = New System.Drawing.Point(296, 662)
        Me.groupBox4.Name = "groupBox4"
        Me.groupBox4.Size = New System.Drawing.Size(182, 120)
        Me.groupBox4.TabIndex = 84
        Me.groupBox4.Text = "Transition"
        '
        'label7
        '
        Me.label7.Location = New System.Drawing.Point(8, 18)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(166, 14)
        Me.label7.TabIndex = 85
        Me.label7.Text = "Effect:"
        '
        'comboTrans
        '
        Me.comboTrans.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboTrans.DropDownWidth = 360
        Me.comboTrans.Location = New System.Drawing.Point(8, 34)
        Me.comboTrans.Name = "comboTrans"
        Me.comboTrans.Size = New System.Drawing.Size(166, 21)
        Me.comboTrans.TabIndex = 86
        '
        'labelTransFrom
        '
        Me.labelTransFrom.Location = New System.Drawing.Point(8, 64)
        Me.labelTransFrom.Name = "labelTransFrom"
        Me.labelTransFrom.Size = New System.Drawing.Size(80, 14)
        Me.labelTransFrom.TabIndex = 87
        Me.labelTransFrom.Text = "Stream 1 To"
        '
        'comboBoxTransTo
        '
        Me.comboBoxTransTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxTransTo.Location = New System.Drawing.Point(90, 60)
        Me.comboBoxTransTo.Name = "comboBoxTransTo"
        Me.comboBoxTransTo.Size = New System.Drawing.Size(84, 21)
        Me.comboBoxTransTo.TabIndex = 88
        '
        'checkBothTrans
        '
        Me.checkBothTrans.Location = New System.Drawing.Point(8, 88)
        Me.checkBothTrans.Name = "checkBothTrans"
        Me.checkBothTrans.Size = New System.Drawing.Size(70, 20)
        Me.checkBothTrans.TabIndex = 89
        Me.checkBothTrans.Text = "Both"
        Me.checkBothTrans.UseVisualStyleBackColor = True
        '
        'buttonMakeTrans
        '
        Me.buttonMakeTrans.Location = New System.Drawing.Point(90, 86)
        Me.buttonMakeTrans.Name = "buttonMakeTrans"
        Me.buttonMakeTrans.Size = New System.Drawing.Size(84, 24)
        Me.buttonMakeTrans.TabIndex = 90
        Me.buttonMakeTrans.Text = "Make"
        Me.buttonMakeTrans.UseVisualStyleBackColor = True
        '
        'label34
        '
        Me.label34.Location = New System.Drawing.Point(482, 36)
        Me.label34.Name = "label34"
        Me.label34.Size = New System.Drawing.Size(28, 14)
        Me.label34.TabIndex = 91
        Me.label34.Text = "Out"
        '
        'panel6
        '
        Me.panel6.Controls.Add(Me.labelMainLevelL)
        Me.panel6.Controls.Add(Me.labelMainLevelR)
        Me.panel6.BackColor = System.Drawing.Color.Black
        Me.panel6.Location = New System.Drawing.Point(482, 52)
        Me.panel6.Name = "panel6"
        Me.panel6.Size = New System.Drawing.Size(24, 572)
        Me.panel6.TabIndex = 92
        '
        'labelMainLevelL
        '
        Me.labelMainLevelL.BackColor = System.Drawing.Color.Lime
        Me.labelMainLevelL.Location = New System.Drawing.Point(3, 566)
        Me.labelMainLevelL.Name = "labelMainLevelL"
        Me.labelMainLevelL.Size = New System.Drawing.Size(8, 2)
        Me.labelMainLevelL.TabIndex = 93
        '
        'labelMainLevelR
        '
        Me.labelMainLevelR.BackColor = System.Drawing.Color.Lime
        Me.labelMainLevelR.Location = New System.Drawing.Point(13, 566)
        Me.labelMainLevelR.Name = "labelMainLevelR"
        Me.labelMainLevelR.Size = New System.Drawing.Size(8, 2)
        Me.labelMainLevelR.TabIndex = 94
        '
        'label35
        '
        Me.label35.Location = New System.Drawing.Point(482, 626)
        Me.label35.Name = "label35"
        Me.label35.Size = New System.Drawing.Size(28, 14)
        Me.label35.TabIndex = 95
        Me.label35.Text = "L R"
        '
        'buttonFullScreen
        '
        Me.buttonFullScreen.Location = New System.Drawing.Point(512, 30)
        Me.buttonFullScreen.Name = "buttonFullScreen"
        Me.buttonFullScreen.Size = New System.Drawing.Size(84, 24)
        Me.buttonFullScreen.TabIndex = 96
        Me.buttonFullScreen.Text = "Full Screen"
        Me.buttonFullScreen.UseVisualStyleBackColor = True
        '
        'checkKeepAspect
        '
        Me.checkKeepAspect.Checked = True
        Me.checkKeepAspect.Location = New System.Drawing.Point(600, 32)
        Me.checkKeepAspect.Name = "checkKeepAspect"
        Me.checkKeepAspect.Size = New System.Drawing.Size(96, 20)
        Me.checkKeepAspect.TabIndex = 97
        Me.checkKeepAspect.Text = "Keep Aspect"
        Me.checkKeepAspect.UseVisualStyleBackColor = True
        '
        'checkBoxVideo
        '
        Me.checkBoxVideo.Checked = True
        Me.checkBoxVideo.Location = New System.Drawing.Point(700, 32)
        Me.checkBoxVideo.Name = "checkBoxVideo"
        Me.checkBoxVideo.Size = New System.Drawing.Size(60, 20)
        Me.checkBoxVideo.TabIndex = 98
        Me.checkBoxVideo.Text = "Video"
        Me.checkBoxVideo.UseVisualStyleBackColor = True
        '
        'buttonPreview
        '
        Me.buttonPreview.Location = New System.Drawing.Point(764, 30)
        Me.buttonPreview.Name = "buttonPreview"
        Me.buttonPreview.Size = New System.Drawing.Size(84, 24)
        Me.buttonPreview.TabIndex = 99
        Me.buttonPreview.Text = "Preview..."
        Me.buttonPreview.UseVisualStyleBackColor = True
        '
        'buttonBitmap
        '
        Me.buttonBitmap.Location = New System.Drawing.Point(852, 30)
        Me.buttonBitmap.Name = "buttonBitmap"
        Me.buttonBitmap.Size = New System.Drawing.Size(84, 24)
        Me.buttonBitmap.TabIndex = 100
        Me.buttonBitmap.Text = "Snapshot..."
        Me.buttonBitmap.UseVisualStyleBackColor = True
        '
        'buttonCG
        '
        Me.buttonCG.Location = New System.Drawing.Point(954, 30)
        Me.buttonCG.Name = "buttonCG"
        Me.buttonCG.Size = New System.Drawing.Size(70, 24)
        Me.buttonCG.TabIndex = 101
        Me.buttonCG.Text = "CG >>"
        Me.buttonCG.UseVisualStyleBackColor = True
        '
        'panelPreview
        '
        Me.panelPreview.BackColor = System.Drawing.Color.Black
        Me.panelPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelPreview.Location = New System.Drawing.Point(512, 60)
        Me.panelPreview.Name = "panelPreview"
        Me.panelPreview.Size = New System.Drawing.Size(512, 384)
        Me.panelPreview.TabIndex = 102
        '
        'panelAudio
        '
        Me.panelAudio.Controls.Add(Me.checkBoxAudio)
        Me.panelAudio.Controls.Add(Me.trackBarAudio)
        Me.panelAudio.Controls.Add(Me.labelAudioVolume)
        Me.panelAudio.Location = New System.Drawing.Point(512, 450)
        Me.panelAudio.Name = "panelAudio"
        Me.panelAudio.Size = New System.Drawing.Size(300, 34)
        Me.panelAudio.TabIndex = 103
        '
        'checkBoxAudio
        '
        Me.checkBoxAudio.Checked = True
        Me.checkBoxAudio.Location = New System.Drawing.Point(4, 7)
        Me.checkBoxAudio.Name = "checkBoxAudio"
        Me.checkBoxAudio.Size = New System.Drawing.Size(60, 20)
        Me.checkBoxAudio.TabIndex = 104
        Me.checkBoxAudio.Text = "Audio"
        Me.checkBoxAudio.UseVisualStyleBackColor = True
        '
        'trackBarAudio
        '
        Me.trackBarAudio.AutoSize = False
        Me.trackBarAudio.Maximum = 100
        Me.trackBarAudio.Value = 100
        Me.trackBarAudio.TickFrequency = 10
        Me.trackBarAudio.Location = New System.Drawing.Point(66, 2)
        Me.trackBarAudio.Name = "trackBarAudio"
        Me.trackBarAudio.Size = New System.Drawing.Size(180, 30)
        Me.trackBarAudio.TabIndex = 105
        '
        'labelAudioVolume
        '
        Me.labelAudioVolume.Location = New System.Drawing.Point(250, 9)
        Me.labelAudioVolume.Name = "labelAudioVolume"
        Me.labelAudioVolume.Size = New System.Drawing.Size(44, 14)
        Me.labelAudioVolume.TabIndex = 106
        Me.labelAudioVolume.Text = "100%"
        '
        'buttonAudioMixer
        '
        Me.buttonAudioMixer.Location = New System.Drawing.Point(816, 452)
        Me.buttonAudioMixer.Name = "buttonAudioMixer"
        Me.buttonAudioMixer.Size = New System.Drawing.Size(100, 24)
        Me.buttonAudioMixer.TabIndex = 107
        Me.buttonAudioMixer.Text = "Audio Mixer..."
        Me.buttonAudioMixer.UseVisualStyleBackColor = True
        '
        'labelOutput
        '
        Me.labelOutput.Visible = False
        Me.labelOutput.Location = New System.Drawing.Point(512, 490)
        Me.labelOutput.Name = "labelOutput"
        Me.labelOutput.Size = New System.Drawing.Size(256, 14)
        Me.labelOutput.TabIndex = 108
        '
        'labelOutputWMV
        '
        Me.labelOutputWMV.Visible = False
        Me.labelOutputWMV.Location = New System.Drawing.Point(512, 506)
        Me.labelOutputWMV.Name = "labelOutputWMV"
        Me.labelOutputWMV.Size = New System.Drawing.Size(256, 14)
        Me.labelOutputWMV.TabIndex = 109
        '
        'labelOutputDV
        '
        Me.labelOutputDV.Visible = False
        Me.labelOutputDV.Location = New System.Drawing.Point(512, 522)
        Me.labelOutputDV.Name = "labelOutputDV"
        Me.labelOutputDV.Size = New System.Drawing.Size(256, 14)
        Me.labelOutputDV.TabIndex = 110
        '
        'labelOutputMJPEG
        '
        Me.labelOutputMJPEG.Visible = False
        Me.labelOutputMJPEG.Location = New System.Drawing.Point(772, 490)
        Me.labelOutputMJPEG.Name = "labelOutputMJPEG"
        Me.labelOutputMJPEG.Size = New System.Drawing.Size(252, 14)
        Me.labelOutputMJPEG.TabIndex = 111
        '
        'labelOutRTMP
        '
        Me.labelOutRTMP.Visible = False
        Me.labelOutRTMP.Location = New System.Drawing.Point(772, 506)
        Me.labelOutRTMP.Name = "labelOutRTMP"
        Me.labelOutRTMP.Size = New System.Drawing.Size(252, 14)
        Me.labelOutRTMP.TabIndex = 112
        Me.labelOutRTMP.Text = "Out: RTMP"
        '
        'labelShortcut
        '
        Me.labelShortcut.Visible = False
        Me.labelShortcut.ForeColor = System.Drawing.Color.DarkBlue
        Me.labelShortcut.Location = New System.Drawing.Point(772, 522)
        Me.labelShortcut.Name = "labelShortcut"
        Me.labelShortcut.Size = New System.Drawing.Size(252, 14)
        Me.labelShortcut.TabIndex = 113
        '
        'label18
        '
        Me.label18.Location = New System.Drawing.Point(512, 540)
        Me.label18.Name = "label18"
        Me.label18.Size = New System.Drawing.Size(300, 14)
        Me.label18.TabIndex = 114
        Me.label18.Text = "Outputs (available after Apply):"
        '
        'panel3
        '
        Me.panel3.Controls.Add(Me.checkOutput)
        Me.panel3.Controls.Add(Me.comboOutput)
        Me.panel3.Controls.Add(Me.label13)
        Me.panel3.Controls.Add(Me.comboBoxKeyType)
        Me.panel3.Controls.Add(Me.comboBoxKeyInput)
        Me.panel3.Controls.Add(Me.labelOutBuffers)
        Me.panel3.Controls.Add(Me.checkBoxHTTP)
        Me.panel3.Controls.Add(Me.label33)
        Me.panel3.Controls.Add(Me.numericPort)
        Me.panel3.Controls.Add(Me.checkBoxMMS)
        Me.panel3.Controls.Add(Me.label30)
        Me.panel3.Controls.Add(Me.textServerURL)
        Me.panel3.Controls.Add(Me.checkBoxWMVFile)
        Me.panel3.Controls.Add(Me.textBoxWMVFile)
        Me.panel3.Controls.Add(Me.buttonWMVBrowse)
        Me.panel3.Controls.Add(Me.checkBoxProfile)
        Me.panel3.Controls.Add(Me.textBoxProfile)
        Me.panel3.Controls.Add(Me.buttonBrowseProfile)
        Me.panel3.Controls.Add(Me.label32)
        Me.panel3.Controls.Add(Me.numericBitrate)
        Me.panel3.Controls.Add(Me.checkBoxDV)
        Me.panel3.Controls.Add(Me.textBoxDV)
        Me.panel3.Controls.Add(Me.buttonDVBrowse)
        Me.panel3.Controls.Add(Me.checkBoxAVIMJPEG)
        Me.panel3.Controls.Add(Me.textBoxMJPEG)
        Me.panel3.Controls.Add(Me.buttonMJPGBrowse)
        Me.panel3.Controls.Add(Me.checkBoxRTMP)
        Me.panel3.Controls.Add(Me.textBoxRTMPLink)
        Me.panel3.Controls.Add(Me.label15)
        Me.panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel3.Enabled = False
        Me.panel3.Location = New System.Drawing.Point(512, 556)
        Me.panel3.Name = "panel3"
        Me.panel3.Size = New System.Drawing.Size(512, 228)
        Me.panel3.TabIndex = 115
        '
        'checkOutput
        '
        Me.checkOutput.Enabled = False
        Me.checkOutput.Location = New System.Drawing.Point(4, 4)
        Me.checkOutput.Name = "checkOutput"
        Me.checkOutput.Size = New System.Drawing.Size(66, 20)
        Me.checkOutput.TabIndex = 116
        Me.checkOutput.Text = "Output:"
        Me.checkOutput.UseVisualStyleBackColor = True
        '
        'comboOutput
        '
        Me.comboOutput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboOutput.Enabled = False
        Me.comboOutput.Location = New System.Drawing.Point(72, 3)
        Me.comboOutput.Name = "comboOutput"
        Me.comboOutput.Size = New System.Drawing.Size(220, 21)
        Me.comboOutput.TabIndex = 117
        '
        'label13
        '
        Me.label13.Location = New System.Drawing.Point(298, 7)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(30, 14)
        Me.label13.TabIndex = 118
        Me.label13.Text = "Key:"
        '
        'comboBoxKeyType
        '
        Me.comboBoxKeyType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxKeyType.DropDownWidth = 140
        Me.comboBoxKeyType.Items.AddRange(New Object() {"Key Off", "Key On (mode 0)", "Key On (mode 1)"})
        Me.comboBoxKeyType.Location = New System.Drawing.Point(330, 3)
        Me.comboBoxKeyType.Name = "comboBoxKeyType"
        Me.comboBoxKeyType.Size = New System.Drawing.Size(84, 21)
        Me.comboBoxKeyType.TabIndex = 119
        Me.comboBoxKeyType.SelectedIndex = 0
        '
        'comboBoxKeyInput
        '
        Me.comboBoxKeyInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxKeyInput.Location = New System.Drawing.Point(418, 3)
        Me.comboBoxKeyInput.Name = "comboBoxKeyInput"
        Me.comboBoxKeyInput.Size = New System.Drawing.Size(88, 21)
        Me.comboBoxKeyInput.TabIndex = 120
        '
        'labelOutBuffers
        '
        Me.labelOutBuffers.Location = New System.Drawing.Point(72, 28)
        Me.labelOutBuffers.Name = "labelOutBuffers"
        Me.labelOutBuffers.Size = New System.Drawing.Size(220, 28)
        Me.labelOutBuffers.TabIndex = 121
        Me.labelOutBuffers.Text = "V: --/--/--" & ControlChars.CrLf & "A: --/--/--"
        '
        'checkBoxHTTP
        '
        Me.checkBoxHTTP.Location = New System.Drawing.Point(4, 60)
        Me.checkBoxHTTP.Name = "checkBoxHTTP"
        Me.checkBoxHTTP.Size = New System.Drawing.Size(60, 20)
        Me.checkBoxHTTP.TabIndex = 122
        Me.checkBoxHTTP.Text = "HTTP"
        Me.checkBoxHTTP.UseVisualStyleBackColor = True
        '
        'label33
        '
        Me.label33.Location = New System.Drawing.Point(66, 63)
        Me.label33.Name = "label33"
        Me.label33.Size = New System.Drawing.Size(32, 14)
        Me.label33.TabIndex = 123
        Me.label33.Text = "Port:"
        '
        'numericPort
        '
        Me.numericPort.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numericPort.Value = New Decimal(New Integer() {8080, 0, 0, 0})
        Me.numericPort.Location = New System.Drawing.Point(100, 60)
        Me.numericPort.Name = "numericPort"
        Me.numericPort.Size = New System.Drawing.Size(62, 20)
        Me.numericPort.TabIndex = 124
        '
        'checkBoxMMS
        '
        Me.checkBoxMMS.Location = New System.Drawing.Point(170, 60)
        Me.checkBoxMMS.Name = "checkBoxMMS"
        Me.checkBoxMMS.Size = New System.Drawing.Size(54, 20)
        Me.checkBoxMMS.TabIndex = 125
        Me.checkBoxMMS.Text = "Push"
        Me.checkBoxMMS.UseVisualStyleBackColor = True
        '
        'label30
        '
        Me.label30.Location = New System.Drawing.Point(226, 63)
        Me.label30.Name = "label30"
        Me.label30.Size = New System.Drawing.Size(30, 14)
        Me.label30.TabIndex = 126
        Me.label30.Text = "URL:"
        '
        'textServerURL
        '
        Me.textServerURL.Location = New System.Drawing.Point(258, 60)
        Me.textServerURL.Name = "textServerURL"
        Me.textServerURL.Size = New System.Drawing.Size(248, 20)
        Me.textServerURL.TabIndex = 127
        '
        'checkBoxWMVFile
        '
        Me.checkBoxWMVFile.Location = New System.Drawing.Point(4, 86)
        Me.checkBoxWMVFile.Name = "checkBoxWMVFile"
        Me.checkBoxWMVFile.Size = New System.Drawing.Size(84, 20)
        Me.checkBoxWMVFile.TabIndex = 128
        Me.checkBoxWMVFile.Text = "WMV file"
        Me.checkBoxWMVFile.UseVisualStyleBackColor = True
        '
        'textBoxWMVFile
        '
        Me.textBoxWMVFile.Location = New System.Drawing.Point(90, 86)
        Me.textBoxWMVFile.Name = "textBoxWMVFile"
        Me.textBoxWMVFile.Size = New System.Drawing.Size(370, 20)
        Me.textBoxWMVFile.TabIndex = 129
        '
        'buttonWMVBrowse
        '
        Me.buttonWMVBrowse.Location = New System.Drawing.Point(464, 85)
        Me.buttonWMVBrowse.Name = "buttonWMVBrowse"
        Me.buttonWMVBrowse.Size = New System.Drawing.Size(42, 22)
        Me.buttonWMVBrowse.TabIndex = 130
        Me.buttonWMVBrowse.Text = "..."
        Me.buttonWMVBrowse.UseVisualStyleBackColor = True
        '
        'checkBoxProfile
        '
        Me.checkBoxProfile.Location = New System.Drawing.Point(4, 112)
        Me.checkBoxProfile.Name = "checkBoxProfile"
        Me.checkBoxProfile.Size = New System.Drawing.Size(84, 20)
        Me.checkBoxProfile.TabIndex = 131
        Me.checkBoxProfile.Text = "Profile"
        Me.checkBoxProfile.UseVisualStyleBackColor = True
        '
        'textBoxProfile
        '
        Me.textBoxProfile.Location = New System.Drawing.Point(90, 112)
        Me.textBoxProfile.Name = "textBoxProfile"
        Me.textBoxProfile.Size = New System.Drawing.Size(196, 20)
        Me.textBoxProfile.TabIndex = 132
        '
        'buttonBrowseProfile
        '
        Me.buttonBrowseProfile.Location = New System.Drawing.Point(290, 111)
        Me.buttonBrowseProfile.Name = "buttonBrowseProfile"
        Me.buttonBrowseProfile.Size = New System.Drawing.Size(42, 22)
        Me.buttonBrowseProfile.TabIndex = 133
        Me.buttonBrowseProfile.Text = "..."
        Me.buttonBrowseProfile.UseVisualStyleBackColor = True
        '
        'label32
        '
        Me.label32.Location = New System.Drawing.Point(338, 115)
        Me.label32.Name = "label32"
        Me.label32.Size = New System.Drawing.Size(96, 14)
        Me.label32.TabIndex = 134
        Me.label32.Text = "Bitrate, kbit/s:"
        '
        'numericBitrate
        '
        Me.numericBitrate.Minimum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.numericBitrate.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numericBitrate.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numericBitrate.Value = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numericBitrate.Location = New System.Drawing.Point(436, 112)
        Me.numericBitrate.Name = "numericBitrate"
        Me.numericBitrate.Size = New System.Drawing.Size(70, 20)
        Me.numericBitrate.TabIndex = 135
        '
        'checkBoxDV
        '
        Me.checkBoxDV.Location = New System.Drawing.Point(4, 138)
        Me.checkBoxDV.Name = "checkBoxDV"
        Me.checkBoxDV.Size = New System.Drawing.Size(84, 20)
        Me.checkBoxDV.TabIndex = 136
        Me.checkBoxDV.Text = "DV file"
        Me.checkBoxDV.UseVisualStyleBackColor = True
        '
        'textBoxDV
        '
        Me.textBoxDV.Location = New System.Drawing.Point(90, 138)
        Me.textBoxDV.Name = "textBoxDV"
        Me.textBoxDV.Size = New System.Drawing.Size(370, 20)
        Me.textBoxDV.TabIndex = 137
        '
        'buttonDVBrowse
        '
        Me.buttonDVBrowse.Location = New System.Drawing.Point(464, 137)
        Me.buttonDVBrowse.Name = "buttonDVBrowse"
        Me.buttonDVBrowse.Size = New System.Drawing.Size(42, 22)
        Me.buttonDVBrowse.TabIndex = 138
        Me.buttonDVBrowse.Text = "..."
        Me.buttonDVBrowse.UseVisualStyleBackColor = True
        '
        'checkBoxAVIMJPEG
        '
        Me.checkBoxAVIMJPEG.Location = New System.Drawing.Point(4, 164)
        Me.checkBoxAVIMJPEG.Name = "checkBoxAVIMJPEG"
        Me.checkBoxAVIMJPEG.Size = New System.Drawing.Size(84, 20)
        Me.checkBoxAVIMJPEG.TabIndex = 139
        Me.checkBoxAVIMJPEG.Text = "AVI MJPEG"
        Me.checkBoxAVIMJPEG.UseVisualStyleBackColor = True
        '
        'textBoxMJPEG
        '
        Me.textBoxMJPEG.Location = New System.Drawing.Point(90, 164)
        Me.textBoxMJPEG.Name = "textBoxMJPEG"
        Me.textBoxMJPEG.Size = New System.Drawing.Size(370, 20)
        Me.textBoxMJPEG.TabIndex = 140
        '
        'buttonMJPGBrowse
        '
        Me.buttonMJPGBrowse.Location = New System.Drawing.Point(464, 163)
        Me.buttonMJPGBrowse.Name = "buttonMJPGBrowse"
        Me.buttonMJPGBrowse.Size = New System.Drawing.Size(42, 22)
        Me.buttonMJPGBrowse.TabIndex = 141
        Me.buttonMJPGBrowse.Text = "..."
        Me.buttonMJPGBrowse.UseVisualStyleBackColor = True
        '
        'checkBoxRTMP
        '
        Me.checkBoxRTMP.Location = New System.Drawing.Point(4, 190)
        Me.checkBoxRTMP.Name = "checkBoxRTMP"
        Me.checkBoxRTMP.Size = New System.Drawing.Size(84, 20)
        Me.checkBoxRTMP.TabIndex = 142
        Me.checkBoxRTMP.Text = "RTMP"
        Me.checkBoxRTMP.UseVisualStyleBackColor = True
        '
        'textBoxRTMPLink
        '
        Me.textBoxRTMPLink.Location = New System.Drawing.Point(90, 190)
        Me.textBoxRTMPLink.Name = "textBoxRTMPLink"
        Me.textBoxRTMPLink.Size = New System.Drawing.Size(416, 20)
        Me.textBoxRTMPLink.TabIndex = 143
        '
        'label15
        '
        Me.label15.Location = New System.Drawing.Point(90, 210)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(416, 14)
        Me.label15.TabIndex = 144
        Me.label15.Text = "for example rtmp://host/application/stream"
        '
        'panel7
        '
        Me.panel7.Controls.Add(Me.label26)
        Me.panel7.Controls.Add(Me.checkBoxCGDemo)
        Me.panel7.Controls.Add(Me.buttonCGConfig)
        Me.panel7.Controls.Add(Me.buttonCGShowPP)
        Me.panel7.Controls.Add(Me.labelWarn)
        Me.panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel7.Location = New System.Drawing.Point(1034, 60)
        Me.panel7.Name = "panel7"
        Me.panel7.Size = New System.Drawing.Size(210, 108)
        Me.panel7.TabIndex = 145
        '
        'label26
        '
        Me.label26.Location = New System.Drawing.Point(4, 4)
        Me.label26.Name = "label26"
        Me.label26.Size = New System.Drawing.Size(200, 14)
        Me.label26.TabIndex = 146
        Me.label26.Text = "Character generator"
        '
        'checkBoxCGDemo
        '
        Me.checkBoxCGDemo.Location = New System.Drawing.Point(4, 22)
        Me.checkBoxCGDemo.Name = "checkBoxCGDemo"
        Me.checkBoxCGDemo.Size = New System.Drawing.Size(110, 20)
        Me.checkBoxCGDemo.TabIndex = 147
        Me.checkBoxCGDemo.Text = "Demo mode"
        Me.checkBoxCGDemo.UseVisualStyleBackColor = True
        '
        'buttonCGConfig
        '
        Me.buttonCGConfig.Location = New System.Drawing.Point(4, 46)
        Me.buttonCGConfig.Name = "buttonCGConfig"
        Me.buttonCGConfig.Size = New System.Drawing.Size(98, 24)
        Me.buttonCGConfig.TabIndex = 148
        Me.buttonCGConfig.Text = "CG Window..."
        Me.buttonCGConfig.UseVisualStyleBackColor = True
        '
        'buttonCGShowPP
        '
        Me.buttonCGShowPP.Location = New System.Drawing.Point(106, 46)
        Me.buttonCGShowPP.Name = "buttonCGShowPP"
        Me.buttonCGShowPP.Size = New System.Drawing.Size(98, 24)
        Me.buttonCGShowPP.TabIndex = 149
        Me.buttonCGShowPP.Text = "Properties..."
        Me.buttonCGShowPP.UseVisualStyleBackColor = True
        '
        'labelWarn
        '
        Me.labelWarn.Location = New System.Drawing.Point(4, 74)
        Me.labelWarn.Name = "labelWarn"
        Me.labelWarn.Size = New System.Drawing.Size(200, 28)
        Me.labelWarn.TabIndex = 150
        Me.labelWarn.Text = "A change of the demo mode applies after a restart."
        '
        'panelTemplate
        '
        Me.panelTemplate.Controls.Add(Me.label27)
        Me.panelTemplate.Controls.Add(Me.comboBoxCGDemoFile)
        Me.panelTemplate.Controls.Add(Me.buttonCGLoad)
        Me.panelTemplate.Controls.Add(Me.label19)
        Me.panelTemplate.Controls.Add(Me.numericEnterTime)
        Me.panelTemplate.Controls.Add(Me.label21)
        Me.panelTemplate.Controls.Add(Me.numericShowTime)
        Me.panelTemplate.Controls.Add(Me.label28)
        Me.panelTemplate.Controls.Add(Me.checkBoxCGLogo)
        Me.panelTemplate.Controls.Add(Me.checkBoxCGTitle)
        Me.panelTemplate.Controls.Add(Me.label20)
        Me.panelTemplate.Controls.Add(Me.textBoxTitle)
        Me.panelTemplate.Controls.Add(Me.buttonCGChangeTitle)
        Me.panelTemplate.Controls.Add(Me.checkBoxCGNews)
        Me.panelTemplate.Controls.Add(Me.buttonCGBrowseNews)
        Me.panelTemplate.Controls.Add(Me.checkBoxCGStocks)
        Me.panelTemplate.Controls.Add(Me.label24)
        Me.panelTemplate.Controls.Add(Me.buttonCGBrowseStocks)
        Me.panelTemplate.Controls.Add(Me.buttonCGBrowseWeather)
        Me.panelTemplate.Controls.Add(Me.label25)
        Me.panelTemplate.Controls.Add(Me.label23)
        Me.panelTemplate.Controls.Add(Me.textBoxBannerTitle)
        Me.panelTemplate.Controls.Add(Me.label22)
        Me.panelTemplate.Controls.Add(Me.textBoxBannerContent)
        Me.panelTemplate.Controls.Add(Me.buttonCGShowBanner)
        Me.panelTemplate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelTemplate.Enabled = False
        Me.panelTemplate.Location = New System.Drawing.Point(1034, 174)
        Me.panelTemplate.Name = "panelTemplate"
        Me.panelTemplate.Size = New System.Drawing.Size(210, 512)
        Me.panelTemplate.TabIndex = 151
        '
        'label27
        '
        Me.label27.Location = New System.Drawing.Point(4, 4)
        Me.label27.Name = "label27"
        Me.label27.Size = New System.Drawing.Size(200, 14)
        Me.label27.TabIndex = 152
        Me.label27.Text = "Template:"
        '
        'comboBoxCGDemoFile
        '
        Me.comboBoxCGDemoFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxCGDemoFile.DropDownWidth = 240
        Me.comboBoxCGDemoFile.Location = New System.Drawing.Point(4, 20)
        Me.comboBoxCGDemoFile.Name = "comboBoxCGDemoFile"
        Me.comboBoxCGDemoFile.Size = New System.Drawing.Size(124, 21)
        Me.comboBoxCGDemoFile.TabIndex = 153
        '
        'buttonCGLoad
        '
        Me.buttonCGLoad.Location = New System.Drawing.Point(132, 19)
        Me.buttonCGLoad.Name = "buttonCGLoad"
        Me.buttonCGLoad.Size = New System.Drawing.Size(72, 24)
        Me.buttonCGLoad.TabIndex = 154
        Me.buttonCGLoad.Text = "Load"
        Me.buttonCGLoad.UseVisualStyleBackColor = True
        '
        'label19
        '
        Me.label19.Location = New System.Drawing.Point(4, 50)
        Me.label19.Name = "label19"
        Me.label19.Size = New System.Drawing.Size(92, 14)
        Me.label19.TabIndex = 155
        Me.label19.Text = "Enter time, s:"
        '
        'numericEnterTime
        '
        Me.numericEnterTime.DecimalPlaces = 1
        Me.numericEnterTime.Increment = 0.1D
        Me.numericEnterTime.Minimum = 0.1D
        Me.numericEnterTime.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numericEnterTime.Value = 0.5D
        Me.numericEnterTime.Location = New System.Drawing.Point(100, 47)
        Me.numericEnterTime.Name = "numericEnterTime"
        Me.numericEnterTime.Size = New System.Drawing.Size(60, 20)
        Me.numericEnterTime.TabIndex = 156
        '
        'label21
        '
        Me.label21.Location = New System.Drawing.Point(4, 74)
        Me.label21.Name = "label21"
        Me.label21.Size = New System.Drawing.Size(92, 14)
        Me.label21.TabIndex = 157
        Me.label21.Text = "Show time, s:"
        '
        'numericShowTime
        '
        Me.numericShowTime.DecimalPlaces = 1
        Me.numericShowTime.Increment = 0.5D
        Me.numericShowTime.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.numericShowTime.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numericShowTime.Location = New System.Drawing.Point(100, 71)
        Me.numericShowTime.Name = "numericShowTime"
        Me.numericShowTime.Size = New System.Drawing.Size(60, 20)
        Me.numericShowTime.TabIndex = 158
        '
        'label28
        '
        Me.label28.Location = New System.Drawing.Point(4, 98)
        Me.label28.Name = "label28"
        Me.label28.Size = New System.Drawing.Size(200, 14)
        Me.label28.TabIndex = 159
        Me.label28.Text = "Overlays:"
        '
        'checkBoxCGLogo
        '
        Me.checkBoxCGLogo.Location = New System.Drawing.Point(4, 116)
        Me.checkBoxCGLogo.Name = "checkBoxCGLogo"
        Me.checkBoxCGLogo.Size = New System.Drawing.Size(100, 20)
        Me.checkBoxCGLogo.TabIndex = 160
        Me.checkBoxCGLogo.Text = "Logo"
        Me.checkBoxCGLogo.UseVisualStyleBackColor = True
        '
        'checkBoxCGTitle
        '
        Me.checkBoxCGTitle.Location = New System.Drawing.Point(4, 140)
        Me.checkBoxCGTitle.Name = "checkBoxCGTitle"
        Me.checkBoxCGTitle.Size = New System.Drawing.Size(100, 20)
        Me.checkBoxCGTitle.TabIndex = 161
        Me.checkBoxCGTitle.Text = "Title"
        Me.checkBoxCGTitle.UseVisualStyleBackColor = True
        '
        'label20
        '
        Me.label20.Location = New System.Drawing.Point(4, 164)
        Me.label20.Name = "label20"
        Me.label20.Size = New System.Drawing.Size(200, 14)
        Me.label20.TabIndex = 162
        Me.label20.Text = "Title text:"
        '
        'textBoxTitle
        '
        Me.textBoxTitle.Location = New System.Drawing.Point(4, 180)
        Me.textBoxTitle.Name = "textBoxTitle"
        Me.textBoxTitle.Size = New System.Drawing.Size(124, 20)
        Me.textBoxTitle.TabIndex = 163
        '
        'buttonCGChangeTitle
        '
        Me.buttonCGChangeTitle.Location = New System.Drawing.Point(132, 178)
        Me.buttonCGChangeTitle.Name = "buttonCGChangeTitle"
        Me.buttonCGChangeTitle.Size = New System.Drawing.Size(72, 24)
        Me.buttonCGChangeTitle.TabIndex = 164
        Me.buttonCGChangeTitle.Text = "Change"
        Me.buttonCGChangeTitle.UseVisualStyleBackColor = True
        '
        'checkBoxCGNews
        '
        Me.checkBoxCGNews.Location = New System.Drawing.Point(4, 210)
        Me.checkBoxCGNews.Name = "checkBoxCGNews"
        Me.checkBoxCGNews.Size = New System.Drawing.Size(100, 20)
        Me.checkBoxCGNews.TabIndex = 165
        Me.checkBoxCGNews.Text = "News"
        Me.checkBoxCGNews.UseVisualStyleBackColor = True
        '
        'buttonCGBrowseNews
        '
        Me.buttonCGBrowseNews.Location = New System.Drawing.Point(108, 208)
        Me.buttonCGBrowseNews.Name = "buttonCGBrowseNews"
        Me.buttonCGBrowseNews.Size = New System.Drawing.Size(96, 24)
        Me.buttonCGBrowseNews.TabIndex = 166
        Me.buttonCGBrowseNews.Text = "News file..."
        Me.buttonCGBrowseNews.UseVisualStyleBackColor = True
        '
        'checkBoxCGStocks
        '
        Me.checkBoxCGStocks.Location = New System.Drawing.Point(4, 238)
        Me.checkBoxCGStocks.Name = "checkBoxCGStocks"
        Me.checkBoxCGStocks.Size = New System.Drawing.Size(140, 20)
        Me.checkBoxCGStocks.TabIndex = 167
        Me.checkBoxCGStocks.Text = "Stocks and weather"
        Me.checkBoxCGStocks.UseVisualStyleBackColor = True
        '
        'label24
        '
        Me.label24.Location = New System.Drawing.Point(4, 262)
        Me.label24.Name = "label24"
        Me.label24.Size = New System.Drawing.Size(200, 14)
        Me.label24.TabIndex = 168
        Me.label24.Text = "Stocks and weather files:"
        '
        'buttonCGBrowseStocks
        '
        Me.buttonCGBrowseStocks.Location = New System.Drawing.Point(4, 278)
        Me.buttonCGBrowseStocks.Name = "buttonCGBrowseStocks"
        Me.buttonCGBrowseStocks.Size = New System.Drawing.Size(98, 24)
        Me.buttonCGBrowseStocks.TabIndex = 169
        Me.buttonCGBrowseStocks.Text = "Stocks file..."
        Me.buttonCGBrowseStocks.UseVisualStyleBackColor = True
        '
        'buttonCGBrowseWeather
        '
        Me.buttonCGBrowseWeather.Location = New System.Drawing.Point(106, 278)
        Me.buttonCGBrowseWeather.Name = "buttonCGBrowseWeather"
        Me.buttonCGBrowseWeather.Size = New System.Drawing.Size(98, 24)
        Me.buttonCGBrowseWeather.TabIndex = 170
        Me.buttonCGBrowseWeather.Text = "Weather file..."
        Me.buttonCGBrowseWeather.UseVisualStyleBackColor = True
        '
        'label25
        '
        Me.label25.Location = New System.Drawing.Point(4, 312)
        Me.label25.Name = "label25"
        Me.label25.Size = New System.Drawing.Size(200, 14)
        Me.label25.TabIndex = 171
        Me.label25.Text = "Banner:"
        '
        'label23
        '
        Me.label23.Location = New System.Drawing.Point(4, 330)
        Me.label23.Name = "label23"
        Me.label23.Size = New System.Drawing.Size(200, 14)
        Me.label23.TabIndex = 172
        Me.label23.Text = "Title:"
        '
        'textBoxBannerTitle
        '
        Me.textBoxBannerTitle.Location = New System.Drawing.Point(4, 346)
        Me.textBoxBannerTitle.Name = "textBoxBannerTitle"
        Me.textBoxBannerTitle.Size = New System.Drawing.Size(200, 20)
        Me.textBoxBannerTitle.TabIndex = 173
        '
        'label22
        '
        Me.label22.Location = New System.Drawing.Point(4, 372)
        Me.label22.Name = "label22"
        Me.label22.Size = New System.Drawing.Size(200, 14)
        Me.label22.TabIndex = 174
        Me.label22.Text = "Content:"
        '
        'textBoxBannerContent
        '
        Me.textBoxBannerContent.Multiline = True
        Me.textBoxBannerContent.AcceptsReturn = True
        Me.textBoxBannerContent.AcceptsTab = True
        Me.textBoxBannerContent.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.textBoxBannerContent.Location = New System.Drawing.Point(4, 388)
        Me.textBoxBannerContent.Name = "textBoxBannerContent"
        Me.textBoxBannerContent.Size = New System.Drawing.Size(200, 84)
        Me.textBoxBannerContent.TabIndex = 175
        '
        'buttonCGShowBanner
        '
        Me.buttonCGShowBanner.Location = New System.Drawing.Point(4, 478)
        Me.buttonCGShowBanner.Name = "buttonCGShowBanner"
        Me.buttonCGShowBanner.Size = New System.Drawing.Size(116, 24)
        Me.buttonCGShowBanner.TabIndex = 176
        Me.buttonCGShowBanner.Text = "Show Banner"
        Me.buttonCGShowBanner.UseVisualStyleBackColor = True
        '
        'labelHelp
        '
        Me.labelHelp.AutoSize = True
        Me.labelHelp.Visible = False
        Me.labelHelp.BackColor = System.Drawing.Color.LightYellow
        Me.labelHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labelHelp.Location = New System.Drawing.Point(537, 85)
        Me.labelHelp.Name = "labelHelp"
        Me.labelHelp.TabIndex = 177
        '
        'labelSrcRect
        '
        Me.labelSrcRect.Visible = False
        Me.labelSrcRect.BackColor = System.Drawing.Color.Transparent
        Me.labelSrcRect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labelSrcRect.Location = New System.Drawing.Point(0, 0)
        Me.labelSrcRect.Name = "labelSrcRect"
        Me.labelSrcRect.Size = New System.Drawing.Size(1, 1)
        Me.labelSrcRect.TabIndex = 178
        '
        'labelDstRect
        '
        Me.labelDstRect.Visible = False
        Me.labelDstRect.BackColor = System.Drawing.Color.Transparent
        Me.labelDstRect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labelDstRect.Location = New System.Drawing.Point(0, 0)
        Me.labelDstRect.Name = "labelDstRect"
        Me.labelDstRect.Size = New System.Drawing.Size(1, 1)
        Me.labelDstRect.TabIndex = 179
        '
        'columnNo
        '
        Me.columnNo.Text = "No"
        Me.columnNo.Width = 32
        '
        'columnVidDevice
        '
        Me.columnVidDevice.Text = "Device"
        Me.columnVidDevice.Width = 100
        '
        'columnAudDevice
        '
        Me.columnAudDevice.Text = "Audio / Filter"
        Me.columnAudDevice.Width = 80
        '
        'columnRes
        '
        Me.columnRes.Text = "Format"
        Me.columnRes.Width = 120
        '
        'columnHeader0
        '
        Me.columnHeader0.Text = "Stream"
        Me.columnHeader0.Width = 60
        '
        'columnHeader1
        '
        Me.columnHeader1.Text = "Source"
        Me.columnHeader1.Width = 80
        '
        'columnHeader2
        '
        Me.columnHeader2.Text = "Target"
        Me.columnHeader2.Width = 80
        '
        'columnHeader3
        '
        Me.columnHeader3.Text = "Alpha"
        Me.columnHeader3.Width = 40
        '
        'columnHeaderName
        '
        Me.columnHeaderName.Text = "Name"
        Me.columnHeaderName.Width = 90
        '
        'columnHeaderHotKey
        '
        Me.columnHeaderHotKey.Text = "Hotkey"
        Me.columnHeaderHotKey.Width = 50
        '
        'columnHeaderDesc
        '
        Me.columnHeaderDesc.Text = "Description"
        Me.columnHeaderDesc.Width = 130
        '
        'imageList1
        '
        ' Blank placeholders: the device list uses the keys device and wmp, the scene list
        ' uses index 2. File icons are added by UpdateDeviceList under their file extension.
        Me.imageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.imageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.imageList1.Images.Add("device", New System.Drawing.Bitmap(16, 16))
        Me.imageList1.Images.Add("wmp", New System.Drawing.Bitmap(16, 16))
        Me.imageList1.Images.Add("scene", New System.Drawing.Bitmap(16, 16))
        '
        'timerStart
        '
        ' The only start trigger: its first tick opens the start dialog and stops the timer.
        Me.timerStart.Enabled = True
        Me.timerStart.Interval = 100
        '
        'timerPos
        '
        Me.timerPos.Interval = 200
        '
        'timerAudioLevel_n_BuffStat
        '
        Me.timerAudioLevel_n_BuffStat.Interval = 100
        '
        'timerDLOutput
        '
        Me.timerDLOutput.Interval = 500
        '
        'timerShortcut
        '
        Me.timerShortcut.Interval = 2000
        '
        'timerDemo
        '
        Me.timerDemo.Interval = 6000
        '
        'openFileSource
        '
        Me.openFileSource.FileName = ""
        Me.openFileSource.Filter = "Media Files (*.avi;*.mpg;*.wmv;*.mp4;*.mov;*.mp3;*.wav)|*.avi;*.mpg;*.mpeg;*.wmv;*.asf;*.mp4;*.mov;*.mp3;*.wav|All Files (*.*)|*.*"
        '
        'openFileBackground
        '
        Me.openFileBackground.FileName = ""
        Me.openFileBackground.Filter = "Images (*.bmp;*.jpg)|*.bmp;*.jpg;*.jpeg|All Files (*.*)|*.*"
        '
        'openFileProfile
        '
        Me.openFileProfile.FileName = ""
        Me.openFileProfile.Filter = "Windows Media Profiles (*.prx)|*.prx|All Files (*.*)|*.*"
        '
        'openFileImage
        '
        Me.openFileImage.FileName = ""
        Me.openFileImage.Filter = "Images (*.bmp;*.jpg;*.png)|*.bmp;*.jpg;*.jpeg;*.png|All Files (*.*)|*.*"
        '
        'saveFileWMV
        '
        Me.saveFileWMV.DefaultExt = "wmv"
        Me.saveFileWMV.FileName = ""
        Me.saveFileWMV.Filter = "Windows Media Files (*.wmv)|*.wmv"
        '
        'saveFileDV
        '
        Me.saveFileDV.DefaultExt = "avi"
        Me.saveFileDV.FileName = ""
        Me.saveFileDV.Filter = "AVI Files (*.avi)|*.avi"
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1034, 850)
        Me.Controls.Add(Me.panelInputs)
        Me.Controls.Add(Me.labelHelp)
        Me.Controls.Add(Me.labelSrcRect)
        Me.Controls.Add(Me.labelDstRect)
        Me.Controls.Add(Me.buttonConfig)
        Me.Controls.Add(Me.groupInputStreamProps)
        Me.Controls.Add(Me.panelFiles)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.listRects)
        Me.Controls.Add(Me.buttonAddRect)
        Me.Controls.Add(Me.buttonChangeRect)
        Me.Controls.Add(Me.buttonRemoveRect)
        Me.Controls.Add(Me.label8)
        Me.Controls.Add(Me.listScene)
        Me.Controls.Add(Me.buttonAddScene)
        Me.Controls.Add(Me.buttonApplyScene)
        Me.Controls.Add(Me.buttonRemoveScene)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.numericSceneChnageTime)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.checkBoxRearrangeScene)
        Me.Controls.Add(Me.buttonDemo)
        Me.Controls.Add(Me.groupBoxBackground)
        Me.Controls.Add(Me.label9)
        Me.Controls.Add(Me.panelStream1)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.checkStream1)
        Me.Controls.Add(Me.labelStreamBuf1)
        Me.Controls.Add(Me.panelStream2)
        Me.Controls.Add(Me.panel2)
        Me.Controls.Add(Me.checkStream2)
        Me.Controls.Add(Me.labelStreamBuf2)
        Me.Controls.Add(Me.panelStream3)
        Me.Controls.Add(Me.panel4)
        Me.Controls.Add(Me.checkStream3)
        Me.Controls.Add(Me.labelStreamBuf3)
        Me.Controls.Add(Me.panelStream4)
        Me.Controls.Add(Me.panel5)
        Me.Controls.Add(Me.checkStream4)
        Me.Controls.Add(Me.labelStreamBuf4)
        Me.Controls.Add(Me.groupBox4)
        Me.Controls.Add(Me.label34)
        Me.Controls.Add(Me.panel6)
        Me.Controls.Add(Me.label35)
        Me.Controls.Add(Me.buttonFullScreen)
        Me.Controls.Add(Me.checkKeepAspect)
        Me.Controls.Add(Me.checkBoxVideo)
        Me.Controls.Add(Me.buttonPreview)
        Me.Controls.Add(Me.buttonBitmap)
        Me.Controls.Add(Me.buttonCG)
        Me.Controls.Add(Me.panelPreview)
        Me.Controls.Add(Me.panelAudio)
        Me.Controls.Add(Me.buttonAudioMixer)
        Me.Controls.Add(Me.labelOutput)
        Me.Controls.Add(Me.labelOutputWMV)
        Me.Controls.Add(Me.labelOutputDV)
        Me.Controls.Add(Me.labelOutputMJPEG)
        Me.Controls.Add(Me.labelOutRTMP)
        Me.Controls.Add(Me.labelShortcut)
        Me.Controls.Add(Me.label18)
        Me.Controls.Add(Me.panel3)
        Me.Controls.Add(Me.panel7)
        Me.Controls.Add(Me.panelTemplate)
        Me.Controls.Add(Me.menuStrip1)
        Me.MainMenuStrip = Me.menuStrip1
        Me.Name = "Form1"
        ' Hidden until the start dialog has been answered; timerStart_Tick sets it back to full.
        Me.Opacity = 0
        ' The top-left corner leaves room for the character generator panels when buttonCG widens the form.
        Me.Location = New System.Drawing.Point(0, 0)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Mixer Sample (Visual Basic)"
        Me.menuStrip1.ResumeLayout(False)
        Me.menuStrip1.PerformLayout()
        CType(Me.trackBarFilePos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericSceneChnageTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarAudio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericBitrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericEnterTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericShowTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelInputs.ResumeLayout(False)
        Me.panelInputs.PerformLayout()
        Me.groupInputStreamProps.ResumeLayout(False)
        Me.groupInputStreamProps.PerformLayout()
        Me.panelFiles.ResumeLayout(False)
        Me.panelFiles.PerformLayout()
        Me.groupBoxBackground.ResumeLayout(False)
        Me.groupBoxBackground.PerformLayout()
        Me.panel1.ResumeLayout(False)
        Me.panel1.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        Me.panel4.ResumeLayout(False)
        Me.panel4.PerformLayout()
        Me.panel5.ResumeLayout(False)
        Me.panel5.PerformLayout()
        Me.groupBox4.ResumeLayout(False)
        Me.groupBox4.PerformLayout()
        Me.panel6.ResumeLayout(False)
        Me.panel6.PerformLayout()
        Me.panelAudio.ResumeLayout(False)
        Me.panelAudio.PerformLayout()
        Me.panel3.ResumeLayout(False)
        Me.panel3.PerformLayout()
        Me.panel7.ResumeLayout(False)
        Me.panel7.PerformLayout()
        Me.panelTemplate.ResumeLayout(False)
        Me.panelTemplate.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
