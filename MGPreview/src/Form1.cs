/*
 * Lets the user pick a MultiGraph object from the system list, render its video and audio into
 * panelPreview on chosen output devices, and optionally record the same object to an MPEG-2 file.
 * Form1_Load creates three engine objects: an info object that enumerates sinks, a preview object
 * and a capture object. UpdateSinkList stores each sink object in its list item's Tag, and
 * buttonConnect_Click hands that Tag to both the preview and the capture object, either through
 * Init on a fresh object or through ConnectToObject on one already set up. Disconnect, device
 * changes and form closing call Close. While capturing, timerCapture polls statistics, and Stop
 * reconnects the preview through buttonConnect_Click.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.IO;
using System.Diagnostics;
using MGCORELib;
using MPEGCAPTURELib;

namespace MGPreview
{
	/// <summary>
	/// Summary description for Form1.
	/// </summary>
	public class Form1 : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Label label4;
		private System.Windows.Forms.PictureBox pictureBox1;
		private System.Windows.Forms.CheckBox checkKeepAspect;
		private System.Windows.Forms.Button buttonFullScreen;
		private System.Windows.Forms.Panel panelAudio;
		private System.Windows.Forms.TrackBar trackBarAudio;
		private System.Windows.Forms.Label labelAudioVolume;
		private System.Windows.Forms.CheckBox checkBoxAudio;
		private System.Windows.Forms.Panel panelPreview;
		private System.Windows.Forms.ListView listSinks;
		private System.Windows.Forms.ColumnHeader columnSinkName;
		private System.Windows.Forms.ColumnHeader columnMedia;
		private System.Windows.Forms.ColumnHeader columnState;
		private System.Windows.Forms.Button buttonConnect;
		private System.Windows.Forms.Button buttonDisconnect;
		private System.Windows.Forms.Button buttonRefresh;
        private System.Windows.Forms.ColumnHeader columnType;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.ComboBox comboVidDevice;
        private System.Windows.Forms.ComboBox comboAudDevice;
        private System.Windows.Forms.Label label2;
        private Panel panelMPEG;
        private Label label3;
        private Button buttonSwitch;
        private Button buttonStop;
        private Button buttonStart;
        private Button buttonProps;
        private CheckBox checkBoxAddTime;
        private Label labelMPEG;
        private SaveFileDialog saveFileMPEG;
        private Timer timerCapture;
        private CheckBox checkBoxLive;
        private CheckBox checkBoxVideo;
        private CheckBox checkBoxDirect;
        private CheckBox checkBoxCapture_w_Preview;
        private Label labelOutBuffers;

		/// <summary>
		/// Holds timerCapture, which InitializeComponent creates with this container, so Dispose
		/// disposes the timer along with it.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public Form1()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Disposes only designer components when disposing is true. The engine objects are closed
		/// in Form1_FormClosed, not here.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form1));
            this.label4 = new System.Windows.Forms.Label();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.checkKeepAspect = new System.Windows.Forms.CheckBox();
            this.buttonFullScreen = new System.Windows.Forms.Button();
            this.panelAudio = new System.Windows.Forms.Panel();
            this.trackBarAudio = new System.Windows.Forms.TrackBar();
            this.labelAudioVolume = new System.Windows.Forms.Label();
            this.checkBoxAudio = new System.Windows.Forms.CheckBox();
            this.panelPreview = new System.Windows.Forms.Panel();
            this.labelMPEG = new System.Windows.Forms.Label();
            this.listSinks = new System.Windows.Forms.ListView();
            this.columnSinkName = new System.Windows.Forms.ColumnHeader();
            this.columnMedia = new System.Windows.Forms.ColumnHeader();
            this.columnType = new System.Windows.Forms.ColumnHeader();
            this.columnState = new System.Windows.Forms.ColumnHeader();
            this.buttonConnect = new System.Windows.Forms.Button();
            this.buttonDisconnect = new System.Windows.Forms.Button();
            this.buttonRefresh = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.comboVidDevice = new System.Windows.Forms.ComboBox();
            this.comboAudDevice = new System.Windows.Forms.ComboBox();
            this.label2 = new System.Windows.Forms.Label();
            this.panelMPEG = new System.Windows.Forms.Panel();
            this.checkBoxCapture_w_Preview = new System.Windows.Forms.CheckBox();
            this.checkBoxDirect = new System.Windows.Forms.CheckBox();
            this.buttonSwitch = new System.Windows.Forms.Button();
            this.buttonStop = new System.Windows.Forms.Button();
            this.buttonStart = new System.Windows.Forms.Button();
            this.buttonProps = new System.Windows.Forms.Button();
            this.checkBoxAddTime = new System.Windows.Forms.CheckBox();
            this.label3 = new System.Windows.Forms.Label();
            this.saveFileMPEG = new System.Windows.Forms.SaveFileDialog();
            this.timerCapture = new System.Windows.Forms.Timer(this.components);
            this.checkBoxLive = new System.Windows.Forms.CheckBox();
            this.checkBoxVideo = new System.Windows.Forms.CheckBox();
            this.labelOutBuffers = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            this.panelAudio.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarAudio)).BeginInit();
            this.panelPreview.SuspendLayout();
            this.panelMPEG.SuspendLayout();
            this.SuspendLayout();
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(12, 65);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(178, 48);
            this.label4.TabIndex = 38;
            this.label4.Text = "Northwind Video MGPreview Demo Copyright 2008 Northwind Video http://www.northwindvideo.example";
            this.label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // pictureBox1
            // 
            this.pictureBox1.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox1.Image")));
            this.pictureBox1.Location = new System.Drawing.Point(12, 10);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(178, 50);
            this.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.pictureBox1.TabIndex = 37;
            this.pictureBox1.TabStop = false;
            // 
            // checkKeepAspect
            // 
            this.checkKeepAspect.AutoSize = true;
            this.checkKeepAspect.Location = new System.Drawing.Point(830, 740);
            this.checkKeepAspect.Name = "checkKeepAspect";
            this.checkKeepAspect.Size = new System.Drawing.Size(87, 17);
            this.checkKeepAspect.TabIndex = 97;
            this.checkKeepAspect.Text = "Keep Aspect";
            this.checkKeepAspect.UseVisualStyleBackColor = true;
            this.checkKeepAspect.CheckedChanged += new System.EventHandler(this.checkKeepAspect_CheckedChanged);
            // 
            // buttonFullScreen
            // 
            this.buttonFullScreen.Location = new System.Drawing.Point(920, 736);
            this.buttonFullScreen.Name = "buttonFullScreen";
            this.buttonFullScreen.Size = new System.Drawing.Size(82, 23);
            this.buttonFullScreen.TabIndex = 96;
            this.buttonFullScreen.Text = "Full Screen";
            this.buttonFullScreen.UseVisualStyleBackColor = true;
            this.buttonFullScreen.Click += new System.EventHandler(this.buttonFullScreen_Click);
            // 
            // panelAudio
            // 
            this.panelAudio.BackColor = System.Drawing.Color.WhiteSmoke;
            this.panelAudio.Controls.Add(this.trackBarAudio);
            this.panelAudio.Controls.Add(this.labelAudioVolume);
            this.panelAudio.Controls.Add(this.checkBoxAudio);
            this.panelAudio.Location = new System.Drawing.Point(515, 736);
            this.panelAudio.Name = "panelAudio";
            this.panelAudio.Size = new System.Drawing.Size(241, 23);
            this.panelAudio.TabIndex = 95;
            // 
            // trackBarAudio
            // 
            this.trackBarAudio.AutoSize = false;
            this.trackBarAudio.Location = new System.Drawing.Point(65, 4);
            this.trackBarAudio.Maximum = 100;
            this.trackBarAudio.Name = "trackBarAudio";
            this.trackBarAudio.Size = new System.Drawing.Size(142, 20);
            this.trackBarAudio.TabIndex = 87;
            this.trackBarAudio.TickStyle = System.Windows.Forms.TickStyle.None;
            this.trackBarAudio.Value = 100;
            this.trackBarAudio.Scroll += new System.EventHandler(this.trackBarAudio_Scroll);
            // 
            // labelAudioVolume
            // 
            this.labelAudioVolume.AutoSize = true;
            this.labelAudioVolume.Location = new System.Drawing.Point(207, 5);
            this.labelAudioVolume.Name = "labelAudioVolume";
            this.labelAudioVolume.Size = new System.Drawing.Size(33, 13);
            this.labelAudioVolume.TabIndex = 88;
            this.labelAudioVolume.Text = "100%";
            // 
            // checkBoxAudio
            // 
            this.checkBoxAudio.AutoSize = true;
            this.checkBoxAudio.Checked = true;
            this.checkBoxAudio.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBoxAudio.Location = new System.Drawing.Point(6, 4);
            this.checkBoxAudio.Name = "checkBoxAudio";
            this.checkBoxAudio.Size = new System.Drawing.Size(53, 17);
            this.checkBoxAudio.TabIndex = 83;
            this.checkBoxAudio.Text = "Audio";
            this.checkBoxAudio.UseVisualStyleBackColor = true;
            this.checkBoxAudio.CheckedChanged += new System.EventHandler(this.checkBoxAudio_CheckedChanged);
            // 
            // panelPreview
            // 
            this.panelPreview.BackColor = System.Drawing.Color.DodgerBlue;
            this.panelPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelPreview.Controls.Add(this.labelMPEG);
            this.panelPreview.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            this.panelPreview.Location = new System.Drawing.Point(12, 154);
            this.panelPreview.Name = "panelPreview";
            this.panelPreview.Size = new System.Drawing.Size(992, 576);
            this.panelPreview.TabIndex = 98;
            this.panelPreview.MouseDown += new System.Windows.Forms.MouseEventHandler(this.panelPreview_MouseDown);
            // 
            // labelMPEG
            // 
            this.labelMPEG.BackColor = System.Drawing.Color.Red;
            this.labelMPEG.Font = new System.Drawing.Font("Arial", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            this.labelMPEG.ForeColor = System.Drawing.Color.White;
            this.labelMPEG.Location = new System.Drawing.Point(621, 5);
            this.labelMPEG.Name = "labelMPEG";
            this.labelMPEG.Size = new System.Drawing.Size(365, 15);
            this.labelMPEG.TabIndex = 56;
            this.labelMPEG.Text = "MPEG-2 Capturing: 00:00:00:00";
            this.labelMPEG.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.labelMPEG.Visible = false;
            // 
            // listSinks
            // 
            this.listSinks.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnSinkName,
            this.columnMedia,
            this.columnType,
            this.columnState});
            this.listSinks.FullRowSelect = true;
            this.listSinks.GridLines = true;
            this.listSinks.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
            this.listSinks.HideSelection = false;
            this.listSinks.LabelWrap = false;
            this.listSinks.Location = new System.Drawing.Point(202, 10);
            this.listSinks.MultiSelect = false;
            this.listSinks.Name = "listSinks";
            this.listSinks.Size = new System.Drawing.Size(691, 79);
            this.listSinks.TabIndex = 99;
            this.listSinks.UseCompatibleStateImageBehavior = false;
            this.listSinks.View = System.Windows.Forms.View.Details;
            this.listSinks.SelectedIndexChanged += new System.EventHandler(this.listSinks_SelectedIndexChanged);
            // 
            // columnSinkName
            // 
            this.columnSinkName.Text = "Sink Name";
            this.columnSinkName.Width = 220;
            // 
            // columnMedia
            // 
            this.columnMedia.Text = "Media";
            this.columnMedia.Width = 340;
            // 
            // columnType
            // 
            this.columnType.Text = "Type";
            // 
            // columnState
            // 
            this.columnState.Text = "State";
            this.columnState.Width = 67;
            // 
            // buttonConnect
            // 
            this.buttonConnect.Enabled = false;
            this.buttonConnect.Location = new System.Drawing.Point(899, 10);
            this.buttonConnect.Name = "buttonConnect";
            this.buttonConnect.Size = new System.Drawing.Size(103, 23);
            this.buttonConnect.TabIndex = 100;
            this.buttonConnect.Text = "Connect";
            this.buttonConnect.UseVisualStyleBackColor = true;
            this.buttonConnect.Click += new System.EventHandler(this.buttonConnect_Click);
            // 
            // buttonDisconnect
            // 
            this.buttonDisconnect.Enabled = false;
            this.buttonDisconnect.Location = new System.Drawing.Point(899, 37);
            this.buttonDisconnect.Name = "buttonDisconnect";
            this.buttonDisconnect.Size = new System.Drawing.Size(103, 23);
            this.buttonDisconnect.TabIndex = 101;
            this.buttonDisconnect.Text = "Disconnect";
            this.buttonDisconnect.UseVisualStyleBackColor = true;
            this.buttonDisconnect.Click += new System.EventHandler(this.buttonDisconnect_Click);
            // 
            // buttonRefresh
            // 
            this.buttonRefresh.Location = new System.Drawing.Point(899, 66);
            this.buttonRefresh.Name = "buttonRefresh";
            this.buttonRefresh.Size = new System.Drawing.Size(103, 23);
            this.buttonRefresh.TabIndex = 102;
            this.buttonRefresh.Text = "Refresh List";
            this.buttonRefresh.UseVisualStyleBackColor = true;
            this.buttonRefresh.Click += new System.EventHandler(this.buttonRefresh_Click);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(199, 98);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(109, 13);
            this.label1.TabIndex = 103;
            this.label1.Text = "Video Output Device:";
            // 
            // comboVidDevice
            // 
            this.comboVidDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboVidDevice.FormattingEnabled = true;
            this.comboVidDevice.Location = new System.Drawing.Point(309, 94);
            this.comboVidDevice.Name = "comboVidDevice";
            this.comboVidDevice.Size = new System.Drawing.Size(221, 21);
            this.comboVidDevice.TabIndex = 104;
            this.comboVidDevice.SelectedIndexChanged += new System.EventHandler(this.comboVidDevice_SelectedIndexChanged);
            // 
            // comboAudDevice
            // 
            this.comboAudDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboAudDevice.FormattingEnabled = true;
            this.comboAudDevice.Location = new System.Drawing.Point(672, 95);
            this.comboAudDevice.Name = "comboAudDevice";
            this.comboAudDevice.Size = new System.Drawing.Size(221, 21);
            this.comboAudDevice.TabIndex = 106;
            this.comboAudDevice.SelectedIndexChanged += new System.EventHandler(this.comboAudDevice_SelectedIndexChanged);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(563, 99);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(109, 13);
            this.label2.TabIndex = 105;
            this.label2.Text = "Audio Output Device:";
            // 
            // panelMPEG
            // 
            this.panelMPEG.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(222)))), ((int)(((byte)(232)))), ((int)(((byte)(254)))));
            this.panelMPEG.Controls.Add(this.checkBoxCapture_w_Preview);
            this.panelMPEG.Controls.Add(this.checkBoxDirect);
            this.panelMPEG.Controls.Add(this.buttonSwitch);
            this.panelMPEG.Controls.Add(this.buttonStop);
            this.panelMPEG.Controls.Add(this.buttonStart);
            this.panelMPEG.Controls.Add(this.buttonProps);
            this.panelMPEG.Controls.Add(this.checkBoxAddTime);
            this.panelMPEG.Controls.Add(this.label3);
            this.panelMPEG.Enabled = false;
            this.panelMPEG.Location = new System.Drawing.Point(12, 120);
            this.panelMPEG.Name = "panelMPEG";
            this.panelMPEG.Size = new System.Drawing.Size(918, 28);
            this.panelMPEG.TabIndex = 107;
            // 
            // checkBoxCapture_w_Preview
            // 
            this.checkBoxCapture_w_Preview.AutoSize = true;
            this.checkBoxCapture_w_Preview.Location = new System.Drawing.Point(508, 6);
            this.checkBoxCapture_w_Preview.Name = "checkBoxCapture_w_Preview";
            this.checkBoxCapture_w_Preview.Size = new System.Drawing.Size(64, 17);
            this.checkBoxCapture_w_Preview.TabIndex = 7;
            this.checkBoxCapture_w_Preview.Text = "Preview";
            this.checkBoxCapture_w_Preview.UseVisualStyleBackColor = true;
            // 
            // checkBoxDirect
            // 
            this.checkBoxDirect.AutoSize = true;
            this.checkBoxDirect.Location = new System.Drawing.Point(405, 6);
            this.checkBoxDirect.Name = "checkBoxDirect";
            this.checkBoxDirect.Size = new System.Drawing.Size(97, 17);
            this.checkBoxDirect.TabIndex = 6;
            this.checkBoxDirect.Text = "Direct Connect";
            this.checkBoxDirect.UseVisualStyleBackColor = true;
            // 
            // buttonSwitch
            // 
            this.buttonSwitch.Enabled = false;
            this.buttonSwitch.Location = new System.Drawing.Point(740, 3);
            this.buttonSwitch.Name = "buttonSwitch";
            this.buttonSwitch.Size = new System.Drawing.Size(75, 23);
            this.buttonSwitch.TabIndex = 5;
            this.buttonSwitch.Text = "Switch";
            this.buttonSwitch.UseVisualStyleBackColor = true;
            this.buttonSwitch.Click += new System.EventHandler(this.buttonSwitch_Click);
            // 
            // buttonStop
            // 
            this.buttonStop.Enabled = false;
            this.buttonStop.Location = new System.Drawing.Point(659, 3);
            this.buttonStop.Name = "buttonStop";
            this.buttonStop.Size = new System.Drawing.Size(75, 23);
            this.buttonStop.TabIndex = 4;
            this.buttonStop.Text = "Stop";
            this.buttonStop.UseVisualStyleBackColor = true;
            this.buttonStop.Click += new System.EventHandler(this.buttonStop_Click);
            // 
            // buttonStart
            // 
            this.buttonStart.Location = new System.Drawing.Point(578, 3);
            this.buttonStart.Name = "buttonStart";
            this.buttonStart.Size = new System.Drawing.Size(75, 23);
            this.buttonStart.TabIndex = 3;
            this.buttonStart.Text = "Start";
            this.buttonStart.UseVisualStyleBackColor = true;
            this.buttonStart.Click += new System.EventHandler(this.buttonStart_Click);
            // 
            // buttonProps
            // 
            this.buttonProps.Location = new System.Drawing.Point(297, 3);
            this.buttonProps.Name = "buttonProps";
            this.buttonProps.Size = new System.Drawing.Size(101, 23);
            this.buttonProps.TabIndex = 2;
            this.buttonProps.Text = "MPEG-2 Props";
            this.buttonProps.UseVisualStyleBackColor = true;
            this.buttonProps.Click += new System.EventHandler(this.buttonProps_Click);
            // 
            // checkBoxAddTime
            // 
            this.checkBoxAddTime.AutoSize = true;
            this.checkBoxAddTime.Location = new System.Drawing.Point(820, 7);
            this.checkBoxAddTime.Name = "checkBoxAddTime";
            this.checkBoxAddTime.Size = new System.Drawing.Size(95, 17);
            this.checkBoxAddTime.TabIndex = 1;
            this.checkBoxAddTime.Text = "Add timestamp";
            this.checkBoxAddTime.UseVisualStyleBackColor = true;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(3, 7);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(283, 13);
            this.label3.TabIndex = 0;
            this.label3.Text = "MPEG-2 Capturing (optional, via MPEG-2 Capture Add-On)";
            // 
            // saveFileMPEG
            // 
            this.saveFileMPEG.DefaultExt = "ml-tse";
            this.saveFileMPEG.Filter = "MPEG-2 Program Stream files (*.mpg)|*.mpg|MPEG-2 Transport Stream files (*.ts)|*" +
                ".ts|All Files|*.*";
            // 
            // timerCapture
            // 
            this.timerCapture.Tick += new System.EventHandler(this.timerCapture_Tick);
            // 
            // checkBoxLive
            // 
            this.checkBoxLive.AutoSize = true;
            this.checkBoxLive.Location = new System.Drawing.Point(899, 96);
            this.checkBoxLive.Name = "checkBoxLive";
            this.checkBoxLive.Size = new System.Drawing.Size(73, 17);
            this.checkBoxLive.TabIndex = 108;
            this.checkBoxLive.Text = "Live Input";
            this.checkBoxLive.UseVisualStyleBackColor = true;
            this.checkBoxLive.CheckedChanged += new System.EventHandler(this.checkBoxLive_CheckedChanged);
            // 
            // checkBoxVideo
            // 
            this.checkBoxVideo.AutoSize = true;
            this.checkBoxVideo.Checked = true;
            this.checkBoxVideo.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBoxVideo.Location = new System.Drawing.Point(771, 741);
            this.checkBoxVideo.Name = "checkBoxVideo";
            this.checkBoxVideo.Size = new System.Drawing.Size(53, 17);
            this.checkBoxVideo.TabIndex = 109;
            this.checkBoxVideo.Text = "Video";
            this.checkBoxVideo.UseVisualStyleBackColor = true;
            this.checkBoxVideo.CheckedChanged += new System.EventHandler(this.checkBoxVideo_CheckedChanged);
            // 
            // labelOutBuffers
            // 
            this.labelOutBuffers.BackColor = System.Drawing.Color.Black;
            this.labelOutBuffers.ForeColor = System.Drawing.Color.Lime;
            this.labelOutBuffers.Location = new System.Drawing.Point(934, 120);
            this.labelOutBuffers.Name = "labelOutBuffers";
            this.labelOutBuffers.Size = new System.Drawing.Size(70, 28);
            this.labelOutBuffers.TabIndex = 66;
            this.labelOutBuffers.Text = "V: --/--/--\r\nA: --/--/--";
            this.labelOutBuffers.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // Form1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(1014, 766);
            this.Controls.Add(this.labelOutBuffers);
            this.Controls.Add(this.checkBoxVideo);
            this.Controls.Add(this.checkBoxLive);
            this.Controls.Add(this.panelMPEG);
            this.Controls.Add(this.comboAudDevice);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.comboVidDevice);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.buttonRefresh);
            this.Controls.Add(this.buttonDisconnect);
            this.Controls.Add(this.buttonConnect);
            this.Controls.Add(this.listSinks);
            this.Controls.Add(this.panelPreview);
            this.Controls.Add(this.checkKeepAspect);
            this.Controls.Add(this.buttonFullScreen);
            this.Controls.Add(this.panelAudio);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.pictureBox1);
            this.MaximizeBox = false;
            this.Name = "Form1";
            this.Text = "MultiGraph Preview & MPEG-2 Capture Demo";
            this.Load += new System.EventHandler(this.Form1_Load);
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.Form1_FormClosed);
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            this.panelAudio.ResumeLayout(false);
            this.panelAudio.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarAudio)).EndInit();
            this.panelPreview.ResumeLayout(false);
            this.panelMPEG.ResumeLayout(false);
            this.panelMPEG.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
		#endregion

		// MultiGraph API objects
		private MGCORELib.CoMGPreviewClass		m_objMGPreview	 = null;
		/// <summary>
		/// Used only by UpdateSinkList. Each object it returns ends up in a list item's Tag for the
		/// Connect path.
		/// </summary>
		private MGCORELib.CoMGObjectInfoClass	m_objMGInfo = null;
		// MPEG-2 Capturing API objects
		private MPEGCAPTURELib.CoMPEGCaptureClass	m_objMPEGCapturing = null;


		private void Form1_Load(object sender, System.EventArgs e)
		{
			// Create MGObjectInfo object to get list of MG object from the system
			try
			{
				// The info object must exist before UpdateSinkList, and the preview object before
				// FillDeviceList, which queries it.
				m_objMGInfo = new MGCORELib.CoMGObjectInfoClass();
			}
			catch(System.Exception ex)
			{
				// Returning right after Close keeps the sink and device lists from being filled
				// for a form that is closing.
				MessageBox.Show("Error create MG Info Object:\n\n" + ex.ToString(), "MGPreview Demo");
				this.Close();
				return;
			}
			// MPEG-2 Capturing
			// Create MPEG-2 Capturing Object
			try
			{
				m_objMPEGCapturing = new MPEGCAPTURELib.CoMPEGCaptureClass();
			}
			catch(System.Exception ex)
			{
				// If creation fails, m_objMPEGCapturing stays null. Every later capture call then
				// throws inside its try, so Connect shows the MPEG error each time and panelMPEG
				// is never enabled.
				MessageBox.Show("Error create MG MPEG Capture Object:\n\n" + ex.ToString(), "MGPreview Demo");
				// Capturing is optional: unlike the other two failures, the form stays open and the
				// preview is still created and the lists filled.
			}

			try
			{
				m_objMGPreview = new MGCORELib.CoMGPreviewClass();
			}
			catch(System.Exception ex)
			{
				MessageBox.Show("Error create MG Preview Object:\n\n" + ex.ToString(), "MGPreview Demo");
				this.Close();
				return;
			}

			// Update List of MG objects from the system
			UpdateSinkList();
			// Fill Video and Audio device lists
			FillDeviceList();
		}

		/// <summary>
		/// Setting SelectedIndex to 0 raises the combos' SelectedIndexChanged handlers, which call
		/// Close on the preview and disable Disconnect. At load time nothing is connected yet, so
		/// this only resets state.
		/// </summary>
		private void FillDeviceList()
		{
			// Video devices
			comboVidDevice.Items.Clear();
			int nDevCount = 0;
			try
			{
				// Devices are indexed 0 to count-1. An exception leaves the combo holding only the
				// names read so far.
				m_objMGPreview.GetAvailableDeviceCount(out nDevCount, MGCORELib.eMGDeviceType.DEVTYPE_VIDEO);
				for(int d = 0; d < nDevCount; d++)
				{
					string strName;
					m_objMGPreview.GetDeviceName(d, out strName, MGCORELib.eMGDeviceType.DEVTYPE_VIDEO);
					comboVidDevice.Items.Add(strName);
				}
			}
			catch(System.Exception)
			{
			}
			// select the first device
			if( comboVidDevice.Items.Count > 0 )
				comboVidDevice.SelectedIndex = 0;

			// Audio devices
			comboAudDevice.Items.Clear();
			// The count is reset so that an audio query that throws cannot reuse the video count
			// left in the variable.
			nDevCount = 0;
			try
			{
				m_objMGPreview.GetAvailableDeviceCount(out nDevCount, MGCORELib.eMGDeviceType.DEVTYPE_AUDIO);
				for(int d = 0; d < nDevCount; d++)
				{
					string strName;
					m_objMGPreview.GetDeviceName(d, out strName, MGCORELib.eMGDeviceType.DEVTYPE_AUDIO);
					comboAudDevice.Items.Add(strName);
				}
			}
			catch(System.Exception)
			{
			}
			// select the first device
			if( comboAudDevice.Items.Count > 0 )
				comboAudDevice.SelectedIndex = 0;
		}

		/// <summary>
		/// Builds one row per object: name, media type, Local or Remote, and Running. Because the
		/// list is cleared first and new items are added unselected, the final line always leaves
		/// Connect disabled until the user picks a row.
		/// </summary>
		private void UpdateSinkList()
		{
			listSinks.Items.Clear();

			try
			{
				// Get MG objects count (all object types)
				int nObjCount = 0;
				m_objMGInfo.GetObjectsCount(out nObjCount, 0);

				// If any query throws partway through, the rows added so far stay in the list and
				// the message box reports the error.
				for(int ind = 0; ind < nObjCount; ind++)
				{
					// Get the object name
					string strObjName;
					m_objMGInfo.GetObjectName(ind, out strObjName);

					// Get the sink media
					string strObjMT;
					m_objMGInfo.GetObjectMT(ind, out strObjMT);

					// Check is the sink local or remote
					int	nIsLocalObject = 0;
					m_objMGInfo.IsLocalObject(ind, out nIsLocalObject);

					// Check if the object is running
					int nRunning = 0;
					m_objMGInfo.IsRunning(ind, out nRunning);

					// Get the sink object pointer
					object objObject;
					m_objMGInfo.GetObject(ind, out objObject);

					// Add item to the list
					ListViewItem lvItem = listSinks.Items.Add(strObjName);
					lvItem.SubItems.Add(strObjMT);
					// Any nonzero value means Local, but only exactly 1 shows Running.
					lvItem.SubItems.Add(nIsLocalObject == 0 ? "Remote" : "Local");
					lvItem.SubItems.Add(nRunning == 1 ? "Running" : "");

					// Store the sink object pointer in the list item
					lvItem.Tag = objObject;
				}
			}
			catch(System.Exception ex)
			{
				MessageBox.Show("Error update MG Objects list:\n\n" + ex.ToString(), "MGPreview Demo");
			}


			// Enable the Connect button if there is some item selected
			buttonConnect.Enabled = listSinks.SelectedItems.Count > 0;
		}

		/// <summary>
		/// Runs the preview setup and the capture setup in separate try blocks, so a preview
		/// failure does not stop the capture object from connecting. buttonStop_Click and
		/// checkBoxLive_CheckedChanged also call this method, and it ignores their sender.
		/// </summary>
		private void buttonConnect_Click(object sender, System.EventArgs e)
		{
			if( listSinks.SelectedItems.Count == 0 )
				return;

			// MultiGraph API
			try
			{
				// Get MG Preview object state
				MGCORELib.MGO_INFO objInfo;
				m_objMGPreview.GetInfo(out objInfo);
				// Output window, devices and the Live start mode are set only on this branch. A
				// running preview merely switches sinks, so those settings change only after the
				// object is closed and connected again.
				if( objInfo.eState == MGCORELib.eMGState.STATE_NULL )
				{
					// Init and Start
					m_objMGPreview.EnableVideo(0, 1);
					m_objMGPreview.EnableAudio(0, 1);

					// We have system windows to preview rendered Video and Audio
					m_objMGPreview.SetOutputWindow(0, panelPreview.Handle.ToInt32(), panelPreview.Handle.ToInt32());
					// With an empty device list SelectedItem is null, ToString throws, and the
					// catch below reports it before Init is reached.
					m_objMGPreview.SetDevice(comboVidDevice.SelectedItem.ToString(), MGCORELib.eMGDeviceType.DEVTYPE_VIDEO);
					m_objMGPreview.SetDevice(comboAudDevice.SelectedItem.ToString(), MGCORELib.eMGDeviceType.DEVTYPE_AUDIO);

					// The Tag is the sink object that GetObject returned in UpdateSinkList for
					// this row.
					m_objMGPreview.Init(listSinks.SelectedItems[0].Tag, "MG Preview");
					// A checked Live box passes -1, otherwise 1. Toggling Live closes and
					// reconnects so this branch runs with the new value.
					m_objMGPreview.Start(checkBoxLive.Checked ? -1 : 1);

					// Disconnect is enabled only on the Init path. ConnectToObject on a running
					// preview leaves the button as it is.
					buttonDisconnect.Enabled = true;
				}
				else
				{
					// Just connect
					m_objMGPreview.ConnectToObject(listSinks.SelectedItems[0].Tag);
				}
			}
			catch(System.Exception ex)
			{
				MessageBox.Show("Error init or connect MG Preview object:\n\n" + ex.ToString(), "MGPreview Demo");
			}

			// MPEG-2 Capturing
			try
			{
				MPEGCAPTURELib.MGO_INFO objInfo;
				m_objMPEGCapturing.GetInfo(out objInfo);
				// The capture object keeps its own state, so it may take the Init path while the
				// preview reconnects, or the reverse.
				if(objInfo.eState == MPEGCAPTURELib.eMGState.STATE_NULL)
				{
					// The capture object is initialised with 0 where the preview passes 1.
					m_objMPEGCapturing.EnableVideo(0, 0);
					m_objMPEGCapturing.EnableAudio(0, 0);
					// Video and audio are enabled with 0 before Init, and the same session name as
					// the preview is passed.
					m_objMPEGCapturing.Init(listSinks.SelectedItems[0].Tag, "MG Preview");
					// The capture panel is enabled only after a first successful Init. Disconnect
					// disables it again.
					panelMPEG.Enabled = true;
				}
				else
				{
					m_objMPEGCapturing.ConnectToObject(listSinks.SelectedItems[0].Tag);
				}
			}
			catch(System.Exception ex)
			{
				MessageBox.Show("Error connect MPEG Capture object:\n\n" + ex.ToString(), "MGPreview Demo");
			}
		}

		private void buttonRefresh_Click(object sender, System.EventArgs e)
		{
			UpdateSinkList();
		}

		/// <summary>
		/// Both closes share one try. If the preview Close throws, the capture object is not closed
		/// and both controls keep their enabled state.
		/// </summary>
		private void buttonDisconnect_Click(object sender, System.EventArgs e)
		{
			try
			{
				// MultiGraph
				// Close and delete MG Preview object
				m_objMGPreview.Close();
				buttonDisconnect.Enabled = false;

				// MPEG-2 Capturing
				m_objMPEGCapturing.Close();
				panelMPEG.Enabled = false;
			}
			catch(System.Exception) {}
		}

		/// <summary>
		/// Closes the preview first. An exception there skips closing the capture object.
		/// </summary>
		private void Form1_FormClosed(object sender, System.Windows.Forms.FormClosedEventArgs e)
		{
			// Close and delete MG Preview object
			try
			{
				m_objMGPreview.Close();
				// A running MPEG-2 capture is stopped and closed with it.
				m_objMPEGCapturing.Close();
			}
			catch(System.Exception) {}
		}

		/// <summary>
		/// Reapplies all three settings (aspect, audio on/off and volume) on each call, whichever
		/// control triggered it.
		/// </summary>
		private void UpdateProps()
		{
			try
			{
				// Keep Aspect
				m_objMGPreview.KeepAspect(0, checkKeepAspect.Checked ? 1 : 0);

				// Enable Audio
				m_objMGPreview.EnableAudio(0, checkBoxAudio.Checked ? 1 : 0);

				// Set Audio volume
				double dVol = (double)trackBarAudio.Value / (double)trackBarAudio.Maximum;
				// The slider (0 to 100) is mapped onto 0.5 to 1.0 and sent to channels 0 and 1
				// alike. For example, a value of 40 gives dVol 0.4 and a volume of 0.7. Keep this
				// in step with trackBarAudio_Scroll.
				m_objMGPreview.SetAudioVolume(0, 0, 0.5 + 0.5 * dVol);
				m_objMGPreview.SetAudioVolume(0, 1, 0.5 + 0.5 * dVol);
			}
			catch(System.Exception) {}
		}

		private void checkKeepAspect_CheckedChanged(object sender, System.EventArgs e)
		{
			UpdateProps();
		}

		/// <summary>
		/// Full screen is left again by a click in panelPreview_MouseDown.
		/// </summary>
		private void buttonFullScreen_Click(object sender, System.EventArgs e)
		{
			try
			{
				m_objMGPreview.FullScreen(0, 1);
			}
			catch(System.Exception) {}
		}

		private void checkBoxAudio_CheckedChanged(object sender, System.EventArgs e)
		{
			UpdateProps();
		}

		private void trackBarAudio_Scroll(object sender, System.EventArgs e)
		{
			try
			{
				double dVol = (double)trackBarAudio.Value / (double)trackBarAudio.Maximum;
				m_objMGPreview.SetAudioVolume(0, 0, 0.5 + 0.5 * dVol);
				m_objMGPreview.SetAudioVolume(0, 1, 0.5 + 0.5 * dVol);
				// The label shows the slider position, not the value passed to SetAudioVolume. At
				// 40 it reads "40%" while 0.7 is applied.
				labelAudioVolume.Text = (dVol * 100).ToString("N0") + "%";
			}
			catch(System.Exception) {}
		}

		private void panelPreview_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			// Leave full screen mode if the rendered video is shown in full screen
			try
			{
				int bFull = 0;
				m_objMGPreview.IsFullScreen(0, out bFull);
				// Inside this branch the argument always evaluates to 0.
				if( bFull != 0 )
					m_objMGPreview.FullScreen(0, bFull != 0 ? 0 : 1);
			}
			catch(System.Exception) { }
		}

		private void listSinks_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			// Enable or disable Connect button depending on if list selection is empty
			buttonConnect.Enabled = listSinks.SelectedItems.Count > 0;		
		}

		private void comboVidDevice_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			// Close and delete MG Preview object
			try
			{
				// A device change only closes the preview; the new device takes effect on the next
				// Connect.
				m_objMGPreview.Close();
				// The preview is closed now, so the next Connect takes the Init path and applies
				// the newly selected device.
				buttonDisconnect.Enabled = false;
			}
			catch(System.Exception) { }
		}

		private void comboAudDevice_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			// Close and delete MG Preview object
			try
			{
				m_objMGPreview.Close();
				// Same as for the video device: the next Connect reinitialises with the new audio
				// device.
				buttonDisconnect.Enabled = false;
			}
			catch(System.Exception) { }
		}

		private void buttonProps_Click(object sender, System.EventArgs e)
		{
			try
			{
				// This form's window handle is passed to ShowProps. Codec settings made there are
				// read back by GetCodecProps when capture starts.
				m_objMPEGCapturing.ShowProps(this.Handle.ToInt32());
			}
			catch( System.Exception ) { }
		}

		/// <summary>
		/// Codec properties must be read, changed and written with SetCodecProps before SetFileName
		/// and Start. FilterIndex counts from 1: choosing .mpg (1) selects a program stream, while
		/// .ts (2) and All Files (3) both select a transport stream.
		/// </summary>
		private void buttonStart_Click(object sender, System.EventArgs e)
		{
			try
			{
				// Show "Save As" dialog to get file name for MPEG-2 capturing
				if( saveFileMPEG.ShowDialog(this) == DialogResult.OK)
				{
					// Get MPEG-2 Capturing props
					MPEGCAPTURELib.MG_MPEG2_PROPS objProps;
					m_objMPEGCapturing.GetCodecProps(out objProps);
					// Set MPEG-2 capturing props by file extension
					if(saveFileMPEG.FilterIndex == 1)
					{
						objProps.eStreamType = MPEGCAPTURELib.eMPEG_StreamType.MLMUX_PROG_STREAM;
					}
					else
					{
						objProps.eStreamType = MPEGCAPTURELib.eMPEG_StreamType.MLMUX_TRANSP_STREAM;
					}

					// Close MG preview object
					if( !checkBoxCapture_w_Preview.Checked )
						m_objMGPreview.Close();

					// Set MPEG-2 capturing props, set file name and start capturing
					m_objMPEGCapturing.SetCodecProps(ref objProps);
					// Passing 1 when Add timestamp is checked, otherwise 0.
					m_objMPEGCapturing.SetFileName(saveFileMPEG.FileName, checkBoxAddTime.Checked ? 1 : 0);
					// MPEG-2 Capture Start - direct connect (1) or not (0)
					m_objMPEGCapturing.Start(checkBoxDirect.Checked ? 1 : 0);

					// Update GUI
					labelMPEG.Visible = true;
					labelMPEG.SendToBack();
					// After these two calls the label sits at the front of panelPreview's child
					// order, above the area the preview draws into.
					labelMPEG.BringToFront();
					buttonStart.Enabled = false;
					buttonProps.Enabled = false;
					buttonStop.Enabled = true;
					buttonSwitch.Enabled = true;
					// The designer sets no Interval, so the timer ticks at the WinForms default of
					// 100 ms.
					timerCapture.Enabled = true;
					// Direct Connect is read only when Start is called, so it is locked until
					// Stop.
					checkBoxDirect.Enabled = false;
				}
			}
			catch(System.Exception ex)
			{
				// The button states are only switched after Start succeeds, so on failure they
				// stay as before and only the label is hidden.
				labelMPEG.Visible = false;
				MessageBox.Show("Error start MPEG Capture:\n\n" + ex.ToString(), "MGPreview Demo");
			}
		}

		private void buttonStop_Click(object sender, System.EventArgs e)
		{
			// Stop capturing
			try
			{
				// If Stop throws, the timer is already off but the buttons stay in their capturing
				// state.
				timerCapture.Enabled = false;			
				m_objMPEGCapturing.Stop();
				// Update GUI
				labelMPEG.Visible = false;
				buttonStart.Enabled = true;
				buttonProps.Enabled = true;
				buttonStop.Enabled = false;
				buttonSwitch.Enabled = false;
				checkBoxDirect.Enabled = true;

				// Reinit MG preview
				buttonConnect_Click(sender, e);
			}
			catch(System.Exception) {}
		}

		private void buttonSwitch_Click(object sender, System.EventArgs e)
		{
			// Switch to next output file
			try
			{
				MPEGCAPTURELib.MG_CAPTURE_STAT objCurStat;
				// The statistics returned by the switch are discarded.
				m_objMPEGCapturing.SwitchToNext("", out objCurStat);
			}
			catch(System.Exception ex)
			{
				MessageBox.Show("Error switch MPEG Capture to new file:\n\n" + ex.ToString(), "MGPreview Demo");
			}
		}

		/// <summary>
		/// The two queries are independent. A failed statistics call leaves the last duration text
		/// in place, while a failed buffer query resets the buffer label.
		/// </summary>
		private void timerCapture_Tick(object sender, System.EventArgs e)
		{
			MPEGCAPTURELib.MG_CAPTURE_STAT objCurStat;
			MPEGCAPTURELib.MG_MLMUX_BUFFERS objMuxBufState;
			MPEGCAPTURELib.MG_MLSOURCE_BUFFERS objSourceBufState;
			// Update MPEG-2 capturing duration
			try
			{
				m_objMPEGCapturing.GetStatistics(out objCurStat);
				// Produces hours:minutes:seconds:frames, each two digits. For example, 0 h 1 m 5 s
				// 12 f gives "00:01:05:12".
				labelMPEG.Text = "MPEG-2 Capturing: " + 
					objCurStat.currentDuration.nHours.ToString("00") + ":" +
					objCurStat.currentDuration.nMinutes.ToString("00") + ":" +
					objCurStat.currentDuration.nSeconds.ToString("00") + ":" +
					objCurStat.currentDuration.nFrames.ToString("00") ;
			}
			catch(System.Exception) {}

			// Update Video and Audio output buffers
			try
			{
				m_objMPEGCapturing.GetBufferingInfo(out objMuxBufState, out objSourceBufState);
				// Each line shows buffered/buffers/used for the source side. The mux buffer state
				// is read but not shown.
				labelOutBuffers.Text = 
					"V: " + objSourceBufState.nVideoBuffered + 
					"/" + objSourceBufState.nVideoBuffers + 
					"/" + objSourceBufState.nVideoBuffersUsed + 
					"\r\nA: " + objSourceBufState.nAudioBuffered + 
					"/" + objSourceBufState.nAudioBuffers + 
					"/" + objSourceBufState.nAudioBuffersUsed + 
					"\r\n";
			}
			catch(System.Exception)
			{
				// Restores the same placeholder text the designer sets.
				labelOutBuffers.Text = "V: --/--/--\r\nA: --/--/--";
			}
		}

		private void checkBoxVideo_CheckedChanged(object sender, EventArgs e)
        {
            // Enable Video
            try
            {
                // Only this handler reads the Video box. The Init path in buttonConnect_Click
                // always calls EnableVideo(0, 1) whatever the box shows.
                m_objMGPreview.EnableVideo(0, checkBoxVideo.Checked ? 1 : 0);
            }
            catch (System.Exception) { }
        }

        private void checkBoxLive_CheckedChanged(object sender, EventArgs e)
        {
            // Switch Live Input off (so it is only live playback) or on (it is live playback and capture)
            try
            {
                // Closing first lets the reconnect take the Init path, so Start receives the new
                // Live value.
                m_objMGPreview.Close();
                // With no sink selected, the reconnect returns at once and the preview stays
                // closed until Connect is pressed.
                buttonConnect_Click(sender, e);
            }
            catch (System.Exception) { }
        }
	}
}
