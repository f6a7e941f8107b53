Partial Class FormAudMixer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.trackBarL1 = New System.Windows.Forms.TrackBar
        Me.label1 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.trackBarR1 = New System.Windows.Forms.TrackBar
        Me.buttonClose = New System.Windows.Forms.Button
        Me.label16 = New System.Windows.Forms.Label
        Me.labelR1 = New System.Windows.Forms.Label
        Me.labelL1 = New System.Windows.Forms.Label
        Me.label17 = New System.Windows.Forms.Label
        Me.trackBarR2 = New System.Windows.Forms.TrackBar
        Me.labelR2 = New System.Windows.Forms.Label
        Me.labelL2 = New System.Windows.Forms.Label
        Me.trackBarL2 = New System.Windows.Forms.TrackBar
        Me.label5 = New System.Windows.Forms.Label
        Me.label6 = New System.Windows.Forms.Label
        Me.label20 = New System.Windows.Forms.Label
        Me.trackBarR3 = New System.Windows.Forms.TrackBar
        Me.labelR3 = New System.Windows.Forms.Label
        Me.labelL3 = New System.Windows.Forms.Label
        Me.trackBarL3 = New System.Windows.Forms.TrackBar
        Me.label8 = New System.Windows.Forms.Label
        Me.label9 = New System.Windows.Forms.Label
        Me.label23 = New System.Windows.Forms.Label
        Me.trackBarR4 = New System.Windows.Forms.TrackBar
        Me.labelR4 = New System.Windows.Forms.Label
        Me.labelL4 = New System.Windows.Forms.Label
        Me.trackBarL4 = New System.Windows.Forms.TrackBar
        Me.label11 = New System.Windows.Forms.Label
        Me.label12 = New System.Windows.Forms.Label
        Me.label26 = New System.Windows.Forms.Label
        Me.trackBarR0 = New System.Windows.Forms.TrackBar
        Me.labelR0 = New System.Windows.Forms.Label
        Me.labelL0 = New System.Windows.Forms.Label
        Me.trackBarL0 = New System.Windows.Forms.TrackBar
        Me.label14 = New System.Windows.Forms.Label
        Me.label15 = New System.Windows.Forms.Label
        Me.groupBox1 = New System.Windows.Forms.GroupBox
        Me.checkBox1 = New System.Windows.Forms.CheckBox
        Me.groupBox2 = New System.Windows.Forms.GroupBox
        Me.checkBox2 = New System.Windows.Forms.CheckBox
        Me.groupBox3 = New System.Windows.Forms.GroupBox
        Me.checkBox3 = New System.Windows.Forms.CheckBox
        Me.groupBox4 = New System.Windows.Forms.GroupBox
        Me.checkBox4 = New System.Windows.Forms.CheckBox
        Me.groupBox5 = New System.Windows.Forms.GroupBox
        Me.checkBox5 = New System.Windows.Forms.CheckBox
        Me.button1 = New System.Windows.Forms.Button
        CType(Me.trackBarL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarR2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarL2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarR3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarL3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarR4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarL4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarR0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarL0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBox1.SuspendLayout()
        Me.groupBox2.SuspendLayout()
        Me.groupBox3.SuspendLayout()
        Me.groupBox4.SuspendLayout()
        Me.groupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'trackBarL1
        '
        Me.trackBarL1.AutoSize = False
        Me.trackBarL1.Location = New System.Drawing.Point(18, 43)
        Me.trackBarL1.Maximum = 30
        Me.trackBarL1.Minimum = -30
        Me.trackBarL1.Name = "trackBarL1"
        Me.trackBarL1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trackBarL1.Size = New System.Drawing.Size(21, 202)
        Me.trackBarL1.TabIndex = 0
        Me.trackBarL1.TickFrequency = 5
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(21, 248)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(13, 13)
        Me.label1.TabIndex = 1
        Me.label1.Text = "L"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(46, 248)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(15, 13)
        Me.label2.TabIndex = 3
        Me.label2.Text = "R"
        '
        'trackBarR1
        '
        Me.trackBarR1.AutoSize = False
        Me.trackBarR1.Location = New System.Drawing.Point(45, 43)
        Me.trackBarR1.Maximum = 30
        Me.trackBarR1.Minimum = -30
        Me.trackBarR1.Name = "trackBarR1"
        Me.trackBarR1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trackBarR1.Size = New System.Drawing.Size(21, 202)
        Me.trackBarR1.TabIndex = 2
        Me.trackBarR1.TickFrequency = 5
        '
        'buttonClose
        '
        Me.buttonClose.Location = New System.Drawing.Point(12, 314)
        Me.buttonClose.Name = "buttonClose"
        Me.buttonClose.Size = New System.Drawing.Size(75, 23)
        Me.buttonClose.TabIndex = 5
        Me.buttonClose.Text = "Close"
        Me.buttonClose.UseVisualStyleBackColor = True
        '
        'label16
        '
        Me.label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.label16.Location = New System.Drawing.Point(64, 26)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(21, 13)
        Me.label16.TabIndex = 7
        Me.label16.Text = "Db"
        '
        'labelR1
        '
        Me.labelR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.labelR1.Location = New System.Drawing.Point(38, 26)
        Me.labelR1.Name = "labelR1"
        Me.labelR1.Size = New System.Drawing.Size(30, 13)
        Me.labelR1.TabIndex = 6
        Me.labelR1.Text = "0.0"
        Me.labelR1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelL1
        '
        Me.labelL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.labelL1.Location = New System.Drawing.Point(9, 26)
        Me.labelL1.Name = "labelL1"
        Me.labelL1.Size = New System.Drawing.Size(30, 13)
        Me.labelL1.TabIndex = 5
        Me.labelL1.Text = "0.0"
        Me.labelL1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'label17
        '
        Me.label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.label17.Location = New System.Drawing.Point(64, 26)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(21, 13)
        Me.label17.TabIndex = 10
        Me.label17.Text = "Db"
        '
        'trackBarR2
        '
        Me.trackBarR2.AutoSize = False
        Me.trackBarR2.Location = New System.Drawing.Point(45, 42)
        Me.trackBarR2.Maximum = 30
        Me.trackBarR2.Minimum = -30
        Me.trackBarR2.Name = "trackBarR2"
        Me.trackBarR2.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trackBarR2.Size = New System.Drawing.Size(21, 202)
        Me.trackBarR2.TabIndex = 2
        Me.trackBarR2.TickFrequency = 5
        '
        'labelR2
        '
        Me.labelR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.labelR2.Location = New System.Drawing.Point(38, 26)
        Me.labelR2.Name = "labelR2"
        Me.labelR2.Size = New System.Drawing.Size(30, 13)
        Me.labelR2.TabIndex = 9
        Me.labelR2.Text = "0.0"
        Me.labelR2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelL2
        '
        Me.labelL2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.labelL2.Location = New System.Drawing.Point(9, 26)
        Me.labelL2.Name = "labelL2"
        Me.labelL2.Size = New System.Drawing.Size(30, 13)
        Me.labelL2.TabIndex = 8
        Me.labelL2.Text = "0.0"
        Me.labelL2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'trackBarL2
        '
        Me.trackBarL2.AutoSize = False
        Me.trackBarL2.Location = New System.Drawing.Point(18, 42)
        Me.trackBarL2.Maximum = 30
        Me.trackBarL2.Minimum = -30
        Me.trackBarL2.Name = "trackBarL2"
        Me.trackBarL2.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trackBarL2.Size = New System.Drawing.Size(21, 202)
        Me.trackBarL2.TabIndex = 0
        Me.trackBarL2.TickFrequency = 5
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(21, 247)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(13, 13)
        Me.label5.TabIndex = 1
        Me.label5.Text = "L"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(46, 247)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(15, 13)
        Me.label6.TabIndex = 3
        Me.label6.Text = "R"
        '
        'label20
        '
        Me.label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.label20.Location = New System.Drawing.Point(66, 26)
        Me.label20.Name = "label20"
        Me.label20.Size = New System.Drawing.Size(21, 13)
        Me.label20.TabIndex = 13
        Me.label20.Text = "Db"
        '
        'trackBarR3
        '
        Me.trackBarR3.AutoSize = False
        Me.trackBarR3.Location = New System.Drawing.Point(45, 42)
        Me.trackBarR3.Maximum = 30
        Me.trackBarR3.Minimum = -30
        Me.trackBarR3.Name = "trackBarR3"
        Me.trackBarR3.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trackBarR3.Size = New System.Drawing.Size(21, 202)
        Me.trackBarR3.TabIndex = 2
        Me.trackBarR3.TickFrequency = 5
        '
        'labelR3
        '
        Me.labelR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.labelR3.Location = New System.Drawing.Point(40, 26)
        Me.labelR3.Name = "labelR3"
        Me.labelR3.Size = New System.Drawing.Size(30, 13)
        Me.labelR3.TabIndex = 12
        Me.labelR3.Text = "0.0"
        Me.labelR3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelL3
        '
        Me.labelL3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.labelL3.Location = New System.Drawing.Point(11, 26)
        Me.labelL3.Name = "labelL3"
        Me.labelL3.Size = New System.Drawing.Size(30, 13)
        Me.labelL3.TabIndex = 11
        Me.labelL3.Text = "0.0"
        Me.labelL3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'trackBarL3
        '
        Me.trackBarL3.AutoSize = False
        Me.trackBarL3.Location = New System.Drawing.Point(18, 42)
        Me.trackBarL3.Maximum = 30
        Me.trackBarL3.Minimum = -30
        Me.trackBarL3.Name = "trackBarL3"
        Me.trackBarL3.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trackBarL3.Size = New System.Drawing.Size(21, 202)
        Me.trackBarL3.TabIndex = 0
        Me.trackBarL3.TickFrequency = 5
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Location = New System.Drawing.Point(21, 247)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(13, 13)
        Me.label8.TabIndex = 1
        Me.label8.Text = "L"
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Location = New System.Drawing.Point(46, 247)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(15, 13)
        Me.label9.TabIndex = 3
        Me.label9.Text = "R"
        '
        'label23
        '
        Me.label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.label23.Location = New System.Drawing.Point(66, 26)
        Me.label23.Name = "label23"
        Me.label23.Size = New System.Drawing.Size(21, 13)
        Me.label23.TabIndex = 16
        Me.label23.Text = "Db"
        '
        'trackBarR4
        '
        Me.trackBarR4.AutoSize = False
        Me.trackBarR4.Location = New System.Drawing.Point(45, 42)
        Me.trackBarR4.Maximum = 30
        Me.trackBarR4.Minimum = -30
        Me.trackBarR4.Name = "trackBarR4"
        Me.trackBarR4.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trackBarR4.Size = New System.Drawing.Size(21, 202)
        Me.trackBarR4.TabIndex = 2
        Me.trackBarR4.TickFrequency = 5
        '
        'labelR4
        '
        Me.labelR4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.labelR4.Location = New System.Drawing.Point(40, 26)
        Me.labelR4.Name = "labelR4"
        Me.labelR4.Size = New System.Drawing.Size(30, 13)
        Me.labelR4.TabIndex = 15
        Me.labelR4.Text = "0.0"
        Me.labelR4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelL4
        '
        Me.labelL4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.labelL4.Location = New System.Drawing.Point(11, 26)
        Me.labelL4.Name = "labelL4"
        Me.labelL4.Size = New System.Drawing.Size(30, 13)
        Me.labelL4.TabIndex = 14
        Me.labelL4.Text = "0.0"
        Me.labelL4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'trackBarL4
        '
        Me.trackBarL4.AutoSize = False
        Me.trackBarL4.Location = New System.Drawing.Point(18, 42)
        Me.trackBarL4.Maximum = 30
        Me.trackBarL4.Minimum = -30
        Me.trackBarL4.Name = "trackBarL4"
        Me.trackBarL4.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trackBarL4.Size = New System.Drawing.Size(21, 202)
        Me.trackBarL4.TabIndex = 0
        Me.trackBarL4.TickFrequency = 5
        '
        'label11
        '
        Me.label11.AutoSize = True
        Me.label11.Location = New System.Drawing.Point(21, 247)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(13, 13)
        Me.label11.TabIndex = 1
        Me.label11.Text = "L"
        '
        'label12
        '
        Me.label12.AutoSize = True
        Me.label12.Location = New System.Drawing.Point(46, 247)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(15, 13)
        Me.label12.TabIndex = 3
        Me.label12.Text = "R"
        '
        'label26
        '
        Me.label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.label26.Location = New System.Drawing.Point(64, 26)
        Me.label26.Name = "label26"
        Me.label26.Size = New System.Drawing.Size(21, 13)
        Me.label26.TabIndex = 19
        Me.label26.Text = "Db"
        '
        'trackBarR0
        '
        Me.trackBarR0.AutoSize = False
        Me.trackBarR0.Location = New System.Drawing.Point(45, 42)
        Me.trackBarR0.Maximum = 30
        Me.trackBarR0.Minimum = -30
        Me.trackBarR0.Name = "trackBarR0"
        Me.trackBarR0.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trackBarR0.Size = New System.Drawing.Size(21, 202)
        Me.trackBarR0.TabIndex = 2
        Me.trackBarR0.TickFrequency = 5
        '
        'labelR0
        '
        Me.labelR0.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.labelR0.Location = New System.Drawing.Point(38, 26)
        Me.labelR0.Name = "labelR0"
        Me.labelR0.Size = New System.Drawing.Size(30, 13)
        Me.labelR0.TabIndex = 18
        Me.labelR0.Text = "0.0"
        Me.labelR0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labelL0
        '
        Me.labelL0.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.labelL0.Location = New System.Drawing.Point(9, 26)
        Me.labelL0.Name = "labelL0"
        Me.labelL0.Size = New System.Drawing.Size(30, 13)
        Me.labelL0.TabIndex = 17
        Me.labelL0.Text = "0.0"
        Me.labelL0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'trackBarL0
        '
        Me.trackBarL0.AutoSize = False
        Me.trackBarL0.Location = New System.Drawing.Point(18, 42)
        Me.trackBarL0.Maximum = 30
        Me.trackBarL0.Minimum = -30
        Me.trackBarL0.Name = "trackBarL0"
        Me.trackBarL0.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trackBarL0.Size = New System.Drawing.Size(21, 202)
        Me.trackBarL0.TabIndex = 0
        Me.trackBarL0.TickFrequency = 5
        '
        'label14
        '
        Me.label14.AutoSize = True
        Me.label14.Location = New System.Drawing.Point(21, 247)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(13, 13)
        Me.label14.TabIndex = 1
        Me.label14.Text = "L"
        '
        'label15
        '
        Me.label15.AutoSize = True
        Me.label15.Location = New System.Drawing.Point(46, 247)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(15, 13)
        Me.label15.TabIndex = 3
        Me.label15.Text = "R"
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.checkBox1)
        Me.groupBox1.Controls.Add(Me.label16)
        Me.groupBox1.Controls.Add(Me.trackBarL1)
        Me.groupBox1.Controls.Add(Me.labelR1)
        Me.groupBox1.Controls.Add(Me.label2)
        Me.groupBox1.Controls.Add(Me.labelL1)
        Me.groupBox1.Controls.Add(Me.label1)
        Me.groupBox1.Controls.Add(Me.trackBarR1)
        Me.groupBox1.Location = New System.Drawing.Point(12, 12)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(88, 293)
        Me.groupBox1.TabIndex = 11
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Stream 1"
        '
        'checkBox1
        '
        Me.checkBox1.AutoSize = True
        Me.checkBox1.Location = New System.Drawing.Point(18, 270)
        Me.checkBox1.Name = "checkBox1"
        Me.checkBox1.Size = New System.Drawing.Size(50, 17)
        Me.checkBox1.TabIndex = 8
        Me.checkBox1.Text = "Mute"
        Me.checkBox1.UseVisualStyleBackColor = True
        '
        'groupBox2
        '
        Me.groupBox2.Controls.Add(Me.label17)
        Me.groupBox2.Controls.Add(Me.checkBox2)
        Me.groupBox2.Controls.Add(Me.trackBarR2)
        Me.groupBox2.Controls.Add(Me.trackBarL2)
        Me.groupBox2.Controls.Add(Me.labelR2)
        Me.groupBox2.Controls.Add(Me.label6)
        Me.groupBox2.Controls.Add(Me.labelL2)
        Me.groupBox2.Controls.Add(Me.label5)
        Me.groupBox2.Location = New System.Drawing.Point(105, 12)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(88, 293)
        Me.groupBox2.TabIndex = 12
        Me.groupBox2.TabStop = False
        Me.groupBox2.Text = "Stream 2"
        '
        'checkBox2
        '
        Me.checkBox2.AutoSize = True
        Me.checkBox2.Location = New System.Drawing.Point(18, 270)
        Me.checkBox2.Name = "checkBox2"
        Me.checkBox2.Size = New System.Drawing.Size(50, 17)
        Me.checkBox2.TabIndex = 8
        Me.checkBox2.Text = "Mute"
        Me.checkBox2.UseVisualStyleBackColor = True
        '
        'groupBox3
        '
        Me.groupBox3.Controls.Add(Me.label20)
        Me.groupBox3.Controls.Add(Me.checkBox3)
        Me.groupBox3.Controls.Add(Me.trackBarR3)
        Me.groupBox3.Controls.Add(Me.trackBarL3)
        Me.groupBox3.Controls.Add(Me.labelR3)
        Me.groupBox3.Controls.Add(Me.label9)
        Me.groupBox3.Controls.Add(Me.labelL3)
        Me.groupBox3.Controls.Add(Me.label8)
        Me.groupBox3.Location = New System.Drawing.Point(199, 12)
        Me.groupBox3.Name = "groupBox3"
        Me.groupBox3.Size = New System.Drawing.Size(88, 293)
        Me.groupBox3.TabIndex = 13
        Me.groupBox3.TabStop = False
        Me.groupBox3.Text = "Stream 3"
        '
        'checkBox3
        '
        Me.checkBox3.AutoSize = True
        Me.checkBox3.Location = New System.Drawing.Point(18, 270)
        Me.checkBox3.Name = "checkBox3"
        Me.checkBox3.Size = New System.Drawing.Size(50, 17)
        Me.checkBox3.TabIndex = 8
        Me.checkBox3.Text = "Mute"
        Me.checkBox3.UseVisualStyleBackColor = True
        '
        'groupBox4
        '
        Me.groupBox4.Controls.Add(Me.label23)
        Me.groupBox4.Controls.Add(Me.checkBox4)
        Me.groupBox4.Controls.Add(Me.trackBarR4)
        Me.groupBox4.Controls.Add(Me.trackBarL4)
        Me.groupBox4.Controls.Add(Me.labelR4)
        Me.groupBox4.Controls.Add(Me.label12)
        Me.groupBox4.Controls.Add(Me.labelL4)
        Me.groupBox4.Controls.Add(Me.label11)
        Me.groupBox4.Location = New System.Drawing.Point(293, 12)
        Me.groupBox4.Name = "groupBox4"
        Me.groupBox4.Size = New System.Drawing.Size(88, 293)
        Me.groupBox4.TabIndex = 13
        Me.groupBox4.TabStop = False
        Me.groupBox4.Text = "Stream 4"
        '
        'checkBox4
        '
        Me.checkBox4.AutoSize = True
        Me.checkBox4.Location = New System.Drawing.Point(18, 270)
        Me.checkBox4.Name = "checkBox4"
        Me.checkBox4.Size = New System.Drawing.Size(50, 17)
        Me.checkBox4.TabIndex = 8
        Me.checkBox4.Text = "Mute"
        Me.checkBox4.UseVisualStyleBackColor = True
        '
        'groupBox5
        '
        Me.groupBox5.Controls.Add(Me.label26)
        Me.groupBox5.Controls.Add(Me.checkBox5)
        Me.groupBox5.Controls.Add(Me.trackBarR0)
        Me.groupBox5.Controls.Add(Me.trackBarL0)
        Me.groupBox5.Controls.Add(Me.labelR0)
        Me.groupBox5.Controls.Add(Me.label15)
        Me.groupBox5.Controls.Add(Me.labelL0)
        Me.groupBox5.Controls.Add(Me.label14)
        Me.groupBox5.Location = New System.Drawing.Point(394, 12)
        Me.groupBox5.Name = "groupBox5"
        Me.groupBox5.Size = New System.Drawing.Size(88, 293)
        Me.groupBox5.TabIndex = 13
        Me.groupBox5.TabStop = False
        Me.groupBox5.Text = "Output"
        '
        'checkBox5
        '
        Me.checkBox5.AutoSize = True
        Me.checkBox5.Location = New System.Drawing.Point(18, 270)
        Me.checkBox5.Name = "checkBox5"
        Me.checkBox5.Size = New System.Drawing.Size(50, 17)
        Me.checkBox5.TabIndex = 8
        Me.checkBox5.Text = "Mute"
        Me.checkBox5.UseVisualStyleBackColor = True
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(394, 314)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(75, 23)
        Me.button1.TabIndex = 14
        Me.button1.Text = "button1"
        Me.button1.UseVisualStyleBackColor = True
        Me.button1.Visible = False
        '
        'FormAudMixer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(494, 346)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.groupBox5)
        Me.Controls.Add(Me.groupBox4)
        Me.Controls.Add(Me.groupBox3)
        Me.Controls.Add(Me.groupBox2)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.buttonClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAudMixer"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Audio Mixing"
        CType(Me.trackBarL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarR2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarL2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarR3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarL3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarR4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarL4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarR0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarL0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.groupBox2.ResumeLayout(False)
        Me.groupBox2.PerformLayout()
        Me.groupBox3.ResumeLayout(False)
        Me.groupBox3.PerformLayout()
        Me.groupBox4.ResumeLayout(False)
        Me.groupBox4.PerformLayout()
        Me.groupBox5.ResumeLayout(False)
        Me.groupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents trackBarL1 As System.Windows.Forms.TrackBar
    Private label1 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private WithEvents trackBarR1 As System.Windows.Forms.TrackBar
    Private WithEvents buttonClose As System.Windows.Forms.Button
    Private WithEvents trackBarR2 As System.Windows.Forms.TrackBar
    Private WithEvents trackBarL2 As System.Windows.Forms.TrackBar
    Private label5 As System.Windows.Forms.Label
    Private label6 As System.Windows.Forms.Label
    Private WithEvents trackBarR3 As System.Windows.Forms.TrackBar
    Private WithEvents trackBarL3 As System.Windows.Forms.TrackBar
    Private label8 As System.Windows.Forms.Label
    Private label9 As System.Windows.Forms.Label
    Private WithEvents trackBarR4 As System.Windows.Forms.TrackBar
    Private WithEvents trackBarL4 As System.Windows.Forms.TrackBar
    Private label11 As System.Windows.Forms.Label
    Private label12 As System.Windows.Forms.Label
    Private WithEvents trackBarR0 As System.Windows.Forms.TrackBar
    Private WithEvents trackBarL0 As System.Windows.Forms.TrackBar
    Private label14 As System.Windows.Forms.Label
    Private label15 As System.Windows.Forms.Label
    Private labelR1 As System.Windows.Forms.Label
    Private labelL1 As System.Windows.Forms.Label
    Private label16 As System.Windows.Forms.Label
    Private label17 As System.Windows.Forms.Label
    Private labelR2 As System.Windows.Forms.Label
    Private labelL2 As System.Windows.Forms.Label
    Private label20 As System.Windows.Forms.Label
    Private labelR3 As System.Windows.Forms.Label
    Private labelL3 As System.Windows.Forms.Label
    Private label23 As System.Windows.Forms.Label
    Private labelR4 As System.Windows.Forms.Label
    Private labelL4 As System.Windows.Forms.Label
    Private label26 As System.Windows.Forms.Label
    Private labelR0 As System.Windows.Forms.Label
    Private labelL0 As System.Windows.Forms.Label
    Private groupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents checkBox1 As System.Windows.Forms.CheckBox
    Private groupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents checkBox2 As System.Windows.Forms.CheckBox
    Private groupBox3 As System.Windows.Forms.GroupBox
    Private WithEvents checkBox3 As System.Windows.Forms.CheckBox
    Private groupBox4 As System.Windows.Forms.GroupBox
    Private WithEvents checkBox4 As System.Windows.Forms.CheckBox
    Private groupBox5 As System.Windows.Forms.GroupBox
    Private WithEvents checkBox5 As System.Windows.Forms.CheckBox
    Private WithEvents button1 As System.Windows.Forms.Button
End Class
