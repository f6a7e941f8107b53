namespace IxteVexApp
{
    partial class Form1
    {
        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.menuStrip1 = new System.Windows.Forms.MenuStrip();
            this.fileToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.newToolStripMenuNew = new System.Windows.Forms.ToolStripMenuItem();
            this.openToolStripMenuOpen = new System.Windows.Forms.ToolStripMenuItem();
            this.saveToolStripMenuSave = new System.Windows.Forms.ToolStripMenuItem();
            this.exitToolStripMenuExit = new System.Windows.Forms.ToolStripMenuItem();
            this.helpToolStripMenuHelp = new System.Windows.Forms.ToolStripMenuItem();
            this.alnoDexWebSiteToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.videoMixerSDKPageToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.shorcutsToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripMenuItemAbout = new System.Windows.Forms.ToolStripMenuItem();
            this.buttonConfig = new System.Windows.Forms.Button();
            this.panelInputs = new System.Windows.Forms.Panel();
            this.listDevices = new System.Windows.Forms.ListView();
            this.label3 = new System.Windows.Forms.Label();
            this.comboVidInputs = new System.Windows.Forms.ComboBox();
            this.buttonAdd = new System.Windows.Forms.Button();
            this.label4 = new System.Windows.Forms.Label();
            this.comboAudInputs = new System.Windows.Forms.ComboBox();
            this.checkBoxUseAudio = new System.Windows.Forms.CheckBox();
            this.label14 = new System.Windows.Forms.Label();
            this.comboBoxSinks = new System.Windows.Forms.ComboBox();
            this.buttonAddSink = new System.Windows.Forms.Button();
            this.label30 = new System.Windows.Forms.Label();
            this.textBoxFile = new System.Windows.Forms.TextBox();
            this.buttonBrowse = new System.Windows.Forms.Button();
            this.buttonAddFile = new System.Windows.Forms.Button();
            this.buttonAddFake = new System.Windows.Forms.Button();
            this.buttonRemove = new System.Windows.Forms.Button();
            this.buttonRemoveAll = new System.Windows.Forms.Button();
            this.label13 = new System.Windows.Forms.Label();
            this.comboRes = new System.Windows.Forms.ComboBox();
            this.label9 = new System.Windows.Forms.Label();
            this.comboFCC = new System.Windows.Forms.ComboBox();
            this.checkBoxUseCG = new System.Windows.Forms.CheckBox();
            this.buttonApply = new System.Windows.Forms.Button();
            this.buttonClose = new System.Windows.Forms.Button();
            this.groupInputStreamProps = new System.Windows.Forms.GroupBox();
            this.buttonStreamUp = new System.Windows.Forms.Button();
            this.buttonStreamDown = new System.Windows.Forms.Button();
            this.buttonProps = new System.Windows.Forms.Button();
            this.buttonChroma = new System.Windows.Forms.Button();
            this.panelFiles = new System.Windows.Forms.Panel();
            this.labelFileName = new System.Windows.Forms.Label();
            this.trackBarFilePos = new System.Windows.Forms.TrackBar();
            this.buttonPlayPause = new System.Windows.Forms.Button();
            this.buttonRewind = new System.Windows.Forms.Button();
            this.checkBoxLoop = new System.Windows.Forms.CheckBox();
            this.buttonChangeName = new System.Windows.Forms.Button();
            this.labelPosCur = new System.Windows.Forms.Label();
            this.label15 = new System.Windows.Forms.Label();
            this.listRects = new System.Windows.Forms.ListView();
            this.buttonAddRect = new System.Windows.Forms.Button();
            this.buttonChangeRect = new System.Windows.Forms.Button();
            this.buttonRemoveRect = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.listScene = new System.Windows.Forms.ListView();
            this.buttonAddScene = new System.Windows.Forms.Button();
            this.buttonRemoveScene = new System.Windows.Forms.Button();
            this.buttonApplyScene = new System.Windows.Forms.Button();
            this.buttonDemo = new System.Windows.Forms.Button();
            this.label2 = new System.Windows.Forms.Label();
            this.numericSceneChnageTime = new System.Windows.Forms.NumericUpDown();
            this.checkBoxRearrangeScene = new System.Windows.Forms.CheckBox();
            this.panelStream1 = new System.Windows.Forms.Panel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.labelLevelL1 = new System.Windows.Forms.Label();
            this.labelLevelR1 = new System.Windows.Forms.Label();
            this.checkStream1 = new System.Windows.Forms.CheckBox();
            this.buttonSkipFrames1 = new System.Windows.Forms.Button();
            this.labelStreamBuf1 = new System.Windows.Forms.Label();
            this.labelStreamPos1 = new System.Windows.Forms.Label();
            this.panelStream2 = new System.Windows.Forms.Panel();
            this.panel2 = new System.Windows.Forms.Panel();
            this.labelLevelL2 = new System.Windows.Forms.Label();
            this.labelLevelR2 = new System.Windows.Forms.Label();
            this.checkStream2 = new System.Windows.Forms.CheckBox();
            this.buttonSkipFrames2 = new System.Windows.Forms.Button();
            this.labelStreamBuf2 = new System.Windows.Forms.Label();
            this.labelStreamPos2 = new System.Windows.Forms.Label();
            this.panelStream3 = new System.Windows.Forms.Panel();
            this.panel4 = new System.Windows.Forms.Panel();
            this.labelLevelL3 = new System.Windows.Forms.Label();
            this.labelLevelR3 = new System.Windows.Forms.Label();
            this.checkStream3 = new System.Windows.Forms.CheckBox();
            this.buttonSkipFrames3 = new System.Windows.Forms.Button();
            this.labelStreamBuf3 = new System.Windows.Forms.Label();
            this.labelStreamPos3 = new System.Windows.Forms.Label();
            this.panelStream4 = new System.Windows.Forms.Panel();
            this.panel5 = new System.Windows.Forms.Panel();
            this.labelLevelL4 = new System.Windows.Forms.Label();
            this.labelLevelR4 = new System.Windows.Forms.Label();
            this.checkStream4 = new System.Windows.Forms.CheckBox();
            this.buttonSkipFrames4 = new System.Windows.Forms.Button();
            this.labelStreamBuf4 = new System.Windows.Forms.Label();
            this.labelStreamPos4 = new System.Windows.Forms.Label();
            this.panel6 = new System.Windows.Forms.Panel();
            this.labelMainLevelL = new System.Windows.Forms.Label();
            this.labelMainLevelR = new System.Windows.Forms.Label();
            this.label34 = new System.Windows.Forms.Label();
            this.label35 = new System.Windows.Forms.Label();
            this.panel3 = new System.Windows.Forms.Panel();
            this.label5 = new System.Windows.Forms.Label();
            this.checkOutput = new System.Windows.Forms.CheckBox();
            this.comboOutput = new System.Windows.Forms.ComboBox();
            this.label6 = new System.Windows.Forms.Label();
            this.comboBoxKeyType = new System.Windows.Forms.ComboBox();
            this.label8 = new System.Windows.Forms.Label();
            this.comboBoxKeyInput = new System.Windows.Forms.ComboBox();
            this.labelOutBuffers = new System.Windows.Forms.Label();
            this.checkBoxWMVFile = new System.Windows.Forms.CheckBox();
            this.textBoxWMVFile = new System.Windows.Forms.TextBox();
            this.buttonWMVBrowse = new System.Windows.Forms.Button();
            this.checkBoxHTTP = new System.Windows.Forms.CheckBox();
            this.numericPort = new System.Windows.Forms.NumericUpDown();
            this.label32 = new System.Windows.Forms.Label();
            this.numericBitrate = new System.Windows.Forms.NumericUpDown();
            this.label33 = new System.Windows.Forms.Label();
            this.checkBoxMMS = new System.Windows.Forms.CheckBox();
            this.textServerURL = new System.Windows.Forms.TextBox();
            this.checkBoxProfile = new System.Windows.Forms.CheckBox();
            this.textBoxProfile = new System.Windows.Forms.TextBox();
            this.buttonBrowseProfile = new System.Windows.Forms.Button();
            this.checkBoxDV = new System.Windows.Forms.CheckBox();
            this.textBoxDV = new System.Windows.Forms.TextBox();
            this.buttonDVBrowse = new System.Windows.Forms.Button();
            this.checkBoxAVIMJPEG = new System.Windows.Forms.CheckBox();
            this.textBoxMJPEG = new System.Windows.Forms.TextBox();
            this.buttonMJPGBrowse = new System.Windows.Forms.Button();
            this.checkBoxRTMP = new System.Windows.Forms.CheckBox();
            this.textBoxRTMPLink = new System.Windows.Forms.TextBox();
            this.panelPreview = new System.Windows.Forms.Panel();
            this.checkKeepAspect = new System.Windows.Forms.CheckBox();
            this.checkBoxVideo = new System.Windows.Forms.CheckBox();
            this.buttonFullScreen = new System.Windows.Forms.Button();
            this.buttonPreview = new System.Windows.Forms.Button();
            this.buttonBitmap = new System.Windows.Forms.Button();
            this.groupBox4 = new System.Windows.Forms.GroupBox();
            this.labelTransFrom = new System.Windows.Forms.Label();
            this.comboBoxTransTo = new System.Windows.Forms.ComboBox();
            this.label7 = new System.Windows.Forms.Label();
            this.comboTrans = new System.Windows.Forms.ComboBox();
            this.checkBothTrans = new System.Windows.Forms.CheckBox();
            this.buttonMakeTrans = new System.Windows.Forms.Button();
            this.panelAudio = new System.Windows.Forms.Panel();
            this.label17 = new System.Windows.Forms.Label();
            this.labelAudioVolume = new System.Windows.Forms.Label();
            this.trackBarAudio = new System.Windows.Forms.TrackBar();
            this.checkBoxAudio = new System.Windows.Forms.CheckBox();
            this.buttonAudioMixer = new System.Windows.Forms.Button();
            this.groupBoxBackground = new System.Windows.Forms.GroupBox();
            this.radioBGNone = new System.Windows.Forms.RadioButton();
            this.radioBGColor = new System.Windows.Forms.RadioButton();
            this.labelBackgroundColor = new System.Windows.Forms.Label();
            this.radioBGPicture = new System.Windows.Forms.RadioButton();
            this.buttonBackgroundBrowse = new System.Windows.Forms.Button();
            this.labelOutput = new System.Windows.Forms.Label();
            this.labelOutputWMV = new System.Windows.Forms.Label();
            this.labelOutputDV = new System.Windows.Forms.Label();
            this.labelOutputMJPEG = new System.Windows.Forms.Label();
            this.labelOutRTMP = new System.Windows.Forms.Label();
            this.labelShortcut = new System.Windows.Forms.Label();
            this.buttonCG = new System.Windows.Forms.Button();
            this.panel7 = new System.Windows.Forms.Panel();
            this.label18 = new System.Windows.Forms.Label();
            this.label10 = new System.Windows.Forms.Label();
            this.comboBoxCG_Channel = new System.Windows.Forms.ComboBox();
            this.buttonCGConfig = new System.Windows.Forms.Button();
            this.buttonCGShowPP = new System.Windows.Forms.Button();
            this.checkBoxCGDemo = new System.Windows.Forms.CheckBox();
            this.labelWarn = new System.Windows.Forms.Label();
            this.panelTemplate = new System.Windows.Forms.Panel();
            this.label28 = new System.Windows.Forms.Label();
            this.comboBoxCGDemoFile = new System.Windows.Forms.ComboBox();
            this.buttonCGLoad = new System.Windows.Forms.Button();
            this.label25 = new System.Windows.Forms.Label();
            this.checkBoxCGLogo = new System.Windows.Forms.CheckBox();
            this.checkBoxCGTitle = new System.Windows.Forms.CheckBox();
            this.textBoxTitle = new System.Windows.Forms.TextBox();
            this.buttonCGChangeTitle = new System.Windows.Forms.Button();
            this.checkBoxCGStocks = new System.Windows.Forms.CheckBox();
            this.buttonCGBrowseStocks = new System.Windows.Forms.Button();
            this.buttonCGBrowseWeather = new System.Windows.Forms.Button();
            this.checkBoxCGNews = new System.Windows.Forms.CheckBox();
            this.buttonCGBrowseNews = new System.Windows.Forms.Button();
            this.label19 = new System.Windows.Forms.Label();
            this.numericEnterTime = new System.Windows.Forms.NumericUpDown();
            this.label20 = new System.Windows.Forms.Label();
            this.label21 = new System.Windows.Forms.Label();
            this.numericShowTime = new System.Windows.Forms.NumericUpDown();
            this.label22 = new System.Windows.Forms.Label();
            this.label26 = new System.Windows.Forms.Label();
            this.label23 = new System.Windows.Forms.Label();
            this.textBoxBannerTitle = new System.Windows.Forms.TextBox();
            this.label24 = new System.Windows.Forms.Label();
            this.textBoxBannerContent = new System.Windows.Forms.TextBox();
            this.buttonCGShowBanner = new System.Windows.Forms.Button();
            this.label27 = new System.Windows.Forms.Label();
            this.labelHelp = new System.Windows.Forms.Label();
            this.labelSrcRect = new System.Windows.Forms.Label();
            this.labelDstRect = new System.Windows.Forms.Label();
            this.columnNo = new System.Windows.Forms.ColumnHeader();
            this.columnVidDevice = new System.Windows.Forms.ColumnHeader();
            this.columnAudDevice = new System.Windows.Forms.ColumnHeader();
            this.columnRes = new System.Windows.Forms.ColumnHeader();
            this.columnHeader0 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader3 = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderName = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderHotKey = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDesc = new System.Windows.Forms.ColumnHeader();
            this.imageList1 = new System.Windows.Forms.ImageList(this.components);
            this.timerStart = new System.Windows.Forms.Timer(this.components);
            this.timerPos = new System.Windows.Forms.Timer(this.components);
            this.timerAudioLevel_n_BuffStat = new System.Windows.Forms.Timer(this.components);
            this.timerDLOutput = new System.Windows.Forms.Timer(this.components);
            this.timerShortcut = new System.Windows.Forms.Timer(this.components);
            this.timerDemo = new System.Windows.Forms.Timer(this.components);
            this.openFileSource = new System.Windows.Forms.OpenFileDialog();
            this.openFileBackground = new System.Windows.Forms.OpenFileDialog();
            this.openFileProfile = new System.Windows.Forms.OpenFileDialog();
            this.openFileImage = new System.Windows.Forms.OpenFileDialog();
            this.saveFileWMV = new System.Windows.Forms.SaveFileDialog();
            this.saveFileDV = new System.Windows.Forms.SaveFileDialog();
            this.colorBorders = new System.Windows.Forms.ColorDialog();
            this.colorDialogText = new System.Windows.Forms.ColorDialog();
            this.colorDialogKey = new System.Windows.Forms.ColorDialog();
            this.colorBackground = new System.Windows.Forms.ColorDialog();
            this.fontDialogText = new System.Windows.Forms.FontDialog();
            this.menuStrip1.SuspendLayout();
            this.panelInputs.SuspendLayout();
            this.groupInputStreamProps.SuspendLayout();
            this.panelFiles.SuspendLayout();
            this.panelStream1.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panelStream2.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panelStream3.SuspendLayout();
            this.panel4.SuspendLayout();
            this.panelStream4.SuspendLayout();
            this.panel5.SuspendLayout();
            this.panel6.SuspendLayout();
            this.panel3.SuspendLayout();
            this.panelPreview.SuspendLayout();
            this.groupBox4.SuspendLayout();
            this.panelAudio.SuspendLayout();
            this.groupBoxBackground.SuspendLayout();
            this.panel7.SuspendLayout();
            this.panelTemplate.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarFilePos)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericSceneChnageTime)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericPort)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericBitrate)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarAudio)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericEnterTime)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericShowTime)).BeginInit();
            this.SuspendLayout();
            // 
            // menuStrip1
            // 
            this.menuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.fileToolStripMenuItem,
            this.helpToolStripMenuHelp});
            this.menuStrip1.Location = new System.Drawing.Point(0, 0);
            this.menuStrip1.Name = "menuStrip1";
            this.menuStrip1.Size = new System.Drawing.Size(1246, 24);
            this.menuStrip1.TabIndex = 0;
            this.menuStrip1.Text = "menuStrip1";
            // 
            // fileToolStripMenuItem
            // 
            this.fileToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.newToolStripMenuNew,
            this.openToolStripMenuOpen,
            this.saveToolStripMenuSave,
            this.exitToolStripMenuExit});
            this.fileToolStripMenuItem.Name = "fileToolStripMenuItem";
            this.fileToolStripMenuItem.Text = "&File";
            // 
            // newToolStripMenuNew
            // 
            this.newToolStripMenuNew.Name = "newToolStripMenuNew";
            this.newToolStripMenuNew.Text = "&New";
            this.newToolStripMenuNew.Click += new System.EventHandler(this.newToolStripMenuNew_Click);
            // 
            // openToolStripMenuOpen
            // 
            this.openToolStripMenuOpen.Name = "openToolStripMenuOpen";
            this.openToolStripMenuOpen.Text = "&Open...";
            this.openToolStripMenuOpen.Click += new System.EventHandler(this.openToolStripMenuOpen_Click);
            // 
            // saveToolStripMenuSave
            // 
            this.saveToolStripMenuSave.Name = "saveToolStripMenuSave";
            this.saveToolStripMenuSave.Text = "&Save...";
            this.saveToolStripMenuSave.Click += new System.EventHandler(this.saveToolStripMenuSave_Click);
            // 
            // exitToolStripMenuExit
            // 
            this.exitToolStripMenuExit.Name = "exitToolStripMenuExit";
            this.exitToolStripMenuExit.Text = "E&xit";
            this.exitToolStripMenuExit.Click += new System.EventHandler(this.exitToolStripMenuExit_Click);
            // 
            // helpToolStripMenuHelp
            // 
            this.helpToolStripMenuHelp.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.alnoDexWebSiteToolStripMenuItem,
            this.videoMixerSDKPageToolStripMenuItem,
            this.shorcutsToolStripMenuItem,
            this.toolStripMenuItemAbout});
            this.helpToolStripMenuHelp.Name = "helpToolStripMenuHelp";
            this.helpToolStripMenuHelp.Text = "&Help";
            // 
            // alnoDexWebSiteToolStripMenuItem
            // 
            this.alnoDexWebSiteToolStripMenuItem.Name = "alnoDexWebSiteToolStripMenuItem";
            this.alnoDexWebSiteToolStripMenuItem.Text = "Vendor &Web Site";
            this.alnoDexWebSiteToolStripMenuItem.Click += new System.EventHandler(this.alnoDexWebSiteToolStripMenuItem_Click);
            // 
            // videoMixerSDKPageToolStripMenuItem
            // 
            this.videoMixerSDKPageToolStripMenuItem.Name = "videoMixerSDKPageToolStripMenuItem";
            this.videoMixerSDKPageToolStripMenuItem.Text = "Vision Mixer &SDK Page";
            this.videoMixerSDKPageToolStripMenuItem.Click += new System.EventHandler(this.videoMixerSDKPageToolStripMenuItem_Click);
            // 
            // shorcutsToolStripMenuItem
            // 
            this.shorcutsToolStripMenuItem.Name = "shorcutsToolStripMenuItem";
            this.shorcutsToolStripMenuItem.Text = "&Shortcuts";
            this.shorcutsToolStripMenuItem.Click += new System.EventHandler(this.shorcutsToolStripMenuItem_Click);
            // 
            // toolStripMenuItemAbout
            // 
            this.toolStripMenuItemAbout.Name = "toolStripMenuItemAbout";
            this.toolStripMenuItemAbout.Text = "&About...";
            this.toolStripMenuItemAbout.Click += new System.EventHandler(this.toolStripMenuItemAbout_Click);
            // 
            // buttonConfig
            // 
            this.buttonConfig.Location = new System.Drawing.Point(8, 28);
            this.buttonConfig.Name = "buttonConfig";
            this.buttonConfig.Size = new System.Drawing.Size(320, 24);
            this.buttonConfig.TabIndex = 0;
            this.buttonConfig.Text = "Input Streams Configuration...";
            this.buttonConfig.UseVisualStyleBackColor = true;
            this.buttonConfig.Click += new System.EventHandler(this.buttonConfig_Click);
            // 
            // panelInputs
            // 
            this.panelInputs.Location = new System.Drawing.Point(8, 56);
            this.panelInputs.Name = "panelInputs";
            this.panelInputs.Size = new System.Drawing.Size(320, 150);
            this.panelInputs.TabIndex = 1;
            // 
            // listDevices
            // 
            this.listDevices.CheckBoxes = true;
            this.listDevices.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnNo,
            this.columnVidDevice,
            this.columnAudDevice,
            this.columnRes});
            this.listDevices.FullRowSelect = true;
            this.listDevices.HideSelection = false;
            this.listDevices.Location = new System.Drawing.Point(0, 0);
            this.listDevices.MultiSelect = false;
            this.listDevices.Name = "listDevices";
            this.listDevices.Size = new System.Drawing.Size(320, 150);
            this.listDevices.SmallImageList = this.imageList1;
            this.listDevices.TabIndex = 0;
            this.listDevices.UseCompatibleStateImageBehavior = false;
            this.listDevices.View = System.Windows.Forms.View.Details;
            this.listDevices.DoubleClick += new System.EventHandler(this.listDevices_DoubleClick);
            this.listDevices.ItemCheck += new System.Windows.Forms.ItemCheckEventHandler(this.listDevices_ItemCheck);
            this.listDevices.SelectedIndexChanged += new System.EventHandler(this.listDevices_SelectedIndexChanged);
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(328, 8);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(260, 16);
            this.label3.TabIndex = 1;
            this.label3.Text = "Video device:";
            // 
            // comboVidInputs
            // 
            this.comboVidInputs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboVidInputs.Location = new System.Drawing.Point(328, 24);
            this.comboVidInputs.Name = "comboVidInputs";
            this.comboVidInputs.Size = new System.Drawing.Size(260, 21);
            this.comboVidInputs.TabIndex = 2;
            // 
            // buttonAdd
            // 
            this.buttonAdd.Location = new System.Drawing.Point(596, 23);
            this.buttonAdd.Name = "buttonAdd";
            this.buttonAdd.Size = new System.Drawing.Size(110, 23);
            this.buttonAdd.TabIndex = 3;
            this.buttonAdd.Text = "Add Device";
            this.buttonAdd.UseVisualStyleBackColor = true;
            this.buttonAdd.Click += new System.EventHandler(this.buttonAdd_Click);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(328, 50);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(260, 16);
            this.label4.TabIndex = 4;
            this.label4.Text = "Audio device:";
            // 
            // comboAudInputs
            // 
            this.comboAudInputs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboAudInputs.Location = new System.Drawing.Point(328, 66);
            this.comboAudInputs.Name = "comboAudInputs";
            this.comboAudInputs.Size = new System.Drawing.Size(260, 21);
            this.comboAudInputs.TabIndex = 5;
            // 
            // checkBoxUseAudio
            // 
            this.checkBoxUseAudio.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBoxUseAudio.Checked = true;
            this.checkBoxUseAudio.Location = new System.Drawing.Point(596, 66);
            this.checkBoxUseAudio.Name = "checkBoxUseAudio";
            this.checkBoxUseAudio.Size = new System.Drawing.Size(110, 21);
            this.checkBoxUseAudio.TabIndex = 6;
            this.checkBoxUseAudio.Text = "Use Audio";
            this.checkBoxUseAudio.UseVisualStyleBackColor = true;
            this.checkBoxUseAudio.CheckedChanged += new System.EventHandler(this.checkBoxUseAudio_CheckedChanged);
            // 
            // label14
            // 
            this.label14.Location = new System.Drawing.Point(328, 92);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(260, 16);
            this.label14.TabIndex = 7;
            this.label14.Text = "MG object (sink):";
            // 
            // comboBoxSinks
            // 
            this.comboBoxSinks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxSinks.Location = new System.Drawing.Point(328, 108);
            this.comboBoxSinks.Name = "comboBoxSinks";
            this.comboBoxSinks.Size = new System.Drawing.Size(260, 21);
            this.comboBoxSinks.TabIndex = 8;
            // 
            // buttonAddSink
            // 
            this.buttonAddSink.Location = new System.Drawing.Point(596, 107);
            this.buttonAddSink.Name = "buttonAddSink";
            this.buttonAddSink.Size = new System.Drawing.Size(110, 23);
            this.buttonAddSink.TabIndex = 9;
            this.buttonAddSink.Text = "Add Sink";
            this.buttonAddSink.UseVisualStyleBackColor = true;
            this.buttonAddSink.Click += new System.EventHandler(this.buttonAddSink_Click);
            // 
            // label30
            // 
            this.label30.Location = new System.Drawing.Point(328, 134);
            this.label30.Name = "label30";
            this.label30.Size = new System.Drawing.Size(222, 15);
            this.label30.TabIndex = 10;
            this.label30.Text = "File:";
            // 
            // textBoxFile
            // 
            this.textBoxFile.Location = new System.Drawing.Point(328, 150);
            this.textBoxFile.Name = "textBoxFile";
            this.textBoxFile.Size = new System.Drawing.Size(222, 20);
            this.textBoxFile.TabIndex = 11;
            // 
            // buttonBrowse
            // 
            this.buttonBrowse.Location = new System.Drawing.Point(554, 149);
            this.buttonBrowse.Name = "buttonBrowse";
            this.buttonBrowse.Size = new System.Drawing.Size(34, 23);
            this.buttonBrowse.TabIndex = 12;
            this.buttonBrowse.Text = "...";
            this.buttonBrowse.UseVisualStyleBackColor = true;
            this.buttonBrowse.Click += new System.EventHandler(this.buttonBrowse_Click);
            // 
            // buttonAddFile
            // 
            this.buttonAddFile.Location = new System.Drawing.Point(596, 149);
            this.buttonAddFile.Name = "buttonAddFile";
            this.buttonAddFile.Size = new System.Drawing.Size(110, 23);
            this.buttonAddFile.TabIndex = 13;
            this.buttonAddFile.Text = "Add File";
            this.buttonAddFile.UseVisualStyleBackColor = true;
            this.buttonAddFile.Click += new System.EventHandler(this.buttonAddFile_Click);
            // 
            // buttonAddFake
            // 
            this.buttonAddFake.Location = new System.Drawing.Point(596, 178);
            this.buttonAddFake.Name = "buttonAddFake";
            this.buttonAddFake.Size = new System.Drawing.Size(110, 23);
            this.buttonAddFake.TabIndex = 14;
            this.buttonAddFake.Text = "Add Test Bars";
            this.buttonAddFake.UseVisualStyleBackColor = true;
            this.buttonAddFake.Click += new System.EventHandler(this.buttonAddFake_Click);
            // 
            // buttonRemove
            // 
            this.buttonRemove.Enabled = false;
            this.buttonRemove.Location = new System.Drawing.Point(8, 166);
            this.buttonRemove.Name = "buttonRemove";
            this.buttonRemove.Size = new System.Drawing.Size(90, 23);
            this.buttonRemove.TabIndex = 15;
            this.buttonRemove.Text = "Remove";
            this.buttonRemove.UseVisualStyleBackColor = true;
            this.buttonRemove.Click += new System.EventHandler(this.buttonRemove_Click);
            // 
            // buttonRemoveAll
            // 
            this.buttonRemoveAll.Location = new System.Drawing.Point(104, 166);
            this.buttonRemoveAll.Name = "buttonRemoveAll";
            this.buttonRemoveAll.Size = new System.Drawing.Size(90, 23);
            this.buttonRemoveAll.TabIndex = 16;
            this.buttonRemoveAll.Text = "Remove All";
            this.buttonRemoveAll.UseVisualStyleBackColor = true;
            this.buttonRemoveAll.Click += new System.EventHandler(this.buttonRemoveAll_Click);
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(8, 196);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(280, 16);
            this.label13.TabIndex = 17;
            this.label13.Text = "Output format:";
            // 
            // comboRes
            // 
            this.comboRes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboRes.Location = new System.Drawing.Point(8, 212);
            this.comboRes.Name = "comboRes";
            this.comboRes.Size = new System.Drawing.Size(280, 21);
            this.comboRes.TabIndex = 18;
            this.comboRes.SelectedIndexChanged += new System.EventHandler(this.comboRes_SelectedIndexChanged);
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(296, 196);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(120, 16);
            this.label9.TabIndex = 19;
            this.label9.Text = "Colour format:";
            // 
            // comboFCC
            // 
            this.comboFCC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboFCC.Location = new System.Drawing.Point(296, 212);
            this.comboFCC.Name = "comboFCC";
            this.comboFCC.Size = new System.Drawing.Size(120, 21);
            this.comboFCC.TabIndex = 20;
            this.comboFCC.SelectedIndexChanged += new System.EventHandler(this.comboRes_SelectedIndexChanged);
            // 
            // checkBoxUseCG
            // 
            this.checkBoxUseCG.Location = new System.Drawing.Point(428, 212);
            this.checkBoxUseCG.Name = "checkBoxUseCG";
            this.checkBoxUseCG.Size = new System.Drawing.Size(278, 21);
            this.checkBoxUseCG.TabIndex = 21;
            this.checkBoxUseCG.Text = "Use CG on input streams";
            this.checkBoxUseCG.UseVisualStyleBackColor = true;
            // 
            // buttonApply
            // 
            this.buttonApply.Enabled = false;
            this.buttonApply.Location = new System.Drawing.Point(8, 242);
            this.buttonApply.Name = "buttonApply";
            this.buttonApply.Size = new System.Drawing.Size(120, 25);
            this.buttonApply.TabIndex = 22;
            this.buttonApply.Text = "Apply";
            this.buttonApply.UseVisualStyleBackColor = true;
            this.buttonApply.Click += new System.EventHandler(this.buttonApply_Click);
            // 
            // buttonClose
            // 
            this.buttonClose.Location = new System.Drawing.Point(136, 242);
            this.buttonClose.Name = "buttonClose";
            this.buttonClose.Size = new System.Drawing.Size(120, 25);
            this.buttonClose.TabIndex = 23;
            this.buttonClose.Text = "Close";
            this.buttonClose.UseVisualStyleBackColor = true;
            this.buttonClose.Click += new System.EventHandler(this.buttonClose_Click);
            // 
            // groupInputStreamProps
            // 
            this.groupInputStreamProps.Enabled = false;
            this.groupInputStreamProps.Location = new System.Drawing.Point(8, 210);
            this.groupInputStreamProps.Name = "groupInputStreamProps";
            this.groupInputStreamProps.Size = new System.Drawing.Size(320, 50);
            this.groupInputStreamProps.TabIndex = 2;
            this.groupInputStreamProps.TabStop = false;
            this.groupInputStreamProps.Text = "Selected stream";
            // 
            // buttonStreamUp
            // 
            this.buttonStreamUp.Location = new System.Drawing.Point(8, 19);
            this.buttonStreamUp.Name = "buttonStreamUp";
            this.buttonStreamUp.Size = new System.Drawing.Size(70, 23);
            this.buttonStreamUp.TabIndex = 0;
            this.buttonStreamUp.Text = "Up";
            this.buttonStreamUp.UseVisualStyleBackColor = true;
            this.buttonStreamUp.Click += new System.EventHandler(this.buttonStreamUp_Click);
            // 
            // buttonStreamDown
            // 
            this.buttonStreamDown.Location = new System.Drawing.Point(84, 19);
            this.buttonStreamDown.Name = "buttonStreamDown";
            this.buttonStreamDown.Size = new System.Drawing.Size(70, 23);
            this.buttonStreamDown.TabIndex = 1;
            this.buttonStreamDown.Text = "Down";
            this.buttonStreamDown.UseVisualStyleBackColor = true;
            this.buttonStreamDown.Click += new System.EventHandler(this.buttonStreamDown_Click);
            // 
            // buttonProps
            // 
            this.buttonProps.Location = new System.Drawing.Point(160, 19);
            this.buttonProps.Name = "buttonProps";
            this.buttonProps.Size = new System.Drawing.Size(74, 23);
            this.buttonProps.TabIndex = 2;
            this.buttonProps.Text = "Properties...";
            this.buttonProps.UseVisualStyleBackColor = true;
            this.buttonProps.Click += new System.EventHandler(this.buttonProps_Click);
            // 
            // buttonChroma
            // 
            this.buttonChroma.Location = new System.Drawing.Point(240, 19);
            this.buttonChroma.Name = "buttonChroma";
            this.buttonChroma.Size = new System.Drawing.Size(72, 23);
            this.buttonChroma.TabIndex = 3;
            this.buttonChroma.Text = "Chroma...";
            this.buttonChroma.UseVisualStyleBackColor = true;
            this.buttonChroma.Click += new System.EventHandler(this.buttonChroma_Click);
            // 
            // panelFiles
            // 
            this.panelFiles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelFiles.Location = new System.Drawing.Point(8, 264);
            this.panelFiles.Name = "panelFiles";
            this.panelFiles.Size = new System.Drawing.Size(320, 100);
            this.panelFiles.TabIndex = 3;
            // 
            // labelFileName
            // 
            this.labelFileName.AutoEllipsis = true;
            this.labelFileName.Location = new System.Drawing.Point(4, 4);
            this.labelFileName.Name = "labelFileName";
            this.labelFileName.Size = new System.Drawing.Size(310, 16);
            this.labelFileName.TabIndex = 0;
            this.labelFileName.Visible = false;
            // 
            // trackBarFilePos
            // 
            this.trackBarFilePos.AutoSize = false;
            this.trackBarFilePos.Location = new System.Drawing.Point(0, 22);
            this.trackBarFilePos.Maximum = 1000;
            this.trackBarFilePos.Name = "trackBarFilePos";
            this.trackBarFilePos.Size = new System.Drawing.Size(316, 30);
            this.trackBarFilePos.TabIndex = 1;
            this.trackBarFilePos.TickStyle = System.Windows.Forms.TickStyle.None;
            this.trackBarFilePos.MouseCaptureChanged += new System.EventHandler(this.trackBarFilePos_MouseCaptureChanged);
            this.trackBarFilePos.MouseDown += new System.Windows.Forms.MouseEventHandler(this.trackBarFilePos_MouseDown);
            this.trackBarFilePos.Scroll += new System.EventHandler(this.trackBarFilePos_Scroll);
            // 
            // buttonPlayPause
            // 
            this.buttonPlayPause.Location = new System.Drawing.Point(4, 56);
            this.buttonPlayPause.Name = "buttonPlayPause";
            this.buttonPlayPause.Size = new System.Drawing.Size(60, 23);
            this.buttonPlayPause.TabIndex = 2;
            this.buttonPlayPause.Text = "Pause";
            this.buttonPlayPause.UseVisualStyleBackColor = true;
            this.buttonPlayPause.Click += new System.EventHandler(this.buttonPlayPause_Click);
            // 
            // buttonRewind
            // 
            this.buttonRewind.Location = new System.Drawing.Point(68, 56);
            this.buttonRewind.Name = "buttonRewind";
            this.buttonRewind.Size = new System.Drawing.Size(60, 23);
            this.buttonRewind.TabIndex = 3;
            this.buttonRewind.Text = "Rewind";
            this.buttonRewind.UseVisualStyleBackColor = true;
            this.buttonRewind.Click += new System.EventHandler(this.buttonRewind_Click);
            // 
            // checkBoxLoop
            // 
            this.checkBoxLoop.Location = new System.Drawing.Point(134, 57);
            this.checkBoxLoop.Name = "checkBoxLoop";
            this.checkBoxLoop.Size = new System.Drawing.Size(56, 21);
            this.checkBoxLoop.TabIndex = 4;
            this.checkBoxLoop.Text = "Loop";
            this.checkBoxLoop.UseVisualStyleBackColor = true;
            this.checkBoxLoop.CheckedChanged += new System.EventHandler(this.checkBoxLoop_CheckedChanged);
            // 
            // buttonChangeName
            // 
            this.buttonChangeName.Location = new System.Drawing.Point(194, 56);
            this.buttonChangeName.Name = "buttonChangeName";
            this.buttonChangeName.Size = new System.Drawing.Size(120, 23);
            this.buttonChangeName.TabIndex = 5;
            this.buttonChangeName.Text = "Change File...";
            this.buttonChangeName.UseVisualStyleBackColor = true;
            this.buttonChangeName.Click += new System.EventHandler(this.buttonChangeName_Click);
            // 
            // labelPosCur
            // 
            this.labelPosCur.Location = new System.Drawing.Point(4, 82);
            this.labelPosCur.Name = "labelPosCur";
            this.labelPosCur.Size = new System.Drawing.Size(310, 14);
            this.labelPosCur.TabIndex = 6;
            this.labelPosCur.Text = "00:00:00:00 / 00:00:00:00";
            // 
            // label15
            // 
            this.label15.Location = new System.Drawing.Point(8, 368);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(320, 16);
            this.label15.TabIndex = 4;
            this.label15.Text = "Mixing rectangles:";
            // 
            // listRects
            // 
            this.listRects.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeader0,
            this.columnHeader1,
            this.columnHeader2,
            this.columnHeader3});
            this.listRects.FullRowSelect = true;
            this.listRects.HideSelection = false;
            this.listRects.Location = new System.Drawing.Point(8, 384);
            this.listRects.MultiSelect = false;
            this.listRects.Name = "listRects";
            this.listRects.Size = new System.Drawing.Size(320, 90);
            this.listRects.TabIndex = 5;
            this.listRects.UseCompatibleStateImageBehavior = false;
            this.listRects.View = System.Windows.Forms.View.Details;
            this.listRects.DoubleClick += new System.EventHandler(this.listRects_DoubleClick);
            this.listRects.SelectedIndexChanged += new System.EventHandler(this.listRects_SelectedIndexChanged);
            // 
            // buttonAddRect
            // 
            this.buttonAddRect.Location = new System.Drawing.Point(8, 478);
            this.buttonAddRect.Name = "buttonAddRect";
            this.buttonAddRect.Size = new System.Drawing.Size(76, 23);
            this.buttonAddRect.TabIndex = 6;
            this.buttonAddRect.Text = "Add";
            this.buttonAddRect.UseVisualStyleBackColor = true;
            this.buttonAddRect.Click += new System.EventHandler(this.buttonAddRect_Click);
            // 
            // buttonChangeRect
            // 
            this.buttonChangeRect.Enabled = false;
            this.buttonChangeRect.Location = new System.Drawing.Point(88, 478);
            this.buttonChangeRect.Name = "buttonChangeRect";
            this.buttonChangeRect.Size = new System.Drawing.Size(76, 23);
            this.buttonChangeRect.TabIndex = 7;
            this.buttonChangeRect.Text = "Change...";
            this.buttonChangeRect.UseVisualStyleBackColor = true;
            this.buttonChangeRect.Click += new System.EventHandler(this.buttonChangeRect_Click);
            // 
            // buttonRemoveRect
            // 
            this.buttonRemoveRect.Enabled = false;
            this.buttonRemoveRect.Location = new System.Drawing.Point(168, 478);
            this.buttonRemoveRect.Name = "buttonRemoveRect";
            this.buttonRemoveRect.Size = new System.Drawing.Size(76, 23);
            this.buttonRemoveRect.TabIndex = 8;
            this.buttonRemoveRect.Text = "Remove";
            this.buttonRemoveRect.UseVisualStyleBackColor = true;
            this.buttonRemoveRect.Click += new System.EventHandler(this.buttonRemoveRect_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(8, 506);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(320, 16);
            this.label1.TabIndex = 9;
            this.label1.Text = "Scenes (Alt+A ... Alt+Z):";
            // 
            // listScene
            // 
            this.listScene.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderName,
            this.columnHeaderHotKey,
            this.columnHeaderDesc});
            this.listScene.FullRowSelect = true;
            this.listScene.HideSelection = false;
            this.listScene.Location = new System.Drawing.Point(8, 522);
            this.listScene.MultiSelect = false;
            this.listScene.Name = "listScene";
            this.listScene.Size = new System.Drawing.Size(320, 96);
            this.listScene.SmallImageList = this.imageList1;
            this.listScene.TabIndex = 10;
            this.listScene.UseCompatibleStateImageBehavior = false;
            this.listScene.View = System.Windows.Forms.View.Details;
            this.listScene.DoubleClick += new System.EventHandler(this.listScene_DoubleClick);
            // 
            // buttonAddScene
            // 
            this.buttonAddScene.Location = new System.Drawing.Point(8, 622);
            this.buttonAddScene.Name = "buttonAddScene";
            this.buttonAddScene.Size = new System.Drawing.Size(76, 23);
            this.buttonAddScene.TabIndex = 11;
            this.buttonAddScene.Text = "Add...";
            this.buttonAddScene.UseVisualStyleBackColor = true;
            this.buttonAddScene.Click += new System.EventHandler(this.buttonAddScene_Click);
            // 
            // buttonRemoveScene
            // 
            this.buttonRemoveScene.Location = new System.Drawing.Point(88, 622);
            this.buttonRemoveScene.Name = "buttonRemoveScene";
            this.buttonRemoveScene.Size = new System.Drawing.Size(76, 23);
            this.buttonRemoveScene.TabIndex = 12;
            this.buttonRemoveScene.Text = "Remove";
            this.buttonRemoveScene.UseVisualStyleBackColor = true;
            this.buttonRemoveScene.Click += new System.EventHandler(this.buttonRemoveScene_Click);
            // 
            // buttonApplyScene
            // 
            this.buttonApplyScene.Location = new System.Drawing.Point(168, 622);
            this.buttonApplyScene.Name = "buttonApplyScene";
            this.buttonApplyScene.Size = new System.Drawing.Size(76, 23);
            this.buttonApplyScene.TabIndex = 13;
            this.buttonApplyScene.Text = "Apply";
            this.buttonApplyScene.UseVisualStyleBackColor = true;
            this.buttonApplyScene.Click += new System.EventHandler(this.buttonApplyScene_Click);
            // 
            // buttonDemo
            // 
            this.buttonDemo.Location = new System.Drawing.Point(248, 622);
            this.buttonDemo.Name = "buttonDemo";
            this.buttonDemo.Size = new System.Drawing.Size(80, 23);
            this.buttonDemo.TabIndex = 14;
            this.buttonDemo.Text = "Start Demo";
            this.buttonDemo.UseVisualStyleBackColor = true;
            this.buttonDemo.Click += new System.EventHandler(this.buttonDemo_Click);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(8, 652);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(110, 16);
            this.label2.TabIndex = 15;
            this.label2.Text = "Change time (ms):";
            // 
            // numericSceneChnageTime
            // 
            this.numericSceneChnageTime.Increment = new decimal(new int[] {
            100,
            0,
            0,
            0});
            this.numericSceneChnageTime.Location = new System.Drawing.Point(120, 650);
            this.numericSceneChnageTime.Maximum = new decimal(new int[] {
            60000,
            0,
            0,
            0});
            this.numericSceneChnageTime.Name = "numericSceneChnageTime";
            this.numericSceneChnageTime.Size = new System.Drawing.Size(70, 20);
            this.numericSceneChnageTime.TabIndex = 16;
            this.numericSceneChnageTime.Value = new decimal(new int[] {
            1000,
            0,
            0,
            0});
            // 
            // checkBoxRearrangeScene
            // 
            this.checkBoxRearrangeScene.Location = new System.Drawing.Point(196, 650);
            this.checkBoxRearrangeScene.Name = "checkBoxRearrangeScene";
            this.checkBoxRearrangeScene.Size = new System.Drawing.Size(132, 21);
            this.checkBoxRearrangeScene.TabIndex = 17;
            this.checkBoxRearrangeScene.Text = "Rearrange scene";
            this.checkBoxRearrangeScene.UseVisualStyleBackColor = true;
            // 
            // panelStream1
            // 
            this.panelStream1.BackColor = System.Drawing.Color.LightGray;
            this.panelStream1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelStream1.Enabled = false;
            this.panelStream1.Location = new System.Drawing.Point(340, 34);
            this.panelStream1.Name = "panelStream1";
            this.panelStream1.Size = new System.Drawing.Size(160, 124);
            this.panelStream1.TabIndex = 18;
            this.panelStream1.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseDown);
            this.panelStream1.MouseMove += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseMove);
            this.panelStream1.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseUp);
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.Black;
            this.panel1.Location = new System.Drawing.Point(504, 28);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(20, 134);
            this.panel1.TabIndex = 19;
            // 
            // labelLevelL1
            // 
            this.labelLevelL1.BackColor = System.Drawing.Color.Lime;
            this.labelLevelL1.Location = new System.Drawing.Point(2, 129);
            this.labelLevelL1.Name = "labelLevelL1";
            this.labelLevelL1.Size = new System.Drawing.Size(7, 1);
            this.labelLevelL1.TabIndex = 0;
            // 
            // labelLevelR1
            // 
            this.labelLevelR1.BackColor = System.Drawing.Color.Lime;
            this.labelLevelR1.Location = new System.Drawing.Point(11, 129);
            this.labelLevelR1.Name = "labelLevelR1";
            this.labelLevelR1.Size = new System.Drawing.Size(7, 1);
            this.labelLevelR1.TabIndex = 1;
            // 
            // checkStream1
            // 
            this.checkStream1.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkStream1.Checked = true;
            this.checkStream1.Enabled = false;
            this.checkStream1.Location = new System.Drawing.Point(340, 164);
            this.checkStream1.Name = "checkStream1";
            this.checkStream1.Size = new System.Drawing.Size(110, 21);
            this.checkStream1.TabIndex = 20;
            this.checkStream1.Text = "Preview 1";
            this.checkStream1.UseVisualStyleBackColor = true;
            this.checkStream1.CheckedChanged += new System.EventHandler(this.checkStream1_CheckedChanged);
            // 
            // buttonSkipFrames1
            // 
            this.buttonSkipFrames1.Location = new System.Drawing.Point(456, 163);
            this.buttonSkipFrames1.Name = "buttonSkipFrames1";
            this.buttonSkipFrames1.Size = new System.Drawing.Size(68, 22);
            this.buttonSkipFrames1.TabIndex = 21;
            this.buttonSkipFrames1.Text = "Skip";
            this.buttonSkipFrames1.UseVisualStyleBackColor = true;
            this.buttonSkipFrames1.Click += new System.EventHandler(this.buttonSkipFrames1_Click);
            // 
            // labelStreamBuf1
            // 
            this.labelStreamBuf1.Location = new System.Drawing.Point(340, 186);
            this.labelStreamBuf1.Name = "labelStreamBuf1";
            this.labelStreamBuf1.Size = new System.Drawing.Size(92, 16);
            this.labelStreamBuf1.TabIndex = 22;
            this.labelStreamBuf1.Text = "0/0/0 - 0000";
            this.labelStreamBuf1.DoubleClick += new System.EventHandler(this.labelStreamBuf1_DoubleClick);
            // 
            // labelStreamPos1
            // 
            this.labelStreamPos1.Location = new System.Drawing.Point(434, 186);
            this.labelStreamPos1.Name = "labelStreamPos1";
            this.labelStreamPos1.Size = new System.Drawing.Size(90, 16);
            this.labelStreamPos1.TabIndex = 23;
            this.labelStreamPos1.Text = "00:00:00:00";
            // 
            // panelStream2
            // 
            this.panelStream2.BackColor = System.Drawing.Color.LightGray;
            this.panelStream2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelStream2.Enabled = false;
            this.panelStream2.Location = new System.Drawing.Point(530, 34);
            this.panelStream2.Name = "panelStream2";
            this.panelStream2.Size = new System.Drawing.Size(160, 124);
            this.panelStream2.TabIndex = 24;
            this.panelStream2.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseDown);
            this.panelStream2.MouseMove += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseMove);
            this.panelStream2.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseUp);
            // 
            // panel2
            // 
            this.panel2.BackColor = System.Drawing.Color.Black;
            this.panel2.Location = new System.Drawing.Point(694, 28);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(20, 134);
            this.panel2.TabIndex = 25;
            // 
            // labelLevelL2
            // 
            this.labelLevelL2.BackColor = System.Drawing.Color.Lime;
            this.labelLevelL2.Location = new System.Drawing.Point(2, 129);
            this.labelLevelL2.Name = "labelLevelL2";
            this.labelLevelL2.Size = new System.Drawing.Size(7, 1);
            this.labelLevelL2.TabIndex = 0;
            // 
            // labelLevelR2
            // 
            this.labelLevelR2.BackColor = System.Drawing.Color.Lime;
            this.labelLevelR2.Location = new System.Drawing.Point(11, 129);
            this.labelLevelR2.Name = "labelLevelR2";
            this.labelLevelR2.Size = new System.Drawing.Size(7, 1);
            this.labelLevelR2.TabIndex = 1;
            // 
            // checkStream2
            // 
            this.checkStream2.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkStream2.Checked = true;
            this.checkStream2.Enabled = false;
            this.checkStream2.Location = new System.Drawing.Point(530, 164);
            this.checkStream2.Name = "checkStream2";
            this.checkStream2.Size = new System.Drawing.Size(110, 21);
            this.checkStream2.TabIndex = 26;
            this.checkStream2.Text = "Preview 2";
            this.checkStream2.UseVisualStyleBackColor = true;
            this.checkStream2.CheckedChanged += new System.EventHandler(this.checkStream2_CheckedChanged);
            // 
            // buttonSkipFrames2
            // 
            this.buttonSkipFrames2.Location = new System.Drawing.Point(646, 163);
            this.buttonSkipFrames2.Name = "buttonSkipFrames2";
            this.buttonSkipFrames2.Size = new System.Drawing.Size(68, 22);
            this.buttonSkipFrames2.TabIndex = 27;
            this.buttonSkipFrames2.Text = "Skip";
            this.buttonSkipFrames2.UseVisualStyleBackColor = true;
            this.buttonSkipFrames2.Click += new System.EventHandler(this.buttonSkipFrames2_Click);
            // 
            // labelStreamBuf2
            // 
            this.labelStreamBuf2.Location = new System.Drawing.Point(530, 186);
            this.labelStreamBuf2.Name = "labelStreamBuf2";
            this.labelStreamBuf2.Size = new System.Drawing.Size(92, 16);
            this.labelStreamBuf2.TabIndex = 28;
            this.labelStreamBuf2.Text = "0/0/0 - 0000";
            this.labelStreamBuf2.DoubleClick += new System.EventHandler(this.labelStreamBuf2_DoubleClick);
            // 
            // labelStreamPos2
            // 
            this.labelStreamPos2.Location = new System.Drawing.Point(624, 186);
            this.labelStreamPos2.Name = "labelStreamPos2";
            this.labelStreamPos2.Size = new System.Drawing.Size(90, 16);
            this.labelStreamPos2.TabIndex = 29;
            this.labelStreamPos2.Text = "00:00:00:00";
            // 
            // panelStream3
            // 
            this.panelStream3.BackColor = System.Drawing.Color.LightGray;
            this.panelStream3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelStream3.Enabled = false;
            this.panelStream3.Location = new System.Drawing.Point(340, 218);
            this.panelStream3.Name = "panelStream3";
            this.panelStream3.Size = new System.Drawing.Size(160, 124);
            this.panelStream3.TabIndex = 30;
            this.panelStream3.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseDown);
            this.panelStream3.MouseMove += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseMove);
            this.panelStream3.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseUp);
            // 
            // panel4
            // 
            this.panel4.BackColor = System.Drawing.Color.Black;
            this.panel4.Location = new System.Drawing.Point(504, 212);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(20, 134);
            this.panel4.TabIndex = 31;
            // 
            // labelLevelL3
            // 
            this.labelLevelL3.BackColor = System.Drawing.Color.Lime;
            this.labelLevelL3.Location = new System.Drawing.Point(2, 129);
            this.labelLevelL3.Name = "labelLevelL3";
            this.labelLevelL3.Size = new System.Drawing.Size(7, 1);
            this.labelLevelL3.TabIndex = 0;
            // 
            // labelLevelR3
            // 
            this.labelLevelR3.BackColor = System.Drawing.Color.Lime;
            this.labelLevelR3.Location = new System.Drawing.Point(11, 129);
            this.labelLevelR3.Name = "labelLevelR3";
            this.labelLevelR3.Size = new System.Drawing.Size(7, 1);
            this.labelLevelR3.TabIndex = 1;
            // 
            // checkStream3
            // 
            this.checkStream3.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkStream3.Checked = true;
            this.checkStream3.Enabled = false;
            this.checkStream3.Location = new System.Drawing.Point(340, 348);
            this.checkStream3.Name = "checkStream3";
            this.checkStream3.Size = new System.Drawing.Size(110, 21);
            this.checkStream3.TabIndex = 32;
            this.checkStream3.Text = "Preview 3";
            this.checkStream3.UseVisualStyleBackColor = true;
            this.checkStream3.CheckedChanged += new System.EventHandler(this.checkStream3_CheckedChanged);
            // 
            // buttonSkipFrames3
            // 
            this.buttonSkipFrames3.Location = new System.Drawing.Point(456, 347);
            this.buttonSkipFrames3.Name = "buttonSkipFrames3";
            this.buttonSkipFrames3.Size = new System.Drawing.Size(68, 22);
            this.buttonSkipFrames3.TabIndex = 33;
            this.buttonSkipFrames3.Text = "Skip";
            this.buttonSkipFrames3.UseVisualStyleBackColor = true;
            this.buttonSkipFrames3.Click += new System.EventHandler(this.buttonSkipFrames3_Click);
            // 
            // labelStreamBuf3
            // 
            this.labelStreamBuf3.Location = new System.Drawing.Point(340, 370);
            this.labelStreamBuf3.Name = "labelStreamBuf3";
            this.labelStreamBuf3.Size = new System.Drawing.Size(92, 16);
            this.labelStreamBuf3.TabIndex = 34;
            this.labelStreamBuf3.Text = "0/0/0 - 0000";
            this.labelStreamBuf3.DoubleClick += new System.EventHandler(this.labelStreamBuf3_DoubleClick);
            // 
            // labelStreamPos3
            // 
            this.labelStreamPos3.Location = new System.Drawing.Point(434, 370);
            this.labelStreamPos3.Name = "labelStreamPos3";
            this.labelStreamPos3.Size = new System.Drawing.Size(90, 16);
            this.labelStreamPos3.TabIndex = 35;
            this.labelStreamPos3.Text = "00:00:00:00";
            // 
            // panelStream4
            // 
            this.panelStream4.BackColor = System.Drawing.Color.LightGray;
            this.panelStream4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelStream4.Enabled = false;
            this.panelStream4.Location = new System.Drawing.Point(530, 218);
            this.panelStream4.Name = "panelStream4";
            this.panelStream4.Size = new System.Drawing.Size(160, 124);
            this.panelStream4.TabIndex = 36;
            this.panelStream4.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseDown);
            this.panelStream4.MouseMove += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseMove);
            this.panelStream4.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseUp);
            // 
            // panel5
            // 
            this.panel5.BackColor = System.Drawing.Color.Black;
            this.panel5.Location = new System.Drawing.Point(694, 212);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(20, 134);
            this.panel5.TabIndex = 37;
            // 
            // labelLevelL4
            // 
            this.labelLevelL4.BackColor = System.Drawing.Color.Lime;
            this.labelLevelL4.Location = new System.Drawing.Point(2, 129);
            this.labelLevelL4.Name = "labelLevelL4";
            this.labelLevelL4.Size = new System.Drawing.Size(7, 1);
            this.labelLevelL4.TabIndex = 0;
            // 
            // labelLevelR4
            // 
            this.labelLevelR4.BackColor = System.Drawing.Color.Lime;
            this.labelLevelR4.Location = new System.Drawing.Point(11, 129);
            this.labelLevelR4.Name = "labelLevelR4";
            this.labelLevelR4.Size = new System.Drawing.Size(7, 1);
            this.labelLevelR4.TabIndex = 1;
            // 
            // checkStream4
            // 
            this.checkStream4.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkStream4.Checked = true;
            this.checkStream4.Enabled = false;
            this.checkStream4.Location = new System.Drawing.Point(530, 348);
            this.checkStream4.Name = "checkStream4";
            this.checkStream4.Size = new System.Drawing.Size(110, 21);
            this.checkStream4.TabIndex = 38;
            this.checkStream4.Text = "Preview 4";
            this.checkStream4.UseVisualStyleBackColor = true;
            this.checkStream4.CheckedChanged += new System.EventHandler(this.checkStream4_CheckedChanged);
            // 
            // buttonSkipFrames4
            // 
            this.buttonSkipFrames4.Location = new System.Drawing.Point(646, 347);
            this.buttonSkipFrames4.Name = "buttonSkipFrames4";
            this.buttonSkipFrames4.Size = new System.Drawing.Size(68, 22);
            this.buttonSkipFrames4.TabIndex = 39;
            this.buttonSkipFrames4.Text = "Skip";
            this.buttonSkipFrames4.UseVisualStyleBackColor = true;
            this.buttonSkipFrames4.Click += new System.EventHandler(this.buttonSkipFrames4_Click);
            // 
            // labelStreamBuf4
            // 
            this.labelStreamBuf4.Location = new System.Drawing.Point(530, 370);
            this.labelStreamBuf4.Name = "labelStreamBuf4";
            this.labelStreamBuf4.Size = new System.Drawing.Size(92, 16);
            this.labelStreamBuf4.TabIndex = 40;
            this.labelStreamBuf4.Text = "0/0/0 - 0000";
            this.labelStreamBuf4.DoubleClick += new System.EventHandler(this.labelStreamBuf4_DoubleClick);
            // 
            // labelStreamPos4
            // 
            this.labelStreamPos4.Location = new System.Drawing.Point(624, 370);
            this.labelStreamPos4.Name = "labelStreamPos4";
            this.labelStreamPos4.Size = new System.Drawing.Size(90, 16);
            this.labelStreamPos4.TabIndex = 41;
            this.labelStreamPos4.Text = "00:00:00:00";
            // 
            // panel6
            // 
            this.panel6.BackColor = System.Drawing.Color.Black;
            this.panel6.Location = new System.Drawing.Point(726, 28);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(26, 572);
            this.panel6.TabIndex = 42;
            // 
            // labelMainLevelL
            // 
            this.labelMainLevelL.BackColor = System.Drawing.Color.Lime;
            this.labelMainLevelL.Location = new System.Drawing.Point(3, 567);
            this.labelMainLevelL.Name = "labelMainLevelL";
            this.labelMainLevelL.Size = new System.Drawing.Size(9, 1);
            this.labelMainLevelL.TabIndex = 0;
            // 
            // labelMainLevelR
            // 
            this.labelMainLevelR.BackColor = System.Drawing.Color.Lime;
            this.labelMainLevelR.Location = new System.Drawing.Point(14, 567);
            this.labelMainLevelR.Name = "labelMainLevelR";
            this.labelMainLevelR.Size = new System.Drawing.Size(9, 1);
            this.labelMainLevelR.TabIndex = 1;
            // 
            // label34
            // 
            this.label34.Location = new System.Drawing.Point(726, 602);
            this.label34.Name = "label34";
            this.label34.Size = new System.Drawing.Size(13, 16);
            this.label34.TabIndex = 43;
            this.label34.Text = "L";
            // 
            // label35
            // 
            this.label35.Location = new System.Drawing.Point(740, 602);
            this.label35.Name = "label35";
            this.label35.Size = new System.Drawing.Size(13, 16);
            this.label35.TabIndex = 44;
            this.label35.Text = "R";
            // 
            // panel3
            // 
            this.panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel3.Location = new System.Drawing.Point(340, 392);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(380, 292);
            this.panel3.TabIndex = 45;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(4, 6);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(368, 16);
            this.label5.TabIndex = 0;
            this.label5.Text = "Output device:";
            // 
            // checkOutput
            // 
            this.checkOutput.Enabled = false;
            this.checkOutput.Location = new System.Drawing.Point(4, 24);
            this.checkOutput.Name = "checkOutput";
            this.checkOutput.Size = new System.Drawing.Size(70, 21);
            this.checkOutput.TabIndex = 1;
            this.checkOutput.Text = "On";
            this.checkOutput.UseVisualStyleBackColor = true;
            this.checkOutput.CheckedChanged += new System.EventHandler(this.checkOutput_CheckedChanged);
            // 
            // comboOutput
            // 
            this.comboOutput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboOutput.Enabled = false;
            this.comboOutput.Location = new System.Drawing.Point(78, 24);
            this.comboOutput.Name = "comboOutput";
            this.comboOutput.Size = new System.Drawing.Size(294, 21);
            this.comboOutput.TabIndex = 2;
            this.comboOutput.SelectedIndexChanged += new System.EventHandler(this.comboOutput_SelectedIndexChanged);
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(4, 52);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(50, 16);
            this.label6.TabIndex = 3;
            this.label6.Text = "Keying:";
            // 
            // comboBoxKeyType
            // 
            this.comboBoxKeyType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxKeyType.Items.AddRange(new object[] {
            "Off",
            "Internal",
            "External"});
            this.comboBoxKeyType.Location = new System.Drawing.Point(56, 49);
            this.comboBoxKeyType.Name = "comboBoxKeyType";
            this.comboBoxKeyType.Size = new System.Drawing.Size(110, 21);
            this.comboBoxKeyType.TabIndex = 4;
            this.comboBoxKeyType.SelectedIndexChanged += new System.EventHandler(this.comboBoxKeyType_SelectedIndexChanged);
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(172, 52);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(64, 16);
            this.label8.TabIndex = 5;
            this.label8.Text = "Key input:";
            // 
            // comboBoxKeyInput
            // 
            this.comboBoxKeyInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxKeyInput.Location = new System.Drawing.Point(238, 49);
            this.comboBoxKeyInput.Name = "comboBoxKeyInput";
            this.comboBoxKeyInput.Size = new System.Drawing.Size(134, 21);
            this.comboBoxKeyInput.TabIndex = 6;
            this.comboBoxKeyInput.SelectedIndexChanged += new System.EventHandler(this.comboBoxKeyInput_SelectedIndexChanged);
            // 
            // labelOutBuffers
            // 
            this.labelOutBuffers.Location = new System.Drawing.Point(4, 76);
            this.labelOutBuffers.Name = "labelOutBuffers";
            this.labelOutBuffers.Size = new System.Drawing.Size(368, 30);
            this.labelOutBuffers.TabIndex = 7;
            this.labelOutBuffers.Text = "V: --/--/--\r\nA: --/--/--";
            // 
            // checkBoxWMVFile
            // 
            this.checkBoxWMVFile.Location = new System.Drawing.Point(4, 110);
            this.checkBoxWMVFile.Name = "checkBoxWMVFile";
            this.checkBoxWMVFile.Size = new System.Drawing.Size(96, 21);
            this.checkBoxWMVFile.TabIndex = 8;
            this.checkBoxWMVFile.Text = "WMV file:";
            this.checkBoxWMVFile.UseVisualStyleBackColor = true;
            this.checkBoxWMVFile.CheckedChanged += new System.EventHandler(this.checkBoxWMVFile_CheckedChanged);
            // 
            // textBoxWMVFile
            // 
            this.textBoxWMVFile.Location = new System.Drawing.Point(102, 110);
            this.textBoxWMVFile.Name = "textBoxWMVFile";
            this.textBoxWMVFile.Size = new System.Drawing.Size(234, 20);
            this.textBoxWMVFile.TabIndex = 9;
            // 
            // buttonWMVBrowse
            // 
            this.buttonWMVBrowse.Location = new System.Drawing.Point(340, 109);
            this.buttonWMVBrowse.Name = "buttonWMVBrowse";
            this.buttonWMVBrowse.Size = new System.Drawing.Size(32, 23);
            this.buttonWMVBrowse.TabIndex = 10;
            this.buttonWMVBrowse.Text = "...";
            this.buttonWMVBrowse.UseVisualStyleBackColor = true;
            this.buttonWMVBrowse.Click += new System.EventHandler(this.buttonWMVBrowse_Click);
            // 
            // checkBoxHTTP
            // 
            this.checkBoxHTTP.Location = new System.Drawing.Point(4, 136);
            this.checkBoxHTTP.Name = "checkBoxHTTP";
            this.checkBoxHTTP.Size = new System.Drawing.Size(96, 21);
            this.checkBoxHTTP.TabIndex = 11;
            this.checkBoxHTTP.Text = "HTTP, port:";
            this.checkBoxHTTP.UseVisualStyleBackColor = true;
            this.checkBoxHTTP.CheckedChanged += new System.EventHandler(this.checkBoxHTTP_CheckedChanged);
            // 
            // numericPort
            // 
            this.numericPort.Location = new System.Drawing.Point(102, 136);
            this.numericPort.Maximum = new decimal(new int[] {
            65535,
            0,
            0,
            0});
            this.numericPort.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.numericPort.Name = "numericPort";
            this.numericPort.Size = new System.Drawing.Size(70, 20);
            this.numericPort.TabIndex = 12;
            this.numericPort.Value = new decimal(new int[] {
            8080,
            0,
            0,
            0});
            // 
            // label32
            // 
            this.label32.Location = new System.Drawing.Point(180, 138);
            this.label32.Name = "label32";
            this.label32.Size = new System.Drawing.Size(50, 16);
            this.label32.TabIndex = 13;
            this.label32.Text = "Bitrate:";
            // 
            // numericBitrate
            // 
            this.numericBitrate.Increment = new decimal(new int[] {
            100,
            0,
            0,
            0});
            this.numericBitrate.Location = new System.Drawing.Point(232, 136);
            this.numericBitrate.Maximum = new decimal(new int[] {
            50000,
            0,
            0,
            0});
            this.numericBitrate.Minimum = new decimal(new int[] {
            16,
            0,
            0,
            0});
            this.numericBitrate.Name = "numericBitrate";
            this.numericBitrate.Size = new System.Drawing.Size(80, 20);
            this.numericBitrate.TabIndex = 14;
            this.numericBitrate.Value = new decimal(new int[] {
            500,
            0,
            0,
            0});
            // 
            // label33
            // 
            this.label33.Location = new System.Drawing.Point(316, 138);
            this.label33.Name = "label33";
            this.label33.Size = new System.Drawing.Size(56, 16);
            this.label33.TabIndex = 15;
            this.label33.Text = "kbit/s";
            // 
            // checkBoxMMS
            // 
            this.checkBoxMMS.Location = new System.Drawing.Point(4, 162);
            this.checkBoxMMS.Name = "checkBoxMMS";
            this.checkBoxMMS.Size = new System.Drawing.Size(96, 21);
            this.checkBoxMMS.TabIndex = 16;
            this.checkBoxMMS.Text = "Push to URL:";
            this.checkBoxMMS.UseVisualStyleBackColor = true;
            this.checkBoxMMS.CheckedChanged += new System.EventHandler(this.checkBoxMMS_CheckedChanged);
            // 
            // textServerURL
            // 
            this.textServerURL.Location = new System.Drawing.Point(102, 162);
            this.textServerURL.Name = "textServerURL";
            this.textServerURL.Size = new System.Drawing.Size(270, 20);
            this.textServerURL.TabIndex = 17;
            // 
            // checkBoxProfile
            // 
            this.checkBoxProfile.Location = new System.Drawing.Point(4, 188);
            this.checkBoxProfile.Name = "checkBoxProfile";
            this.checkBoxProfile.Size = new System.Drawing.Size(96, 21);
            this.checkBoxProfile.TabIndex = 18;
            this.checkBoxProfile.Text = "Profile:";
            this.checkBoxProfile.UseVisualStyleBackColor = true;
            this.checkBoxProfile.CheckedChanged += new System.EventHandler(this.checkBoxProfile_CheckedChanged);
            // 
            // textBoxProfile
            // 
            this.textBoxProfile.Location = new System.Drawing.Point(102, 188);
            this.textBoxProfile.Name = "textBoxProfile";
            this.textBoxProfile.Size = new System.Drawing.Size(234, 20);
            this.textBoxProfile.TabIndex = 19;
            // 
            // buttonBrowseProfile
            // 
            this.buttonBrowseProfile.Location = new System.Drawing.Point(340, 187);
            this.buttonBrowseProfile.Name = "buttonBrowseProfile";
            this.buttonBrowseProfile.Size = new System.Drawing.Size(32, 23);
            this.buttonBrowseProfile.TabIndex = 20;
            this.buttonBrowseProfile.Text = "...";
            this.buttonBrowseProfile.UseVisualStyleBackColor = true;
            this.buttonBrowseProfile.Click += new System.EventHandler(this.buttonBrowseProfile_Click);
            // 
            // checkBoxDV
            // 
            this.checkBoxDV.Location = new System.Drawing.Point(4, 214);
            this.checkBoxDV.Name = "checkBoxDV";
            this.checkBoxDV.Size = new System.Drawing.Size(96, 21);
            this.checkBoxDV.TabIndex = 21;
            this.checkBoxDV.Text = "DV file:";
            this.checkBoxDV.UseVisualStyleBackColor = true;
            this.checkBoxDV.CheckedChanged += new System.EventHandler(this.checkBoxDV_CheckedChanged);
            // 
            // textBoxDV
            // 
            this.textBoxDV.Location = new System.Drawing.Point(102, 214);
            this.textBoxDV.Name = "textBoxDV";
            this.textBoxDV.Size = new System.Drawing.Size(234, 20);
            this.textBoxDV.TabIndex = 22;
            // 
            // buttonDVBrowse
            // 
            this.buttonDVBrowse.Location = new System.Drawing.Point(340, 213);
            this.buttonDVBrowse.Name = "buttonDVBrowse";
            this.buttonDVBrowse.Size = new System.Drawing.Size(32, 23);
            this.buttonDVBrowse.TabIndex = 23;
            this.buttonDVBrowse.Text = "...";
            this.buttonDVBrowse.UseVisualStyleBackColor = true;
            this.buttonDVBrowse.Click += new System.EventHandler(this.buttonDVBrowse_Click);
            // 
            // checkBoxAVIMJPEG
            // 
            this.checkBoxAVIMJPEG.Location = new System.Drawing.Point(4, 240);
            this.checkBoxAVIMJPEG.Name = "checkBoxAVIMJPEG";
            this.checkBoxAVIMJPEG.Size = new System.Drawing.Size(96, 21);
            this.checkBoxAVIMJPEG.TabIndex = 24;
            this.checkBoxAVIMJPEG.Text = "MJPEG AVI:";
            this.checkBoxAVIMJPEG.UseVisualStyleBackColor = true;
            this.checkBoxAVIMJPEG.CheckedChanged += new System.EventHandler(this.checkBoxAVIMJPEG_CheckedChanged);
            // 
            // textBoxMJPEG
            // 
            this.textBoxMJPEG.Location = new System.Drawing.Point(102, 240);
            this.textBoxMJPEG.Name = "textBoxMJPEG";
            this.textBoxMJPEG.Size = new System.Drawing.Size(234, 20);
            this.textBoxMJPEG.TabIndex = 25;
            // 
            // buttonMJPGBrowse
            // 
            this.buttonMJPGBrowse.Location = new System.Drawing.Point(340, 239);
            this.buttonMJPGBrowse.Name = "buttonMJPGBrowse";
            this.buttonMJPGBrowse.Size = new System.Drawing.Size(32, 23);
            this.buttonMJPGBrowse.TabIndex = 26;
            this.buttonMJPGBrowse.Text = "...";
            this.buttonMJPGBrowse.UseVisualStyleBackColor = true;
            this.buttonMJPGBrowse.Click += new System.EventHandler(this.buttonMJPGBrowse_Click);
            // 
            // checkBoxRTMP
            // 
            this.checkBoxRTMP.Location = new System.Drawing.Point(4, 266);
            this.checkBoxRTMP.Name = "checkBoxRTMP";
            this.checkBoxRTMP.Size = new System.Drawing.Size(96, 21);
            this.checkBoxRTMP.TabIndex = 27;
            this.checkBoxRTMP.Text = "RTMP URL:";
            this.checkBoxRTMP.UseVisualStyleBackColor = true;
            this.checkBoxRTMP.CheckedChanged += new System.EventHandler(this.checkBoxRTMP_CheckedChanged);
            // 
            // textBoxRTMPLink
            // 
            this.textBoxRTMPLink.Location = new System.Drawing.Point(102, 266);
            this.textBoxRTMPLink.Name = "textBoxRTMPLink";
            this.textBoxRTMPLink.Size = new System.Drawing.Size(270, 20);
            this.textBoxRTMPLink.TabIndex = 28;
            // 
            // panelPreview
            // 
            this.panelPreview.BackColor = System.Drawing.Color.Black;
            this.panelPreview.Location = new System.Drawing.Point(758, 28);
            this.panelPreview.Name = "panelPreview";
            this.panelPreview.Size = new System.Drawing.Size(480, 360);
            this.panelPreview.TabIndex = 46;
            this.panelPreview.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseDown);
            this.panelPreview.MouseMove += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseMove);
            this.panelPreview.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseUp);
            // 
            // checkKeepAspect
            // 
            this.checkKeepAspect.Location = new System.Drawing.Point(758, 394);
            this.checkKeepAspect.Name = "checkKeepAspect";
            this.checkKeepAspect.Size = new System.Drawing.Size(96, 21);
            this.checkKeepAspect.TabIndex = 47;
            this.checkKeepAspect.Text = "Keep aspect";
            this.checkKeepAspect.UseVisualStyleBackColor = true;
            this.checkKeepAspect.CheckedChanged += new System.EventHandler(this.checkKeepAspect_CheckedChanged);
            // 
            // checkBoxVideo
            // 
            this.checkBoxVideo.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBoxVideo.Checked = true;
            this.checkBoxVideo.Location = new System.Drawing.Point(858, 394);
            this.checkBoxVideo.Name = "checkBoxVideo";
            this.checkBoxVideo.Size = new System.Drawing.Size(64, 21);
            this.checkBoxVideo.TabIndex = 48;
            this.checkBoxVideo.Text = "Video";
            this.checkBoxVideo.UseVisualStyleBackColor = true;
            this.checkBoxVideo.CheckedChanged += new System.EventHandler(this.checkBoxVideo_CheckedChanged);
            // 
            // buttonFullScreen
            // 
            this.buttonFullScreen.Location = new System.Drawing.Point(926, 392);
            this.buttonFullScreen.Name = "buttonFullScreen";
            this.buttonFullScreen.Size = new System.Drawing.Size(90, 23);
            this.buttonFullScreen.TabIndex = 49;
            this.buttonFullScreen.Text = "Full Screen";
            this.buttonFullScreen.UseVisualStyleBackColor = true;
            this.buttonFullScreen.Click += new System.EventHandler(this.buttonFullScreen_Click);
            // 
            // buttonPreview
            // 
            this.buttonPreview.Location = new System.Drawing.Point(1020, 392);
            this.buttonPreview.Name = "buttonPreview";
            this.buttonPreview.Size = new System.Drawing.Size(110, 23);
            this.buttonPreview.TabIndex = 50;
            this.buttonPreview.Text = "Preview Window...";
            this.buttonPreview.UseVisualStyleBackColor = true;
            this.buttonPreview.Click += new System.EventHandler(this.buttonPreview_Click);
            // 
            // buttonBitmap
            // 
            this.buttonBitmap.Location = new System.Drawing.Point(1134, 392);
            this.buttonBitmap.Name = "buttonBitmap";
            this.buttonBitmap.Size = new System.Drawing.Size(104, 23);
            this.buttonBitmap.TabIndex = 51;
            this.buttonBitmap.Text = "Snapshot...";
            this.buttonBitmap.UseVisualStyleBackColor = true;
            this.buttonBitmap.Click += new System.EventHandler(this.buttonBitmap_Click);
            // 
            // groupBox4
            // 
            this.groupBox4.Location = new System.Drawing.Point(758, 420);
            this.groupBox4.Name = "groupBox4";
            this.groupBox4.Size = new System.Drawing.Size(480, 52);
            this.groupBox4.TabIndex = 52;
            this.groupBox4.TabStop = false;
            this.groupBox4.Text = "Transition";
            // 
            // labelTransFrom
            // 
            this.labelTransFrom.Location = new System.Drawing.Point(8, 24);
            this.labelTransFrom.Name = "labelTransFrom";
            this.labelTransFrom.Size = new System.Drawing.Size(80, 16);
            this.labelTransFrom.TabIndex = 0;
            this.labelTransFrom.Text = "Stream 1 To";
            // 
            // comboBoxTransTo
            // 
            this.comboBoxTransTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxTransTo.Location = new System.Drawing.Point(90, 20);
            this.comboBoxTransTo.Name = "comboBoxTransTo";
            this.comboBoxTransTo.Size = new System.Drawing.Size(50, 21);
            this.comboBoxTransTo.TabIndex = 1;
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(146, 24);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(40, 16);
            this.label7.TabIndex = 2;
            this.label7.Text = "using";
            // 
            // comboTrans
            // 
            this.comboTrans.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboTrans.Location = new System.Drawing.Point(188, 20);
            this.comboTrans.Name = "comboTrans";
            this.comboTrans.Size = new System.Drawing.Size(170, 21);
            this.comboTrans.TabIndex = 3;
            // 
            // checkBothTrans
            // 
            this.checkBothTrans.Location = new System.Drawing.Point(364, 21);
            this.checkBothTrans.Name = "checkBothTrans";
            this.checkBothTrans.Size = new System.Drawing.Size(52, 21);
            this.checkBothTrans.TabIndex = 4;
            this.checkBothTrans.Text = "Both";
            this.checkBothTrans.UseVisualStyleBackColor = true;
            // 
            // buttonMakeTrans
            // 
            this.buttonMakeTrans.Location = new System.Drawing.Point(418, 19);
            this.buttonMakeTrans.Name = "buttonMakeTrans";
            this.buttonMakeTrans.Size = new System.Drawing.Size(56, 23);
            this.buttonMakeTrans.TabIndex = 5;
            this.buttonMakeTrans.Text = "Make";
            this.buttonMakeTrans.UseVisualStyleBackColor = true;
            this.buttonMakeTrans.Click += new System.EventHandler(this.buttonMakeTrans_Click);
            // 
            // panelAudio
            // 
            this.panelAudio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelAudio.Location = new System.Drawing.Point(758, 478);
            this.panelAudio.Name = "panelAudio";
            this.panelAudio.Size = new System.Drawing.Size(236, 84);
            this.panelAudio.TabIndex = 53;
            // 
            // label17
            // 
            this.label17.Location = new System.Drawing.Point(4, 4);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(90, 16);
            this.label17.TabIndex = 0;
            this.label17.Text = "Audio volume:";
            // 
            // labelAudioVolume
            // 
            this.labelAudioVolume.Location = new System.Drawing.Point(96, 4);
            this.labelAudioVolume.Name = "labelAudioVolume";
            this.labelAudioVolume.Size = new System.Drawing.Size(50, 16);
            this.labelAudioVolume.TabIndex = 1;
            this.labelAudioVolume.Text = "100%";
            // 
            // trackBarAudio
            // 
            this.trackBarAudio.AutoSize = false;
            this.trackBarAudio.Location = new System.Drawing.Point(0, 20);
            this.trackBarAudio.Maximum = 100;
            this.trackBarAudio.Name = "trackBarAudio";
            this.trackBarAudio.Size = new System.Drawing.Size(230, 30);
            this.trackBarAudio.TabIndex = 2;
            this.trackBarAudio.TickFrequency = 10;
            this.trackBarAudio.Value = 100;
            this.trackBarAudio.MouseCaptureChanged += new System.EventHandler(this.trackBarAudio_MouseCaptureChanged);
            this.trackBarAudio.MouseDown += new System.Windows.Forms.MouseEventHandler(this.trackBarAudio_MouseDown);
            this.trackBarAudio.Scroll += new System.EventHandler(this.trackBarAudio_Scroll);
            // 
            // checkBoxAudio
            // 
            this.checkBoxAudio.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBoxAudio.Checked = true;
            this.checkBoxAudio.Location = new System.Drawing.Point(4, 56);
            this.checkBoxAudio.Name = "checkBoxAudio";
            this.checkBoxAudio.Size = new System.Drawing.Size(90, 21);
            this.checkBoxAudio.TabIndex = 3;
            this.checkBoxAudio.Text = "Audio on";
            this.checkBoxAudio.UseVisualStyleBackColor = true;
            this.checkBoxAudio.CheckedChanged += new System.EventHandler(this.checkBoxAudio_CheckedChanged);
            // 
            // buttonAudioMixer
            // 
            this.buttonAudioMixer.Location = new System.Drawing.Point(110, 54);
            this.buttonAudioMixer.Name = "buttonAudioMixer";
            this.buttonAudioMixer.Size = new System.Drawing.Size(118, 23);
            this.buttonAudioMixer.TabIndex = 4;
            this.buttonAudioMixer.Text = "Audio Mixer...";
            this.buttonAudioMixer.UseVisualStyleBackColor = true;
            this.buttonAudioMixer.Click += new System.EventHandler(this.buttonAudioMixer_Click);
            // 
            // groupBoxBackground
            // 
            this.groupBoxBackground.Location = new System.Drawing.Point(1000, 476);
            this.groupBoxBackground.Name = "groupBoxBackground";
            this.groupBoxBackground.Size = new System.Drawing.Size(238, 86);
            this.groupBoxBackground.TabIndex = 54;
            this.groupBoxBackground.TabStop = false;
            this.groupBoxBackground.Text = "Background";
            // 
            // radioBGNone
            // 
            this.radioBGNone.Checked = true;
            this.radioBGNone.Location = new System.Drawing.Point(8, 18);
            this.radioBGNone.Name = "radioBGNone";
            this.radioBGNone.Size = new System.Drawing.Size(72, 20);
            this.radioBGNone.TabIndex = 0;
            this.radioBGNone.TabStop = true;
            this.radioBGNone.Text = "None";
            this.radioBGNone.UseVisualStyleBackColor = true;
            this.radioBGNone.CheckedChanged += new System.EventHandler(this.radioBG_CheckedChanged);
            // 
            // radioBGColor
            // 
            this.radioBGColor.Location = new System.Drawing.Point(8, 40);
            this.radioBGColor.Name = "radioBGColor";
            this.radioBGColor.Size = new System.Drawing.Size(72, 20);
            this.radioBGColor.TabIndex = 1;
            this.radioBGColor.TabStop = true;
            this.radioBGColor.Text = "Colour";
            this.radioBGColor.UseVisualStyleBackColor = true;
            this.radioBGColor.CheckedChanged += new System.EventHandler(this.radioBG_CheckedChanged);
            // 
            // labelBackgroundColor
            // 
            this.labelBackgroundColor.BackColor = System.Drawing.Color.Black;
            this.labelBackgroundColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.labelBackgroundColor.Location = new System.Drawing.Point(84, 42);
            this.labelBackgroundColor.Name = "labelBackgroundColor";
            this.labelBackgroundColor.Size = new System.Drawing.Size(40, 16);
            this.labelBackgroundColor.TabIndex = 2;
            this.labelBackgroundColor.Click += new System.EventHandler(this.labelBackgroundColor_Click);
            // 
            // radioBGPicture
            // 
            this.radioBGPicture.Location = new System.Drawing.Point(8, 62);
            this.radioBGPicture.Name = "radioBGPicture";
            this.radioBGPicture.Size = new System.Drawing.Size(72, 20);
            this.radioBGPicture.TabIndex = 3;
            this.radioBGPicture.TabStop = true;
            this.radioBGPicture.Text = "Picture";
            this.radioBGPicture.UseVisualStyleBackColor = true;
            this.radioBGPicture.CheckedChanged += new System.EventHandler(this.radioBG_CheckedChanged);
            // 
            // buttonBackgroundBrowse
            // 
            this.buttonBackgroundBrowse.Location = new System.Drawing.Point(84, 59);
            this.buttonBackgroundBrowse.Name = "buttonBackgroundBrowse";
            this.buttonBackgroundBrowse.Size = new System.Drawing.Size(100, 23);
            this.buttonBackgroundBrowse.TabIndex = 4;
            this.buttonBackgroundBrowse.Text = "Browse...";
            this.buttonBackgroundBrowse.UseVisualStyleBackColor = true;
            this.buttonBackgroundBrowse.Click += new System.EventHandler(this.buttonBackgroundBrowse_Click);
            // 
            // labelOutput
            // 
            this.labelOutput.AutoEllipsis = true;
            this.labelOutput.Location = new System.Drawing.Point(758, 568);
            this.labelOutput.Name = "labelOutput";
            this.labelOutput.Size = new System.Drawing.Size(236, 16);
            this.labelOutput.TabIndex = 55;
            this.labelOutput.Text = "Out:";
            this.labelOutput.Visible = false;
            // 
            // labelOutputWMV
            // 
            this.labelOutputWMV.AutoEllipsis = true;
            this.labelOutputWMV.Location = new System.Drawing.Point(1000, 568);
            this.labelOutputWMV.Name = "labelOutputWMV";
            this.labelOutputWMV.Size = new System.Drawing.Size(238, 16);
            this.labelOutputWMV.TabIndex = 56;
            this.labelOutputWMV.Text = "Out: Windows Media";
            this.labelOutputWMV.Visible = false;
            // 
            // labelOutputDV
            // 
            this.labelOutputDV.AutoEllipsis = true;
            this.labelOutputDV.Location = new System.Drawing.Point(758, 586);
            this.labelOutputDV.Name = "labelOutputDV";
            this.labelOutputDV.Size = new System.Drawing.Size(236, 16);
            this.labelOutputDV.TabIndex = 57;
            this.labelOutputDV.Text = "Out: AVI DV File";
            this.labelOutputDV.Visible = false;
            // 
            // labelOutputMJPEG
            // 
            this.labelOutputMJPEG.AutoEllipsis = true;
            this.labelOutputMJPEG.Location = new System.Drawing.Point(1000, 586);
            this.labelOutputMJPEG.Name = "labelOutputMJPEG";
            this.labelOutputMJPEG.Size = new System.Drawing.Size(238, 16);
            this.labelOutputMJPEG.TabIndex = 58;
            this.labelOutputMJPEG.Text = "Out: AVI MJPEG File";
            this.labelOutputMJPEG.Visible = false;
            // 
            // labelOutRTMP
            // 
            this.labelOutRTMP.AutoEllipsis = true;
            this.labelOutRTMP.Location = new System.Drawing.Point(758, 604);
            this.labelOutRTMP.Name = "labelOutRTMP";
            this.labelOutRTMP.Size = new System.Drawing.Size(236, 16);
            this.labelOutRTMP.TabIndex = 59;
            this.labelOutRTMP.Text = "Out: RTMP";
            this.labelOutRTMP.Visible = false;
            // 
            // labelShortcut
            // 
            this.labelShortcut.ForeColor = System.Drawing.Color.Blue;
            this.labelShortcut.Location = new System.Drawing.Point(1000, 604);
            this.labelShortcut.Name = "labelShortcut";
            this.labelShortcut.Size = new System.Drawing.Size(238, 16);
            this.labelShortcut.TabIndex = 60;
            this.labelShortcut.Visible = false;
            // 
            // buttonCG
            // 
            this.buttonCG.Location = new System.Drawing.Point(1138, 640);
            this.buttonCG.Name = "buttonCG";
            this.buttonCG.Size = new System.Drawing.Size(100, 23);
            this.buttonCG.TabIndex = 61;
            this.buttonCG.Text = "CG >>";
            this.buttonCG.UseVisualStyleBackColor = true;
            this.buttonCG.Click += new System.EventHandler(this.buttonCG_Click);
            // 
            // panel7
            // 
            this.panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel7.Location = new System.Drawing.Point(1250, 28);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(300, 118);
            this.panel7.TabIndex = 62;
            // 
            // label18
            // 
            this.label18.Location = new System.Drawing.Point(4, 4);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(288, 16);
            this.label18.TabIndex = 0;
            this.label18.Text = "Character generator";
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(4, 28);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(56, 16);
            this.label10.TabIndex = 1;
            this.label10.Text = "Channel:";
            // 
            // comboBoxCG_Channel
            // 
            this.comboBoxCG_Channel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxCG_Channel.Items.AddRange(new object[] {
            "Output Channel"});
            this.comboBoxCG_Channel.Location = new System.Drawing.Point(62, 25);
            this.comboBoxCG_Channel.Name = "comboBoxCG_Channel";
            this.comboBoxCG_Channel.Size = new System.Drawing.Size(230, 21);
            this.comboBoxCG_Channel.TabIndex = 2;
            // 
            // buttonCGConfig
            // 
            this.buttonCGConfig.Location = new System.Drawing.Point(4, 52);
            this.buttonCGConfig.Name = "buttonCGConfig";
            this.buttonCGConfig.Size = new System.Drawing.Size(140, 23);
            this.buttonCGConfig.TabIndex = 3;
            this.buttonCGConfig.Text = "CG Window...";
            this.buttonCGConfig.UseVisualStyleBackColor = true;
            this.buttonCGConfig.Click += new System.EventHandler(this.buttonCGConfig_Click);
            // 
            // buttonCGShowPP
            // 
            this.buttonCGShowPP.Location = new System.Drawing.Point(150, 52);
            this.buttonCGShowPP.Name = "buttonCGShowPP";
            this.buttonCGShowPP.Size = new System.Drawing.Size(142, 23);
            this.buttonCGShowPP.TabIndex = 4;
            this.buttonCGShowPP.Text = "Properties Page...";
            this.buttonCGShowPP.UseVisualStyleBackColor = true;
            this.buttonCGShowPP.Click += new System.EventHandler(this.buttonCGShowPP_Click);
            // 
            // checkBoxCGDemo
            // 
            this.checkBoxCGDemo.Location = new System.Drawing.Point(4, 84);
            this.checkBoxCGDemo.Name = "checkBoxCGDemo";
            this.checkBoxCGDemo.Size = new System.Drawing.Size(110, 21);
            this.checkBoxCGDemo.TabIndex = 5;
            this.checkBoxCGDemo.Text = "Demo mode";
            this.checkBoxCGDemo.UseVisualStyleBackColor = true;
            this.checkBoxCGDemo.CheckedChanged += new System.EventHandler(this.checkBoxCGDemo_CheckedChanged);
            // 
            // labelWarn
            // 
            this.labelWarn.ForeColor = System.Drawing.Color.Maroon;
            this.labelWarn.Location = new System.Drawing.Point(116, 80);
            this.labelWarn.Name = "labelWarn";
            this.labelWarn.Size = new System.Drawing.Size(176, 30);
            this.labelWarn.TabIndex = 6;
            this.labelWarn.Text = "A change of demo mode takes effect after a restart.";
            // 
            // panelTemplate
            // 
            this.panelTemplate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTemplate.Location = new System.Drawing.Point(1250, 150);
            this.panelTemplate.Name = "panelTemplate";
            this.panelTemplate.Size = new System.Drawing.Size(300, 470);
            this.panelTemplate.TabIndex = 63;
            // 
            // label28
            // 
            this.label28.Location = new System.Drawing.Point(4, 6);
            this.label28.Name = "label28";
            this.label28.Size = new System.Drawing.Size(60, 16);
            this.label28.TabIndex = 0;
            this.label28.Text = "Template:";
            // 
            // comboBoxCGDemoFile
            // 
            this.comboBoxCGDemoFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxCGDemoFile.Location = new System.Drawing.Point(66, 3);
            this.comboBoxCGDemoFile.Name = "comboBoxCGDemoFile";
            this.comboBoxCGDemoFile.Size = new System.Drawing.Size(226, 21);
            this.comboBoxCGDemoFile.TabIndex = 1;
            // 
            // buttonCGLoad
            // 
            this.buttonCGLoad.Location = new System.Drawing.Point(192, 30);
            this.buttonCGLoad.Name = "buttonCGLoad";
            this.buttonCGLoad.Size = new System.Drawing.Size(100, 23);
            this.buttonCGLoad.TabIndex = 2;
            this.buttonCGLoad.Text = "Load";
            this.buttonCGLoad.UseVisualStyleBackColor = true;
            this.buttonCGLoad.Click += new System.EventHandler(this.buttonCGLoad_Click);
            // 
            // label25
            // 
            this.label25.Location = new System.Drawing.Point(4, 60);
            this.label25.Name = "label25";
            this.label25.Size = new System.Drawing.Size(288, 16);
            this.label25.TabIndex = 3;
            this.label25.Text = "Compositions:";
            // 
            // checkBoxCGLogo
            // 
            this.checkBoxCGLogo.Location = new System.Drawing.Point(4, 80);
            this.checkBoxCGLogo.Name = "checkBoxCGLogo";
            this.checkBoxCGLogo.Size = new System.Drawing.Size(130, 21);
            this.checkBoxCGLogo.TabIndex = 4;
            this.checkBoxCGLogo.Text = "Logo";
            this.checkBoxCGLogo.UseVisualStyleBackColor = true;
            this.checkBoxCGLogo.CheckedChanged += new System.EventHandler(this.checkBoxCGLogo_CheckedChanged);
            // 
            // checkBoxCGTitle
            // 
            this.checkBoxCGTitle.Location = new System.Drawing.Point(4, 106);
            this.checkBoxCGTitle.Name = "checkBoxCGTitle";
            this.checkBoxCGTitle.Size = new System.Drawing.Size(60, 21);
            this.checkBoxCGTitle.TabIndex = 5;
            this.checkBoxCGTitle.Text = "Title";
            this.checkBoxCGTitle.UseVisualStyleBackColor = true;
            this.checkBoxCGTitle.CheckedChanged += new System.EventHandler(this.checkBoxCGTitle_CheckedChanged);
            // 
            // textBoxTitle
            // 
            this.textBoxTitle.Location = new System.Drawing.Point(66, 106);
            this.textBoxTitle.Name = "textBoxTitle";
            this.textBoxTitle.Size = new System.Drawing.Size(150, 20);
            this.textBoxTitle.TabIndex = 6;
            // 
            // buttonCGChangeTitle
            // 
            this.buttonCGChangeTitle.Location = new System.Drawing.Point(220, 105);
            this.buttonCGChangeTitle.Name = "buttonCGChangeTitle";
            this.buttonCGChangeTitle.Size = new System.Drawing.Size(72, 23);
            this.buttonCGChangeTitle.TabIndex = 7;
            this.buttonCGChangeTitle.Text = "Change";
            this.buttonCGChangeTitle.UseVisualStyleBackColor = true;
            this.buttonCGChangeTitle.Click += new System.EventHandler(this.buttonCGChangeTitle_Click);
            // 
            // checkBoxCGStocks
            // 
            this.checkBoxCGStocks.Location = new System.Drawing.Point(4, 134);
            this.checkBoxCGStocks.Name = "checkBoxCGStocks";
            this.checkBoxCGStocks.Size = new System.Drawing.Size(130, 21);
            this.checkBoxCGStocks.TabIndex = 8;
            this.checkBoxCGStocks.Text = "Stocks / weather";
            this.checkBoxCGStocks.UseVisualStyleBackColor = true;
            this.checkBoxCGStocks.CheckedChanged += new System.EventHandler(this.checkBoxCGStocks_CheckedChanged);
            // 
            // buttonCGBrowseStocks
            // 
            this.buttonCGBrowseStocks.Location = new System.Drawing.Point(140, 133);
            this.buttonCGBrowseStocks.Name = "buttonCGBrowseStocks";
            this.buttonCGBrowseStocks.Size = new System.Drawing.Size(74, 23);
            this.buttonCGBrowseStocks.TabIndex = 9;
            this.buttonCGBrowseStocks.Text = "Stocks...";
            this.buttonCGBrowseStocks.UseVisualStyleBackColor = true;
            this.buttonCGBrowseStocks.Click += new System.EventHandler(this.buttonCGBrowseStocks_Click);
            // 
            // buttonCGBrowseWeather
            // 
            this.buttonCGBrowseWeather.Location = new System.Drawing.Point(218, 133);
            this.buttonCGBrowseWeather.Name = "buttonCGBrowseWeather";
            this.buttonCGBrowseWeather.Size = new System.Drawing.Size(74, 23);
            this.buttonCGBrowseWeather.TabIndex = 10;
            this.buttonCGBrowseWeather.Text = "Weather...";
            this.buttonCGBrowseWeather.UseVisualStyleBackColor = true;
            this.buttonCGBrowseWeather.Click += new System.EventHandler(this.buttonCGBrowseWeather_Click);
            // 
            // checkBoxCGNews
            // 
            this.checkBoxCGNews.Location = new System.Drawing.Point(4, 162);
            this.checkBoxCGNews.Name = "checkBoxCGNews";
            this.checkBoxCGNews.Size = new System.Drawing.Size(130, 21);
            this.checkBoxCGNews.TabIndex = 11;
            this.checkBoxCGNews.Text = "News";
            this.checkBoxCGNews.UseVisualStyleBackColor = true;
            this.checkBoxCGNews.CheckedChanged += new System.EventHandler(this.checkBoxCGNews_CheckedChanged);
            // 
            // buttonCGBrowseNews
            // 
            this.buttonCGBrowseNews.Location = new System.Drawing.Point(218, 161);
            this.buttonCGBrowseNews.Name = "buttonCGBrowseNews";
            this.buttonCGBrowseNews.Size = new System.Drawing.Size(74, 23);
            this.buttonCGBrowseNews.TabIndex = 12;
            this.buttonCGBrowseNews.Text = "News...";
            this.buttonCGBrowseNews.UseVisualStyleBackColor = true;
            this.buttonCGBrowseNews.Click += new System.EventHandler(this.buttonCGBrowseNews_Click);
            // 
            // label19
            // 
            this.label19.Location = new System.Drawing.Point(4, 194);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(70, 16);
            this.label19.TabIndex = 13;
            this.label19.Text = "Enter time:";
            // 
            // numericEnterTime
            // 
            this.numericEnterTime.DecimalPlaces = 1;
            this.numericEnterTime.Increment = new decimal(new int[] {
            1,
            0,
            0,
            65536});
            this.numericEnterTime.Location = new System.Drawing.Point(76, 192);
            this.numericEnterTime.Maximum = new decimal(new int[] {
            60,
            0,
            0,
            0});
            this.numericEnterTime.Name = "numericEnterTime";
            this.numericEnterTime.Size = new System.Drawing.Size(60, 20);
            this.numericEnterTime.TabIndex = 14;
            this.numericEnterTime.Value = new decimal(new int[] {
            5,
            0,
            0,
            65536});
            // 
            // label20
            // 
            this.label20.Location = new System.Drawing.Point(140, 194);
            this.label20.Name = "label20";
            this.label20.Size = new System.Drawing.Size(16, 16);
            this.label20.TabIndex = 15;
            this.label20.Text = "s";
            // 
            // label21
            // 
            this.label21.Location = new System.Drawing.Point(160, 194);
            this.label21.Name = "label21";
            this.label21.Size = new System.Drawing.Size(64, 16);
            this.label21.TabIndex = 16;
            this.label21.Text = "Show time:";
            // 
            // numericShowTime
            // 
            this.numericShowTime.DecimalPlaces = 1;
            this.numericShowTime.Increment = new decimal(new int[] {
            5,
            0,
            0,
            65536});
            this.numericShowTime.Location = new System.Drawing.Point(226, 192);
            this.numericShowTime.Maximum = new decimal(new int[] {
            600,
            0,
            0,
            0});
            this.numericShowTime.Name = "numericShowTime";
            this.numericShowTime.Size = new System.Drawing.Size(50, 20);
            this.numericShowTime.TabIndex = 17;
            this.numericShowTime.Value = new decimal(new int[] {
            5,
            0,
            0,
            0});
            // 
            // label22
            // 
            this.label22.Location = new System.Drawing.Point(278, 194);
            this.label22.Name = "label22";
            this.label22.Size = new System.Drawing.Size(16, 16);
            this.label22.TabIndex = 18;
            this.label22.Text = "s";
            // 
            // label26
            // 
            this.label26.Location = new System.Drawing.Point(4, 224);
            this.label26.Name = "label26";
            this.label26.Size = new System.Drawing.Size(288, 16);
            this.label26.TabIndex = 19;
            this.label26.Text = "Banner:";
            // 
            // label23
            // 
            this.label23.Location = new System.Drawing.Point(4, 247);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(50, 16);
            this.label23.TabIndex = 20;
            this.label23.Text = "Title:";
            // 
            // textBoxBannerTitle
            // 
            this.textBoxBannerTitle.Location = new System.Drawing.Point(56, 244);
            this.textBoxBannerTitle.Name = "textBoxBannerTitle";
            this.textBoxBannerTitle.Size = new System.Drawing.Size(236, 20);
            this.textBoxBannerTitle.TabIndex = 21;
            // 
            // label24
            // 
            this.label24.Location = new System.Drawing.Point(4, 273);
            this.label24.Name = "label24";
            this.label24.Size = new System.Drawing.Size(50, 16);
            this.label24.TabIndex = 22;
            this.label24.Text = "Text:";
            // 
            // textBoxBannerContent
            // 
            this.textBoxBannerContent.AcceptsReturn = true;
            this.textBoxBannerContent.AcceptsTab = true;
            this.textBoxBannerContent.Location = new System.Drawing.Point(56, 270);
            this.textBoxBannerContent.Multiline = true;
            this.textBoxBannerContent.Name = "textBoxBannerContent";
            this.textBoxBannerContent.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.textBoxBannerContent.Size = new System.Drawing.Size(236, 120);
            this.textBoxBannerContent.TabIndex = 23;
            // 
            // buttonCGShowBanner
            // 
            this.buttonCGShowBanner.Location = new System.Drawing.Point(192, 396);
            this.buttonCGShowBanner.Name = "buttonCGShowBanner";
            this.buttonCGShowBanner.Size = new System.Drawing.Size(100, 23);
            this.buttonCGShowBanner.TabIndex = 24;
            this.buttonCGShowBanner.Text = "Show Banner";
            this.buttonCGShowBanner.UseVisualStyleBackColor = true;
            this.buttonCGShowBanner.Click += new System.EventHandler(this.buttonCGShowBanner_Click);
            // 
            // label27
            // 
            this.label27.Location = new System.Drawing.Point(4, 426);
            this.label27.Name = "label27";
            this.label27.Size = new System.Drawing.Size(288, 30);
            this.label27.TabIndex = 25;
            this.label27.Text = "Templates (*.ml-cgc) are listed from the CG demo folder; <Browse> opens any file.";
            // 
            // labelHelp
            // 
            this.labelHelp.AutoSize = true;
            this.labelHelp.BackColor = System.Drawing.SystemColors.Info;
            this.labelHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.labelHelp.Location = new System.Drawing.Point(365, 59);
            this.labelHelp.Name = "labelHelp";
            this.labelHelp.Size = new System.Drawing.Size(300, 30);
            this.labelHelp.TabIndex = 64;
            this.labelHelp.Visible = false;
            // 
            // labelSrcRect
            // 
            this.labelSrcRect.BackColor = System.Drawing.Color.Transparent;
            this.labelSrcRect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.labelSrcRect.Location = new System.Drawing.Point(0, 0);
            this.labelSrcRect.Name = "labelSrcRect";
            this.labelSrcRect.Size = new System.Drawing.Size(1, 1);
            this.labelSrcRect.TabIndex = 65;
            this.labelSrcRect.Visible = false;
            // 
            // labelDstRect
            // 
            this.labelDstRect.BackColor = System.Drawing.Color.Transparent;
            this.labelDstRect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.labelDstRect.Location = new System.Drawing.Point(0, 0);
            this.labelDstRect.Name = "labelDstRect";
            this.labelDstRect.Size = new System.Drawing.Size(1, 1);
            this.labelDstRect.TabIndex = 66;
            this.labelDstRect.Visible = false;
            // 
            // panelInputs children
            // 
            this.panelInputs.Controls.Add(this.listDevices);
            this.panelInputs.Controls.Add(this.label3);
            this.panelInputs.Controls.Add(this.comboVidInputs);
            this.panelInputs.Controls.Add(this.buttonAdd);
            this.panelInputs.Controls.Add(this.label4);
            this.panelInputs.Controls.Add(this.comboAudInputs);
            this.panelInputs.Controls.Add(this.checkBoxUseAudio);
            this.panelInputs.Controls.Add(this.label14);
            this.panelInputs.Controls.Add(this.comboBoxSinks);
            this.panelInputs.Controls.Add(this.buttonAddSink);
            this.panelInputs.Controls.Add(this.label30);
            this.panelInputs.Controls.Add(this.textBoxFile);
            this.panelInputs.Controls.Add(this.buttonBrowse);
            this.panelInputs.Controls.Add(this.buttonAddFile);
            this.panelInputs.Controls.Add(this.buttonAddFake);
            this.panelInputs.Controls.Add(this.buttonRemove);
            this.panelInputs.Controls.Add(this.buttonRemoveAll);
            this.panelInputs.Controls.Add(this.label13);
            this.panelInputs.Controls.Add(this.comboRes);
            this.panelInputs.Controls.Add(this.label9);
            this.panelInputs.Controls.Add(this.comboFCC);
            this.panelInputs.Controls.Add(this.checkBoxUseCG);
            this.panelInputs.Controls.Add(this.buttonApply);
            this.panelInputs.Controls.Add(this.buttonClose);
            // 
            // groupInputStreamProps children
            // 
            this.groupInputStreamProps.Controls.Add(this.buttonStreamUp);
            this.groupInputStreamProps.Controls.Add(this.buttonStreamDown);
            this.groupInputStreamProps.Controls.Add(this.buttonProps);
            this.groupInputStreamProps.Controls.Add(this.buttonChroma);
            // 
            // panelFiles children
            // 
            this.panelFiles.Controls.Add(this.labelFileName);
            this.panelFiles.Controls.Add(this.trackBarFilePos);
            this.panelFiles.Controls.Add(this.buttonPlayPause);
            this.panelFiles.Controls.Add(this.buttonRewind);
            this.panelFiles.Controls.Add(this.checkBoxLoop);
            this.panelFiles.Controls.Add(this.buttonChangeName);
            this.panelFiles.Controls.Add(this.labelPosCur);
            // 
            // panelStream1 children
            // 
            // 
            // panel1 children
            // 
            this.panel1.Controls.Add(this.labelLevelL1);
            this.panel1.Controls.Add(this.labelLevelR1);
            // 
            // panelStream2 children
            // 
            // 
            // panel2 children
            // 
            this.panel2.Controls.Add(this.labelLevelL2);
            this.panel2.Controls.Add(this.labelLevelR2);
            // 
            // panelStream3 children
            // 
            // 
            // panel4 children
            // 
            this.panel4.Controls.Add(this.labelLevelL3);
            this.panel4.Controls.Add(this.labelLevelR3);
            // 
            // panelStream4 children
            // 
            // 
            // panel5 children
            // 
            this.panel5.Controls.Add(this.labelLevelL4);
            this.panel5.Controls.Add(this.labelLevelR4);
            // 
            // panel6 children
            // 
            this.panel6.Controls.Add(this.labelMainLevelL);
            this.panel6.Controls.Add(this.labelMainLevelR);
            // 
            // panel3 children
            // 
            this.panel3.Controls.Add(this.label5);
            this.panel3.Controls.Add(this.checkOutput);
            this.panel3.Controls.Add(this.comboOutput);
            this.panel3.Controls.Add(this.label6);
            this.panel3.Controls.Add(this.comboBoxKeyType);
            this.panel3.Controls.Add(this.label8);
            this.panel3.Controls.Add(this.comboBoxKeyInput);
            this.panel3.Controls.Add(this.labelOutBuffers);
            this.panel3.Controls.Add(this.checkBoxWMVFile);
            this.panel3.Controls.Add(this.textBoxWMVFile);
            this.panel3.Controls.Add(this.buttonWMVBrowse);
            this.panel3.Controls.Add(this.checkBoxHTTP);
            this.panel3.Controls.Add(this.numericPort);
            this.panel3.Controls.Add(this.label32);
            this.panel3.Controls.Add(this.numericBitrate);
            this.panel3.Controls.Add(this.label33);
            this.panel3.Controls.Add(this.checkBoxMMS);
            this.panel3.Controls.Add(this.textServerURL);
            this.panel3.Controls.Add(this.checkBoxProfile);
            this.panel3.Controls.Add(this.textBoxProfile);
            this.panel3.Controls.Add(this.buttonBrowseProfile);
            this.panel3.Controls.Add(this.checkBoxDV);
            this.panel3.Controls.Add(this.textBoxDV);
            this.panel3.Controls.Add(this.buttonDVBrowse);
            this.panel3.Controls.Add(this.checkBoxAVIMJPEG);
            this.panel3.Controls.Add(this.textBoxMJPEG);
            this.panel3.Controls.Add(this.buttonMJPGBrowse);
            this.panel3.Controls.Add(this.checkBoxRTMP);
            this.panel3.Controls.Add(this.textBoxRTMPLink);
            // 
            // panelPreview children
            // 
            // 
            // groupBox4 children
            // 
            this.groupBox4.Controls.Add(this.labelTransFrom);
            this.groupBox4.Controls.Add(this.comboBoxTransTo);
            this.groupBox4.Controls.Add(this.label7);
            this.groupBox4.Controls.Add(this.comboTrans);
            this.groupBox4.Controls.Add(this.checkBothTrans);
            this.groupBox4.Controls.Add(this.buttonMakeTrans);
            // 
            // panelAudio children
            // 
            this.panelAudio.Controls.Add(this.label17);
            this.panelAudio.Controls.Add(this.labelAudioVolume);
            this.panelAudio.Controls.Add(this.trackBarAudio);
            this.panelAudio.Controls.Add(this.checkBoxAudio);
            this.panelAudio.Controls.Add(this.buttonAudioMixer);
            // 
            // groupBoxBackground children
            // 
            this.groupBoxBackground.Controls.Add(this.radioBGNone);
            this.groupBoxBackground.Controls.Add(this.radioBGColor);
            this.groupBoxBackground.Controls.Add(this.labelBackgroundColor);
            this.groupBoxBackground.Controls.Add(this.radioBGPicture);
            this.groupBoxBackground.Controls.Add(this.buttonBackgroundBrowse);
            // 
            // panel7 children
            // 
            this.panel7.Controls.Add(this.label18);
            this.panel7.Controls.Add(this.label10);
            this.panel7.Controls.Add(this.comboBoxCG_Channel);
            this.panel7.Controls.Add(this.buttonCGConfig);
            this.panel7.Controls.Add(this.buttonCGShowPP);
            this.panel7.Controls.Add(this.checkBoxCGDemo);
            this.panel7.Controls.Add(this.labelWarn);
            // 
            // panelTemplate children
            // 
            this.panelTemplate.Controls.Add(this.label28);
            this.panelTemplate.Controls.Add(this.comboBoxCGDemoFile);
            this.panelTemplate.Controls.Add(this.buttonCGLoad);
            this.panelTemplate.Controls.Add(this.label25);
            this.panelTemplate.Controls.Add(this.checkBoxCGLogo);
            this.panelTemplate.Controls.Add(this.checkBoxCGTitle);
            this.panelTemplate.Controls.Add(this.textBoxTitle);
            this.panelTemplate.Controls.Add(this.buttonCGChangeTitle);
            this.panelTemplate.Controls.Add(this.checkBoxCGStocks);
            this.panelTemplate.Controls.Add(this.buttonCGBrowseStocks);
            this.panelTemplate.Controls.Add(this.buttonCGBrowseWeather);
            this.panelTemplate.Controls.Add(this.checkBoxCGNews);
            this.panelTemplate.Controls.Add(this.buttonCGBrowseNews);
            this.panelTemplate.Controls.Add(this.label19);
            this.panelTemplate.Controls.Add(this.numericEnterTime);
            this.panelTemplate.Controls.Add(this.label20);
            this.panelTemplate.Controls.Add(this.label21);
            this.panelTemplate.Controls.Add(this.numericShowTime);
            this.panelTemplate.Controls.Add(this.label22);
            this.panelTemplate.Controls.Add(this.label26);
            this.panelTemplate.Controls.Add(this.label23);
            this.panelTemplate.Controls.Add(this.textBoxBannerTitle);
            this.panelTemplate.Controls.Add(this.label24);
            this.panelTemplate.Controls.Add(this.textBoxBannerContent);
            this.panelTemplate.Controls.Add(this.buttonCGShowBanner);
            this.panelTemplate.Controls.Add(this.label27);
            // 
            // columnNo
            // 
            this.columnNo.Text = "No";
            this.columnNo.Width = 30;
            // 
            // columnVidDevice
            // 
            this.columnVidDevice.Text = "Video";
            this.columnVidDevice.Width = 120;
            // 
            // columnAudDevice
            // 
            this.columnAudDevice.Text = "Audio";
            this.columnAudDevice.Width = 80;
            // 
            // columnRes
            // 
            this.columnRes.Text = "Format";
            this.columnRes.Width = 120;
            // 
            // columnHeader0
            // 
            this.columnHeader0.Text = "Stream";
            this.columnHeader0.Width = 80;
            // 
            // columnHeader1
            // 
            this.columnHeader1.Text = "Source";
            this.columnHeader1.Width = 90;
            // 
            // columnHeader2
            // 
            this.columnHeader2.Text = "Target";
            this.columnHeader2.Width = 90;
            // 
            // columnHeader3
            // 
            this.columnHeader3.Text = "Alpha";
            this.columnHeader3.Width = 50;
            // 
            // columnHeaderName
            // 
            this.columnHeaderName.Text = "Name";
            this.columnHeaderName.Width = 100;
            // 
            // columnHeaderHotKey
            // 
            this.columnHeaderHotKey.Text = "Hot Key";
            this.columnHeaderHotKey.Width = 60;
            // 
            // columnHeaderDesc
            // 
            this.columnHeaderDesc.Text = "Description";
            this.columnHeaderDesc.Width = 150;
            // 
            // imageList1
            // 
            this.imageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit;
            this.imageList1.ImageSize = new System.Drawing.Size(16, 16);
            this.imageList1.TransparentColor = System.Drawing.Color.Transparent;
            // Blank placeholders: "device" for live inputs, "wmp" for files without an icon, and index 2 for scenes.
            this.imageList1.Images.Add("device", new System.Drawing.Bitmap(16, 16));
            this.imageList1.Images.Add("wmp", new System.Drawing.Bitmap(16, 16));
            this.imageList1.Images.Add("scene", new System.Drawing.Bitmap(16, 16));
            // 
            // timerStart
            // 
            this.timerStart.Enabled = true;
            this.timerStart.Interval = 100;
            this.timerStart.Tick += new System.EventHandler(this.timerStart_Tick);
            // 
            // timerPos
            // 
            this.timerPos.Interval = 200;
            this.timerPos.Tick += new System.EventHandler(this.timerPos_Tick);
            // 
            // timerAudioLevel_n_BuffStat
            // 
            this.timerAudioLevel_n_BuffStat.Interval = 100;
            this.timerAudioLevel_n_BuffStat.Tick += new System.EventHandler(this.timerAudioLevel_Tick);
            // 
            // timerDLOutput
            // 
            this.timerDLOutput.Interval = 500;
            this.timerDLOutput.Tick += new System.EventHandler(this.timerDLOutput_Tick);
            // 
            // timerShortcut
            // 
            this.timerShortcut.Interval = 2000;
            this.timerShortcut.Tick += new System.EventHandler(this.timerShortcut_Tick);
            // 
            // timerDemo
            // 
            this.timerDemo.Interval = 6000;
            this.timerDemo.Tick += new System.EventHandler(this.timerDemo_Tick);
            // 
            // openFileSource
            // 
            this.openFileSource.Filter = "Media Files|*.avi;*.mpg;*.mpeg;*.wmv;*.asf;*.mp4;*.mov;*.mkv;*.mp3;*.wav|All Files (*.*)|*.*";
            this.openFileSource.Title = "Select a file to add";
            // 
            // openFileBackground
            // 
            this.openFileBackground.Filter = "Images (*.bmp;*.jpg;*.jpeg)|*.bmp;*.jpg;*.jpeg|All Files (*.*)|*.*";
            // 
            // openFileProfile
            // 
            this.openFileProfile.Filter = "Windows Media Profiles (*.prx)|*.prx|All Files (*.*)|*.*";
            // 
            // openFileImage
            // 
            this.openFileImage.Filter = "Images (*.bmp;*.jpg;*.png)|*.bmp;*.jpg;*.png|All Files (*.*)|*.*";
            // 
            // saveFileWMV
            // 
            this.saveFileWMV.DefaultExt = "wmv";
            this.saveFileWMV.Filter = "Windows Media Files (*.wmv)|*.wmv|All Files (*.*)|*.*";
            // 
            // saveFileDV
            // 
            this.saveFileDV.DefaultExt = "avi";
            this.saveFileDV.Filter = "AVI Files (*.avi)|*.avi|All Files (*.*)|*.*";
            // 
            // colorBackground
            // 
            this.colorBackground.FullOpen = true;
            // 
            // Form1
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(1246, 692);
            this.Controls.Add(this.panelInputs);
            this.Controls.Add(this.labelHelp);
            this.Controls.Add(this.labelSrcRect);
            this.Controls.Add(this.labelDstRect);
            this.Controls.Add(this.labelShortcut);
            this.Controls.Add(this.buttonConfig);
            this.Controls.Add(this.groupInputStreamProps);
            this.Controls.Add(this.panelFiles);
            this.Controls.Add(this.label15);
            this.Controls.Add(this.listRects);
            this.Controls.Add(this.buttonAddRect);
            this.Controls.Add(this.buttonChangeRect);
            this.Controls.Add(this.buttonRemoveRect);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.listScene);
            this.Controls.Add(this.buttonAddScene);
            this.Controls.Add(this.buttonRemoveScene);
            this.Controls.Add(this.buttonApplyScene);
            this.Controls.Add(this.buttonDemo);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.numericSceneChnageTime);
            this.Controls.Add(this.checkBoxRearrangeScene);
            this.Controls.Add(this.panelStream1);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.checkStream1);
            this.Controls.Add(this.buttonSkipFrames1);
            this.Controls.Add(this.labelStreamBuf1);
            this.Controls.Add(this.labelStreamPos1);
            this.Controls.Add(this.panelStream2);
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.checkStream2);
            this.Controls.Add(this.buttonSkipFrames2);
            this.Controls.Add(this.labelStreamBuf2);
            this.Controls.Add(this.labelStreamPos2);
            this.Controls.Add(this.panelStream3);
            this.Controls.Add(this.panel4);
            this.Controls.Add(this.checkStream3);
            this.Controls.Add(this.buttonSkipFrames3);
            this.Controls.Add(this.labelStreamBuf3);
            this.Controls.Add(this.labelStreamPos3);
            this.Controls.Add(this.panelStream4);
            this.Controls.Add(this.panel5);
            this.Controls.Add(this.checkStream4);
            this.Controls.Add(this.buttonSkipFrames4);
            this.Controls.Add(this.labelStreamBuf4);
            this.Controls.Add(this.labelStreamPos4);
            this.Controls.Add(this.panel6);
            this.Controls.Add(this.label34);
            this.Controls.Add(this.label35);
            this.Controls.Add(this.panel3);
            this.Controls.Add(this.panelPreview);
            this.Controls.Add(this.checkKeepAspect);
            this.Controls.Add(this.checkBoxVideo);
            this.Controls.Add(this.buttonFullScreen);
            this.Controls.Add(this.buttonPreview);
            this.Controls.Add(this.buttonBitmap);
            this.Controls.Add(this.groupBox4);
            this.Controls.Add(this.panelAudio);
            this.Controls.Add(this.groupBoxBackground);
            this.Controls.Add(this.labelOutput);
            this.Controls.Add(this.labelOutputWMV);
            this.Controls.Add(this.labelOutputDV);
            this.Controls.Add(this.labelOutputMJPEG);
            this.Controls.Add(this.labelOutRTMP);
            this.Controls.Add(this.buttonCG);
            this.Controls.Add(this.panel7);
            this.Controls.Add(this.panelTemplate);
            this.Controls.Add(this.menuStrip1);
            this.MainMenuStrip = this.menuStrip1;
            this.Name = "Form1";
            // Shown only after the start dialog returns (timerStart_Tick sets it back to full).
            this.Opacity = 0;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Vision Mixer";
            this.Closing += new System.ComponentModel.CancelEventHandler(this.Form1_Closing);
            this.Load += new System.EventHandler(this.Form1_Load);
            this.MouseDown += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseDown);
            this.MouseUp += new System.Windows.Forms.MouseEventHandler(this.Form1_MouseUp);
            this.menuStrip1.ResumeLayout(false);
            this.menuStrip1.PerformLayout();
            this.panelInputs.ResumeLayout(false);
            this.panelInputs.PerformLayout();
            this.groupInputStreamProps.ResumeLayout(false);
            this.groupInputStreamProps.PerformLayout();
            this.panelFiles.ResumeLayout(false);
            this.panelFiles.PerformLayout();
            this.panelStream1.ResumeLayout(false);
            this.panelStream1.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.panelStream2.ResumeLayout(false);
            this.panelStream2.PerformLayout();
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.panelStream3.ResumeLayout(false);
            this.panelStream3.PerformLayout();
            this.panel4.ResumeLayout(false);
            this.panel4.PerformLayout();
            this.panelStream4.ResumeLayout(false);
            this.panelStream4.PerformLayout();
            this.panel5.ResumeLayout(false);
            this.panel5.PerformLayout();
            this.panel6.ResumeLayout(false);
            this.panel6.PerformLayout();
            this.panel3.ResumeLayout(false);
            this.panel3.PerformLayout();
            this.panelPreview.ResumeLayout(false);
            this.panelPreview.PerformLayout();
            this.groupBox4.ResumeLayout(false);
            this.groupBox4.PerformLayout();
            this.panelAudio.ResumeLayout(false);
            this.panelAudio.PerformLayout();
            this.groupBoxBackground.ResumeLayout(false);
            this.groupBoxBackground.PerformLayout();
            this.panel7.ResumeLayout(false);
            this.panel7.PerformLayout();
            this.panelTemplate.ResumeLayout(false);
            this.panelTemplate.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarFilePos)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericSceneChnageTime)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericPort)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericBitrate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarAudio)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericEnterTime)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericShowTime)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        #endregion
    }
}
