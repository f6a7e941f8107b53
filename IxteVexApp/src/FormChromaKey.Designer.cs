namespace IxteVexApp
{
    partial class FormChromaKey
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.radioButtonNone = new System.Windows.Forms.RadioButton();
            this.radioButtonRGB = new System.Windows.Forms.RadioButton();
            this.radioButtonHLS = new System.Windows.Forms.RadioButton();
            this.labelR = new System.Windows.Forms.Label();
            this.labelG = new System.Windows.Forms.Label();
            this.labelB = new System.Windows.Forms.Label();
            this.trackBarR = new System.Windows.Forms.TrackBar();
            this.trackBarG = new System.Windows.Forms.TrackBar();
            this.trackBarB = new System.Windows.Forms.TrackBar();
            this.label3 = new System.Windows.Forms.Label();
            this.numericDeltaR = new System.Windows.Forms.NumericUpDown();
            this.numericDeltaG = new System.Windows.Forms.NumericUpDown();
            this.numericDeltaB = new System.Windows.Forms.NumericUpDown();
            this.numericSmooth = new System.Windows.Forms.NumericUpDown();
            this.label6 = new System.Windows.Forms.Label();
            this.numericAlpha = new System.Windows.Forms.NumericUpDown();
            this.Alpha = new System.Windows.Forms.Label();
            this.numericR = new System.Windows.Forms.NumericUpDown();
            this.numericG = new System.Windows.Forms.NumericUpDown();
            this.numericB = new System.Windows.Forms.NumericUpDown();
            this.checkBoxDebugSpill = new System.Windows.Forms.CheckBox();
            this.checkAntiSpill = new System.Windows.Forms.CheckBox();
            this.radioButtonAlpha = new System.Windows.Forms.RadioButton();
            this.radioButtonYUV = new System.Windows.Forms.RadioButton();
            this.panelPreview = new System.Windows.Forms.Panel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.checkBoxInverse = new System.Windows.Forms.CheckBox();
            this.label16 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.panelKey = new System.Windows.Forms.Panel();
            this.label4 = new System.Windows.Forms.Label();
            this.checkEnabled = new System.Windows.Forms.CheckBox();
            this.comboKeys = new System.Windows.Forms.ComboBox();
            this.label2 = new System.Windows.Forms.Label();
            this.panelValues = new System.Windows.Forms.Panel();
            this.numericRange = new System.Windows.Forms.NumericUpDown();
            this.label7 = new System.Windows.Forms.Label();
            this.trackBarRange = new System.Windows.Forms.TrackBar();
            this.labelKey = new System.Windows.Forms.Label();
            this.panelCancel = new System.Windows.Forms.Panel();
            this.label17 = new System.Windows.Forms.Label();
            this.label15 = new System.Windows.Forms.Label();
            this.trackBarCCLuma = new System.Windows.Forms.TrackBar();
            this.numericCCAlpha = new System.Windows.Forms.NumericUpDown();
            this.numericCCLuma = new System.Windows.Forms.NumericUpDown();
            this.label13 = new System.Windows.Forms.Label();
            this.label14 = new System.Windows.Forms.Label();
            this.trackBarCCAlpha = new System.Windows.Forms.TrackBar();
            this.trackBarCCRange = new System.Windows.Forms.TrackBar();
            this.trackBarCCPower = new System.Windows.Forms.TrackBar();
            this.numericCCChroma = new System.Windows.Forms.NumericUpDown();
            this.label10 = new System.Windows.Forms.Label();
            this.numericCCRange = new System.Windows.Forms.NumericUpDown();
            this.label11 = new System.Windows.Forms.Label();
            this.numericCCPower = new System.Windows.Forms.NumericUpDown();
            this.label12 = new System.Windows.Forms.Label();
            this.trackBarCCChroma = new System.Windows.Forms.TrackBar();
            this.buttonPrev = new System.Windows.Forms.Button();
            this.buttonReset = new System.Windows.Forms.Button();
            this.label8 = new System.Windows.Forms.Label();
            this.comboScale = new System.Windows.Forms.ComboBox();
            this.comboBack = new System.Windows.Forms.ComboBox();
            this.label9 = new System.Windows.Forms.Label();
            this.buttonApply = new System.Windows.Forms.Button();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.openFileBackground = new System.Windows.Forms.OpenFileDialog();
            this.buttonOK = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarR)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarB)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericDeltaR)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericDeltaG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericDeltaB)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericSmooth)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericAlpha)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericR)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericG)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericB)).BeginInit();
            this.panel1.SuspendLayout();
            this.panelKey.SuspendLayout();
            this.panelValues.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numericRange)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarRange)).BeginInit();
            this.panelCancel.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarCCLuma)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericCCAlpha)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericCCLuma)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarCCAlpha)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarCCRange)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarCCPower)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericCCChroma)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericCCRange)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericCCPower)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarCCChroma)).BeginInit();
            this.SuspendLayout();
            // 
            // radioButtonNone
            // 
            this.radioButtonNone.AutoSize = true;
            this.radioButtonNone.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.radioButtonNone.Location = new System.Drawing.Point(6, 26);
            this.radioButtonNone.Name = "radioButtonNone";
            this.radioButtonNone.Size = new System.Drawing.Size(57, 18);
            this.radioButtonNone.TabIndex = 3;
            this.radioButtonNone.TabStop = true;
            this.radioButtonNone.Text = "None";
            this.radioButtonNone.UseVisualStyleBackColor = true;
            this.radioButtonNone.CheckedChanged += new System.EventHandler(this.radioButton_CheckedChanged);
            // 
            // radioButtonRGB
            // 
            this.radioButtonRGB.AutoSize = true;
            this.radioButtonRGB.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.radioButtonRGB.Location = new System.Drawing.Point(145, 26);
            this.radioButtonRGB.Name = "radioButtonRGB";
            this.radioButtonRGB.Size = new System.Drawing.Size(54, 18);
            this.radioButtonRGB.TabIndex = 4;
            this.radioButtonRGB.TabStop = true;
            this.radioButtonRGB.Text = "RGB";
            this.radioButtonRGB.UseVisualStyleBackColor = true;
            this.radioButtonRGB.CheckedChanged += new System.EventHandler(this.radioButton_CheckedChanged);
            // 
            // radioButtonHLS
            // 
            this.radioButtonHLS.AutoSize = true;
            this.radioButtonHLS.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.radioButtonHLS.Location = new System.Drawing.Point(189, 26);
            this.radioButtonHLS.Name = "radioButtonHLS";
            this.radioButtonHLS.Size = new System.Drawing.Size(52, 18);
            this.radioButtonHLS.TabIndex = 5;
            this.radioButtonHLS.TabStop = true;
            this.radioButtonHLS.Text = "HLS";
            this.radioButtonHLS.UseVisualStyleBackColor = true;
            this.radioButtonHLS.CheckedChanged += new System.EventHandler(this.radioButton_CheckedChanged);
            // 
            // labelR
            // 
            this.labelR.AutoSize = true;
            this.labelR.Location = new System.Drawing.Point(4, 32);
            this.labelR.Name = "labelR";
            this.labelR.Size = new System.Drawing.Size(18, 13);
            this.labelR.TabIndex = 6;
            this.labelR.Text = "R:";
            // 
            // labelG
            // 
            this.labelG.AutoSize = true;
            this.labelG.Location = new System.Drawing.Point(4, 59);
            this.labelG.Name = "labelG";
            this.labelG.Size = new System.Drawing.Size(18, 13);
            this.labelG.TabIndex = 7;
            this.labelG.Text = "G:";
            // 
            // labelB
            // 
            this.labelB.AutoSize = true;
            this.labelB.Location = new System.Drawing.Point(4, 85);
            this.labelB.Name = "labelB";
            this.labelB.Size = new System.Drawing.Size(17, 13);
            this.labelB.TabIndex = 8;
            this.labelB.Text = "B:";
            // 
            // trackBarR
            // 
            this.trackBarR.AutoSize = false;
            this.trackBarR.Location = new System.Drawing.Point(20, 30);
            this.trackBarR.Maximum = 255;
            this.trackBarR.Name = "trackBarR";
            this.trackBarR.Size = new System.Drawing.Size(175, 21);
            this.trackBarR.TabIndex = 9;
            this.trackBarR.TickFrequency = 10;
            this.trackBarR.Scroll += new System.EventHandler(this.trackBar_Scroll);
            // 
            // trackBarG
            // 
            this.trackBarG.AutoSize = false;
            this.trackBarG.Location = new System.Drawing.Point(20, 57);
            this.trackBarG.Maximum = 255;
            this.trackBarG.Name = "trackBarG";
            this.trackBarG.Size = new System.Drawing.Size(175, 21);
            this.trackBarG.TabIndex = 10;
            this.trackBarG.TickFrequency = 10;
            this.trackBarG.Scroll += new System.EventHandler(this.trackBar_Scroll);
            // 
            // trackBarB
            // 
            this.trackBarB.AutoSize = false;
            this.trackBarB.Location = new System.Drawing.Point(20, 84);
            this.trackBarB.Maximum = 255;
            this.trackBarB.Name = "trackBarB";
            this.trackBarB.Size = new System.Drawing.Size(175, 21);
            this.trackBarB.TabIndex = 11;
            this.trackBarB.TickFrequency = 10;
            this.trackBarB.Scroll += new System.EventHandler(this.trackBar_Scroll);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(244, 15);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(35, 13);
            this.label3.TabIndex = 12;
            this.label3.Text = "Delta:";
            // 
            // numericDeltaR
            // 
            this.numericDeltaR.Location = new System.Drawing.Point(239, 31);
            this.numericDeltaR.Maximum = new decimal(new int[] {
            255,
            0,
            0,
            0});
            this.numericDeltaR.Name = "numericDeltaR";
            this.numericDeltaR.Size = new System.Drawing.Size(39, 20);
            this.numericDeltaR.TabIndex = 13;
            this.numericDeltaR.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.numericDeltaR.ValueChanged += new System.EventHandler(this.numeric_ValueChanged);
            // 
            // numericDeltaG
            // 
            this.numericDeltaG.Location = new System.Drawing.Point(239, 58);
            this.numericDeltaG.Maximum = new decimal(new int[] {
            255,
            0,
            0,
            0});
            this.numericDeltaG.Name = "numericDeltaG";
            this.numericDeltaG.Size = new System.Drawing.Size(39, 20);
            this.numericDeltaG.TabIndex = 15;
            this.numericDeltaG.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.numericDeltaG.ValueChanged += new System.EventHandler(this.numeric_ValueChanged);
            // 
            // numericDeltaB
            // 
            this.numericDeltaB.Location = new System.Drawing.Point(239, 85);
            this.numericDeltaB.Maximum = new decimal(new int[] {
            255,
            0,
            0,
            0});
            this.numericDeltaB.Name = "numericDeltaB";
            this.numericDeltaB.Size = new System.Drawing.Size(39, 20);
            this.numericDeltaB.TabIndex = 17;
            this.numericDeltaB.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.numericDeltaB.ValueChanged += new System.EventHandler(this.numeric_ValueChanged);
            // 
            // numericSmooth
            // 
            this.numericSmooth.Location = new System.Drawing.Point(90, 144);
            this.numericSmooth.Maximum = new decimal(new int[] {
            255,
            0,
            0,
            0});
            this.numericSmooth.Name = "numericSmooth";
            this.numericSmooth.Size = new System.Drawing.Size(39, 20);
            this.numericSmooth.TabIndex = 19;
            this.numericSmooth.ValueChanged += new System.EventHandler(this.numeric_ValueChanged);
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(5, 147);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(79, 13);
            this.label6.TabIndex = 18;
            this.label6.Text = "Smooth Edges:";
            // 
            // numericAlpha
            // 
            this.numericAlpha.Location = new System.Drawing.Point(195, 144);
            this.numericAlpha.Maximum = new decimal(new int[] {
            255,
            0,
            0,
            0});
            this.numericAlpha.Name = "numericAlpha";
            this.numericAlpha.Size = new System.Drawing.Size(39, 20);
            this.numericAlpha.TabIndex = 21;
            this.numericAlpha.ValueChanged += new System.EventHandler(this.numeric_ValueChanged);
            // 
            // Alpha
            // 
            this.Alpha.AutoSize = true;
            this.Alpha.Location = new System.Drawing.Point(154, 147);
            this.Alpha.Name = "Alpha";
            this.Alpha.Size = new System.Drawing.Size(37, 13);
            this.Alpha.TabIndex = 20;
            this.Alpha.Text = "Alpha:";
            // 
            // numericR
            // 
            this.numericR.Location = new System.Drawing.Point(195, 31);
            this.numericR.Maximum = new decimal(new int[] {
            255,
            0,
            0,
            0});
            this.numericR.Name = "numericR";
            this.numericR.Size = new System.Drawing.Size(39, 20);
            this.numericR.TabIndex = 23;
            this.numericR.ValueChanged += new System.EventHandler(this.numeric_ValueChanged);
            // 
            // numericG
            // 
            this.numericG.Location = new System.Drawing.Point(195, 58);
            this.numericG.Maximum = new decimal(new int[] {
            255,
            0,
            0,
            0});
            this.numericG.Name = "numericG";
            this.numericG.Size = new System.Drawing.Size(39, 20);
            this.numericG.TabIndex = 24;
            this.numericG.ValueChanged += new System.EventHandler(this.numeric_ValueChanged);
            // 
            // numericB
            // 
            this.numericB.Location = new System.Drawing.Point(195, 85);
            this.numericB.Maximum = new decimal(new int[] {
            255,
            0,
            0,
            0});
            this.numericB.Name = "numericB";
            this.numericB.Size = new System.Drawing.Size(39, 20);
            this.numericB.TabIndex = 25;
            this.numericB.ValueChanged += new System.EventHandler(this.numeric_ValueChanged);
            // 
            // checkBoxDebugSpill
            // 
            this.checkBoxDebugSpill.AutoSize = true;
            this.checkBoxDebugSpill.Location = new System.Drawing.Point(140, 34);
            this.checkBoxDebugSpill.Name = "checkBoxDebugSpill";
            this.checkBoxDebugSpill.Size = new System.Drawing.Size(120, 17);
            this.checkBoxDebugSpill.TabIndex = 35;
            this.checkBoxDebugSpill.Text = "Hilight Cancel areas";
            this.checkBoxDebugSpill.UseVisualStyleBackColor = true;
            this.checkBoxDebugSpill.CheckedChanged += new System.EventHandler(this.checkAntiSpill_CheckedChanged);
            // 
            // checkAntiSpill
            // 
            this.checkAntiSpill.AutoSize = true;
            this.checkAntiSpill.Location = new System.Drawing.Point(6, 35);
            this.checkAntiSpill.Name = "checkAntiSpill";
            this.checkAntiSpill.Size = new System.Drawing.Size(128, 17);
            this.checkAntiSpill.TabIndex = 0;
            this.checkAntiSpill.Text = "Color-Cancel Enabled";
            this.checkAntiSpill.UseVisualStyleBackColor = true;
            this.checkAntiSpill.CheckedChanged += new System.EventHandler(this.checkAntiSpill_CheckedChanged);
            // 
            // radioButtonAlpha
            // 
            this.radioButtonAlpha.AutoSize = true;
            this.radioButtonAlpha.Location = new System.Drawing.Point(53, 26);
            this.radioButtonAlpha.Name = "radioButtonAlpha";
            this.radioButtonAlpha.Size = new System.Drawing.Size(93, 17);
            this.radioButtonAlpha.TabIndex = 29;
            this.radioButtonAlpha.TabStop = true;
            this.radioButtonAlpha.Text = "Alpha channel";
            this.radioButtonAlpha.UseVisualStyleBackColor = true;
            this.radioButtonAlpha.CheckedChanged += new System.EventHandler(this.radioButton_CheckedChanged);
            // 
            // radioButtonYUV
            // 
            this.radioButtonYUV.AutoSize = true;
            this.radioButtonYUV.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.radioButtonYUV.Location = new System.Drawing.Point(233, 26);
            this.radioButtonYUV.Name = "radioButtonYUV";
            this.radioButtonYUV.Size = new System.Drawing.Size(53, 18);
            this.radioButtonYUV.TabIndex = 30;
            this.radioButtonYUV.TabStop = true;
            this.radioButtonYUV.Text = "YUV";
            this.radioButtonYUV.UseVisualStyleBackColor = true;
            this.radioButtonYUV.CheckedChanged += new System.EventHandler(this.radioButton_CheckedChanged);
            // 
            // panelPreview
            // 
            this.panelPreview.BackColor = System.Drawing.Color.DodgerBlue;
            this.panelPreview.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelPreview.Location = new System.Drawing.Point(6, 6);
            this.panelPreview.Name = "panelPreview";
            this.panelPreview.Size = new System.Drawing.Size(720, 576);
            this.panelPreview.TabIndex = 31;
            this.panelPreview.MouseLeave += new System.EventHandler(this.panelPreview_MouseLeave);
            this.panelPreview.MouseMove += new System.Windows.Forms.MouseEventHandler(this.panelPreview_MouseMove);
            this.panelPreview.MouseDown += new System.Windows.Forms.MouseEventHandler(this.panelPreview_MouseDown);
            this.panelPreview.MouseUp += new System.Windows.Forms.MouseEventHandler(this.panelPreview_MouseUp);
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.WhiteSmoke;
            this.panel1.Controls.Add(this.checkBoxInverse);
            this.panel1.Controls.Add(this.label16);
            this.panel1.Controls.Add(this.radioButtonYUV);
            this.panel1.Controls.Add(this.radioButtonHLS);
            this.panel1.Controls.Add(this.radioButtonRGB);
            this.panel1.Controls.Add(this.radioButtonAlpha);
            this.panel1.Controls.Add(this.label1);
            this.panel1.Controls.Add(this.radioButtonNone);
            this.panel1.Location = new System.Drawing.Point(732, 6);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(282, 76);
            this.panel1.TabIndex = 32;
            // 
            // checkBoxInverse
            // 
            this.checkBoxInverse.AutoSize = true;
            this.checkBoxInverse.Location = new System.Drawing.Point(6, 52);
            this.checkBoxInverse.Name = "checkBoxInverse";
            this.checkBoxInverse.Size = new System.Drawing.Size(61, 17);
            this.checkBoxInverse.TabIndex = 40;
            this.checkBoxInverse.Text = "Inverse";
            this.checkBoxInverse.UseVisualStyleBackColor = true;
            this.checkBoxInverse.CheckedChanged += new System.EventHandler(this.checkBoxInverse_CheckedChanged);
            // 
            // label16
            // 
            this.label16.ForeColor = System.Drawing.Color.Black;
            this.label16.Location = new System.Drawing.Point(5, 53);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(273, 20);
            this.label16.TabIndex = 31;
            this.label16.Text = "( HLS && YUV work in Studio Edition only )";
            this.label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(3, 4);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(55, 13);
            this.label1.TabIndex = 0;
            this.label1.Text = "Key-Type:";
            // 
            // panelKey
            // 
            this.panelKey.BackColor = System.Drawing.Color.WhiteSmoke;
            this.panelKey.Controls.Add(this.label4);
            this.panelKey.Controls.Add(this.checkEnabled);
            this.panelKey.Controls.Add(this.comboKeys);
            this.panelKey.Controls.Add(this.label2);
            this.panelKey.Controls.Add(this.checkBoxDebugSpill);
            this.panelKey.Controls.Add(this.checkAntiSpill);
            this.panelKey.Location = new System.Drawing.Point(732, 88);
            this.panelKey.Name = "panelKey";
            this.panelKey.Size = new System.Drawing.Size(282, 81);
            this.panelKey.TabIndex = 33;
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(6, 58);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(271, 20);
            this.label4.TabIndex = 38;
            this.label4.Text = "( Key 2 and 3 work in Studio Edition only )";
            this.label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // checkEnabled
            // 
            this.checkEnabled.AutoSize = true;
            this.checkEnabled.Location = new System.Drawing.Point(209, 9);
            this.checkEnabled.Name = "checkEnabled";
            this.checkEnabled.Size = new System.Drawing.Size(65, 17);
            this.checkEnabled.TabIndex = 39;
            this.checkEnabled.Text = "Enabled";
            this.checkEnabled.UseVisualStyleBackColor = true;
            this.checkEnabled.CheckedChanged += new System.EventHandler(this.checkEnabled_CheckedChanged);
            // 
            // comboKeys
            // 
            this.comboKeys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboKeys.FormattingEnabled = true;
            this.comboKeys.Location = new System.Drawing.Point(77, 7);
            this.comboKeys.Name = "comboKeys";
            this.comboKeys.Size = new System.Drawing.Size(124, 21);
            this.comboKeys.TabIndex = 37;
            this.comboKeys.SelectedIndexChanged += new System.EventHandler(this.comboKeys_SelectedIndexChanged);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(3, 10);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(67, 13);
            this.label2.TabIndex = 36;
            this.label2.Text = "Chroma-Key:";
            // 
            // panelValues
            // 
            this.panelValues.BackColor = System.Drawing.Color.WhiteSmoke;
            this.panelValues.Controls.Add(this.numericRange);
            this.panelValues.Controls.Add(this.label7);
            this.panelValues.Controls.Add(this.trackBarRange);
            this.panelValues.Controls.Add(this.labelKey);
            this.panelValues.Controls.Add(this.trackBarG);
            this.panelValues.Controls.Add(this.trackBarR);
            this.panelValues.Controls.Add(this.numericB);
            this.panelValues.Controls.Add(this.numericDeltaG);
            this.panelValues.Controls.Add(this.labelR);
            this.panelValues.Controls.Add(this.numericDeltaB);
            this.panelValues.Controls.Add(this.numericG);
            this.panelValues.Controls.Add(this.label6);
            this.panelValues.Controls.Add(this.labelG);
            this.panelValues.Controls.Add(this.numericDeltaR);
            this.panelValues.Controls.Add(this.numericR);
            this.panelValues.Controls.Add(this.numericSmooth);
            this.panelValues.Controls.Add(this.labelB);
            this.panelValues.Controls.Add(this.label3);
            this.panelValues.Controls.Add(this.Alpha);
            this.panelValues.Controls.Add(this.numericAlpha);
            this.panelValues.Controls.Add(this.trackBarB);
            this.panelValues.Location = new System.Drawing.Point(732, 202);
            this.panelValues.Name = "panelValues";
            this.panelValues.Size = new System.Drawing.Size(282, 183);
            this.panelValues.TabIndex = 34;
            // 
            // numericRange
            // 
            this.numericRange.Location = new System.Drawing.Point(239, 111);
            this.numericRange.Name = "numericRange";
            this.numericRange.Size = new System.Drawing.Size(39, 20);
            this.numericRange.TabIndex = 29;
            this.numericRange.ValueChanged += new System.EventHandler(this.numeric_ValueChanged);
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(5, 113);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(81, 13);
            this.label7.TabIndex = 27;
            this.label7.Text = "Smooth Range:";
            // 
            // trackBarRange
            // 
            this.trackBarRange.AutoSize = false;
            this.trackBarRange.Location = new System.Drawing.Point(83, 111);
            this.trackBarRange.Maximum = 100;
            this.trackBarRange.Name = "trackBarRange";
            this.trackBarRange.Size = new System.Drawing.Size(158, 21);
            this.trackBarRange.TabIndex = 28;
            this.trackBarRange.TickFrequency = 5;
            this.trackBarRange.Scroll += new System.EventHandler(this.trackBar_Scroll);
            // 
            // labelKey
            // 
            this.labelKey.AutoSize = true;
            this.labelKey.Location = new System.Drawing.Point(3, 7);
            this.labelKey.Name = "labelKey";
            this.labelKey.Size = new System.Drawing.Size(87, 13);
            this.labelKey.TabIndex = 26;
            this.labelKey.Text = "Values for: Key 1";
            // 
            // panelCancel
            // 
            this.panelCancel.BackColor = System.Drawing.Color.WhiteSmoke;
            this.panelCancel.Controls.Add(this.label17);
            this.panelCancel.Controls.Add(this.label15);
            this.panelCancel.Controls.Add(this.trackBarCCLuma);
            this.panelCancel.Controls.Add(this.numericCCAlpha);
            this.panelCancel.Controls.Add(this.numericCCLuma);
            this.panelCancel.Controls.Add(this.label13);
            this.panelCancel.Controls.Add(this.label14);
            this.panelCancel.Controls.Add(this.trackBarCCAlpha);
            this.panelCancel.Controls.Add(this.trackBarCCRange);
            this.panelCancel.Controls.Add(this.trackBarCCPower);
            this.panelCancel.Controls.Add(this.numericCCChroma);
            this.panelCancel.Controls.Add(this.label10);
            this.panelCancel.Controls.Add(this.numericCCRange);
            this.panelCancel.Controls.Add(this.label11);
            this.panelCancel.Controls.Add(this.numericCCPower);
            this.panelCancel.Controls.Add(this.label12);
            this.panelCancel.Controls.Add(this.trackBarCCChroma);
            this.panelCancel.Location = new System.Drawing.Point(732, 392);
            this.panelCancel.Name = "panelCancel";
            this.panelCancel.Size = new System.Drawing.Size(282, 190);
            this.panelCancel.TabIndex = 35;
            // 
            // label17
            // 
            this.label17.ForeColor = System.Drawing.Color.Black;
            this.label17.Location = new System.Drawing.Point(5, 166);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(273, 20);
            this.label17.TabIndex = 41;
            this.label17.Text = "( Studio Edition only )";
            this.label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // label15
            // 
            this.label15.AutoSize = true;
            this.label15.Location = new System.Drawing.Point(2, 6);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(70, 13);
            this.label15.TabIndex = 41;
            this.label15.Text = "Color-Cancel:";
            // 
            // trackBarCCLuma
            // 
            this.trackBarCCLuma.AutoSize = false;
            this.trackBarCCLuma.Location = new System.Drawing.Point(62, 105);
            this.trackBarCCLuma.Maximum = 255;
            this.trackBarCCLuma.Minimum = -255;
            this.trackBarCCLuma.Name = "trackBarCCLuma";
            this.trackBarCCLuma.Size = new System.Drawing.Size(165, 21);
            this.trackBarCCLuma.TabIndex = 37;
            this.trackBarCCLuma.TickFrequency = 20;
            this.trackBarCCLuma.Scroll += new System.EventHandler(this.trackBarCC_Scroll);
            // 
            // numericCCAlpha
            // 
            this.numericCCAlpha.Location = new System.Drawing.Point(234, 133);
            this.numericCCAlpha.Maximum = new decimal(new int[] {
            255,
            0,
            0,
            0});
            this.numericCCAlpha.Minimum = new decimal(new int[] {
            255,
            0,
            0,
            -2147483648});
            this.numericCCAlpha.Name = "numericCCAlpha";
            this.numericCCAlpha.Size = new System.Drawing.Size(44, 20);
            this.numericCCAlpha.TabIndex = 40;
            this.numericCCAlpha.ValueChanged += new System.EventHandler(this.numericCC_ValueChanged);
            // 
            // numericCCLuma
            // 
            this.numericCCLuma.Location = new System.Drawing.Point(234, 106);
            this.numericCCLuma.Maximum = new decimal(new int[] {
            255,
            0,
            0,
            0});
            this.numericCCLuma.Minimum = new decimal(new int[] {
            255,
            0,
            0,
            -2147483648});
            this.numericCCLuma.Name = "numericCCLuma";
            this.numericCCLuma.Size = new System.Drawing.Size(44, 20);
            this.numericCCLuma.TabIndex = 39;
            this.numericCCLuma.ValueChanged += new System.EventHandler(this.numericCC_ValueChanged);
            // 
            // label13
            // 
            this.label13.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.label13.Location = new System.Drawing.Point(19, 107);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(45, 13);
            this.label13.TabIndex = 35;
            this.label13.Text = "Luma:";
            this.label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // label14
            // 
            this.label14.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.label14.Location = new System.Drawing.Point(19, 133);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(44, 13);
            this.label14.TabIndex = 36;
            this.label14.Text = "Alpha:";
            this.label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // trackBarCCAlpha
            // 
            this.trackBarCCAlpha.AutoSize = false;
            this.trackBarCCAlpha.Location = new System.Drawing.Point(62, 132);
            this.trackBarCCAlpha.Maximum = 255;
            this.trackBarCCAlpha.Minimum = -255;
            this.trackBarCCAlpha.Name = "trackBarCCAlpha";
            this.trackBarCCAlpha.Size = new System.Drawing.Size(165, 21);
            this.trackBarCCAlpha.TabIndex = 38;
            this.trackBarCCAlpha.TickFrequency = 20;
            this.trackBarCCAlpha.Scroll += new System.EventHandler(this.trackBarCC_Scroll);
            // 
            // trackBarCCRange
            // 
            this.trackBarCCRange.AutoSize = false;
            this.trackBarCCRange.Location = new System.Drawing.Point(62, 51);
            this.trackBarCCRange.Maximum = 255;
            this.trackBarCCRange.Name = "trackBarCCRange";
            this.trackBarCCRange.Size = new System.Drawing.Size(165, 21);
            this.trackBarCCRange.TabIndex = 30;
            this.trackBarCCRange.TickFrequency = 10;
            this.trackBarCCRange.Scroll += new System.EventHandler(this.trackBarCC_Scroll);
            // 
            // trackBarCCPower
            // 
            this.trackBarCCPower.AutoSize = false;
            this.trackBarCCPower.Location = new System.Drawing.Point(62, 24);
            this.trackBarCCPower.Maximum = 255;
            this.trackBarCCPower.Name = "trackBarCCPower";
            this.trackBarCCPower.Size = new System.Drawing.Size(165, 21);
            this.trackBarCCPower.TabIndex = 29;
            this.trackBarCCPower.TickFrequency = 10;
            this.trackBarCCPower.Scroll += new System.EventHandler(this.trackBarCC_Scroll);
            // 
            // numericCCChroma
            // 
            this.numericCCChroma.Location = new System.Drawing.Point(234, 79);
            this.numericCCChroma.Maximum = new decimal(new int[] {
            255,
            0,
            0,
            0});
            this.numericCCChroma.Minimum = new decimal(new int[] {
            255,
            0,
            0,
            -2147483648});
            this.numericCCChroma.Name = "numericCCChroma";
            this.numericCCChroma.Size = new System.Drawing.Size(44, 20);
            this.numericCCChroma.TabIndex = 34;
            this.numericCCChroma.ValueChanged += new System.EventHandler(this.numericCC_ValueChanged);
            // 
            // label10
            // 
            this.label10.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.label10.Location = new System.Drawing.Point(19, 26);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(45, 13);
            this.label10.TabIndex = 26;
            this.label10.Text = "Power:";
            this.label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // numericCCRange
            // 
            this.numericCCRange.Location = new System.Drawing.Point(234, 52);
            this.numericCCRange.Maximum = new decimal(new int[] {
            255,
            0,
            0,
            0});
            this.numericCCRange.Name = "numericCCRange";
            this.numericCCRange.Size = new System.Drawing.Size(44, 20);
            this.numericCCRange.TabIndex = 33;
            this.numericCCRange.ValueChanged += new System.EventHandler(this.numericCC_ValueChanged);
            // 
            // label11
            // 
            this.label11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.label11.Location = new System.Drawing.Point(19, 53);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(45, 13);
            this.label11.TabIndex = 27;
            this.label11.Text = "Range:";
            this.label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // numericCCPower
            // 
            this.numericCCPower.Location = new System.Drawing.Point(234, 25);
            this.numericCCPower.Maximum = new decimal(new int[] {
            255,
            0,
            0,
            0});
            this.numericCCPower.Name = "numericCCPower";
            this.numericCCPower.Size = new System.Drawing.Size(44, 20);
            this.numericCCPower.TabIndex = 32;
            this.numericCCPower.ValueChanged += new System.EventHandler(this.numericCC_ValueChanged);
            // 
            // label12
            // 
            this.label12.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.label12.Location = new System.Drawing.Point(19, 79);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(44, 13);
            this.label12.TabIndex = 28;
            this.label12.Text = "Chroma:";
            this.label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // trackBarCCChroma
            // 
            this.trackBarCCChroma.AutoSize = false;
            this.trackBarCCChroma.Location = new System.Drawing.Point(62, 78);
            this.trackBarCCChroma.Maximum = 255;
            this.trackBarCCChroma.Minimum = -255;
            this.trackBarCCChroma.Name = "trackBarCCChroma";
            this.trackBarCCChroma.Size = new System.Drawing.Size(165, 21);
            this.trackBarCCChroma.TabIndex = 31;
            this.trackBarCCChroma.TickFrequency = 20;
            this.trackBarCCChroma.Scroll += new System.EventHandler(this.trackBarCC_Scroll);
            // 
            // buttonPrev
            // 
            this.buttonPrev.Location = new System.Drawing.Point(831, 174);
            this.buttonPrev.Name = "buttonPrev";
            this.buttonPrev.Size = new System.Drawing.Size(102, 23);
            this.buttonPrev.TabIndex = 36;
            this.buttonPrev.Text = "<< Previous Key";
            this.buttonPrev.UseVisualStyleBackColor = true;
            this.buttonPrev.Click += new System.EventHandler(this.buttonPrev_Click);
            // 
            // buttonReset
            // 
            this.buttonReset.Location = new System.Drawing.Point(939, 174);
            this.buttonReset.Name = "buttonReset";
            this.buttonReset.Size = new System.Drawing.Size(75, 23);
            this.buttonReset.TabIndex = 37;
            this.buttonReset.Text = "Reset Key";
            this.buttonReset.UseVisualStyleBackColor = true;
            this.buttonReset.Click += new System.EventHandler(this.buttonReset_Click);
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(3, 591);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(37, 13);
            this.label8.TabIndex = 38;
            this.label8.Text = "Scale:";
            // 
            // comboScale
            // 
            this.comboScale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboScale.FormattingEnabled = true;
            this.comboScale.Location = new System.Drawing.Point(46, 588);
            this.comboScale.Name = "comboScale";
            this.comboScale.Size = new System.Drawing.Size(121, 21);
            this.comboScale.TabIndex = 39;
            this.comboScale.SelectedIndexChanged += new System.EventHandler(this.comboScale_SelectedIndexChanged);
            // 
            // comboBack
            // 
            this.comboBack.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBack.FormattingEnabled = true;
            this.comboBack.Location = new System.Drawing.Point(247, 588);
            this.comboBack.Name = "comboBack";
            this.comboBack.Size = new System.Drawing.Size(215, 21);
            this.comboBack.TabIndex = 41;
            this.comboBack.SelectedIndexChanged += new System.EventHandler(this.comboBack_SelectedIndexChanged);
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(173, 591);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(68, 13);
            this.label9.TabIndex = 40;
            this.label9.Text = "Background:";
            // 
            // buttonApply
            // 
            this.buttonApply.Location = new System.Drawing.Point(777, 588);
            this.buttonApply.Name = "buttonApply";
            this.buttonApply.Size = new System.Drawing.Size(75, 23);
            this.buttonApply.TabIndex = 42;
            this.buttonApply.Text = "Apply";
            this.buttonApply.UseVisualStyleBackColor = true;
            this.buttonApply.Click += new System.EventHandler(this.buttonApply_Click);
            // 
            // buttonCancel
            // 
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(939, 588);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(75, 23);
            this.buttonCancel.TabIndex = 43;
            this.buttonCancel.Text = "Cancel";
            this.buttonCancel.UseVisualStyleBackColor = true;
            this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
            // 
            // openFileBackground
            // 
            this.openFileBackground.Filter = "Image Files (*.bmp, *.jpg)|*.bmp;*.jpg";
            // 
            // buttonOK
            // 
            this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonOK.Location = new System.Drawing.Point(858, 588);
            this.buttonOK.Name = "buttonOK";
            this.buttonOK.Size = new System.Drawing.Size(75, 23);
            this.buttonOK.TabIndex = 44;
            this.buttonOK.Text = "Ok";
            this.buttonOK.UseVisualStyleBackColor = true;
            this.buttonOK.Click += new System.EventHandler(this.buttonOK_Click);
            // 
            // FormChromaKey
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(1018, 615);
            this.Controls.Add(this.buttonOK);
            this.Controls.Add(this.buttonCancel);
            this.Controls.Add(this.buttonApply);
            this.Controls.Add(this.comboBack);
            this.Controls.Add(this.label9);
            this.Controls.Add(this.comboScale);
            this.Controls.Add(this.label8);
            this.Controls.Add(this.buttonReset);
            this.Controls.Add(this.buttonPrev);
            this.Controls.Add(this.panelCancel);
            this.Controls.Add(this.panelValues);
            this.Controls.Add(this.panelKey);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.panelPreview);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FormChromaKey";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.Text = "Chroma Key";
            this.Load += new System.EventHandler(this.FormChromaKey_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormChromaKey_FormClosing);
            ((System.ComponentModel.ISupportInitialize)(this.trackBarR)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarB)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericDeltaR)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericDeltaG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericDeltaB)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericSmooth)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericAlpha)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericR)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericG)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericB)).EndInit();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.panelKey.ResumeLayout(false);
            this.panelKey.PerformLayout();
            this.panelValues.ResumeLayout(false);
            this.panelValues.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numericRange)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarRange)).EndInit();
            this.panelCancel.ResumeLayout(false);
            this.panelCancel.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarCCLuma)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericCCAlpha)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericCCLuma)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarCCAlpha)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarCCRange)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarCCPower)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericCCChroma)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericCCRange)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numericCCPower)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarCCChroma)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        private System.Windows.Forms.RadioButton radioButtonNone;
        private System.Windows.Forms.RadioButton radioButtonRGB;
        private System.Windows.Forms.RadioButton radioButtonHLS;
        private System.Windows.Forms.Label labelR;
        private System.Windows.Forms.Label labelG;
        private System.Windows.Forms.Label labelB;
        private System.Windows.Forms.TrackBar trackBarR;
        private System.Windows.Forms.TrackBar trackBarG;
        private System.Windows.Forms.TrackBar trackBarB;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.NumericUpDown numericDeltaR;
        private System.Windows.Forms.NumericUpDown numericDeltaG;
        private System.Windows.Forms.NumericUpDown numericDeltaB;
        private System.Windows.Forms.NumericUpDown numericSmooth;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.NumericUpDown numericAlpha;
        private System.Windows.Forms.Label Alpha;
        private System.Windows.Forms.NumericUpDown numericR;
        private System.Windows.Forms.NumericUpDown numericG;
        private System.Windows.Forms.NumericUpDown numericB;
        private System.Windows.Forms.CheckBox checkAntiSpill;
        private System.Windows.Forms.CheckBox checkBoxDebugSpill;
        private System.Windows.Forms.RadioButton radioButtonAlpha;
        private System.Windows.Forms.RadioButton radioButtonYUV;
        private System.Windows.Forms.Panel panelPreview;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Panel panelKey;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.ComboBox comboKeys;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.CheckBox checkBoxInverse;
        private System.Windows.Forms.CheckBox checkEnabled;
        private System.Windows.Forms.Panel panelValues;
        private System.Windows.Forms.Label labelKey;
        private System.Windows.Forms.NumericUpDown numericRange;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.TrackBar trackBarRange;
        private System.Windows.Forms.Panel panelCancel;
        private System.Windows.Forms.Button buttonPrev;
        private System.Windows.Forms.Button buttonReset;
        private System.Windows.Forms.Label label15;
        private System.Windows.Forms.TrackBar trackBarCCLuma;
        private System.Windows.Forms.NumericUpDown numericCCAlpha;
        private System.Windows.Forms.NumericUpDown numericCCLuma;
        private System.Windows.Forms.Label label13;
        private System.Windows.Forms.Label label14;
        private System.Windows.Forms.TrackBar trackBarCCAlpha;
        private System.Windows.Forms.TrackBar trackBarCCRange;
        private System.Windows.Forms.TrackBar trackBarCCPower;
        private System.Windows.Forms.NumericUpDown numericCCChroma;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.NumericUpDown numericCCRange;
        private System.Windows.Forms.Label label11;
        private System.Windows.Forms.NumericUpDown numericCCPower;
        private System.Windows.Forms.Label label12;
        private System.Windows.Forms.TrackBar trackBarCCChroma;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.ComboBox comboScale;
        private System.Windows.Forms.ComboBox comboBack;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.Label label16;
        private System.Windows.Forms.Label label17;
        private System.Windows.Forms.Button buttonApply;
        private System.Windows.Forms.Button buttonCancel;
        private System.Windows.Forms.OpenFileDialog openFileBackground;
        private System.Windows.Forms.Button buttonOK;
    }
}
