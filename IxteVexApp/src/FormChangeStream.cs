/*
 * A dialog that points one mixer stream at either a media file or a live capture device, and
 * applies the choice through the mixer's config interfaces. The owner sets m_pMixerConfig,
 * m_nStream and m_pForm1, then calls UpdateProps, which reads the stream type and fills the
 * matching panel. Filling the device panel cascades: UpdateDeviceList selects the current video
 * device, which raises comboVidDevice_SelectedIndexChanged, and that handler rebuilds the
 * input-line and format lists. Format and line choices take effect as soon as they are selected,
 * while a new video device is only prepared. Apply commits the prepared device, and Cancel
 * discards it. The dialog is hidden rather than closed, so the same instance and its fields carry
 * over between uses, and a timer-driven stress test re-applies the two most recently browsed files
 * in turn.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using VelneLor;


namespace IxteVexApp
{
	/// <summary>
	/// Dialog that switches mixer stream m_nStream to a file or a live device. Every
	/// IMGDeviceConfig use here is preceded by SetTargetStream(m_nStream).
	/// </summary>
	public class FormChangeStream : System.Windows.Forms.Form
	{
		private System.Windows.Forms.TextBox textPath;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Button buttonBrowse;
		private System.Windows.Forms.Button bottonCancel;
		private System.Windows.Forms.Button bottonOk;
		private System.Windows.Forms.OpenFileDialog openFileDialog1;
		private System.Windows.Forms.CheckBox checkBoxPreLoad;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.NumericUpDown numericIn;
		private System.Windows.Forms.Label label4;
		private System.Windows.Forms.NumericUpDown numericOut;
		private System.Windows.Forms.Label label5;
		private System.Windows.Forms.CheckBox checkBoxInOut;
		private System.Windows.Forms.Panel panelFile;
		private System.Windows.Forms.RadioButton radioButtonFile;
		private System.Windows.Forms.RadioButton radioButtonDevice;
		private System.Windows.Forms.Panel panelDevice;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.Label label6;
		private System.Windows.Forms.ComboBox comboVidDevice;
		private System.Windows.Forms.Label label7;
		private System.Windows.Forms.ComboBox comboAudDevice;
		private System.Windows.Forms.ComboBox comboInput;
		private System.Windows.Forms.Label label8;
		private System.Windows.Forms.ComboBox comboFormatVid;
		private System.Windows.Forms.Button buttonStmProps;
		private System.Windows.Forms.Button buttonDevProps;
		private System.Windows.Forms.NumericUpDown numericRate;
		private System.Windows.Forms.NumericUpDown numericH;
		private System.Windows.Forms.Label label11;
		private System.Windows.Forms.Label label10;
		private System.Windows.Forms.NumericUpDown numericW;
		private System.Windows.Forms.Label label9;
		private System.Windows.Forms.Panel panelCustom;
		private System.Windows.Forms.Button buttonSetCustom;
		private System.Windows.Forms.Label labelLast;
		private System.Windows.Forms.Button buttonTest;
		private System.Windows.Forms.Timer timerTest;
		private System.Windows.Forms.Label labelCount;
		private System.Windows.Forms.NumericUpDown numericTime;
		private System.Windows.Forms.Label label12;


		/// <summary>
		/// Set by the owner before UpdateProps is called; every handler casts it to the other mixer
		/// interfaces.
		/// </summary>
		public	IMGMixerConfig	m_pMixerConfig;
		/// <summary>
		/// Index of the edited mixer stream; it is passed to every per-stream mixer call.
		/// </summary>
		public	int				m_nStream;
		/// <summary>
		/// Owner form; it is brought to front whenever the dialog hides and is asked to refresh its
		/// device list after a change.
		/// </summary>
		public	Form1			m_pForm1;
		/// <summary>
		/// Mixer info captured by UpdateProps; its eState decides whether format and audio choices
		/// are editable (only below eMGRunning, except for RTMP streams).
		/// </summary>
		public	MGO_INFO 		m_mgInfo;
		/// <summary>
		/// Stream type read by UpdateProps; it selects the file panel or the device panel.
		/// </summary>
		public	eMGStreamType	m_eType;
		/// <summary>
		/// Path that was in textPath before the latest successful Browse; the stress test swaps it
		/// with textPath on every tick.
		/// </summary>
		public	string			m_sLastFile;
		private	System.ComponentModel.Container components = null;
		/// <summary>
		/// Number of stress-test ticks since the test was last started; shown in labelCount.
		/// </summary>
		public	int				m_nCount;

		/// <summary>
		/// Disposing components also disposes timerTest, because the timer was created with this
		/// container.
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
		/// Initial states worth knowing: In/Out fields start disabled, Out starts at its 10000
		/// maximum, the stress-test button stays disabled until a Browse, the custom-format panel
		/// stays disabled until "&lt;Custom Format&gt;" is chosen, and the 2000 ms timer interval
		/// is overwritten by buttonTest_Click.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormChangeStream));
			this.textPath = new System.Windows.Forms.TextBox();
			this.label1 = new System.Windows.Forms.Label();
			this.buttonBrowse = new System.Windows.Forms.Button();
			this.bottonCancel = new System.Windows.Forms.Button();
			this.bottonOk = new System.Windows.Forms.Button();
			this.openFileDialog1 = new System.Windows.Forms.OpenFileDialog();
			this.checkBoxPreLoad = new System.Windows.Forms.CheckBox();
			this.label2 = new System.Windows.Forms.Label();
			this.numericIn = new System.Windows.Forms.NumericUpDown();
			this.label4 = new System.Windows.Forms.Label();
			this.numericOut = new System.Windows.Forms.NumericUpDown();
			this.label5 = new System.Windows.Forms.Label();
			this.checkBoxInOut = new System.Windows.Forms.CheckBox();
			this.panelFile = new System.Windows.Forms.Panel();
			this.numericTime = new System.Windows.Forms.NumericUpDown();
			this.label12 = new System.Windows.Forms.Label();
			this.labelCount = new System.Windows.Forms.Label();
			this.labelLast = new System.Windows.Forms.Label();
			this.buttonTest = new System.Windows.Forms.Button();
			this.radioButtonFile = new System.Windows.Forms.RadioButton();
			this.radioButtonDevice = new System.Windows.Forms.RadioButton();
			this.panelDevice = new System.Windows.Forms.Panel();
			this.panelCustom = new System.Windows.Forms.Panel();
			this.buttonSetCustom = new System.Windows.Forms.Button();
			this.numericH = new System.Windows.Forms.NumericUpDown();
			this.numericW = new System.Windows.Forms.NumericUpDown();
			this.numericRate = new System.Windows.Forms.NumericUpDown();
			this.label9 = new System.Windows.Forms.Label();
			this.label11 = new System.Windows.Forms.Label();
			this.label10 = new System.Windows.Forms.Label();
			this.buttonStmProps = new System.Windows.Forms.Button();
			this.buttonDevProps = new System.Windows.Forms.Button();
			this.label3 = new System.Windows.Forms.Label();
			this.label6 = new System.Windows.Forms.Label();
			this.comboVidDevice = new System.Windows.Forms.ComboBox();
			this.label7 = new System.Windows.Forms.Label();
			this.comboAudDevice = new System.Windows.Forms.ComboBox();
			this.comboInput = new System.Windows.Forms.ComboBox();
			this.label8 = new System.Windows.Forms.Label();
			this.comboFormatVid = new System.Windows.Forms.ComboBox();
			this.timerTest = new System.Windows.Forms.Timer(this.components);
			((System.ComponentModel.ISupportInitialize)(this.numericIn)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.numericOut)).BeginInit();
			this.panelFile.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.numericTime)).BeginInit();
			this.panelDevice.SuspendLayout();
			this.panelCustom.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.numericH)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.numericW)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.numericRate)).BeginInit();
			this.SuspendLayout();
			// 
			// textPath
			// 
			this.textPath.Location = new System.Drawing.Point(81, 6);
			this.textPath.Name = "textPath";
			this.textPath.Size = new System.Drawing.Size(284, 20);
			this.textPath.TabIndex = 3;
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(6, 5);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(74, 20);
			this.label1.TabIndex = 2;
			this.label1.Text = "New Path:";
			this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			// 
			// buttonBrowse
			// 
			this.buttonBrowse.Location = new System.Drawing.Point(371, 5);
			this.buttonBrowse.Name = "buttonBrowse";
			this.buttonBrowse.Size = new System.Drawing.Size(29, 23);
			this.buttonBrowse.TabIndex = 66;
			this.buttonBrowse.Text = ">>";
			this.buttonBrowse.UseVisualStyleBackColor = true;
			this.buttonBrowse.Click += new System.EventHandler(this.buttonBrowse_Click);
			// 
			// bottonCancel
			// 
			this.bottonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.bottonCancel.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.bottonCancel.Location = new System.Drawing.Point(89, 308);
			this.bottonCancel.Name = "bottonCancel";
			this.bottonCancel.Size = new System.Drawing.Size(75, 23);
			this.bottonCancel.TabIndex = 68;
			this.bottonCancel.Text = "Cancel";
			this.bottonCancel.Click += new System.EventHandler(this.bottonCancel_Click);
			// 
			// bottonOk
			// 
			this.bottonOk.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.bottonOk.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.bottonOk.Location = new System.Drawing.Point(8, 308);
			this.bottonOk.Name = "bottonOk";
			this.bottonOk.Size = new System.Drawing.Size(75, 23);
			this.bottonOk.TabIndex = 67;
			this.bottonOk.Text = "Apply";
			this.bottonOk.Click += new System.EventHandler(this.bottonOk_Click);
			// 
			// openFileDialog1
			// 
			this.openFileDialog1.Filter = resources.GetString("openFileDialog1.Filter");
			// 
			// checkBoxPreLoad
			// 
			this.checkBoxPreLoad.AutoSize = true;
			this.checkBoxPreLoad.Location = new System.Drawing.Point(81, 55);
			this.checkBoxPreLoad.Name = "checkBoxPreLoad";
			this.checkBoxPreLoad.Size = new System.Drawing.Size(313, 17);
			this.checkBoxPreLoad.TabIndex = 69;
			this.checkBoxPreLoad.Text = "Pre-Load file ( will be played when current file reach the end )";
			this.checkBoxPreLoad.UseVisualStyleBackColor = true;
			// 
			// label2
			// 
			this.label2.Location = new System.Drawing.Point(155, 32);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(33, 20);
			this.label2.TabIndex = 70;
			this.label2.Text = "In:";
			this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			// 
			// numericIn
			// 
			this.numericIn.DecimalPlaces = 2;
			this.numericIn.Enabled = false;
			this.numericIn.Location = new System.Drawing.Point(190, 32);
			this.numericIn.Maximum = new decimal(new int[] {
            10000,
            0,
            0,
            0});
			this.numericIn.Name = "numericIn";
			this.numericIn.Size = new System.Drawing.Size(71, 20);
			this.numericIn.TabIndex = 71;
			// 
			// label4
			// 
			this.label4.Location = new System.Drawing.Point(372, 32);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(34, 20);
			this.label4.TabIndex = 75;
			this.label4.Text = "sec";
			this.label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// numericOut
			// 
			this.numericOut.DecimalPlaces = 2;
			this.numericOut.Enabled = false;
			this.numericOut.Location = new System.Drawing.Point(294, 32);
			this.numericOut.Maximum = new decimal(new int[] {
            10000,
            0,
            0,
            0});
			this.numericOut.Name = "numericOut";
			this.numericOut.Size = new System.Drawing.Size(71, 20);
			this.numericOut.TabIndex = 74;
			this.numericOut.Value = new decimal(new int[] {
            10000,
            0,
            0,
            0});
			// 
			// label5
			// 
			this.label5.Location = new System.Drawing.Point(259, 32);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(33, 20);
			this.label5.TabIndex = 73;
			this.label5.Text = "Out:";
			this.label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			// 
			// checkBoxInOut
			// 
			this.checkBoxInOut.Location = new System.Drawing.Point(81, 32);
			this.checkBoxInOut.Name = "checkBoxInOut";
			this.checkBoxInOut.Size = new System.Drawing.Size(79, 20);
			this.checkBoxInOut.TabIndex = 76;
			this.checkBoxInOut.Text = "Use In/Out";
			this.checkBoxInOut.UseVisualStyleBackColor = true;
			this.checkBoxInOut.CheckedChanged += new System.EventHandler(this.checkBoxInOut_CheckedChanged);
			// 
			// panelFile
			// 
			this.panelFile.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(222)))), ((int)(((byte)(232)))), ((int)(((byte)(254)))));
			this.panelFile.Controls.Add(this.numericTime);
			this.panelFile.Controls.Add(this.label12);
			this.panelFile.Controls.Add(this.labelCount);
			this.panelFile.Controls.Add(this.labelLast);
			this.panelFile.Controls.Add(this.buttonTest);
			this.panelFile.Controls.Add(this.label1);
			this.panelFile.Controls.Add(this.textPath);
			this.panelFile.Controls.Add(this.buttonBrowse);
			this.panelFile.Controls.Add(this.checkBoxInOut);
			this.panelFile.Controls.Add(this.checkBoxPreLoad);
			this.panelFile.Controls.Add(this.label4);
			this.panelFile.Controls.Add(this.label2);
			this.panelFile.Controls.Add(this.numericOut);
			this.panelFile.Controls.Add(this.numericIn);
			this.panelFile.Controls.Add(this.label5);
			this.panelFile.Location = new System.Drawing.Point(8, 32);
			this.panelFile.Name = "panelFile";
			this.panelFile.Size = new System.Drawing.Size(410, 116);
			this.panelFile.TabIndex = 79;
			// 
			// numericTime
			// 
			this.numericTime.Location = new System.Drawing.Point(365, 91);
			this.numericTime.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
			this.numericTime.Name = "numericTime";
			this.numericTime.Size = new System.Drawing.Size(39, 20);
			this.numericTime.TabIndex = 91;
			this.numericTime.Value = new decimal(new int[] {
            3,
            0,
            0,
            0});
			// 
			// label12
			// 
			this.label12.AutoSize = true;
			this.label12.Location = new System.Drawing.Point(245, 95);
			this.label12.Name = "label12";
			this.label12.Size = new System.Drawing.Size(120, 13);
			this.label12.TabIndex = 90;
			this.label12.Text = "Sec. between changes:";
			// 
			// labelCount
			// 
			this.labelCount.Location = new System.Drawing.Point(339, 73);
			this.labelCount.Name = "labelCount";
			this.labelCount.Size = new System.Drawing.Size(61, 14);
			this.labelCount.TabIndex = 87;
			this.labelCount.Text = "Count: 0";
			// 
			// labelLast
			// 
			this.labelLast.Location = new System.Drawing.Point(9, 73);
			this.labelLast.Name = "labelLast";
			this.labelLast.Size = new System.Drawing.Size(324, 14);
			this.labelLast.TabIndex = 86;
			this.labelLast.Text = "Previous:";
			// 
			// buttonTest
			// 
			this.buttonTest.Enabled = false;
			this.buttonTest.Location = new System.Drawing.Point(9, 90);
			this.buttonTest.Name = "buttonTest";
			this.buttonTest.Size = new System.Drawing.Size(230, 23);
			this.buttonTest.TabIndex = 85;
			this.buttonTest.Text = "Stress Test (change last 2 file files by timer)";
			this.buttonTest.UseVisualStyleBackColor = true;
			this.buttonTest.Click += new System.EventHandler(this.buttonTest_Click);
			// 
			// radioButtonFile
			// 
			this.radioButtonFile.AutoSize = true;
			this.radioButtonFile.Location = new System.Drawing.Point(11, 8);
			this.radioButtonFile.Name = "radioButtonFile";
			this.radioButtonFile.Size = new System.Drawing.Size(41, 17);
			this.radioButtonFile.TabIndex = 80;
			this.radioButtonFile.TabStop = true;
			this.radioButtonFile.Text = "File";
			this.radioButtonFile.UseVisualStyleBackColor = true;
			this.radioButtonFile.CheckedChanged += new System.EventHandler(this.radioButtonFile_CheckedChanged);
			// 
			// radioButtonDevice
			// 
			this.radioButtonDevice.AutoSize = true;
			this.radioButtonDevice.Location = new System.Drawing.Point(58, 8);
			this.radioButtonDevice.Name = "radioButtonDevice";
			this.radioButtonDevice.Size = new System.Drawing.Size(82, 17);
			this.radioButtonDevice.TabIndex = 81;
			this.radioButtonDevice.TabStop = true;
			this.radioButtonDevice.Text = "Live Source";
			this.radioButtonDevice.UseVisualStyleBackColor = true;
			this.radioButtonDevice.CheckedChanged += new System.EventHandler(this.radioButtonDevice_CheckedChanged);
			// 
			// panelDevice
			// 
			this.panelDevice.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(222)))), ((int)(((byte)(232)))), ((int)(((byte)(254)))));
			this.panelDevice.Controls.Add(this.panelCustom);
			this.panelDevice.Controls.Add(this.buttonStmProps);
			this.panelDevice.Controls.Add(this.buttonDevProps);
			this.panelDevice.Controls.Add(this.label3);
			this.panelDevice.Controls.Add(this.label6);
			this.panelDevice.Controls.Add(this.comboVidDevice);
			this.panelDevice.Controls.Add(this.label7);
			this.panelDevice.Controls.Add(this.comboAudDevice);
			this.panelDevice.Controls.Add(this.comboInput);
			this.panelDevice.Controls.Add(this.label8);
			this.panelDevice.Controls.Add(this.comboFormatVid);
			this.panelDevice.Location = new System.Drawing.Point(8, 154);
			this.panelDevice.Name = "panelDevice";
			this.panelDevice.Size = new System.Drawing.Size(410, 148);
			this.panelDevice.TabIndex = 82;
			// 
			// panelCustom
			// 
			this.panelCustom.Controls.Add(this.buttonSetCustom);
			this.panelCustom.Controls.Add(this.numericH);
			this.panelCustom.Controls.Add(this.numericW);
			this.panelCustom.Controls.Add(this.numericRate);
			this.panelCustom.Controls.Add(this.label9);
			this.panelCustom.Controls.Add(this.label11);
			this.panelCustom.Controls.Add(this.label10);
			this.panelCustom.Enabled = false;
			this.panelCustom.Location = new System.Drawing.Point(53, 62);
			this.panelCustom.Name = "panelCustom";
			this.panelCustom.Size = new System.Drawing.Size(353, 23);
			this.panelCustom.TabIndex = 83;
			// 
			// buttonSetCustom
			// 
			this.buttonSetCustom.Location = new System.Drawing.Point(272, -1);
			this.buttonSetCustom.Name = "buttonSetCustom";
			this.buttonSetCustom.Size = new System.Drawing.Size(75, 23);
			this.buttonSetCustom.TabIndex = 84;
			this.buttonSetCustom.Text = "Set Custom";
			this.buttonSetCustom.UseVisualStyleBackColor = true;
			this.buttonSetCustom.Click += new System.EventHandler(this.buttonSetCustom_Click);
			// 
			// numericH
			// 
			this.numericH.Increment = new decimal(new int[] {
            2,
            0,
            0,
            0});
			this.numericH.Location = new System.Drawing.Point(153, 0);
			this.numericH.Maximum = new decimal(new int[] {
            2048,
            0,
            0,
            0});
			this.numericH.Minimum = new decimal(new int[] {
            32,
            0,
            0,
            0});
			this.numericH.Name = "numericH";
			this.numericH.Size = new System.Drawing.Size(45, 20);
			this.numericH.TabIndex = 40;
			this.numericH.Value = new decimal(new int[] {
            576,
            0,
            0,
            0});
			// 
			// numericW
			// 
			this.numericW.Increment = new decimal(new int[] {
            2,
            0,
            0,
            0});
			this.numericW.Location = new System.Drawing.Point(96, 0);
			this.numericW.Maximum = new decimal(new int[] {
            2048,
            0,
            0,
            0});
			this.numericW.Minimum = new decimal(new int[] {
            32,
            0,
            0,
            0});
			this.numericW.Name = "numericW";
			this.numericW.Size = new System.Drawing.Size(45, 20);
			this.numericW.TabIndex = 39;
			this.numericW.Value = new decimal(new int[] {
            720,
            0,
            0,
            0});
			// 
			// numericRate
			// 
			this.numericRate.DecimalPlaces = 2;
			this.numericRate.Location = new System.Drawing.Point(213, 0);
			this.numericRate.Name = "numericRate";
			this.numericRate.Size = new System.Drawing.Size(49, 20);
			this.numericRate.TabIndex = 43;
			this.numericRate.Value = new decimal(new int[] {
            25,
            0,
            0,
            0});
			// 
			// label9
			// 
			this.label9.AutoSize = true;
			this.label9.Location = new System.Drawing.Point(17, 3);
			this.label9.Name = "label9";
			this.label9.Size = new System.Drawing.Size(80, 13);
			this.label9.TabIndex = 38;
			this.label9.Text = "Custom Format:";
			// 
			// label11
			// 
			this.label11.AutoSize = true;
			this.label11.Location = new System.Drawing.Point(197, 4);
			this.label11.Name = "label11";
			this.label11.Size = new System.Drawing.Size(18, 13);
			this.label11.TabIndex = 42;
			this.label11.Text = "@";
			// 
			// label10
			// 
			this.label10.AutoSize = true;
			this.label10.Location = new System.Drawing.Point(142, 4);
			this.label10.Name = "label10";
			this.label10.Size = new System.Drawing.Size(12, 13);
			this.label10.TabIndex = 41;
			this.label10.Text = "x";
			// 
			// buttonStmProps
			// 
			this.buttonStmProps.Location = new System.Drawing.Point(325, 35);
			this.buttonStmProps.Name = "buttonStmProps";
			this.buttonStmProps.Size = new System.Drawing.Size(75, 23);
			this.buttonStmProps.TabIndex = 37;
			this.buttonStmProps.Text = "Props";
			this.buttonStmProps.UseVisualStyleBackColor = true;
			this.buttonStmProps.Click += new System.EventHandler(this.buttonStmProps_Click);
			// 
			// buttonDevProps
			// 
			this.buttonDevProps.Location = new System.Drawing.Point(325, 7);
			this.buttonDevProps.Name = "buttonDevProps";
			this.buttonDevProps.Size = new System.Drawing.Size(75, 23);
			this.buttonDevProps.TabIndex = 36;
			this.buttonDevProps.Text = "Props";
			this.buttonDevProps.UseVisualStyleBackColor = true;
			this.buttonDevProps.Click += new System.EventHandler(this.buttonDevProps_Click);
			// 
			// label3
			// 
			this.label3.Location = new System.Drawing.Point(0, 118);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(80, 16);
			this.label3.TabIndex = 35;
			this.label3.Text = "Input Line:";
			this.label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			// 
			// label6
			// 
			this.label6.Location = new System.Drawing.Point(0, 8);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(80, 21);
			this.label6.TabIndex = 29;
			this.label6.Text = "Video Device:";
			this.label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			// 
			// comboVidDevice
			// 
			this.comboVidDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboVidDevice.Location = new System.Drawing.Point(81, 8);
			this.comboVidDevice.Name = "comboVidDevice";
			this.comboVidDevice.Size = new System.Drawing.Size(234, 21);
			this.comboVidDevice.TabIndex = 28;
			this.comboVidDevice.SelectedIndexChanged += new System.EventHandler(this.comboVidDevice_SelectedIndexChanged);
			// 
			// label7
			// 
			this.label7.Location = new System.Drawing.Point(0, 91);
			this.label7.Name = "label7";
			this.label7.Size = new System.Drawing.Size(80, 16);
			this.label7.TabIndex = 34;
			this.label7.Text = "Audio Device:";
			this.label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			// 
			// comboAudDevice
			// 
			this.comboAudDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboAudDevice.Location = new System.Drawing.Point(81, 90);
			this.comboAudDevice.Name = "comboAudDevice";
			this.comboAudDevice.Size = new System.Drawing.Size(234, 21);
			this.comboAudDevice.TabIndex = 33;
			this.comboAudDevice.SelectedIndexChanged += new System.EventHandler(this.comboAudDevice_SelectedIndexChanged);
			// 
			// comboInput
			// 
			this.comboInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboInput.Enabled = false;
			this.comboInput.Location = new System.Drawing.Point(81, 117);
			this.comboInput.Name = "comboInput";
			this.comboInput.Size = new System.Drawing.Size(234, 21);
			this.comboInput.TabIndex = 30;
			this.comboInput.SelectedIndexChanged += new System.EventHandler(this.comboInput_SelectedIndexChanged);
			// 
			// label8
			// 
			this.label8.Location = new System.Drawing.Point(0, 36);
			this.label8.Name = "label8";
			this.label8.Size = new System.Drawing.Size(80, 16);
			this.label8.TabIndex = 32;
			this.label8.Text = "Video Format:";
			this.label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			// 
			// comboFormatVid
			// 
			this.comboFormatVid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboFormatVid.Enabled = false;
			this.comboFormatVid.Location = new System.Drawing.Point(81, 35);
			this.comboFormatVid.Name = "comboFormatVid";
			this.comboFormatVid.Size = new System.Drawing.Size(234, 21);
			this.comboFormatVid.TabIndex = 31;
			this.comboFormatVid.SelectedIndexChanged += new System.EventHandler(this.comboFormatVid_SelectedIndexChanged);
			// 
			// timerTest
			// 
			this.timerTest.Interval = 2000;
			this.timerTest.Tick += new System.EventHandler(this.timerTest_Tick);
			// 
			// FormChangeStream
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.White;
			this.ClientSize = new System.Drawing.Size(426, 367);
			this.ControlBox = false;
			this.Controls.Add(this.panelDevice);
			this.Controls.Add(this.radioButtonDevice);
			this.Controls.Add(this.radioButtonFile);
			this.Controls.Add(this.panelFile);
			this.Controls.Add(this.bottonCancel);
			this.Controls.Add(this.bottonOk);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FormChangeStream";
			this.ShowIcon = false;
			this.ShowInTaskbar = false;
			this.Text = "Change Stream";
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormAddFile_FormClosing);
			((System.ComponentModel.ISupportInitialize)(this.numericIn)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.numericOut)).EndInit();
			this.panelFile.ResumeLayout(false);
			this.panelFile.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.numericTime)).EndInit();
			this.panelDevice.ResumeLayout(false);
			this.panelCustom.ResumeLayout(false);
			this.panelCustom.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.numericH)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.numericW)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.numericRate)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();

		}
		#endregion

		/// <summary>
		/// Builds the controls only; the mixer fields must be assigned before UpdateProps or any
		/// handler runs, since every handler casts m_pMixerConfig.
		/// </summary>
		public FormChangeStream()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Each tick swaps the path with the previous file and applies it, so the stream alternates
		/// between the last two browsed files.
		/// </summary>
		private void timerTest_Tick(object sender, System.EventArgs e){
			// Example: with textPath "B" and m_sLastFile "A", one tick leaves textPath "A" and
			// m_sLastFile "B", and the next tick swaps them back.
			if(m_sLastFile != ""){
				string sTemp = m_sLastFile;
				m_sLastFile = textPath.Text;
				textPath.Text = sTemp;
			}

			// Re-applies using the current checkbox states, so the preload and In/Out settings
			// apply to every swap; a successful Apply also hides the dialog, and the timer keeps
			// running while it is hidden.
			this.bottonOk_Click(sender, e);

			// Counts ticks, not successful changes, because bottonOk_Click swallows its own
			// errors.
			m_nCount++;
			labelCount.Text = "Count: " + m_nCount;
			// Runs the owner's handler after each swap, with the timer as sender.
			m_pForm1.buttonChangeName_Click(sender, e);

		}

		/// <summary>
		/// Works as a start/stop toggle; the interval is read on every click, so a new numericTime
		/// value is used from the next click.
		/// </summary>
		private void buttonTest_Click(object sender, System.EventArgs e)
		{
			// numericTime is at least 1, so the interval is at least 1000 ms; 3 s gives 3000 ms.
			timerTest.Interval = (int)numericTime.Value * 1000;
			// Without a previous file there is nothing to alternate with, so the test stays
			// stopped.
			if(m_sLastFile == ""){
				timerTest.Enabled = false;
				m_nCount = 0;
			}else{
				// The count restarts only when the test starts; stopping keeps the final count on
				// screen.
				if(!timerTest.Enabled) m_nCount = 0;
				timerTest.Enabled = !timerTest.Enabled;
			}

			labelCount.Text = "Count: " + m_nCount;
		}

		/// <summary>
		/// Commits the dialog's choices to the stream. The file branch changes or preloads the
		/// path. The device branch changes only what differs from the driver's current state.
		/// Errors either return early or fall into the outer catch; both keep the dialog open, and
		/// only success hides it.
		/// </summary>
		private void bottonOk_Click(object sender, System.EventArgs e)
		{
			// With In/Out unchecked both points are passed as 0.
			double dIn = checkBoxInOut.Checked ?  (double)numericIn.Value: 0;
			double dOut = checkBoxInOut.Checked ?  (double)numericOut.Value: 0;

			try
			{
				if(radioButtonFile.Checked){
					IMGMixerFiles pFiles = (IMGMixerFiles)m_pMixerConfig;
					// Only an empty path opens the file prompt; a typed path is used as it stands.
					if(textPath.Text == "" && openFileDialog1.ShowDialog(this) == DialogResult.OK) {
						textPath.Text = openFileDialog1.FileName;
					}

					if(checkBoxPreLoad.Checked)
					{ // this is a preload ... be careful!!!!
						// Mode 1 queues the file behind the one now playing, as the checkbox text
						// describes; the current file is not interrupted.
						pFiles.PreLoadFile(m_nStream, textPath.Text, dIn, dOut, 1);
					}
					else 
					{	// regural change file
						if(textPath.Text.StartsWith("mms:") || textPath.Text.StartsWith("http:"))
						{ // Because it is "rtmp" type it will be better to load the file in passive mode ...
							// this will be "super pre-load" mode 
							pFiles.PreLoadFile(m_nStream, textPath.Text, dIn, dOut, 2);		// life "super pre-load" mode
						}
						else 
						{
							// The owner's device list is refreshed only after an immediate change,
							// not after either preload.
							pFiles.ChangeFile(m_nStream, textPath.Text, dIn, dOut);			// life change mode
							this.m_pForm1.UpdateDeviceList();
						}
					}
					//as last step we must set prepared device 
					//correct is to do it - after change file
					m_pMixerConfig.SetPreparedDevice(m_nStream, 0);
				}else{
					// The scene interface is obtained before any device change so the snapshot
					// below is taken from the unchanged stream.
					IMLVideoMixerScene pSceneConfig = (IMLVideoMixerScene)m_pMixerConfig;
					try{
						// Snapshot of the current scene, re-selected and removed once the device
						// changes are done. Scene failures are ignored so they never block the
						// change.
						pSceneConfig.AddCurrentScene("Before_Change_File", "");
					}catch(Exception){
					}

					string sVidDev, sAudDev;
					Object dummy;
					// The current devices are read first so that only what differs from the combos
					// is changed.
					m_pMixerConfig.GetInputDevice(m_nStream, out sVidDev, out sAudDev, out dummy);
					// Targeting happens before the IMGDeviceConfig cast, so every pDevConfig call
					// below acts on this stream.
					m_pMixerConfig.SetTargetStream(m_nStream);
					
					IMGDeviceConfig	pDevConfig = (IMGDeviceConfig)m_pMixerConfig;
					// The audio device is set only when a name is selected and it differs by exact
					// string from the driver's current one.
					if(comboAudDevice.SelectedIndex >= 0 && sAudDev != comboAudDevice.SelectedItem.ToString())
					{
						try{
							pDevConfig.SetDevice(comboAudDevice.SelectedItem.ToString(), eMGDeviceType.eMGDeviceAudioIn);
						}catch(Exception){
							MessageBox.Show("Error select '" + comboAudDevice.SelectedItem.ToString() + "' audio device", this.Text);
							int nSel = comboAudDevice.FindStringExact(sAudDev);
							if(nSel >= 0) comboAudDevice.SelectedIndex = nSel;
							// Early returns here and below keep the dialog open with the combo
							// reset to the driver's current value.
							return;
						}
					}

					// UpdateFormatList always appends the custom entry, so this is false only when
					// the list was never filled or its query failed.
					if(comboFormatVid.Items.Count > 0)
					{
						try
						{
							if(comboFormatVid.SelectedItem.ToString() == "<Custom Format>")
							{
								MG_VID_PROPS stVidProps = new MG_VID_PROPS();
								stVidProps.nWidth = (int)numericW.Value;
								stVidProps.nHeight = (int)numericH.Value;
								stVidProps.dblRate = (double)numericRate.Value;
								MG_AUD_PROPS stAudProps = new MG_AUD_PROPS();
								pDevConfig.SetCustomFormat(ref stVidProps, ref stAudProps, eMGDeviceType.eMGDeviceVideoIn);
							}else{
								// SelectedIndex is passed straight through as the driver format
								// index; UpdateFormatList lists driver formats first and in driver
								// order.
								pDevConfig.SetFormat(comboFormatVid.SelectedIndex, eMGDeviceType.eMGDeviceVideoIn);
							}
						}catch(Exception){
							MessageBox.Show("Error select '" + comboFormatVid.SelectedItem.ToString() + "' video format", this.Text);
							int nSel;
							string sSel;
							// Setting SelectedIndex below raises
							// comboFormatVid_SelectedIndexChanged, which applies that format again
							// or unlocks the custom panel.
							pDevConfig.GetFormat(out nSel, out sSel, eMGDeviceType.eMGDeviceVideoIn);
							if(nSel != -1){
								comboFormatVid.SelectedIndex = nSel;
							}else{
								nSel = comboFormatVid.FindString("<Custom Format>");
								comboFormatVid.SelectedIndex = nSel;
							}

							return;
						}
					}
					// A different video device was only prepared by
					// comboVidDevice_SelectedIndexChanged; passing 1 applies it.
					if(sVidDev != comboVidDevice.SelectedItem.ToString()){
						try{
							m_pMixerConfig.SetPreparedDevice(m_nStream, 1);
						}catch(Exception){}
					}
					try{
						// The snapshot is selected and then removed, so repeated Apply clicks do
						// not accumulate copies of it.
						pSceneConfig.SelectScene("Before_Change_File");
						pSceneConfig.RemoveScene("Before_Change_File");
					}catch(Exception){
					}
					this.m_pForm1.UpdateDeviceList();
				}
			}catch(Exception){
				return;
			}

			// Hidden, not closed: the instance and its fields are reused the next time it is
			// shown.
			this.Hide();
			if(this.m_pForm1 != null) this.m_pForm1.BringToFront();	
		}

		/// <summary>
		/// Only the pending prepared device is discarded; format, line and RTMP device changes were
		/// already made by the combo handlers and are not undone here.
		/// </summary>
		private void bottonCancel_Click(object sender, System.EventArgs e)
		{
			// Reset prepared device to old value ... (this is only for live device)
			try{
				// Pass 0 to drop any device prepared by comboVidDevice_SelectedIndexChanged, so it
				// is not applied later.
				m_pMixerConfig.SetPreparedDevice(m_nStream, 0);
			}catch(Exception){}
			this.Hide();
			if(this.m_pForm1 != null) this.m_pForm1.BringToFront();	
		}

		private void buttonBrowse_Click(object sender, System.EventArgs e)
		{
			// Example: with textPath "A.mp4", browsing to "B.mp4" sets m_sLastFile to "A.mp4" and
			// textPath to "B.mp4"; cancelling the browse changes nothing.
			if(openFileDialog1.ShowDialog(this) == DialogResult.OK) {
				m_sLastFile = textPath.Text;
				textPath.Text = openFileDialog1.FileName;
				// The stress test only becomes available once a previous path exists to swap with.
				buttonTest.Enabled = true;
				labelLast.Text =  "Previous: " + m_sLastFile;
			}	
		}

		private void checkBoxInOut_CheckedChanged(object sender, System.EventArgs e)
		{
			// Values are kept while disabled, but bottonOk_Click ignores them and passes 0
			// whenever the box is unchecked.
			numericIn.Enabled = checkBoxInOut.Checked;
			numericOut.Enabled = checkBoxInOut.Checked;
		}
		/// <summary>
		/// The handler name differs from the form's; it is wired in InitializeComponent.
		/// </summary>
		private void FormAddFile_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
		{
			// Only a user close is turned into Hide; other close reasons, such as application
			// exit, proceed and dispose the form.
			if(e.CloseReason == CloseReason.UserClosing){
				this.Hide();
				e.Cancel = true;
				if(this.m_pForm1 != null) this.m_pForm1.BringToFront();
			}
		}

        /// <summary>
        /// Entry point for filling the dialog from the mixer. _bCheckPreLoad is applied only in the
        /// file case, and any failure is silently dropped.
        /// </summary>
        public void UpdateProps(bool _bCheckPreLoad)
        {
            try
            {
                m_pMixerConfig.GetInfo(out m_mgInfo);
                m_pMixerConfig.GetStreamType(m_nStream, out m_eType);

                // RTMP streams are handled with the live-device panel too.
                if (m_eType == eMGStreamType.eMGStreamManualDevice || m_eType == eMGStreamType.eMGStreamRTMP)
                {
                    // When istead of AV1/DV(AV2) we set RTMP it will be eMGStreamRTMP type!!!!
                    radioButtonDevice.Checked = true;
                    // Panels are set explicitly here because the radio's CheckedChanged fires only
                    // when the value actually changes.
                    panelDevice.Enabled = true;
                    panelFile.Enabled = false;
                    string sDevVid, sDevAud;
                    Object oNone;
                    m_pMixerConfig.GetInputDevice(m_nStream, out sDevVid, out sDevAud, out oNone);
                    // The "+" separator appears only when an audio device name is present.
                    this.Text = "Change Stream: [" + sDevVid + (sDevAud.Length > 0 ? "+":"") + sDevAud + "]";
                    // Audio is editable while the mixer is not running, or always for RTMP.
                    bool bEnableAudio = m_mgInfo.eState < eMGState.eMGRunning || m_eType == eMGStreamType.eMGStreamRTMP;
                    // This refill reselects the driver's device by name, which rebuilds the line
                    // and format lists through the video combo handler.
                    UpdateDeviceList(bEnableAudio);
                }
                else
                {
                    IMGMixerFiles pFiles = (IMGMixerFiles)m_pMixerConfig;

                    radioButtonFile.Checked = true;
                    panelDevice.Enabled = false;
                    panelFile.Enabled = true;
                    double dIn = 0.0;
                    double dOut = 0.0;
                    string sPath;
                    // GetFileName also returns the stream's current In and Out points.
                    pFiles.GetFileName(m_nStream, out sPath, out dIn, out dOut);
                    this.Text = "Change Stream: [" + sPath + "]";

                    // NumericUpDown throws if Value is below Minimum (0) or above Maximum (10000),
                    // so negative values are clamped to 0, e.g. dOut = -1 gives 0. A value above
                    // 10000 throws into the empty catch and leaves the preload flag and path
                    // unset.
                    numericIn.Value = (decimal)(dIn > 0.0 ? dIn:0.0);
                    numericOut.Value = (decimal)(dOut > 0.0 ? dOut:0.0);

                    checkBoxPreLoad.Checked = _bCheckPreLoad;
                    textPath.Text = sPath;
                    // The device combos are filled even in file mode; for a file stream,
                    // comboVidDevice_SelectedIndexChanged prepares nothing unless Live Source is
                    // checked.
                    UpdateDeviceList(true);
                }
            }
            catch (Exception)
            {
            }
        }

		/// <summary>
		/// Switching back to File leaves any device already prepared in place until Apply or Cancel
		/// clears it.
		/// </summary>
		private void radioButtonFile_CheckedChanged(object sender, System.EventArgs e)
		{
			if(radioButtonFile.Checked){
				// Focused is only true when the user clicked the radio; programmatic Checked
				// changes from UpdateProps skip the file prompt.
				if(this.radioButtonFile.Focused && textPath.Text == "" && openFileDialog1.ShowDialog(this) == DialogResult.OK) {
					textPath.Text = openFileDialog1.FileName;
				}
				panelFile.Enabled = true;
				panelDevice.Enabled = false;
			}
		}

		private void radioButtonDevice_CheckedChanged(object sender, System.EventArgs e)
		{
			if(radioButtonDevice.Checked){
				panelFile.Enabled = false;
				panelDevice.Enabled = true;
				// Re-running the video handler now that Live Source is checked makes it prepare
				// the selected device, even for a file stream.
				comboVidDevice_SelectedIndexChanged(sender, e);
			}
		}

		/// <summary>
		/// Reacts to a video device choice, whether it comes from the user, from UpdateDeviceList,
		/// from the radio handler or from its own revert. It then rebuilds the line and format
		/// lists for whatever device the driver now reports.
		/// </summary>
		private void comboVidDevice_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			bool bEnableAudio = false;

			try{
				m_pMixerConfig.SetTargetStream(m_nStream);

				string sDevVid, sDevAud;
				Object oDummy;
				m_pMixerConfig.GetInputDevice(m_nStream, out sDevVid, out sDevAud, out oDummy);
				eMGStreamType eType;
				m_pMixerConfig.GetStreamType(m_nStream, out eType);
				
				// Three cases: same device, so nothing is prepared and the pending one is cleared;
				// RTMP stream, where the device is set at once; otherwise the device is only
				// prepared, and Apply commits it via SetPreparedDevice(…, 1).
				if(sDevVid == comboVidDevice.SelectedItem.ToString()){
					m_pMixerConfig.SetPreparedDevice(m_nStream, 0);
					// m_mgInfo is only refreshed by UpdateProps, so this state check uses the
					// value read when the dialog was last filled.
					comboFormatVid.Enabled = m_mgInfo.eState < eMGState.eMGRunning;
					comboAudDevice.Enabled = m_mgInfo.eState < eMGState.eMGRunning;
					bEnableAudio = m_mgInfo.eState < eMGState.eMGRunning;
				}else if(eType == eMGStreamType.eMGStreamRTMP){
					IMGDeviceConfig pDevConfig = (IMGDeviceConfig)m_pMixerConfig;
					try{
						pDevConfig.SetDevice(comboVidDevice.SelectedItem.ToString(), eMGDeviceType.eMGDeviceVideoIn);
					}catch(Exception){
						// Reverting SelectedIndex re-enters this handler with the previous device,
						// which then takes the same-device branch.
						int nSel = comboVidDevice.FindStringExact(sDevVid);
						if(nSel >= 0) comboVidDevice.SelectedIndex = nSel;
						else{
							nSel = comboVidDevice.FindStringExact("<None>");
							comboVidDevice.SelectedIndex = nSel;
						}
						// Message only for user selection, so the programmatic calls from
						// radioButtonDevice_CheckedChanged and UpdateDeviceList stay silent.
						if(comboVidDevice.Focused) MessageBox.Show("Error select '" + comboVidDevice.SelectedItem.ToString() + "' video device", this.Text);
						return;
					}
					comboFormatVid.Enabled = true;
					comboAudDevice.Enabled = true;
					bEnableAudio = true;

				}else if(eType != eMGStreamType.eMGStreamManualFile || radioButtonDevice.Checked){
					try{
						// An empty string is passed as the audio name when no audio device is
						// selected.
						m_pMixerConfig.PrepareDevice(m_nStream, comboVidDevice.SelectedItem.ToString(), comboAudDevice.SelectedIndex >= 0 ? comboAudDevice.SelectedItem.ToString() : "");
					}catch(Exception){
						int nSel = comboVidDevice.FindStringExact(sDevVid);
						if(nSel >= 0) comboVidDevice.SelectedIndex = nSel;
						else{
							nSel = comboVidDevice.FindStringExact("<None>");
							comboVidDevice.SelectedIndex = nSel;
						}
						if(comboVidDevice.Focused) MessageBox.Show("Error prepare '" + comboVidDevice.SelectedItem.ToString() + "' video device", this.Text);
						return;
					}
					comboFormatVid.Enabled = true;
					comboAudDevice.Enabled = true;
					bEnableAudio = true;

				}
			}catch(Exception){
			}
			// Also reached when the outer catch absorbs an error; the early returns skip this,
			// leaving the rebuild to the handler call raised by resetting SelectedIndex.
			UpdateLineList();
			UpdateFormatList(bEnableAudio);
		}

		/// <summary>
		/// Applies the chosen input line at once; on failure the combo is moved back to the
		/// driver's line, or to the first line if that query fails too.
		/// </summary>
		private void comboInput_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			try{
				m_pMixerConfig.SetTargetStream(m_nStream);
				IMGDeviceConfig pDevConfig = (IMGDeviceConfig)m_pMixerConfig;
				// SelectedIndex equals the driver line index because UpdateLineList fills the list
				// in driver order.
				pDevConfig.SetLine(comboInput.SelectedIndex, eMGDeviceType.eMGDeviceVideoIn);

			}catch(Exception){
				// try get current device format ....
				try{
					IMGDeviceConfig pDevConfig = (IMGDeviceConfig)m_pMixerConfig;
					int nSel;
					pDevConfig.GetLine(out nSel, eMGDeviceType.eMGDeviceVideoIn);
					comboInput.SelectedIndex = nSel;
				}catch(Exception){
					comboInput.SelectedIndex = 0;
				}
			}
		}

		/// <summary>
		/// Also runs when UpdateFormatList or an error path sets SelectedIndex, which re-applies
		/// the driver's current format.
		/// </summary>
		private void comboFormatVid_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			IMGDeviceConfig pDevConfig = (IMGDeviceConfig)m_pMixerConfig;
			eMGStreamType eType;

			try{
				m_pMixerConfig.GetStreamType(m_nStream, out eType);
				m_pMixerConfig.SetTargetStream(m_nStream);

				// The custom entry only unlocks the width/height/rate panel; the custom format is
				// applied by Set Custom or Apply.
				if(comboFormatVid.SelectedItem.ToString() == "<Custom Format>")
				{
					panelCustom.Enabled = true;
				}
				else
				{
					panelCustom.Enabled = false;
					pDevConfig.SetFormat(comboFormatVid.SelectedIndex, eMGDeviceType.eMGDeviceVideoIn);
				}
			}catch(Exception){
				MessageBox.Show("Error select '" + comboFormatVid.SelectedItem.ToString() + "' video format", this.Text);
				// get current device format ....
				int nSel;
				string sSel;
				// Runs outside any try, so a failing GetFormat propagates from the handler.
				pDevConfig.GetFormat(out nSel, out sSel, eMGDeviceType.eMGDeviceVideoIn);
				if(nSel != -1){
					comboFormatVid.SelectedIndex = nSel;
				}else{
					nSel = comboFormatVid.FindString("<Custom Format>");
					comboFormatVid.SelectedIndex = nSel;
				}
			}
		}

		/// <summary>
		/// Programmatic selections from UpdateDeviceList also reach this handler, re-applying the
		/// current device on RTMP streams.
		/// </summary>
		private void comboAudDevice_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			IMGDeviceConfig pDevConfig = (IMGDeviceConfig)m_pMixerConfig;
			eMGStreamType eType;
			string sDev;
			int nSel;

			try{
				m_pMixerConfig.GetStreamType(m_nStream, out eType);
				// Only RTMP streams switch audio immediately; other stream types pick up the audio
				// device on Apply.
				if(eType == eMGStreamType.eMGStreamRTMP){
					m_pMixerConfig.SetTargetStream(m_nStream);
					pDevConfig.SetDevice(comboAudDevice.SelectedItem.ToString(), eMGDeviceType.eMGDeviceAudioIn);
				}
			}catch(Exception){
				MessageBox.Show("Error select '" + comboAudDevice.SelectedItem.ToString() + "' audio device", this.Text);
				// Re-sync the combo with the driver's current audio device; if that name is not
				// listed the selection stays unchanged.
				pDevConfig.GetDevice(out sDev, eMGDeviceType.eMGDeviceAudioIn);
				nSel = comboAudDevice.FindStringExact(sDev);
				if(nSel >= 0) comboAudDevice.SelectedIndex = nSel;
			}
		}

		/// <summary>
		/// Lists the video input lines for the stream's current device and selects the one the
		/// driver reports.
		/// </summary>
		private void UpdateLineList()
		{
			// Cleared and disabled first so a failed query leaves an empty, disabled list rather
			// than stale entries.
			comboInput.Enabled = false;
			comboInput.Items.Clear();
			try{
				m_pMixerConfig.SetTargetStream(m_nStream);
				IMGDeviceConfig pDevConfig = (IMGDeviceConfig)m_pMixerConfig;
				int nCount = 0;
				
				pDevConfig.GetLinesCount(out nCount, eMGDeviceType.eMGDeviceVideoIn);
				for(int i=0; i<nCount; i++){
					string sName;
					pDevConfig.GetLineName(i, out sName, eMGDeviceType.eMGDeviceVideoIn);
					comboInput.Items.Add(sName);
				}
			
				if(comboInput.Items.Count > 0){
					comboInput.Enabled = true;
					int nSel=0;
					pDevConfig.GetLine(out nSel, eMGDeviceType.eMGDeviceVideoIn);
					// This raises comboInput_SelectedIndexChanged, which sets the same line again.
					comboInput.SelectedIndex = nSel;
				}


			}catch(Exception){
			}
		}

		/// <summary>
		/// Lists the video formats for the stream's current device and selects the active one.
		/// bEnable only controls whether the user may change the selection.
		/// </summary>
		private void UpdateFormatList(bool bEnable)
		{
			comboFormatVid.Enabled = false;
			comboFormatVid.Items.Clear();
			try{
				m_pMixerConfig.SetTargetStream(m_nStream);
				IMGDeviceConfig pDevConfig = (IMGDeviceConfig)m_pMixerConfig;
				int nCount = 0;
				pDevConfig.GetFormatCount(out nCount, eMGDeviceType.eMGDeviceVideoIn);
				for(int i=0; i<nCount; i++){
					string sName;
					pDevConfig.GetFormatName(i, out sName, eMGDeviceType.eMGDeviceVideoIn);
					comboFormatVid.Items.Add(sName);
				}
				comboFormatVid.Items.Add("<Custom Format>");
			
				// Always true, because "<Custom Format>" is appended after the driver formats.
				// Indexes 0..nCount-1 equal driver format indexes, which SetFormat receives
				// directly; with 3 driver formats, items 0-2 are formats and item 3 is the custom
				// entry.
				if(comboFormatVid.Items.Count > 0){
					comboFormatVid.Enabled = bEnable;
					int nSel=0;
					string sSel;
					pDevConfig.GetFormat(out nSel, out sSel, eMGDeviceType.eMGDeviceVideoIn);
					// GetFormat reports -1 when no listed format is active; that maps to the
					// custom entry.
					if(nSel != -1){
						comboFormatVid.SelectedIndex = nSel;
					}else{
						nSel = comboFormatVid.FindString("<Custom Format>");
						comboFormatVid.SelectedIndex = nSel;
					}

				}
			}catch(Exception){
			}
		}

		/// <summary>
		/// Applies width, height and rate as a custom video format immediately, without waiting for
		/// Apply.
		/// </summary>
		private void buttonSetCustom_Click(object sender, System.EventArgs e)
		{
			IMGDeviceConfig pDevConfig = (IMGDeviceConfig)m_pMixerConfig;

			try{
				eMGStreamType eType;
				m_pMixerConfig.GetStreamType(m_nStream, out eType);
				m_pMixerConfig.SetTargetStream(m_nStream);

				MG_VID_PROPS stVidProps = new MG_VID_PROPS();
				// Width and height are limited by the controls to 32..2048 in steps of 2; rate is
				// 0..100 with two decimals.
				stVidProps.nWidth = (int)numericW.Value;
				stVidProps.nHeight = (int)numericH.Value;
				stVidProps.dblRate = (double)numericRate.Value;
				MG_AUD_PROPS stAudProps = new MG_AUD_PROPS();
				pDevConfig.SetCustomFormat(ref stVidProps, ref stAudProps, eMGDeviceType.eMGDeviceVideoIn);

			}catch(Exception){
				MessageBox.Show("Error select '" + comboFormatVid.SelectedItem.ToString() + "' video format", this.Text);
				// get current device format ....
				int nSel;
				string sSel;
				pDevConfig.GetFormat(out nSel, out sSel, eMGDeviceType.eMGDeviceVideoIn);
				if(nSel != -1){
					comboFormatVid.SelectedIndex = nSel;
				}else{
					nSel = comboFormatVid.FindString("<Custom Format>");
					comboFormatVid.SelectedIndex = nSel;
				}
				return;
			}
			
			// Reload so the combo shows the driver's format after the custom one is applied.
			UpdateFormatList(true);

		}

		/// <summary>
		/// Refills both device combos from the driver, applying the filter to video names only, and
		/// selects each stream's current device by name. Video is filled first, so its handler's
		/// prepare call sees the audio combo as it stood before this refill.
		/// </summary>
		private void UpdateDeviceList(bool bEnableAudio)
		{
			try{
				m_pMixerConfig.SetTargetStream(m_nStream);
				
				IMGDeviceConfig	pDevConfig = (IMGDeviceConfig)m_pMixerConfig;
				
				//Video
				comboVidDevice.Items.Clear();
				// Disabled until at least one name is listed, so an empty driver list leaves the
				// combo inert.
				comboVidDevice.Enabled = false;
				
				int nCount = 0;
				pDevConfig.GetAvailableDeviceCount(out nCount, eMGDeviceType.eMGDeviceVideoIn);
				for(int i=0; i<nCount; i++)
				{
					string sName;
					pDevConfig.GetDeviceName(i, out sName, eMGDeviceType.eMGDeviceVideoIn);
					// Names containing both filter strings are left out, so combo positions need
					// not match driver device indexes; selection is therefore made by name with
					// FindStringExact, never by index.
					if(!(sName.Contains("MediaLooks") && sName.Contains("Vision Mixer"))){
						comboVidDevice.Items.Add(sName);
					}
				}
				if(comboVidDevice.Items.Count > 0)
				{
					comboVidDevice.Enabled = true;
					try{
						string sDev;
						pDevConfig.GetDevice(out sDev, eMGDeviceType.eMGDeviceVideoIn);
						int nSel = comboVidDevice.FindStringExact(sDev);
						// Setting the selection raises comboVidDevice_SelectedIndexChanged, which
						// also rebuilds the line and format lists.
						if(nSel >= 0) comboVidDevice.SelectedIndex = nSel;
						else comboVidDevice.SelectedIndex = 0;
					}catch(Exception){
						comboVidDevice.SelectedIndex = 0;
					}
				}

				//Audio
				comboAudDevice.Items.Clear();
				comboAudDevice.Enabled = false;
                int nAudCount = 0;
				pDevConfig.GetAvailableDeviceCount(out nAudCount, eMGDeviceType.eMGDeviceAudioIn);
				for(int i=0; i<nAudCount; i++)
				{
					string sName;
					pDevConfig.GetDeviceName(i, out sName, eMGDeviceType.eMGDeviceAudioIn);
					comboAudDevice.Items.Add(sName);
				}
				if(comboAudDevice.Items.Count > 0)
				{
					// bEnableAudio gates only whether the user may change the audio choice; the
					// list is still filled and selected.
					comboAudDevice.Enabled = bEnableAudio;
					try{
						string sDev;
						pDevConfig.GetDevice(out sDev, eMGDeviceType.eMGDeviceAudioIn);
						int nSel = comboAudDevice.FindStringExact(sDev);
						// Selecting here raises comboAudDevice_SelectedIndexChanged, which acts
						// only for RTMP streams.
						if(nSel >= 0) comboAudDevice.SelectedIndex = nSel;
						else comboAudDevice.SelectedIndex = 0;
					}catch(Exception){
						comboAudDevice.SelectedIndex = 0;
					}
				}
			}catch(Exception){
			}
		}

		/// <summary>
		/// Opens the driver property page for the stream's video input, then reloads formats with
		/// the combo enabled regardless of mixer state.
		/// </summary>
		private void buttonDevProps_Click(object sender, System.EventArgs e)
		{
			try{
				//not we arte not sertting rhomb's type because process and there comes erro...
				m_pMixerConfig.SetTargetStream(m_nStream);

				IMGDeviceConfig	pDevConfig = (IMGDeviceConfig)m_pMixerConfig;
				pDevConfig.ShowDeviceProps(eMGDeviceProps.eMGDevicePropsDriver, eMGDeviceType.eMGDeviceVideoIn);

				//We can set different props for preview (update format list)
				UpdateFormatList(true);
			}catch(Exception){
			}
		}

		/// <summary>
		/// Same as buttonDevProps_Click but opens the crossbar property page, which is where input
		/// routing is set.
		/// </summary>
		private void buttonStmProps_Click(object sender, System.EventArgs e)
		{
			try{
				//not we arte not sertting rhomb's type because process and there comes erro...
				m_pMixerConfig.SetTargetStream(m_nStream);

				IMGDeviceConfig	pDevConfig = (IMGDeviceConfig)m_pMixerConfig;
				pDevConfig.ShowDeviceProps(eMGDeviceProps.eMGDevicePropsCrossbar, eMGDeviceType.eMGDeviceVideoIn);

				//We can set different props for preview (update format list)
				UpdateFormatList(true);

			}catch(Exception){
			}
		}
	}
}
