namespace IxteVexApp
{
    partial class FormAudMixer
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
            this.trackBarL1 = new System.Windows.Forms.TrackBar();
            this.label1 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.trackBarR1 = new System.Windows.Forms.TrackBar();
            this.buttonClose = new System.Windows.Forms.Button();
            this.label16 = new System.Windows.Forms.Label();
            this.labelR1 = new System.Windows.Forms.Label();
            this.labelL1 = new System.Windows.Forms.Label();
            this.label17 = new System.Windows.Forms.Label();
            this.trackBarR2 = new System.Windows.Forms.TrackBar();
            this.labelR2 = new System.Windows.Forms.Label();
            this.labelL2 = new System.Windows.Forms.Label();
            this.trackBarL2 = new System.Windows.Forms.TrackBar();
            this.label5 = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.label20 = new System.Windows.Forms.Label();
            this.trackBarR3 = new System.Windows.Forms.TrackBar();
            this.labelR3 = new System.Windows.Forms.Label();
            this.labelL3 = new System.Windows.Forms.Label();
            this.trackBarL3 = new System.Windows.Forms.TrackBar();
            this.label8 = new System.Windows.Forms.Label();
            this.label9 = new System.Windows.Forms.Label();
            this.label23 = new System.Windows.Forms.Label();
            this.trackBarR4 = new System.Windows.Forms.TrackBar();
            this.labelR4 = new System.Windows.Forms.Label();
            this.labelL4 = new System.Windows.Forms.Label();
            this.trackBarL4 = new System.Windows.Forms.TrackBar();
            this.label11 = new System.Windows.Forms.Label();
            this.label12 = new System.Windows.Forms.Label();
            this.label26 = new System.Windows.Forms.Label();
            this.trackBarR0 = new System.Windows.Forms.TrackBar();
            this.labelR0 = new System.Windows.Forms.Label();
            this.labelL0 = new System.Windows.Forms.Label();
            this.trackBarL0 = new System.Windows.Forms.TrackBar();
            this.label14 = new System.Windows.Forms.Label();
            this.label15 = new System.Windows.Forms.Label();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.checkBox1 = new System.Windows.Forms.CheckBox();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.checkBox2 = new System.Windows.Forms.CheckBox();
            this.groupBox3 = new System.Windows.Forms.GroupBox();
            this.checkBox3 = new System.Windows.Forms.CheckBox();
            this.groupBox4 = new System.Windows.Forms.GroupBox();
            this.checkBox4 = new System.Windows.Forms.CheckBox();
            this.groupBox5 = new System.Windows.Forms.GroupBox();
            this.checkBox5 = new System.Windows.Forms.CheckBox();
            this.button1 = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarL1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarR1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarR2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarL2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarR3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarL3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarR4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarL4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarR0)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarL0)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.groupBox3.SuspendLayout();
            this.groupBox4.SuspendLayout();
            this.groupBox5.SuspendLayout();
            this.SuspendLayout();
            // 
            // trackBarL1
            // 
            this.trackBarL1.AutoSize = false;
            this.trackBarL1.Location = new System.Drawing.Point(18, 43);
            this.trackBarL1.Maximum = 30;
            this.trackBarL1.Minimum = -30;
            this.trackBarL1.Name = "trackBarL1";
            this.trackBarL1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.trackBarL1.Size = new System.Drawing.Size(21, 202);
            this.trackBarL1.TabIndex = 0;
            this.trackBarL1.TickFrequency = 5;
            this.trackBarL1.Scroll += new System.EventHandler(this.trackBar_Scroll);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(21, 248);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(13, 13);
            this.label1.TabIndex = 1;
            this.label1.Text = "L";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(46, 248);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(15, 13);
            this.label2.TabIndex = 3;
            this.label2.Text = "R";
            // 
            // trackBarR1
            // 
            this.trackBarR1.AutoSize = false;
            this.trackBarR1.Location = new System.Drawing.Point(45, 43);
            this.trackBarR1.Maximum = 30;
            this.trackBarR1.Minimum = -30;
            this.trackBarR1.Name = "trackBarR1";
            this.trackBarR1.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.trackBarR1.Size = new System.Drawing.Size(21, 202);
            this.trackBarR1.TabIndex = 2;
            this.trackBarR1.TickFrequency = 5;
            this.trackBarR1.Scroll += new System.EventHandler(this.trackBar_Scroll);
            // 
            // buttonClose
            // 
            this.buttonClose.Location = new System.Drawing.Point(12, 314);
            this.buttonClose.Name = "buttonClose";
            this.buttonClose.Size = new System.Drawing.Size(75, 23);
            this.buttonClose.TabIndex = 5;
            this.buttonClose.Text = "Close";
            this.buttonClose.UseVisualStyleBackColor = true;
            this.buttonClose.Click += new System.EventHandler(this.buttonClose_Click);
            // 
            // label16
            // 
            this.label16.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            this.label16.Location = new System.Drawing.Point(64, 26);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(21, 13);
            this.label16.TabIndex = 7;
            this.label16.Text = "Db";
            // 
            // labelR1
            // 
            this.labelR1.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            this.labelR1.Location = new System.Drawing.Point(38, 26);
            this.labelR1.Name = "labelR1";
            this.labelR1.Size = new System.Drawing.Size(30, 13);
            this.labelR1.TabIndex = 6;
            this.labelR1.Text = "0.0";
            this.labelR1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // labelL1
            // 
            this.labelL1.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            this.labelL1.Location = new System.Drawing.Point(9, 26);
            this.labelL1.Name = "labelL1";
            this.labelL1.Size = new System.Drawing.Size(30, 13);
            this.labelL1.TabIndex = 5;
            this.labelL1.Text = "0.0";
            this.labelL1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label17
            // 
            this.label17.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            this.label17.Location = new System.Drawing.Point(64, 26);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(21, 13);
            this.label17.TabIndex = 10;
            this.label17.Text = "Db";
            // 
            // trackBarR2
            // 
            this.trackBarR2.AutoSize = false;
            this.trackBarR2.Location = new System.Drawing.Point(45, 42);
            this.trackBarR2.Maximum = 30;
            this.trackBarR2.Minimum = -30;
            this.trackBarR2.Name = "trackBarR2";
            this.trackBarR2.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.trackBarR2.Size = new System.Drawing.Size(21, 202);
            this.trackBarR2.TabIndex = 2;
            this.trackBarR2.TickFrequency = 5;
            this.trackBarR2.Scroll += new System.EventHandler(this.trackBar_Scroll);
            // 
            // labelR2
            // 
            this.labelR2.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            this.labelR2.Location = new System.Drawing.Point(38, 26);
            this.labelR2.Name = "labelR2";
            this.labelR2.Size = new System.Drawing.Size(30, 13);
            this.labelR2.TabIndex = 9;
            this.labelR2.Text = "0.0";
            this.labelR2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // labelL2
            // 
            this.labelL2.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            this.labelL2.Location = new System.Drawing.Point(9, 26);
            this.labelL2.Name = "labelL2";
            this.labelL2.Size = new System.Drawing.Size(30, 13);
            this.labelL2.TabIndex = 8;
            this.labelL2.Text = "0.0";
            this.labelL2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // trackBarL2
            // 
            this.trackBarL2.AutoSize = false;
            this.trackBarL2.Location = new System.Drawing.Point(18, 42);
            this.trackBarL2.Maximum = 30;
            this.trackBarL2.Minimum = -30;
            this.trackBarL2.Name = "trackBarL2";
            this.trackBarL2.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.trackBarL2.Size = new System.Drawing.Size(21, 202);
            this.trackBarL2.TabIndex = 0;
            this.trackBarL2.TickFrequency = 5;
            this.trackBarL2.Scroll += new System.EventHandler(this.trackBar_Scroll);
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(21, 247);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(13, 13);
            this.label5.TabIndex = 1;
            this.label5.Text = "L";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(46, 247);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(15, 13);
            this.label6.TabIndex = 3;
            this.label6.Text = "R";
            // 
            // label20
            // 
            this.label20.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            this.label20.Location = new System.Drawing.Point(66, 26);
            this.label20.Name = "label20";
            this.label20.Size = new System.Drawing.Size(21, 13);
            this.label20.TabIndex = 13;
            this.label20.Text = "Db";
            // 
            // trackBarR3
            // 
            this.trackBarR3.AutoSize = false;
            this.trackBarR3.Location = new System.Drawing.Point(45, 42);
            this.trackBarR3.Maximum = 30;
            this.trackBarR3.Minimum = -30;
            this.trackBarR3.Name = "trackBarR3";
            this.trackBarR3.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.trackBarR3.Size = new System.Drawing.Size(21, 202);
            this.trackBarR3.TabIndex = 2;
            this.trackBarR3.TickFrequency = 5;
            this.trackBarR3.Scroll += new System.EventHandler(this.trackBar_Scroll);
            // 
            // labelR3
            // 
            this.labelR3.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            this.labelR3.Location = new System.Drawing.Point(40, 26);
            this.labelR3.Name = "labelR3";
            this.labelR3.Size = new System.Drawing.Size(30, 13);
            this.labelR3.TabIndex = 12;
            this.labelR3.Text = "0.0";
            this.labelR3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // labelL3
            // 
            this.labelL3.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            this.labelL3.Location = new System.Drawing.Point(11, 26);
            this.labelL3.Name = "labelL3";
            this.labelL3.Size = new System.Drawing.Size(30, 13);
            this.labelL3.TabIndex = 11;
            this.labelL3.Text = "0.0";
            this.labelL3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // trackBarL3
            // 
            this.trackBarL3.AutoSize = false;
            this.trackBarL3.Location = new System.Drawing.Point(18, 42);
            this.trackBarL3.Maximum = 30;
            this.trackBarL3.Minimum = -30;
            this.trackBarL3.Name = "trackBarL3";
            this.trackBarL3.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.trackBarL3.Size = new System.Drawing.Size(21, 202);
            this.trackBarL3.TabIndex = 0;
            this.trackBarL3.TickFrequency = 5;
            this.trackBarL3.Scroll += new System.EventHandler(this.trackBar_Scroll);
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(21, 247);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(13, 13);
            this.label8.TabIndex = 1;
            this.label8.Text = "L";
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(46, 247);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(15, 13);
            this.label9.TabIndex = 3;
            this.label9.Text = "R";
            // 
            // label23
            // 
            this.label23.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            this.label23.Location = new System.Drawing.Point(66, 26);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(21, 13);
            this.label23.TabIndex = 16;
            this.label23.Text = "Db";
            // 
            // trackBarR4
            // 
            this.trackBarR4.AutoSize = false;
            this.trackBarR4.Location = new System.Drawing.Point(45, 42);
            this.trackBarR4.Maximum = 30;
            this.trackBarR4.Minimum = -30;
            this.trackBarR4.Name = "trackBarR4";
            this.trackBarR4.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.trackBarR4.Size = new System.Drawing.Size(21, 202);
            this.trackBarR4.TabIndex = 2;
            this.trackBarR4.TickFrequency = 5;
            this.trackBarR4.Scroll += new System.EventHandler(this.trackBar_Scroll);
            // 
            // labelR4
            // 
            this.labelR4.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            this.labelR4.Location = new System.Drawing.Point(40, 26);
            this.labelR4.Name = "labelR4";
            this.labelR4.Size = new System.Drawing.Size(30, 13);
            this.labelR4.TabIndex = 15;
            this.labelR4.Text = "0.0";
            this.labelR4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // labelL4
            // 
            this.labelL4.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            this.labelL4.Location = new System.Drawing.Point(11, 26);
            this.labelL4.Name = "labelL4";
            this.labelL4.Size = new System.Drawing.Size(30, 13);
            this.labelL4.TabIndex = 14;
            this.labelL4.Text = "0.0";
            this.labelL4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // trackBarL4
            // 
            this.trackBarL4.AutoSize = false;
            this.trackBarL4.Location = new System.Drawing.Point(18, 42);
            this.trackBarL4.Maximum = 30;
            this.trackBarL4.Minimum = -30;
            this.trackBarL4.Name = "trackBarL4";
            this.trackBarL4.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.trackBarL4.Size = new System.Drawing.Size(21, 202);
            this.trackBarL4.TabIndex = 0;
            this.trackBarL4.TickFrequency = 5;
            this.trackBarL4.Scroll += new System.EventHandler(this.trackBar_Scroll);
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.Location = new System.Drawing.Point(21, 247);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(13, 13);
            this.label11.TabIndex = 1;
            this.label11.Text = "L";
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.Location = new System.Drawing.Point(46, 247);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(15, 13);
            this.label12.TabIndex = 3;
            this.label12.Text = "R";
            // 
            // label26
            // 
            this.label26.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            this.label26.Location = new System.Drawing.Point(64, 26);
            this.label26.Name = "label26";
            this.label26.Size = new System.Drawing.Size(21, 13);
            this.label26.TabIndex = 19;
            this.label26.Text = "Db";
            // 
            // trackBarR0
            // 
            this.trackBarR0.AutoSize = false;
            this.trackBarR0.Location = new System.Drawing.Point(45, 42);
            this.trackBarR0.Maximum = 30;
            this.trackBarR0.Minimum = -30;
            this.trackBarR0.Name = "trackBarR0";
            this.trackBarR0.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.trackBarR0.Size = new System.Drawing.Size(21, 202);
            this.trackBarR0.TabIndex = 2;
            this.trackBarR0.TickFrequency = 5;
            this.trackBarR0.Scroll += new System.EventHandler(this.trackBar_Scroll);
            // 
            // labelR0
            // 
            this.labelR0.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            this.labelR0.Location = new System.Drawing.Point(38, 26);
            this.labelR0.Name = "labelR0";
            this.labelR0.Size = new System.Drawing.Size(30, 13);
            this.labelR0.TabIndex = 18;
            this.labelR0.Text = "0.0";
            this.labelR0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // labelL0
            // 
            this.labelL0.Font = new System.Drawing.Font("Microsoft Sans Serif", 7.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
            this.labelL0.Location = new System.Drawing.Point(9, 26);
            this.labelL0.Name = "labelL0";
            this.labelL0.Size = new System.Drawing.Size(30, 13);
            this.labelL0.TabIndex = 17;
            this.labelL0.Text = "0.0";
            this.labelL0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // trackBarL0
            // 
            this.trackBarL0.AutoSize = false;
            this.trackBarL0.Location = new System.Drawing.Point(18, 42);
            this.trackBarL0.Maximum = 30;
            this.trackBarL0.Minimum = -30;
            this.trackBarL0.Name = "trackBarL0";
            this.trackBarL0.Orientation = System.Windows.Forms.Orientation.Vertical;
            this.trackBarL0.Size = new System.Drawing.Size(21, 202);
            this.trackBarL0.TabIndex = 0;
            this.trackBarL0.TickFrequency = 5;
            this.trackBarL0.Scroll += new System.EventHandler(this.trackBar_Scroll);
            // 
            // label14
            // 
            this.label14.AutoSize = true;
            this.label14.Location = new System.Drawing.Point(21, 247);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(13, 13);
            this.label14.TabIndex = 1;
            this.label14.Text = "L";
            // 
            // label15
            // 
            this.label15.AutoSize = true;
            this.label15.Location = new System.Drawing.Point(46, 247);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(15, 13);
            this.label15.TabIndex = 3;
            this.label15.Text = "R";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.checkBox1);
            this.groupBox1.Controls.Add(this.label16);
            this.groupBox1.Controls.Add(this.trackBarL1);
            this.groupBox1.Controls.Add(this.labelR1);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.labelL1);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.trackBarR1);
            this.groupBox1.Location = new System.Drawing.Point(12, 12);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(88, 293);
            this.groupBox1.TabIndex = 11;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Stream 1";
            // 
            // checkBox1
            // 
            this.checkBox1.AutoSize = true;
            this.checkBox1.Location = new System.Drawing.Point(18, 270);
            this.checkBox1.Name = "checkBox1";
            this.checkBox1.Size = new System.Drawing.Size(50, 17);
            this.checkBox1.TabIndex = 8;
            this.checkBox1.Text = "Mute";
            this.checkBox1.UseVisualStyleBackColor = true;
            this.checkBox1.CheckedChanged += new System.EventHandler(this.checkBox1_CheckedChanged);
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.label17);
            this.groupBox2.Controls.Add(this.checkBox2);
            this.groupBox2.Controls.Add(this.trackBarR2);
            this.groupBox2.Controls.Add(this.trackBarL2);
            this.groupBox2.Controls.Add(this.labelR2);
            this.groupBox2.Controls.Add(this.label6);
            this.groupBox2.Controls.Add(this.labelL2);
            this.groupBox2.Controls.Add(this.label5);
            this.groupBox2.Location = new System.Drawing.Point(105, 12);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(88, 293);
            this.groupBox2.TabIndex = 12;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Stream 2";
            // 
            // checkBox2
            // 
            this.checkBox2.AutoSize = true;
            this.checkBox2.Location = new System.Drawing.Point(18, 270);
            this.checkBox2.Name = "checkBox2";
            this.checkBox2.Size = new System.Drawing.Size(50, 17);
            this.checkBox2.TabIndex = 8;
            this.checkBox2.Text = "Mute";
            this.checkBox2.UseVisualStyleBackColor = true;
            this.checkBox2.CheckedChanged += new System.EventHandler(this.checkBox2_CheckedChanged);
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.label20);
            this.groupBox3.Controls.Add(this.checkBox3);
            this.groupBox3.Controls.Add(this.trackBarR3);
            this.groupBox3.Controls.Add(this.trackBarL3);
            this.groupBox3.Controls.Add(this.labelR3);
            this.groupBox3.Controls.Add(this.label9);
            this.groupBox3.Controls.Add(this.labelL3);
            this.groupBox3.Controls.Add(this.label8);
            this.groupBox3.Location = new System.Drawing.Point(199, 12);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(88, 293);
            this.groupBox3.TabIndex = 13;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Stream 3";
            // 
            // checkBox3
            // 
            this.checkBox3.AutoSize = true;
            this.checkBox3.Location = new System.Drawing.Point(18, 270);
            this.checkBox3.Name = "checkBox3";
            this.checkBox3.Size = new System.Drawing.Size(50, 17);
            this.checkBox3.TabIndex = 8;
            this.checkBox3.Text = "Mute";
            this.checkBox3.UseVisualStyleBackColor = true;
            this.checkBox3.CheckedChanged += new System.EventHandler(this.checkBox3_CheckedChanged);
            // 
            // groupBox4
            // 
            this.groupBox4.Controls.Add(this.label23);
            this.groupBox4.Controls.Add(this.checkBox4);
            this.groupBox4.Controls.Add(this.trackBarR4);
            this.groupBox4.Controls.Add(this.trackBarL4);
            this.groupBox4.Controls.Add(this.labelR4);
            this.groupBox4.Controls.Add(this.label12);
            this.groupBox4.Controls.Add(this.labelL4);
            this.groupBox4.Controls.Add(this.label11);
            this.groupBox4.Location = new System.Drawing.Point(293, 12);
            this.groupBox4.Name = "groupBox4";
            this.groupBox4.Size = new System.Drawing.Size(88, 293);
            this.groupBox4.TabIndex = 13;
            this.groupBox4.TabStop = false;
            this.groupBox4.Text = "Stream 4";
            // 
            // checkBox4
            // 
            this.checkBox4.AutoSize = true;
            this.checkBox4.Location = new System.Drawing.Point(18, 270);
            this.checkBox4.Name = "checkBox4";
            this.checkBox4.Size = new System.Drawing.Size(50, 17);
            this.checkBox4.TabIndex = 8;
            this.checkBox4.Text = "Mute";
            this.checkBox4.UseVisualStyleBackColor = true;
            this.checkBox4.CheckedChanged += new System.EventHandler(this.checkBox4_CheckedChanged);
            // 
            // groupBox5
            // 
            this.groupBox5.Controls.Add(this.label26);
            this.groupBox5.Controls.Add(this.checkBox5);
            this.groupBox5.Controls.Add(this.trackBarR0);
            this.groupBox5.Controls.Add(this.trackBarL0);
            this.groupBox5.Controls.Add(this.labelR0);
            this.groupBox5.Controls.Add(this.label15);
            this.groupBox5.Controls.Add(this.labelL0);
            this.groupBox5.Controls.Add(this.label14);
            this.groupBox5.Location = new System.Drawing.Point(394, 12);
            this.groupBox5.Name = "groupBox5";
            this.groupBox5.Size = new System.Drawing.Size(88, 293);
            this.groupBox5.TabIndex = 13;
            this.groupBox5.TabStop = false;
            this.groupBox5.Text = "Output";
            // 
            // checkBox5
            // 
            this.checkBox5.AutoSize = true;
            this.checkBox5.Location = new System.Drawing.Point(18, 270);
            this.checkBox5.Name = "checkBox5";
            this.checkBox5.Size = new System.Drawing.Size(50, 17);
            this.checkBox5.TabIndex = 8;
            this.checkBox5.Text = "Mute";
            this.checkBox5.UseVisualStyleBackColor = true;
            this.checkBox5.CheckedChanged += new System.EventHandler(this.checkBox5_CheckedChanged);
            // 
            // button1
            // 
            this.button1.Location = new System.Drawing.Point(394, 314);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(75, 23);
            this.button1.TabIndex = 14;
            this.button1.Text = "button1";
            this.button1.UseVisualStyleBackColor = true;
            this.button1.Visible = false;
            this.button1.Click += new System.EventHandler(this.button1_Click);
            // 
            // FormAudMixer
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6.0F, 13.0F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(494, 346);
            this.Controls.Add(this.button1);
            this.Controls.Add(this.groupBox5);
            this.Controls.Add(this.groupBox4);
            this.Controls.Add(this.groupBox3);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.buttonClose);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FormAudMixer";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.Text = "Audio Mixing";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormAudMixer_FormClosing);
            ((System.ComponentModel.ISupportInitialize)(this.trackBarL1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarR1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarR2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarL2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarR3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarL3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarR4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarL4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarR0)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trackBarL0)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.groupBox3.ResumeLayout(false);
            this.groupBox3.PerformLayout();
            this.groupBox4.ResumeLayout(false);
            this.groupBox4.PerformLayout();
            this.groupBox5.ResumeLayout(false);
            this.groupBox5.PerformLayout();
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.TrackBar trackBarL1;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.TrackBar trackBarR1;
        private System.Windows.Forms.Button buttonClose;
        private System.Windows.Forms.TrackBar trackBarR2;
        private System.Windows.Forms.TrackBar trackBarL2;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.TrackBar trackBarR3;
        private System.Windows.Forms.TrackBar trackBarL3;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.TrackBar trackBarR4;
        private System.Windows.Forms.TrackBar trackBarL4;
        private System.Windows.Forms.Label label11;
        private System.Windows.Forms.Label label12;
        private System.Windows.Forms.TrackBar trackBarR0;
        private System.Windows.Forms.TrackBar trackBarL0;
        private System.Windows.Forms.Label label14;
        private System.Windows.Forms.Label label15;
        private System.Windows.Forms.Label labelR1;
        private System.Windows.Forms.Label labelL1;
        private System.Windows.Forms.Label label16;
        private System.Windows.Forms.Label label17;
        private System.Windows.Forms.Label labelR2;
        private System.Windows.Forms.Label labelL2;
        private System.Windows.Forms.Label label20;
        private System.Windows.Forms.Label labelR3;
        private System.Windows.Forms.Label labelL3;
        private System.Windows.Forms.Label label23;
        private System.Windows.Forms.Label labelR4;
        private System.Windows.Forms.Label labelL4;
        private System.Windows.Forms.Label label26;
        private System.Windows.Forms.Label labelR0;
        private System.Windows.Forms.Label labelL0;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.CheckBox checkBox1;
        private System.Windows.Forms.GroupBox groupBox2;
        private System.Windows.Forms.CheckBox checkBox2;
        private System.Windows.Forms.GroupBox groupBox3;
        private System.Windows.Forms.CheckBox checkBox3;
        private System.Windows.Forms.GroupBox groupBox4;
        private System.Windows.Forms.CheckBox checkBox4;
        private System.Windows.Forms.GroupBox groupBox5;
        private System.Windows.Forms.CheckBox checkBox5;
        private System.Windows.Forms.Button button1;
    }
}
