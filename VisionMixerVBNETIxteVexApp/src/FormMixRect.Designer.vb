Partial Class FormMixRect
    '''<summary>
    '''Required designer variable.
    '''</summary>
    Private components As System.ComponentModel.IContainer = Nothing

    '''<summary>
    '''Clean up any resources being used.
    '''</summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Windows Form Designer generated code"

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    Private Sub InitializeComponent()
        Me.labelBorderColor = New System.Windows.Forms.Label
        Me.label16 = New System.Windows.Forms.Label
        Me.numericBorderWidth = New System.Windows.Forms.NumericUpDown
        Me.label15 = New System.Windows.Forms.Label
        Me.numericAlpha = New System.Windows.Forms.NumericUpDown
        Me.label12 = New System.Windows.Forms.Label
        Me.label7 = New System.Windows.Forms.Label
        Me.label8 = New System.Windows.Forms.Label
        Me.numericDstH = New System.Windows.Forms.NumericUpDown
        Me.label9 = New System.Windows.Forms.Label
        Me.numericDstW = New System.Windows.Forms.NumericUpDown
        Me.label10 = New System.Windows.Forms.Label
        Me.numericDstY = New System.Windows.Forms.NumericUpDown
        Me.label11 = New System.Windows.Forms.Label
        Me.numericDstX = New System.Windows.Forms.NumericUpDown
        Me.label6 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.numericSrcH = New System.Windows.Forms.NumericUpDown
        Me.label4 = New System.Windows.Forms.Label
        Me.numericSrcW = New System.Windows.Forms.NumericUpDown
        Me.label2 = New System.Windows.Forms.Label
        Me.numericSrcY = New System.Windows.Forms.NumericUpDown
        Me.label1 = New System.Windows.Forms.Label
        Me.numericSrcX = New System.Windows.Forms.NumericUpDown
        Me.trackAlpha = New System.Windows.Forms.TrackBar
        Me.groupBox1 = New System.Windows.Forms.GroupBox
        Me.groupBox2 = New System.Windows.Forms.GroupBox
        Me.numericVertOffset = New System.Windows.Forms.NumericUpDown
        Me.trackBarVertOffset = New System.Windows.Forms.TrackBar
        Me.label17 = New System.Windows.Forms.Label
        Me.numericHorzOffset = New System.Windows.Forms.NumericUpDown
        Me.trackBarHorzOffset = New System.Windows.Forms.TrackBar
        Me.label18 = New System.Windows.Forms.Label
        Me.numericVertAngle = New System.Windows.Forms.NumericUpDown
        Me.trackBarVertAngle = New System.Windows.Forms.TrackBar
        Me.label14 = New System.Windows.Forms.Label
        Me.numericHorzAngle = New System.Windows.Forms.NumericUpDown
        Me.trackBarHorzAngle = New System.Windows.Forms.TrackBar
        Me.label13 = New System.Windows.Forms.Label
        Me.numericViewAngle = New System.Windows.Forms.NumericUpDown
        Me.trackBarViewAngle = New System.Windows.Forms.TrackBar
        Me.label5 = New System.Windows.Forms.Label
        Me.groupBox3 = New System.Windows.Forms.GroupBox
        Me.textBoxMask = New System.Windows.Forms.TextBox
        Me.buttonBrowse = New System.Windows.Forms.Button
        Me.radioMaskCustom = New System.Windows.Forms.RadioButton
        Me.radioMaskRoundRect = New System.Windows.Forms.RadioButton
        Me.radioMaskRect = New System.Windows.Forms.RadioButton
        Me.radioMaskCircle = New System.Windows.Forms.RadioButton
        Me.radioMaskNone = New System.Windows.Forms.RadioButton
        Me.openFileDialogMask = New System.Windows.Forms.OpenFileDialog
        Me.buttonClose = New System.Windows.Forms.Button
        Me.colorBorders = New System.Windows.Forms.ColorDialog
        Me.openFileMask = New System.Windows.Forms.OpenFileDialog
        Me.checkBoxFlipVert = New System.Windows.Forms.CheckBox
        Me.checkBoxFlipHorz = New System.Windows.Forms.CheckBox
        CType(Me.numericBorderWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericDstH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericDstW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericDstY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericDstX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericSrcH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericSrcW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericSrcY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericSrcX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBox1.SuspendLayout()
        Me.groupBox2.SuspendLayout()
        CType(Me.numericVertOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarVertOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericHorzOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarHorzOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericVertAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarVertAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericHorzAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarHorzAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericViewAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarViewAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'labelBorderColor
        '
        Me.labelBorderColor.BackColor = System.Drawing.Color.LightGray
        Me.labelBorderColor.Location = New System.Drawing.Point(227, 128)
        Me.labelBorderColor.Name = "labelBorderColor"
        Me.labelBorderColor.Size = New System.Drawing.Size(48, 20)
        Me.labelBorderColor.TabIndex = 101
        '
        'label16
        '
        Me.label16.AutoSize = True
        Me.label16.Location = New System.Drawing.Point(158, 131)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(68, 13)
        Me.label16.TabIndex = 100
        Me.label16.Text = "Border Color:"
        '
        'numericBorderWidth
        '
        Me.numericBorderWidth.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numericBorderWidth.Location = New System.Drawing.Point(99, 128)
        Me.numericBorderWidth.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numericBorderWidth.Name = "numericBorderWidth"
        Me.numericBorderWidth.Size = New System.Drawing.Size(48, 20)
        Me.numericBorderWidth.TabIndex = 99
        '
        'label15
        '
        Me.label15.AutoSize = True
        Me.label15.Location = New System.Drawing.Point(19, 131)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(72, 13)
        Me.label15.TabIndex = 98
        Me.label15.Text = "Border Width:"
        Me.label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numericAlpha
        '
        Me.numericAlpha.Location = New System.Drawing.Point(227, 157)
        Me.numericAlpha.Name = "numericAlpha"
        Me.numericAlpha.Size = New System.Drawing.Size(48, 20)
        Me.numericAlpha.TabIndex = 97
        '
        'label12
        '
        Me.label12.Location = New System.Drawing.Point(19, 160)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(37, 14)
        Me.label12.TabIndex = 96
        Me.label12.Text = "Alpha:"
        '
        'label7
        '
        Me.label7.Location = New System.Drawing.Point(7, 56)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(100, 16)
        Me.label7.TabIndex = 95
        Me.label7.Text = "Target Rectangle:"
        '
        'label8
        '
        Me.label8.BackColor = System.Drawing.Color.White
        Me.label8.Location = New System.Drawing.Point(199, 72)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(16, 20)
        Me.label8.TabIndex = 94
        Me.label8.Text = "H"
        Me.label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numericDstH
        '
        Me.numericDstH.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numericDstH.Location = New System.Drawing.Point(215, 72)
        Me.numericDstH.Maximum = New Decimal(New Integer() {1920, 0, 0, 0})
        Me.numericDstH.Name = "numericDstH"
        Me.numericDstH.Size = New System.Drawing.Size(48, 20)
        Me.numericDstH.TabIndex = 93
        '
        'label9
        '
        Me.label9.BackColor = System.Drawing.Color.White
        Me.label9.Location = New System.Drawing.Point(135, 72)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(16, 20)
        Me.label9.TabIndex = 92
        Me.label9.Text = "W"
        Me.label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numericDstW
        '
        Me.numericDstW.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numericDstW.Location = New System.Drawing.Point(151, 72)
        Me.numericDstW.Maximum = New Decimal(New Integer() {1920, 0, 0, 0})
        Me.numericDstW.Name = "numericDstW"
        Me.numericDstW.Size = New System.Drawing.Size(48, 20)
        Me.numericDstW.TabIndex = 91
        '
        'label10
        '
        Me.label10.BackColor = System.Drawing.Color.White
        Me.label10.Location = New System.Drawing.Point(71, 72)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(16, 20)
        Me.label10.TabIndex = 90
        Me.label10.Text = "Y"
        Me.label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numericDstY
        '
        Me.numericDstY.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numericDstY.Location = New System.Drawing.Point(87, 72)
        Me.numericDstY.Maximum = New Decimal(New Integer() {1920, 0, 0, 0})
        Me.numericDstY.Name = "numericDstY"
        Me.numericDstY.Size = New System.Drawing.Size(48, 20)
        Me.numericDstY.TabIndex = 89
        '
        'label11
        '
        Me.label11.BackColor = System.Drawing.Color.White
        Me.label11.Location = New System.Drawing.Point(7, 72)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(16, 20)
        Me.label11.TabIndex = 88
        Me.label11.Text = "X"
        Me.label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numericDstX
        '
        Me.numericDstX.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numericDstX.Location = New System.Drawing.Point(23, 72)
        Me.numericDstX.Maximum = New Decimal(New Integer() {1920, 0, 0, 0})
        Me.numericDstX.Name = "numericDstX"
        Me.numericDstX.Size = New System.Drawing.Size(48, 20)
        Me.numericDstX.TabIndex = 87
        '
        'label6
        '
        Me.label6.Location = New System.Drawing.Point(7, 16)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(100, 16)
        Me.label6.TabIndex = 86
        Me.label6.Text = "Source Rectangle:"
        '
        'label3
        '
        Me.label3.BackColor = System.Drawing.Color.White
        Me.label3.Location = New System.Drawing.Point(199, 32)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(16, 20)
        Me.label3.TabIndex = 85
        Me.label3.Text = "H"
        Me.label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numericSrcH
        '
        Me.numericSrcH.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numericSrcH.Location = New System.Drawing.Point(215, 32)
        Me.numericSrcH.Maximum = New Decimal(New Integer() {1920, 0, 0, 0})
        Me.numericSrcH.Name = "numericSrcH"
        Me.numericSrcH.Size = New System.Drawing.Size(48, 20)
        Me.numericSrcH.TabIndex = 84
        '
        'label4
        '
        Me.label4.BackColor = System.Drawing.Color.White
        Me.label4.Location = New System.Drawing.Point(135, 32)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(16, 20)
        Me.label4.TabIndex = 83
        Me.label4.Text = "W"
        Me.label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numericSrcW
        '
        Me.numericSrcW.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numericSrcW.Location = New System.Drawing.Point(151, 32)
        Me.numericSrcW.Maximum = New Decimal(New Integer() {1920, 0, 0, 0})
        Me.numericSrcW.Name = "numericSrcW"
        Me.numericSrcW.Size = New System.Drawing.Size(48, 20)
        Me.numericSrcW.TabIndex = 82
        '
        'label2
        '
        Me.label2.BackColor = System.Drawing.Color.White
        Me.label2.Location = New System.Drawing.Point(71, 32)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(16, 20)
        Me.label2.TabIndex = 81
        Me.label2.Text = "Y"
        Me.label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numericSrcY
        '
        Me.numericSrcY.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numericSrcY.Location = New System.Drawing.Point(87, 32)
        Me.numericSrcY.Maximum = New Decimal(New Integer() {1920, 0, 0, 0})
        Me.numericSrcY.Name = "numericSrcY"
        Me.numericSrcY.Size = New System.Drawing.Size(48, 20)
        Me.numericSrcY.TabIndex = 80
        '
        'label1
        '
        Me.label1.BackColor = System.Drawing.Color.White
        Me.label1.Location = New System.Drawing.Point(7, 32)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(16, 20)
        Me.label1.TabIndex = 79
        Me.label1.Text = "X"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numericSrcX
        '
        Me.numericSrcX.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numericSrcX.Location = New System.Drawing.Point(23, 32)
        Me.numericSrcX.Maximum = New Decimal(New Integer() {1920, 0, 0, 0})
        Me.numericSrcX.Name = "numericSrcX"
        Me.numericSrcX.Size = New System.Drawing.Size(48, 20)
        Me.numericSrcX.TabIndex = 78
        '
        'trackAlpha
        '
        Me.trackAlpha.AutoSize = False
        Me.trackAlpha.Location = New System.Drawing.Point(54, 159)
        Me.trackAlpha.Maximum = 100
        Me.trackAlpha.Name = "trackAlpha"
        Me.trackAlpha.Size = New System.Drawing.Size(167, 21)
        Me.trackAlpha.TabIndex = 77
        Me.trackAlpha.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.numericDstX)
        Me.groupBox1.Controls.Add(Me.numericSrcX)
        Me.groupBox1.Controls.Add(Me.label1)
        Me.groupBox1.Controls.Add(Me.numericSrcY)
        Me.groupBox1.Controls.Add(Me.label2)
        Me.groupBox1.Controls.Add(Me.numericSrcW)
        Me.groupBox1.Controls.Add(Me.label4)
        Me.groupBox1.Controls.Add(Me.label7)
        Me.groupBox1.Controls.Add(Me.numericSrcH)
        Me.groupBox1.Controls.Add(Me.label8)
        Me.groupBox1.Controls.Add(Me.label3)
        Me.groupBox1.Controls.Add(Me.numericDstH)
        Me.groupBox1.Controls.Add(Me.label6)
        Me.groupBox1.Controls.Add(Me.label9)
        Me.groupBox1.Controls.Add(Me.label11)
        Me.groupBox1.Controls.Add(Me.numericDstW)
        Me.groupBox1.Controls.Add(Me.numericDstY)
        Me.groupBox1.Controls.Add(Me.label10)
        Me.groupBox1.Location = New System.Drawing.Point(12, 12)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(272, 105)
        Me.groupBox1.TabIndex = 102
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Position"
        '
        'groupBox2
        '
        Me.groupBox2.Controls.Add(Me.numericVertOffset)
        Me.groupBox2.Controls.Add(Me.trackBarVertOffset)
        Me.groupBox2.Controls.Add(Me.label17)
        Me.groupBox2.Controls.Add(Me.numericHorzOffset)
        Me.groupBox2.Controls.Add(Me.trackBarHorzOffset)
        Me.groupBox2.Controls.Add(Me.label18)
        Me.groupBox2.Controls.Add(Me.numericVertAngle)
        Me.groupBox2.Controls.Add(Me.trackBarVertAngle)
        Me.groupBox2.Controls.Add(Me.label14)
        Me.groupBox2.Controls.Add(Me.numericHorzAngle)
        Me.groupBox2.Controls.Add(Me.trackBarHorzAngle)
        Me.groupBox2.Controls.Add(Me.label13)
        Me.groupBox2.Controls.Add(Me.numericViewAngle)
        Me.groupBox2.Controls.Add(Me.trackBarViewAngle)
        Me.groupBox2.Controls.Add(Me.label5)
        Me.groupBox2.Location = New System.Drawing.Point(12, 217)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(272, 210)
        Me.groupBox2.TabIndex = 103
        Me.groupBox2.TabStop = False
        Me.groupBox2.Text = "3-D Projection (Pro version only)"
        '
        'numericVertOffset
        '
        Me.numericVertOffset.DecimalPlaces = 2
        Me.numericVertOffset.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numericVertOffset.Location = New System.Drawing.Point(216, 178)
        Me.numericVertOffset.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numericVertOffset.Minimum = New Decimal(New Integer() {5, 0, 0, -2147483648})
        Me.numericVertOffset.Name = "numericVertOffset"
        Me.numericVertOffset.Size = New System.Drawing.Size(48, 20)
        Me.numericVertOffset.TabIndex = 118
        '
        'trackBarVertOffset
        '
        Me.trackBarVertOffset.AutoSize = False
        Me.trackBarVertOffset.Location = New System.Drawing.Point(11, 179)
        Me.trackBarVertOffset.Maximum = 500
        Me.trackBarVertOffset.Minimum = -500
        Me.trackBarVertOffset.Name = "trackBarVertOffset"
        Me.trackBarVertOffset.Size = New System.Drawing.Size(199, 21)
        Me.trackBarVertOffset.TabIndex = 116
        Me.trackBarVertOffset.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'label17
        '
        Me.label17.Location = New System.Drawing.Point(8, 162)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(144, 14)
        Me.label17.TabIndex = 117
        Me.label17.Text = "Vertical Offset:"
        '
        'numericHorzOffset
        '
        Me.numericHorzOffset.DecimalPlaces = 2
        Me.numericHorzOffset.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numericHorzOffset.Location = New System.Drawing.Point(216, 142)
        Me.numericHorzOffset.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numericHorzOffset.Minimum = New Decimal(New Integer() {5, 0, 0, -2147483648})
        Me.numericHorzOffset.Name = "numericHorzOffset"
        Me.numericHorzOffset.Size = New System.Drawing.Size(48, 20)
        Me.numericHorzOffset.TabIndex = 115
        '
        'trackBarHorzOffset
        '
        Me.trackBarHorzOffset.AutoSize = False
        Me.trackBarHorzOffset.Location = New System.Drawing.Point(11, 143)
        Me.trackBarHorzOffset.Maximum = 500
        Me.trackBarHorzOffset.Minimum = -500
        Me.trackBarHorzOffset.Name = "trackBarHorzOffset"
        Me.trackBarHorzOffset.Size = New System.Drawing.Size(199, 21)
        Me.trackBarHorzOffset.TabIndex = 113
        Me.trackBarHorzOffset.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'label18
        '
        Me.label18.Location = New System.Drawing.Point(8, 126)
        Me.label18.Name = "label18"
        Me.label18.Size = New System.Drawing.Size(144, 14)
        Me.label18.TabIndex = 114
        Me.label18.Text = "Horizontal Offset:"
        '
        'numericVertAngle
        '
        Me.numericVertAngle.DecimalPlaces = 1
        Me.numericVertAngle.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numericVertAngle.Location = New System.Drawing.Point(216, 106)
        Me.numericVertAngle.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.numericVertAngle.Minimum = New Decimal(New Integer() {90, 0, 0, -2147483648})
        Me.numericVertAngle.Name = "numericVertAngle"
        Me.numericVertAngle.Size = New System.Drawing.Size(48, 20)
        Me.numericVertAngle.TabIndex = 112
        '
        'trackBarVertAngle
        '
        Me.trackBarVertAngle.AutoSize = False
        Me.trackBarVertAngle.Location = New System.Drawing.Point(11, 107)
        Me.trackBarVertAngle.Maximum = 180
        Me.trackBarVertAngle.Minimum = -180
        Me.trackBarVertAngle.Name = "trackBarVertAngle"
        Me.trackBarVertAngle.Size = New System.Drawing.Size(199, 21)
        Me.trackBarVertAngle.TabIndex = 110
        Me.trackBarVertAngle.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'label14
        '
        Me.label14.Location = New System.Drawing.Point(8, 90)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(144, 14)
        Me.label14.TabIndex = 111
        Me.label14.Text = "Vertical Tilt:"
        '
        'numericHorzAngle
        '
        Me.numericHorzAngle.DecimalPlaces = 1
        Me.numericHorzAngle.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numericHorzAngle.Location = New System.Drawing.Point(216, 70)
        Me.numericHorzAngle.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.numericHorzAngle.Minimum = New Decimal(New Integer() {90, 0, 0, -2147483648})
        Me.numericHorzAngle.Name = "numericHorzAngle"
        Me.numericHorzAngle.Size = New System.Drawing.Size(48, 20)
        Me.numericHorzAngle.TabIndex = 109
        '
        'trackBarHorzAngle
        '
        Me.trackBarHorzAngle.AutoSize = False
        Me.trackBarHorzAngle.Location = New System.Drawing.Point(11, 71)
        Me.trackBarHorzAngle.Maximum = 180
        Me.trackBarHorzAngle.Minimum = -180
        Me.trackBarHorzAngle.Name = "trackBarHorzAngle"
        Me.trackBarHorzAngle.Size = New System.Drawing.Size(199, 21)
        Me.trackBarHorzAngle.TabIndex = 107
        Me.trackBarHorzAngle.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'label13
        '
        Me.label13.Location = New System.Drawing.Point(8, 54)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(144, 14)
        Me.label13.TabIndex = 108
        Me.label13.Text = "Horizontal Tilt:"
        '
        'numericViewAngle
        '
        Me.numericViewAngle.DecimalPlaces = 1
        Me.numericViewAngle.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numericViewAngle.Location = New System.Drawing.Point(216, 34)
        Me.numericViewAngle.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.numericViewAngle.Name = "numericViewAngle"
        Me.numericViewAngle.Size = New System.Drawing.Size(48, 20)
        Me.numericViewAngle.TabIndex = 106
        '
        'trackBarViewAngle
        '
        Me.trackBarViewAngle.AutoSize = False
        Me.trackBarViewAngle.Location = New System.Drawing.Point(11, 35)
        Me.trackBarViewAngle.Maximum = 180
        Me.trackBarViewAngle.Name = "trackBarViewAngle"
        Me.trackBarViewAngle.Size = New System.Drawing.Size(199, 21)
        Me.trackBarViewAngle.TabIndex = 104
        Me.trackBarViewAngle.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(8, 18)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(144, 14)
        Me.label5.TabIndex = 105
        Me.label5.Text = "View Angle ( distance ):"
        '
        'groupBox3
        '
        Me.groupBox3.Controls.Add(Me.textBoxMask)
        Me.groupBox3.Controls.Add(Me.buttonBrowse)
        Me.groupBox3.Controls.Add(Me.radioMaskCustom)
        Me.groupBox3.Controls.Add(Me.radioMaskRoundRect)
        Me.groupBox3.Controls.Add(Me.radioMaskRect)
        Me.groupBox3.Controls.Add(Me.radioMaskCircle)
        Me.groupBox3.Controls.Add(Me.radioMaskNone)
        Me.groupBox3.Location = New System.Drawing.Point(12, 437)
        Me.groupBox3.Name = "groupBox3"
        Me.groupBox3.Size = New System.Drawing.Size(272, 98)
        Me.groupBox3.TabIndex = 104
        Me.groupBox3.TabStop = False
        Me.groupBox3.Text = "Custom Alpha Mask (Pro version only)"
        '
        'textBoxMask
        '
        Me.textBoxMask.BackColor = System.Drawing.Color.White
        Me.textBoxMask.Location = New System.Drawing.Point(126, 65)
        Me.textBoxMask.Name = "textBoxMask"
        Me.textBoxMask.ReadOnly = True
        Me.textBoxMask.Size = New System.Drawing.Size(100, 20)
        Me.textBoxMask.TabIndex = 6
        '
        'buttonBrowse
        '
        Me.buttonBrowse.Location = New System.Drawing.Point(236, 63)
        Me.buttonBrowse.Name = "buttonBrowse"
        Me.buttonBrowse.Size = New System.Drawing.Size(27, 24)
        Me.buttonBrowse.TabIndex = 5
        Me.buttonBrowse.Text = ">>"
        Me.buttonBrowse.UseVisualStyleBackColor = True
        '
        'radioMaskCustom
        '
        Me.radioMaskCustom.AutoSize = True
        Me.radioMaskCustom.Location = New System.Drawing.Point(9, 65)
        Me.radioMaskCustom.Name = "radioMaskCustom"
        Me.radioMaskCustom.Size = New System.Drawing.Size(111, 17)
        Me.radioMaskCustom.TabIndex = 4
        Me.radioMaskCustom.Text = "Custom ( from file )"
        Me.radioMaskCustom.UseVisualStyleBackColor = True
        '
        'radioMaskRoundRect
        '
        Me.radioMaskRoundRect.AutoSize = True
        Me.radioMaskRoundRect.Location = New System.Drawing.Point(126, 43)
        Me.radioMaskRoundRect.Name = "radioMaskRoundRect"
        Me.radioMaskRoundRect.Size = New System.Drawing.Size(121, 17)
        Me.radioMaskRoundRect.TabIndex = 3
        Me.radioMaskRoundRect.Text = "Rounded Rectangle"
        Me.radioMaskRoundRect.UseVisualStyleBackColor = True
        '
        'radioMaskRect
        '
        Me.radioMaskRect.AutoSize = True
        Me.radioMaskRect.Location = New System.Drawing.Point(126, 20)
        Me.radioMaskRect.Name = "radioMaskRect"
        Me.radioMaskRect.Size = New System.Drawing.Size(74, 17)
        Me.radioMaskRect.TabIndex = 2
        Me.radioMaskRect.Text = "Rectangle"
        Me.radioMaskRect.UseVisualStyleBackColor = True
        '
        'radioMaskCircle
        '
        Me.radioMaskCircle.AutoSize = True
        Me.radioMaskCircle.Location = New System.Drawing.Point(9, 42)
        Me.radioMaskCircle.Name = "radioMaskCircle"
        Me.radioMaskCircle.Size = New System.Drawing.Size(51, 17)
        Me.radioMaskCircle.TabIndex = 1
        Me.radioMaskCircle.Text = "Circle"
        Me.radioMaskCircle.UseVisualStyleBackColor = True
        '
        'radioMaskNone
        '
        Me.radioMaskNone.AutoSize = True
        Me.radioMaskNone.Checked = True
        Me.radioMaskNone.Location = New System.Drawing.Point(9, 19)
        Me.radioMaskNone.Name = "radioMaskNone"
        Me.radioMaskNone.Size = New System.Drawing.Size(51, 17)
        Me.radioMaskNone.TabIndex = 0
        Me.radioMaskNone.TabStop = True
        Me.radioMaskNone.Text = "None"
        Me.radioMaskNone.UseVisualStyleBackColor = True
        '
        'openFileDialogMask
        '
        Me.openFileDialogMask.Filter = "24 or 32 bit BMP files (*.bmp)|*.bmp"
        '
        'buttonClose
        '
        Me.buttonClose.Location = New System.Drawing.Point(13, 546)
        Me.buttonClose.Name = "buttonClose"
        Me.buttonClose.Size = New System.Drawing.Size(75, 23)
        Me.buttonClose.TabIndex = 105
        Me.buttonClose.Text = "Close"
        Me.buttonClose.UseVisualStyleBackColor = True
        '
        'colorBorders
        '
        Me.colorBorders.Color = System.Drawing.Color.White
        '
        'openFileMask
        '
        Me.openFileMask.Filter = "Image Files (*.bmp, *.jpg)|*.bmp;*.jpg"
        '
        'checkBoxFlipVert
        '
        Me.checkBoxFlipVert.AutoSize = True
        Me.checkBoxFlipVert.Location = New System.Drawing.Point(23, 186)
        Me.checkBoxFlipVert.Name = "checkBoxFlipVert"
        Me.checkBoxFlipVert.Size = New System.Drawing.Size(87, 17)
        Me.checkBoxFlipVert.TabIndex = 106
        Me.checkBoxFlipVert.Text = "Flip Vertically"
        Me.checkBoxFlipVert.UseVisualStyleBackColor = True
        '
        'checkBoxFlipHorz
        '
        Me.checkBoxFlipHorz.AutoSize = True
        Me.checkBoxFlipHorz.Location = New System.Drawing.Point(116, 186)
        Me.checkBoxFlipHorz.Name = "checkBoxFlipHorz"
        Me.checkBoxFlipHorz.Size = New System.Drawing.Size(97, 17)
        Me.checkBoxFlipHorz.TabIndex = 107
        Me.checkBoxFlipHorz.Text = "Flip Horizontaly"
        Me.checkBoxFlipHorz.UseVisualStyleBackColor = True
        '
        'FormMixRect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(296, 586)
        Me.Controls.Add(Me.checkBoxFlipHorz)
        Me.Controls.Add(Me.checkBoxFlipVert)
        Me.Controls.Add(Me.buttonClose)
        Me.Controls.Add(Me.groupBox3)
        Me.Controls.Add(Me.groupBox2)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.labelBorderColor)
        Me.Controls.Add(Me.label16)
        Me.Controls.Add(Me.numericBorderWidth)
        Me.Controls.Add(Me.label15)
        Me.Controls.Add(Me.numericAlpha)
        Me.Controls.Add(Me.label12)
        Me.Controls.Add(Me.trackAlpha)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMixRect"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Output Rectangle Props"
        CType(Me.numericBorderWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericDstH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericDstW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericDstY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericDstX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericSrcH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericSrcW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericSrcY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericSrcX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox2.ResumeLayout(False)
        CType(Me.numericVertOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarVertOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericHorzOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarHorzOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericVertAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarVertAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericHorzAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarHorzAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericViewAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarViewAngle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBox3.ResumeLayout(False)
        Me.groupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents labelBorderColor As System.Windows.Forms.Label
    Private label16 As System.Windows.Forms.Label
    Private WithEvents numericBorderWidth As System.Windows.Forms.NumericUpDown
    Private label15 As System.Windows.Forms.Label
    Private WithEvents numericAlpha As System.Windows.Forms.NumericUpDown
    Private label12 As System.Windows.Forms.Label
    Private label7 As System.Windows.Forms.Label
    Private label8 As System.Windows.Forms.Label
    Private WithEvents numericDstH As System.Windows.Forms.NumericUpDown
    Private label9 As System.Windows.Forms.Label
    Private WithEvents numericDstW As System.Windows.Forms.NumericUpDown
    Private label10 As System.Windows.Forms.Label
    Private WithEvents numericDstY As System.Windows.Forms.NumericUpDown
    Private label11 As System.Windows.Forms.Label
    Private WithEvents numericDstX As System.Windows.Forms.NumericUpDown
    Private label6 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Private WithEvents numericSrcH As System.Windows.Forms.NumericUpDown
    Private label4 As System.Windows.Forms.Label
    Private WithEvents numericSrcW As System.Windows.Forms.NumericUpDown
    Private label2 As System.Windows.Forms.Label
    Private WithEvents numericSrcY As System.Windows.Forms.NumericUpDown
    Private label1 As System.Windows.Forms.Label
    Private WithEvents numericSrcX As System.Windows.Forms.NumericUpDown
    Private WithEvents trackAlpha As System.Windows.Forms.TrackBar
    Private groupBox1 As System.Windows.Forms.GroupBox
    Private groupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents numericViewAngle As System.Windows.Forms.NumericUpDown
    Private WithEvents trackBarViewAngle As System.Windows.Forms.TrackBar
    Private label5 As System.Windows.Forms.Label
    Private WithEvents numericVertAngle As System.Windows.Forms.NumericUpDown
    Private WithEvents trackBarVertAngle As System.Windows.Forms.TrackBar
    Private label14 As System.Windows.Forms.Label
    Private WithEvents numericHorzAngle As System.Windows.Forms.NumericUpDown
    Private WithEvents trackBarHorzAngle As System.Windows.Forms.TrackBar
    Private label13 As System.Windows.Forms.Label
    Private groupBox3 As System.Windows.Forms.GroupBox
    Private WithEvents radioMaskRoundRect As System.Windows.Forms.RadioButton
    Private WithEvents radioMaskRect As System.Windows.Forms.RadioButton
    Private WithEvents radioMaskCircle As System.Windows.Forms.RadioButton
    Private WithEvents radioMaskNone As System.Windows.Forms.RadioButton
    Private textBoxMask As System.Windows.Forms.TextBox
    Private WithEvents buttonBrowse As System.Windows.Forms.Button
    Private WithEvents radioMaskCustom As System.Windows.Forms.RadioButton
    Private openFileDialogMask As System.Windows.Forms.OpenFileDialog
    Private WithEvents buttonClose As System.Windows.Forms.Button
    Private colorBorders As System.Windows.Forms.ColorDialog
    Private WithEvents numericVertOffset As System.Windows.Forms.NumericUpDown
    Private WithEvents trackBarVertOffset As System.Windows.Forms.TrackBar
    Private label17 As System.Windows.Forms.Label
    Private WithEvents numericHorzOffset As System.Windows.Forms.NumericUpDown
    Private WithEvents trackBarHorzOffset As System.Windows.Forms.TrackBar
    Private label18 As System.Windows.Forms.Label
    Private openFileMask As System.Windows.Forms.OpenFileDialog
    Private WithEvents checkBoxFlipVert As System.Windows.Forms.CheckBox
    Private WithEvents checkBoxFlipHorz As System.Windows.Forms.CheckBox
#End Region

End Class
