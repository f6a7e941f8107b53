Partial Class FormChromaKey
    '''<summary>
    '''Erforderliche Designervariable.
    '''</summary>
    Private components As System.ComponentModel.IContainer = Nothing

    '''<summary>
    '''Verwendete Ressourcen bereinigen.
    '''</summary>
    '''<param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Vom Windows Form-Designer generierter Code"

    '''<summary>
    '''Erforderliche Methode für die Designerunterstützung.
    '''Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
    '''</summary>
    Private Sub InitializeComponent()
        Me.radioButtonNone = New System.Windows.Forms.RadioButton
        Me.radioButtonRGB = New System.Windows.Forms.RadioButton
        Me.radioButtonHLS = New System.Windows.Forms.RadioButton
        Me.labelR = New System.Windows.Forms.Label
        Me.labelG = New System.Windows.Forms.Label
        Me.labelB = New System.Windows.Forms.Label
        Me.trackBarR = New System.Windows.Forms.TrackBar
        Me.trackBarG = New System.Windows.Forms.TrackBar
        Me.trackBarB = New System.Windows.Forms.TrackBar
        Me.label3 = New System.Windows.Forms.Label
        Me.numericDeltaR = New System.Windows.Forms.NumericUpDown
        Me.numericDeltaG = New System.Windows.Forms.NumericUpDown
        Me.numericDeltaB = New System.Windows.Forms.NumericUpDown
        Me.numericSmooth = New System.Windows.Forms.NumericUpDown
        Me.label6 = New System.Windows.Forms.Label
        Me.numericAlpha = New System.Windows.Forms.NumericUpDown
        Me.Alpha = New System.Windows.Forms.Label
        Me.numericR = New System.Windows.Forms.NumericUpDown
        Me.numericG = New System.Windows.Forms.NumericUpDown
        Me.numericB = New System.Windows.Forms.NumericUpDown
        Me.checkBoxDebugSpill = New System.Windows.Forms.CheckBox
        Me.checkAntiSpill = New System.Windows.Forms.CheckBox
        Me.radioButtonAlpha = New System.Windows.Forms.RadioButton
        Me.radioButtonYUV = New System.Windows.Forms.RadioButton
        Me.panelPreview = New System.Windows.Forms.Panel
        Me.panel1 = New System.Windows.Forms.Panel
        Me.checkBoxInverse = New System.Windows.Forms.CheckBox
        Me.label16 = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.panelKey = New System.Windows.Forms.Panel
        Me.label4 = New System.Windows.Forms.Label
        Me.checkEnabled = New System.Windows.Forms.CheckBox
        Me.comboKeys = New System.Windows.Forms.ComboBox
        Me.label2 = New System.Windows.Forms.Label
        Me.panelValues = New System.Windows.Forms.Panel
        Me.numericRange = New System.Windows.Forms.NumericUpDown
        Me.label7 = New System.Windows.Forms.Label
        Me.trackBarRange = New System.Windows.Forms.TrackBar
        Me.labelKey = New System.Windows.Forms.Label
        Me.panelCancel = New System.Windows.Forms.Panel
        Me.label17 = New System.Windows.Forms.Label
        Me.label15 = New System.Windows.Forms.Label
        Me.trackBarCCLuma = New System.Windows.Forms.TrackBar
        Me.numericCCAlpha = New System.Windows.Forms.NumericUpDown
        Me.numericCCLuma = New System.Windows.Forms.NumericUpDown
        Me.label13 = New System.Windows.Forms.Label
        Me.label14 = New System.Windows.Forms.Label
        Me.trackBarCCAlpha = New System.Windows.Forms.TrackBar
        Me.trackBarCCRange = New System.Windows.Forms.TrackBar
        Me.trackBarCCPower = New System.Windows.Forms.TrackBar
        Me.numericCCChroma = New System.Windows.Forms.NumericUpDown
        Me.label10 = New System.Windows.Forms.Label
        Me.numericCCRange = New System.Windows.Forms.NumericUpDown
        Me.label11 = New System.Windows.Forms.Label
        Me.numericCCPower = New System.Windows.Forms.NumericUpDown
        Me.label12 = New System.Windows.Forms.Label
        Me.trackBarCCChroma = New System.Windows.Forms.TrackBar
        Me.buttonPrev = New System.Windows.Forms.Button
        Me.buttonReset = New System.Windows.Forms.Button
        Me.label8 = New System.Windows.Forms.Label
        Me.comboScale = New System.Windows.Forms.ComboBox
        Me.comboBack = New System.Windows.Forms.ComboBox
        Me.label9 = New System.Windows.Forms.Label
        Me.buttonApply = New System.Windows.Forms.Button
        Me.buttonCancel = New System.Windows.Forms.Button
        Me.openFileBackground = New System.Windows.Forms.OpenFileDialog
        Me.buttonOK = New System.Windows.Forms.Button
        CType(Me.trackBarR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericDeltaR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericDeltaG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericDeltaB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericSmooth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel1.SuspendLayout()
        Me.panelKey.SuspendLayout()
        Me.panelValues.SuspendLayout()
        CType(Me.numericRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarRange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelCancel.SuspendLayout()
        CType(Me.trackBarCCLuma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericCCAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericCCLuma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarCCAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarCCRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarCCPower, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericCCChroma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericCCRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericCCPower, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarCCChroma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'radioButtonNone
        '
        Me.radioButtonNone.AutoSize = True
        Me.radioButtonNone.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radioButtonNone.Location = New System.Drawing.Point(6, 26)
        Me.radioButtonNone.Name = "radioButtonNone"
        Me.radioButtonNone.Size = New System.Drawing.Size(57, 18)
        Me.radioButtonNone.TabIndex = 3
        Me.radioButtonNone.TabStop = True
        Me.radioButtonNone.Text = "None"
        Me.radioButtonNone.UseVisualStyleBackColor = True
        '
        'radioButtonRGB
        '
        Me.radioButtonRGB.AutoSize = True
        Me.radioButtonRGB.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radioButtonRGB.Location = New System.Drawing.Point(145, 26)
        Me.radioButtonRGB.Name = "radioButtonRGB"
        Me.radioButtonRGB.Size = New System.Drawing.Size(54, 18)
        Me.radioButtonRGB.TabIndex = 4
        Me.radioButtonRGB.TabStop = True
        Me.radioButtonRGB.Text = "RGB"
        Me.radioButtonRGB.UseVisualStyleBackColor = True
        '
        'radioButtonHLS
        '
        Me.radioButtonHLS.AutoSize = True
        Me.radioButtonHLS.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radioButtonHLS.Location = New System.Drawing.Point(189, 26)
        Me.radioButtonHLS.Name = "radioButtonHLS"
        Me.radioButtonHLS.Size = New System.Drawing.Size(52, 18)
        Me.radioButtonHLS.TabIndex = 5
        Me.radioButtonHLS.TabStop = True
        Me.radioButtonHLS.Text = "HLS"
        Me.radioButtonHLS.UseVisualStyleBackColor = True
        '
        'labelR
        '
        Me.labelR.AutoSize = True
        Me.labelR.Location = New System.Drawing.Point(4, 32)
        Me.labelR.Name = "labelR"
        Me.labelR.Size = New System.Drawing.Size(18, 13)
        Me.labelR.TabIndex = 6
        Me.labelR.Text = "R:"
        '
        'labelG
        '
        Me.labelG.AutoSize = True
        Me.labelG.Location = New System.Drawing.Point(4, 59)
        Me.labelG.Name = "labelG"
        Me.labelG.Size = New System.Drawing.Size(18, 13)
        Me.labelG.TabIndex = 7
        Me.labelG.Text = "G:"
        '
        'labelB
        '
        Me.labelB.AutoSize = True
        Me.labelB.Location = New System.Drawing.Point(4, 85)
        Me.labelB.Name = "labelB"
        Me.labelB.Size = New System.Drawing.Size(17, 13)
        Me.labelB.TabIndex = 8
        Me.labelB.Text = "B:"
        '
        'trackBarR
        '
        Me.trackBarR.AutoSize = False
        Me.trackBarR.Location = New System.Drawing.Point(20, 30)
        Me.trackBarR.Maximum = 255
        Me.trackBarR.Name = "trackBarR"
        Me.trackBarR.Size = New System.Drawing.Size(175, 21)
        Me.trackBarR.TabIndex = 9
        Me.trackBarR.TickFrequency = 10
        '
        'trackBarG
        '
        Me.trackBarG.AutoSize = False
        Me.trackBarG.Location = New System.Drawing.Point(20, 57)
        Me.trackBarG.Maximum = 255
        Me.trackBarG.Name = "trackBarG"
        Me.trackBarG.Size = New System.Drawing.Size(175, 21)
        Me.trackBarG.TabIndex = 10
        Me.trackBarG.TickFrequency = 10
        '
        'trackBarB
        '
        Me.trackBarB.AutoSize = False
        Me.trackBarB.Location = New System.Drawing.Point(20, 84)
        Me.trackBarB.Maximum = 255
        Me.trackBarB.Name = "trackBarB"
        Me.trackBarB.Size = New System.Drawing.Size(175, 21)
        Me.trackBarB.TabIndex = 11
        Me.trackBarB.TickFrequency = 10
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(244, 15)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(35, 13)
        Me.label3.TabIndex = 12
        Me.label3.Text = "Delta:"
        '
        'numericDeltaR
        '
        Me.numericDeltaR.Location = New System.Drawing.Point(239, 31)
        Me.numericDeltaR.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numericDeltaR.Name = "numericDeltaR"
        Me.numericDeltaR.Size = New System.Drawing.Size(39, 20)
        Me.numericDeltaR.TabIndex = 13
        Me.numericDeltaR.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numericDeltaG
        '
        Me.numericDeltaG.Location = New System.Drawing.Point(239, 58)
        Me.numericDeltaG.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numericDeltaG.Name = "numericDeltaG"
        Me.numericDeltaG.Size = New System.Drawing.Size(39, 20)
        Me.numericDeltaG.TabIndex = 15
        Me.numericDeltaG.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numericDeltaB
        '
        Me.numericDeltaB.Location = New System.Drawing.Point(239, 85)
        Me.numericDeltaB.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numericDeltaB.Name = "numericDeltaB"
        Me.numericDeltaB.Size = New System.Drawing.Size(39, 20)
        Me.numericDeltaB.TabIndex = 17
        Me.numericDeltaB.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numericSmooth
        '
        Me.numericSmooth.Location = New System.Drawing.Point(90, 144)
        Me.numericSmooth.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numericSmooth.Name = "numericSmooth"
        Me.numericSmooth.Size = New System.Drawing.Size(39, 20)
        Me.numericSmooth.TabIndex = 19
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(5, 147)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(79, 13)
        Me.label6.TabIndex = 18
        Me.label6.Text = "Smooth Edges:"
        '
        'numericAlpha
        '
        Me.numericAlpha.Location = New System.Drawing.Point(195, 144)
        Me.numericAlpha.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numericAlpha.Name = "numericAlpha"
        Me.numericAlpha.Size = New System.Drawing.Size(39, 20)
        Me.numericAlpha.TabIndex = 21
        '
        'Alpha
        '
        Me.Alpha.AutoSize = True
        Me.Alpha.Location = New System.Drawing.Point(154, 147)
        Me.Alpha.Name = "Alpha"
        Me.Alpha.Size = New System.Drawing.Size(37, 13)
        Me.Alpha.TabIndex = 20
        Me.Alpha.Text = "Alpha:"
        '
        'numericR
        '
        Me.numericR.Location = New System.Drawing.Point(195, 31)
        Me.numericR.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numericR.Name = "numericR"
        Me.numericR.Size = New System.Drawing.Size(39, 20)
        Me.numericR.TabIndex = 23
        '
        'numericG
        '
        Me.numericG.Location = New System.Drawing.Point(195, 58)
        Me.numericG.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numericG.Name = "numericG"
        Me.numericG.Size = New System.Drawing.Size(39, 20)
        Me.numericG.TabIndex = 24
        '
        'numericB
        '
        Me.numericB.Location = New System.Drawing.Point(195, 85)
        Me.numericB.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numericB.Name = "numericB"
        Me.numericB.Size = New System.Drawing.Size(39, 20)
        Me.numericB.TabIndex = 25
        '
        'checkBoxDebugSpill
        '
        Me.checkBoxDebugSpill.AutoSize = True
        Me.checkBoxDebugSpill.Location = New System.Drawing.Point(140, 34)
        Me.checkBoxDebugSpill.Name = "checkBoxDebugSpill"
        Me.checkBoxDebugSpill.Size = New System.Drawing.Size(120, 17)
        Me.checkBoxDebugSpill.TabIndex = 35
        Me.checkBoxDebugSpill.Text = "Hilight Cancel areas"
        Me.checkBoxDebugSpill.UseVisualStyleBackColor = True
        '
        'checkAntiSpill
        '
        Me.checkAntiSpill.AutoSize = True
        Me.checkAntiSpill.Location = New System.Drawing.Point(6, 35)
        Me.checkAntiSpill.Name = "checkAntiSpill"
        Me.checkAntiSpill.Size = New System.Drawing.Size(128, 17)
        Me.checkAntiSpill.TabIndex = 0
        Me.checkAntiSpill.Text = "Color-Cancel Enabled"
        Me.checkAntiSpill.UseVisualStyleBackColor = True
        '
        'radioButtonAlpha
        '
        Me.radioButtonAlpha.AutoSize = True
        Me.radioButtonAlpha.Location = New System.Drawing.Point(53, 26)
        Me.radioButtonAlpha.Name = "radioButtonAlpha"
        Me.radioButtonAlpha.Size = New System.Drawing.Size(93, 17)
        Me.radioButtonAlpha.TabIndex = 29
        Me.radioButtonAlpha.TabStop = True
        Me.radioButtonAlpha.Text = "Alpha channel"
        Me.radioButtonAlpha.UseVisualStyleBackColor = True
        '
        'radioButtonYUV
        '
        Me.radioButtonYUV.AutoSize = True
        Me.radioButtonYUV.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radioButtonYUV.Location = New System.Drawing.Point(233, 26)
        Me.radioButtonYUV.Name = "radioButtonYUV"
        Me.radioButtonYUV.Size = New System.Drawing.Size(53, 18)
        Me.radioButtonYUV.TabIndex = 30
        Me.radioButtonYUV.TabStop = True
        Me.radioButtonYUV.Text = "YUV"
        Me.radioButtonYUV.UseVisualStyleBackColor = True
        '
        'panelPreview
        '
        Me.panelPreview.BackColor = System.Drawing.Color.DodgerBlue
        Me.panelPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panelPreview.Location = New System.Drawing.Point(6, 6)
        Me.panelPreview.Name = "panelPreview"
        Me.panelPreview.Size = New System.Drawing.Size(720, 576)
        Me.panelPreview.TabIndex = 31
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.panel1.Controls.Add(Me.checkBoxInverse)
        Me.panel1.Controls.Add(Me.label16)
        Me.panel1.Controls.Add(Me.radioButtonYUV)
        Me.panel1.Controls.Add(Me.radioButtonHLS)
        Me.panel1.Controls.Add(Me.radioButtonRGB)
        Me.panel1.Controls.Add(Me.radioButtonAlpha)
        Me.panel1.Controls.Add(Me.label1)
        Me.panel1.Controls.Add(Me.radioButtonNone)
        Me.panel1.Location = New System.Drawing.Point(732, 6)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(282, 76)
        Me.panel1.TabIndex = 32
        '
        'checkBoxInverse
        '
        Me.checkBoxInverse.AutoSize = True
        Me.checkBoxInverse.Location = New System.Drawing.Point(6, 52)
        Me.checkBoxInverse.Name = "checkBoxInverse"
        Me.checkBoxInverse.Size = New System.Drawing.Size(61, 17)
        Me.checkBoxInverse.TabIndex = 40
        Me.checkBoxInverse.Text = "Inverse"
        Me.checkBoxInverse.UseVisualStyleBackColor = True
        '
        'label16
        '
        Me.label16.ForeColor = System.Drawing.Color.Black
        Me.label16.Location = New System.Drawing.Point(5, 53)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(273, 20)
        Me.label16.TabIndex = 31
        Me.label16.Text = "( HLS && YUV work in Studio Edition only )"
        Me.label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(3, 4)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(55, 13)
        Me.label1.TabIndex = 0
        Me.label1.Text = "Key-Type:"
        '
        'panelKey
        '
        Me.panelKey.BackColor = System.Drawing.Color.WhiteSmoke
        Me.panelKey.Controls.Add(Me.label4)
        Me.panelKey.Controls.Add(Me.checkEnabled)
        Me.panelKey.Controls.Add(Me.comboKeys)
        Me.panelKey.Controls.Add(Me.label2)
        Me.panelKey.Controls.Add(Me.checkBoxDebugSpill)
        Me.panelKey.Controls.Add(Me.checkAntiSpill)
        Me.panelKey.Location = New System.Drawing.Point(732, 88)
        Me.panelKey.Name = "panelKey"
        Me.panelKey.Size = New System.Drawing.Size(282, 81)
        Me.panelKey.TabIndex = 33
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(6, 58)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(271, 20)
        Me.label4.TabIndex = 38
        Me.label4.Text = "( Key 2 and 3 work in Studio Edition only )"
        Me.label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'checkEnabled
        '
        Me.checkEnabled.AutoSize = True
        Me.checkEnabled.Location = New System.Drawing.Point(209, 9)
        Me.checkEnabled.Name = "checkEnabled"
        Me.checkEnabled.Size = New System.Drawing.Size(65, 17)
        Me.checkEnabled.TabIndex = 39
        Me.checkEnabled.Text = "Enabled"
        Me.checkEnabled.UseVisualStyleBackColor = True
        '
        'comboKeys
        '
        Me.comboKeys.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboKeys.FormattingEnabled = True
        Me.comboKeys.Location = New System.Drawing.Point(77, 7)
        Me.comboKeys.Name = "comboKeys"
        Me.comboKeys.Size = New System.Drawing.Size(124, 21)
        Me.comboKeys.TabIndex = 37
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(3, 10)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(67, 13)
        Me.label2.TabIndex = 36
        Me.label2.Text = "Chroma-Key:"
        '
        'panelValues
        '
        Me.panelValues.BackColor = System.Drawing.Color.WhiteSmoke
        Me.panelValues.Controls.Add(Me.numericRange)
        Me.panelValues.Controls.Add(Me.label7)
        Me.panelValues.Controls.Add(Me.trackBarRange)
        Me.panelValues.Controls.Add(Me.labelKey)
        Me.panelValues.Controls.Add(Me.trackBarG)
        Me.panelValues.Controls.Add(Me.trackBarR)
        Me.panelValues.Controls.Add(Me.numericB)
        Me.panelValues.Controls.Add(Me.numericDeltaG)
        Me.panelValues.Controls.Add(Me.labelR)
        Me.panelValues.Controls.Add(Me.numericDeltaB)
        Me.panelValues.Controls.Add(Me.numericG)
        Me.panelValues.Controls.Add(Me.label6)
        Me.panelValues.Controls.Add(Me.labelG)
        Me.panelValues.Controls.Add(Me.numericDeltaR)
        Me.panelValues.Controls.Add(Me.numericR)
        Me.panelValues.Controls.Add(Me.numericSmooth)
        Me.panelValues.Controls.Add(Me.labelB)
        Me.panelValues.Controls.Add(Me.label3)
        Me.panelValues.Controls.Add(Me.Alpha)
        Me.panelValues.Controls.Add(Me.numericAlpha)
        Me.panelValues.Controls.Add(Me.trackBarB)
        Me.panelValues.Location = New System.Drawing.Point(732, 202)
        Me.panelValues.Name = "panelValues"
        Me.panelValues.Size = New System.Drawing.Size(282, 183)
        Me.panelValues.TabIndex = 34
        '
        'numericRange
        '
        Me.numericRange.Location = New System.Drawing.Point(239, 111)
        Me.numericRange.Name = "numericRange"
        Me.numericRange.Size = New System.Drawing.Size(39, 20)
        Me.numericRange.TabIndex = 29
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Location = New System.Drawing.Point(5, 113)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(81, 13)
        Me.label7.TabIndex = 27
        Me.label7.Text = "Smooth Range:"
        '
        'trackBarRange
        '
        Me.trackBarRange.AutoSize = False
        Me.trackBarRange.Location = New System.Drawing.Point(83, 111)
        Me.trackBarRange.Maximum = 100
        Me.trackBarRange.Name = "trackBarRange"
        Me.trackBarRange.Size = New System.Drawing.Size(158, 21)
        Me.trackBarRange.TabIndex = 28
        Me.trackBarRange.TickFrequency = 5
        '
        'labelKey
        '
        Me.labelKey.AutoSize = True
        Me.labelKey.Location = New System.Drawing.Point(3, 7)
        Me.labelKey.Name = "labelKey"
        Me.labelKey.Size = New System.Drawing.Size(87, 13)
        Me.labelKey.TabIndex = 26
        Me.labelKey.Text = "Values for: Key 1"
        '
        'panelCancel
        '
        Me.panelCancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.panelCancel.Controls.Add(Me.label17)
        Me.panelCancel.Controls.Add(Me.label15)
        Me.panelCancel.Controls.Add(Me.trackBarCCLuma)
        Me.panelCancel.Controls.Add(Me.numericCCAlpha)
        Me.panelCancel.Controls.Add(Me.numericCCLuma)
        Me.panelCancel.Controls.Add(Me.label13)
        Me.panelCancel.Controls.Add(Me.label14)
        Me.panelCancel.Controls.Add(Me.trackBarCCAlpha)
        Me.panelCancel.Controls.Add(Me.trackBarCCRange)
        Me.panelCancel.Controls.Add(Me.trackBarCCPower)
        Me.panelCancel.Controls.Add(Me.numericCCChroma)
        Me.panelCancel.Controls.Add(Me.label10)
        Me.panelCancel.Controls.Add(Me.numericCCRange)
        Me.panelCancel.Controls.Add(Me.label11)
        Me.panelCancel.Controls.Add(Me.numericCCPower)
        Me.panelCancel.Controls.Add(Me.label12)
        Me.panelCancel.Controls.Add(Me.trackBarCCChroma)
        Me.panelCancel.Location = New System.Drawing.Point(732, 392)
        Me.panelCancel.Name = "panelCancel"
        Me.panelCancel.Size = New System.Drawing.Size(282, 190)
        Me.panelCancel.TabIndex = 35
        '
        'label17
        '
        Me.label17.ForeColor = System.Drawing.Color.Black
        Me.label17.Location = New System.Drawing.Point(5, 166)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(273, 20)
        Me.label17.TabIndex = 41
        Me.label17.Text = "( Studio Edition only )"
        Me.label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label15
        '
        Me.label15.AutoSize = True
        Me.label15.Location = New System.Drawing.Point(2, 6)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(70, 13)
        Me.label15.TabIndex = 41
        Me.label15.Text = "Color-Cancel:"
        '
        'trackBarCCLuma
        '
        Me.trackBarCCLuma.AutoSize = False
        Me.trackBarCCLuma.Location = New System.Drawing.Point(62, 105)
        Me.trackBarCCLuma.Maximum = 255
        Me.trackBarCCLuma.Minimum = -255
        Me.trackBarCCLuma.Name = "trackBarCCLuma"
        Me.trackBarCCLuma.Size = New System.Drawing.Size(165, 21)
        Me.trackBarCCLuma.TabIndex = 37
        Me.trackBarCCLuma.TickFrequency = 20
        '
        'numericCCAlpha
        '
        Me.numericCCAlpha.Location = New System.Drawing.Point(234, 133)
        Me.numericCCAlpha.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numericCCAlpha.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.numericCCAlpha.Name = "numericCCAlpha"
        Me.numericCCAlpha.Size = New System.Drawing.Size(44, 20)
        Me.numericCCAlpha.TabIndex = 40
        '
        'numericCCLuma
        '
        Me.numericCCLuma.Location = New System.Drawing.Point(234, 106)
        Me.numericCCLuma.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numericCCLuma.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.numericCCLuma.Name = "numericCCLuma"
        Me.numericCCLuma.Size = New System.Drawing.Size(44, 20)
        Me.numericCCLuma.TabIndex = 39
        '
        'label13
        '
        Me.label13.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label13.Location = New System.Drawing.Point(19, 107)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(45, 13)
        Me.label13.TabIndex = 35
        Me.label13.Text = "Luma:"
        Me.label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label14
        '
        Me.label14.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label14.Location = New System.Drawing.Point(19, 133)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(44, 13)
        Me.label14.TabIndex = 36
        Me.label14.Text = "Alpha:"
        Me.label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'trackBarCCAlpha
        '
        Me.trackBarCCAlpha.AutoSize = False
        Me.trackBarCCAlpha.Location = New System.Drawing.Point(62, 132)
        Me.trackBarCCAlpha.Maximum = 255
        Me.trackBarCCAlpha.Minimum = -255
        Me.trackBarCCAlpha.Name = "trackBarCCAlpha"
        Me.trackBarCCAlpha.Size = New System.Drawing.Size(165, 21)
        Me.trackBarCCAlpha.TabIndex = 38
        Me.trackBarCCAlpha.TickFrequency = 20
        '
        'trackBarCCRange
        '
        Me.trackBarCCRange.AutoSize = False
        Me.trackBarCCRange.Location = New System.Drawing.Point(62, 51)
        Me.trackBarCCRange.Maximum = 255
        Me.trackBarCCRange.Name = "trackBarCCRange"
        Me.trackBarCCRange.Size = New System.Drawing.Size(165, 21)
        Me.trackBarCCRange.TabIndex = 30
        Me.trackBarCCRange.TickFrequency = 10
        '
        'trackBarCCPower
        '
        Me.trackBarCCPower.AutoSize = False
        Me.trackBarCCPower.Location = New System.Drawing.Point(62, 24)
        Me.trackBarCCPower.Maximum = 255
        Me.trackBarCCPower.Name = "trackBarCCPower"
        Me.trackBarCCPower.Size = New System.Drawing.Size(165, 21)
        Me.trackBarCCPower.TabIndex = 29
        Me.trackBarCCPower.TickFrequency = 10
        '
        'numericCCChroma
        '
        Me.numericCCChroma.Location = New System.Drawing.Point(234, 79)
        Me.numericCCChroma.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numericCCChroma.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.numericCCChroma.Name = "numericCCChroma"
        Me.numericCCChroma.Size = New System.Drawing.Size(44, 20)
        Me.numericCCChroma.TabIndex = 34
        '
        'label10
        '
        Me.label10.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label10.Location = New System.Drawing.Point(19, 26)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(45, 13)
        Me.label10.TabIndex = 26
        Me.label10.Text = "Power:"
        Me.label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numericCCRange
        '
        Me.numericCCRange.Location = New System.Drawing.Point(234, 52)
        Me.numericCCRange.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numericCCRange.Name = "numericCCRange"
        Me.numericCCRange.Size = New System.Drawing.Size(44, 20)
        Me.numericCCRange.TabIndex = 33
        '
        'label11
        '
        Me.label11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label11.Location = New System.Drawing.Point(19, 53)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(45, 13)
        Me.label11.TabIndex = 27
        Me.label11.Text = "Range:"
        Me.label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numericCCPower
        '
        Me.numericCCPower.Location = New System.Drawing.Point(234, 25)
        Me.numericCCPower.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numericCCPower.Name = "numericCCPower"
        Me.numericCCPower.Size = New System.Drawing.Size(44, 20)
        Me.numericCCPower.TabIndex = 32
        '
        'label12
        '
        Me.label12.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.label12.Location = New System.Drawing.Point(19, 79)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(44, 13)
        Me.label12.TabIndex = 28
        Me.label12.Text = "Chroma:"
        Me.label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'trackBarCCChroma
        '
        Me.trackBarCCChroma.AutoSize = False
        Me.trackBarCCChroma.Location = New System.Drawing.Point(62, 78)
        Me.trackBarCCChroma.Maximum = 255
        Me.trackBarCCChroma.Minimum = -255
        Me.trackBarCCChroma.Name = "trackBarCCChroma"
        Me.trackBarCCChroma.Size = New System.Drawing.Size(165, 21)
        Me.trackBarCCChroma.TabIndex = 31
        Me.trackBarCCChroma.TickFrequency = 20
        '
        'buttonPrev
        '
        Me.buttonPrev.Location = New System.Drawing.Point(831, 174)
        Me.buttonPrev.Name = "buttonPrev"
        Me.buttonPrev.Size = New System.Drawing.Size(102, 23)
        Me.buttonPrev.TabIndex = 36
        Me.buttonPrev.Text = "<< Previous Key"
        Me.buttonPrev.UseVisualStyleBackColor = True
        '
        'buttonReset
        '
        Me.buttonReset.Location = New System.Drawing.Point(939, 174)
        Me.buttonReset.Name = "buttonReset"
        Me.buttonReset.Size = New System.Drawing.Size(75, 23)
        Me.buttonReset.TabIndex = 37
        Me.buttonReset.Text = "Reset Key"
        Me.buttonReset.UseVisualStyleBackColor = True
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Location = New System.Drawing.Point(3, 591)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(37, 13)
        Me.label8.TabIndex = 38
        Me.label8.Text = "Scale:"
        '
        'comboScale
        '
        Me.comboScale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboScale.FormattingEnabled = True
        Me.comboScale.Location = New System.Drawing.Point(46, 588)
        Me.comboScale.Name = "comboScale"
        Me.comboScale.Size = New System.Drawing.Size(121, 21)
        Me.comboScale.TabIndex = 39
        '
        'comboBack
        '
        Me.comboBack.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBack.FormattingEnabled = True
        Me.comboBack.Location = New System.Drawing.Point(247, 588)
        Me.comboBack.Name = "comboBack"
        Me.comboBack.Size = New System.Drawing.Size(215, 21)
        Me.comboBack.TabIndex = 41
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Location = New System.Drawing.Point(173, 591)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(68, 13)
        Me.label9.TabIndex = 40
        Me.label9.Text = "Background:"
        '
        'buttonApply
        '
        Me.buttonApply.Location = New System.Drawing.Point(777, 588)
        Me.buttonApply.Name = "buttonApply"
        Me.buttonApply.Size = New System.Drawing.Size(75, 23)
        Me.buttonApply.TabIndex = 42
        Me.buttonApply.Text = "Apply"
        Me.buttonApply.UseVisualStyleBackColor = True
        '
        'buttonCancel
        '
        Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buttonCancel.Location = New System.Drawing.Point(939, 588)
        Me.buttonCancel.Name = "buttonCancel"
        Me.buttonCancel.Size = New System.Drawing.Size(75, 23)
        Me.buttonCancel.TabIndex = 43
        Me.buttonCancel.Text = "Cancel"
        Me.buttonCancel.UseVisualStyleBackColor = True
        '
        'openFileBackground
        '
        Me.openFileBackground.Filter = "Image Files (*.bmp, *.jpg)|*.bmp;*.jpg"
        '
        'buttonOK
        '
        Me.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buttonOK.Location = New System.Drawing.Point(858, 588)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.Size = New System.Drawing.Size(75, 23)
        Me.buttonOK.TabIndex = 44
        Me.buttonOK.Text = "Ok"
        Me.buttonOK.UseVisualStyleBackColor = True
        '
        'FormChromaKey
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1018, 615)
        Me.Controls.Add(Me.buttonOK)
        Me.Controls.Add(Me.buttonCancel)
        Me.Controls.Add(Me.buttonApply)
        Me.Controls.Add(Me.comboBack)
        Me.Controls.Add(Me.label9)
        Me.Controls.Add(Me.comboScale)
        Me.Controls.Add(Me.label8)
        Me.Controls.Add(Me.buttonReset)
        Me.Controls.Add(Me.buttonPrev)
        Me.Controls.Add(Me.panelCancel)
        Me.Controls.Add(Me.panelValues)
        Me.Controls.Add(Me.panelKey)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.panelPreview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormChromaKey"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Chroma Key"
        CType(Me.trackBarR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericDeltaR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericDeltaG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericDeltaB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericSmooth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel1.ResumeLayout(False)
        Me.panel1.PerformLayout()
        Me.panelKey.ResumeLayout(False)
        Me.panelKey.PerformLayout()
        Me.panelValues.ResumeLayout(False)
        Me.panelValues.PerformLayout()
        CType(Me.numericRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarRange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelCancel.ResumeLayout(False)
        Me.panelCancel.PerformLayout()
        CType(Me.trackBarCCLuma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericCCAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericCCLuma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarCCAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarCCRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarCCPower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericCCChroma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericCCRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericCCPower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarCCChroma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents radioButtonNone As System.Windows.Forms.RadioButton
    Private WithEvents radioButtonRGB As System.Windows.Forms.RadioButton
    Private WithEvents radioButtonHLS As System.Windows.Forms.RadioButton
    Private labelR As System.Windows.Forms.Label
    Private labelG As System.Windows.Forms.Label
    Private labelB As System.Windows.Forms.Label
    Private WithEvents trackBarR As System.Windows.Forms.TrackBar
    Private WithEvents trackBarG As System.Windows.Forms.TrackBar
    Private WithEvents trackBarB As System.Windows.Forms.TrackBar
    Private label3 As System.Windows.Forms.Label
    Private WithEvents numericDeltaR As System.Windows.Forms.NumericUpDown
    Private WithEvents numericDeltaG As System.Windows.Forms.NumericUpDown
    Private WithEvents numericDeltaB As System.Windows.Forms.NumericUpDown
    Private WithEvents numericSmooth As System.Windows.Forms.NumericUpDown
    Private label6 As System.Windows.Forms.Label
    Private WithEvents numericAlpha As System.Windows.Forms.NumericUpDown
    Private Alpha As System.Windows.Forms.Label
    Private WithEvents numericR As System.Windows.Forms.NumericUpDown
    Private WithEvents numericG As System.Windows.Forms.NumericUpDown
    Private WithEvents numericB As System.Windows.Forms.NumericUpDown
    Private WithEvents checkAntiSpill As System.Windows.Forms.CheckBox
    Private WithEvents checkBoxDebugSpill As System.Windows.Forms.CheckBox
    Private WithEvents radioButtonAlpha As System.Windows.Forms.RadioButton
    Private WithEvents radioButtonYUV As System.Windows.Forms.RadioButton
    Private WithEvents panelPreview As System.Windows.Forms.Panel
    Private panel1 As System.Windows.Forms.Panel
    Private label1 As System.Windows.Forms.Label
    Private panelKey As System.Windows.Forms.Panel
    Private label4 As System.Windows.Forms.Label
    Private WithEvents comboKeys As System.Windows.Forms.ComboBox
    Private label2 As System.Windows.Forms.Label
    Private WithEvents checkBoxInverse As System.Windows.Forms.CheckBox
    Private WithEvents checkEnabled As System.Windows.Forms.CheckBox
    Private panelValues As System.Windows.Forms.Panel
    Private labelKey As System.Windows.Forms.Label
    Private WithEvents numericRange As System.Windows.Forms.NumericUpDown
    Private label7 As System.Windows.Forms.Label
    Private WithEvents trackBarRange As System.Windows.Forms.TrackBar
    Private panelCancel As System.Windows.Forms.Panel
    Private WithEvents buttonPrev As System.Windows.Forms.Button
    Private WithEvents buttonReset As System.Windows.Forms.Button
    Private label15 As System.Windows.Forms.Label
    Private WithEvents trackBarCCLuma As System.Windows.Forms.TrackBar
    Private WithEvents numericCCAlpha As System.Windows.Forms.NumericUpDown
    Private WithEvents numericCCLuma As System.Windows.Forms.NumericUpDown
    Private label13 As System.Windows.Forms.Label
    Private label14 As System.Windows.Forms.Label
    Private WithEvents trackBarCCAlpha As System.Windows.Forms.TrackBar
    Private WithEvents trackBarCCRange As System.Windows.Forms.TrackBar
    Private WithEvents trackBarCCPower As System.Windows.Forms.TrackBar
    Private WithEvents numericCCChroma As System.Windows.Forms.NumericUpDown
    Private label10 As System.Windows.Forms.Label
    Private WithEvents numericCCRange As System.Windows.Forms.NumericUpDown
    Private label11 As System.Windows.Forms.Label
    Private WithEvents numericCCPower As System.Windows.Forms.NumericUpDown
    Private label12 As System.Windows.Forms.Label
    Private WithEvents trackBarCCChroma As System.Windows.Forms.TrackBar
    Private label8 As System.Windows.Forms.Label
    Private WithEvents comboScale As System.Windows.Forms.ComboBox
    Private WithEvents comboBack As System.Windows.Forms.ComboBox
    Private label9 As System.Windows.Forms.Label
    Private label16 As System.Windows.Forms.Label
    Private label17 As System.Windows.Forms.Label
    Private WithEvents buttonApply As System.Windows.Forms.Button
    Private WithEvents buttonCancel As System.Windows.Forms.Button
    Private openFileBackground As System.Windows.Forms.OpenFileDialog
    Private WithEvents buttonOK As System.Windows.Forms.Button
#End Region

End Class
