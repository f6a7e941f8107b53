Partial Class FormPreview
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.comboAudDevice = New System.Windows.Forms.ComboBox
        Me.label2 = New System.Windows.Forms.Label
        Me.comboVidDevice = New System.Windows.Forms.ComboBox
        Me.label1 = New System.Windows.Forms.Label
        Me.panelPreview = New System.Windows.Forms.Panel
        Me.checkKeepAspect = New System.Windows.Forms.CheckBox
        Me.buttonFullScreen = New System.Windows.Forms.Button
        Me.panelAudio = New System.Windows.Forms.Panel
        Me.trackBarAudio = New System.Windows.Forms.TrackBar
        Me.labelAudioVolume = New System.Windows.Forms.Label
        Me.checkBoxAudio = New System.Windows.Forms.CheckBox
        Me.checkBoxMaster = New System.Windows.Forms.CheckBox
        Me.labelAudQ = New System.Windows.Forms.Label
        Me.labelVidQ = New System.Windows.Forms.Label
        Me.timerStat = New System.Windows.Forms.Timer(Me.components)
        Me.label3 = New System.Windows.Forms.Label
        Me.comboBoxDI = New System.Windows.Forms.ComboBox
        Me.labelPosOrg = New System.Windows.Forms.Label
        Me.numericL = New System.Windows.Forms.NumericUpDown
        Me.label5 = New System.Windows.Forms.Label
        Me.numericT = New System.Windows.Forms.NumericUpDown
        Me.label6 = New System.Windows.Forms.Label
        Me.numericR = New System.Windows.Forms.NumericUpDown
        Me.label7 = New System.Windows.Forms.Label
        Me.numericB = New System.Windows.Forms.NumericUpDown
        Me.label8 = New System.Windows.Forms.Label
        Me.checkBoxCrop = New System.Windows.Forms.CheckBox
        Me.panelAudio.SuspendLayout()
        CType(Me.trackBarAudio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'comboAudDevice
        '
        Me.comboAudDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboAudDevice.FormattingEnabled = True
        Me.comboAudDevice.Location = New System.Drawing.Point(645, 4)
        Me.comboAudDevice.Name = "comboAudDevice"
        Me.comboAudDevice.Size = New System.Drawing.Size(221, 21)
        Me.comboAudDevice.TabIndex = 114
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(529, 8)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(109, 13)
        Me.label2.TabIndex = 113
        Me.label2.Text = "Audio Output Device:"
        '
        'comboVidDevice
        '
        Me.comboVidDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboVidDevice.FormattingEnabled = True
        Me.comboVidDevice.Location = New System.Drawing.Point(290, 5)
        Me.comboVidDevice.Name = "comboVidDevice"
        Me.comboVidDevice.Size = New System.Drawing.Size(221, 21)
        Me.comboVidDevice.TabIndex = 112
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(180, 9)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(109, 13)
        Me.label1.TabIndex = 111
        Me.label1.Text = "Video Output Device:"
        '
        'panelPreview
        '
        Me.panelPreview.BackColor = System.Drawing.Color.DodgerBlue
        Me.panelPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelPreview.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.panelPreview.Location = New System.Drawing.Point(9, 118)
        Me.panelPreview.Name = "panelPreview"
        Me.panelPreview.Size = New System.Drawing.Size(857, 576)
        Me.panelPreview.TabIndex = 110
        '
        'checkKeepAspect
        '
        Me.checkKeepAspect.AutoSize = True
        Me.checkKeepAspect.Checked = True
        Me.checkKeepAspect.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkKeepAspect.Location = New System.Drawing.Point(14, 34)
        Me.checkKeepAspect.Name = "checkKeepAspect"
        Me.checkKeepAspect.Size = New System.Drawing.Size(87, 17)
        Me.checkKeepAspect.TabIndex = 109
        Me.checkKeepAspect.Text = "Keep Aspect"
        Me.checkKeepAspect.UseVisualStyleBackColor = True
        '
        'buttonFullScreen
        '
        Me.buttonFullScreen.Location = New System.Drawing.Point(137, 31)
        Me.buttonFullScreen.Name = "buttonFullScreen"
        Me.buttonFullScreen.Size = New System.Drawing.Size(111, 23)
        Me.buttonFullScreen.TabIndex = 108
        Me.buttonFullScreen.Text = "Full Screen"
        Me.buttonFullScreen.UseVisualStyleBackColor = True
        '
        'panelAudio
        '
        Me.panelAudio.BackColor = System.Drawing.Color.WhiteSmoke
        Me.panelAudio.Controls.Add(Me.trackBarAudio)
        Me.panelAudio.Controls.Add(Me.labelAudioVolume)
        Me.panelAudio.Controls.Add(Me.checkBoxAudio)
        Me.panelAudio.Location = New System.Drawing.Point(8, 59)
        Me.panelAudio.Name = "panelAudio"
        Me.panelAudio.Size = New System.Drawing.Size(241, 23)
        Me.panelAudio.TabIndex = 107
        '
        'trackBarAudio
        '
        Me.trackBarAudio.AutoSize = False
        Me.trackBarAudio.Location = New System.Drawing.Point(65, 4)
        Me.trackBarAudio.Maximum = 100
        Me.trackBarAudio.Name = "trackBarAudio"
        Me.trackBarAudio.Size = New System.Drawing.Size(142, 20)
        Me.trackBarAudio.TabIndex = 87
        Me.trackBarAudio.TickStyle = System.Windows.Forms.TickStyle.None
        Me.trackBarAudio.Value = 100
        '
        'labelAudioVolume
        '
        Me.labelAudioVolume.AutoSize = True
        Me.labelAudioVolume.Location = New System.Drawing.Point(207, 5)
        Me.labelAudioVolume.Name = "labelAudioVolume"
        Me.labelAudioVolume.Size = New System.Drawing.Size(33, 13)
        Me.labelAudioVolume.TabIndex = 88
        Me.labelAudioVolume.Text = "100%"
        '
        'checkBoxAudio
        '
        Me.checkBoxAudio.AutoSize = True
        Me.checkBoxAudio.Checked = True
        Me.checkBoxAudio.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBoxAudio.Location = New System.Drawing.Point(6, 4)
        Me.checkBoxAudio.Name = "checkBoxAudio"
        Me.checkBoxAudio.Size = New System.Drawing.Size(53, 17)
        Me.checkBoxAudio.TabIndex = 83
        Me.checkBoxAudio.Text = "Audio"
        Me.checkBoxAudio.UseVisualStyleBackColor = True
        '
        'checkBoxMaster
        '
        Me.checkBoxMaster.AutoSize = True
        Me.checkBoxMaster.Checked = True
        Me.checkBoxMaster.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBoxMaster.Location = New System.Drawing.Point(14, 8)
        Me.checkBoxMaster.Name = "checkBoxMaster"
        Me.checkBoxMaster.Size = New System.Drawing.Size(147, 17)
        Me.checkBoxMaster.TabIndex = 115
        Me.checkBoxMaster.Text = "Master Preview ( primary )"
        Me.checkBoxMaster.UseVisualStyleBackColor = True
        '
        'labelAudQ
        '
        Me.labelAudQ.BackColor = System.Drawing.Color.WhiteSmoke
        Me.labelAudQ.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.labelAudQ.Location = New System.Drawing.Point(265, 60)
        Me.labelAudQ.Name = "labelAudQ"
        Me.labelAudQ.Size = New System.Drawing.Size(601, 21)
        Me.labelAudQ.TabIndex = 117
        Me.labelAudQ.Text = "Audio:"
        Me.labelAudQ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labelVidQ
        '
        Me.labelVidQ.BackColor = System.Drawing.Color.WhiteSmoke
        Me.labelVidQ.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.labelVidQ.Location = New System.Drawing.Point(265, 32)
        Me.labelVidQ.Name = "labelVidQ"
        Me.labelVidQ.Size = New System.Drawing.Size(601, 21)
        Me.labelVidQ.TabIndex = 116
        Me.labelVidQ.Text = "Video:"
        Me.labelVidQ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(265, 93)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(64, 13)
        Me.label3.TabIndex = 118
        Me.label3.Text = "Deinterlace:"
        '
        'comboBoxDI
        '
        Me.comboBoxDI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxDI.FormattingEnabled = True
        Me.comboBoxDI.Location = New System.Drawing.Point(335, 89)
        Me.comboBoxDI.Name = "comboBoxDI"
        Me.comboBoxDI.Size = New System.Drawing.Size(176, 21)
        Me.comboBoxDI.TabIndex = 119
        '
        'labelPosOrg
        '
        Me.labelPosOrg.BackColor = System.Drawing.SystemColors.ControlText
        Me.labelPosOrg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labelPosOrg.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.labelPosOrg.ForeColor = System.Drawing.Color.Lime
        Me.labelPosOrg.Location = New System.Drawing.Point(9, 92)
        Me.labelPosOrg.Name = "labelPosOrg"
        Me.labelPosOrg.Size = New System.Drawing.Size(240, 17)
        Me.labelPosOrg.TabIndex = 121
        Me.labelPosOrg.Text = "Original Pos: 00:00:00:00"
        Me.labelPosOrg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numericL
        '
        Me.numericL.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numericL.Location = New System.Drawing.Point(627, 89)
        Me.numericL.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numericL.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.numericL.Name = "numericL"
        Me.numericL.Size = New System.Drawing.Size(48, 20)
        Me.numericL.TabIndex = 122
        '
        'label5
        '
        Me.label5.BackColor = System.Drawing.Color.White
        Me.label5.Location = New System.Drawing.Point(611, 89)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(16, 20)
        Me.label5.TabIndex = 123
        Me.label5.Text = "L"
        Me.label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numericT
        '
        Me.numericT.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numericT.Location = New System.Drawing.Point(691, 89)
        Me.numericT.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numericT.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.numericT.Name = "numericT"
        Me.numericT.Size = New System.Drawing.Size(48, 20)
        Me.numericT.TabIndex = 124
        '
        'label6
        '
        Me.label6.BackColor = System.Drawing.Color.White
        Me.label6.Location = New System.Drawing.Point(675, 89)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(16, 20)
        Me.label6.TabIndex = 125
        Me.label6.Text = "T"
        Me.label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numericR
        '
        Me.numericR.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numericR.Location = New System.Drawing.Point(755, 89)
        Me.numericR.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numericR.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.numericR.Name = "numericR"
        Me.numericR.Size = New System.Drawing.Size(48, 20)
        Me.numericR.TabIndex = 126
        '
        'label7
        '
        Me.label7.BackColor = System.Drawing.Color.White
        Me.label7.Location = New System.Drawing.Point(739, 89)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(16, 20)
        Me.label7.TabIndex = 127
        Me.label7.Text = "R"
        Me.label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numericB
        '
        Me.numericB.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numericB.Location = New System.Drawing.Point(819, 89)
        Me.numericB.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numericB.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.numericB.Name = "numericB"
        Me.numericB.Size = New System.Drawing.Size(48, 20)
        Me.numericB.TabIndex = 128
        '
        'label8
        '
        Me.label8.BackColor = System.Drawing.Color.White
        Me.label8.Location = New System.Drawing.Point(803, 89)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(16, 20)
        Me.label8.TabIndex = 129
        Me.label8.Text = "B"
        Me.label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'checkBoxCrop
        '
        Me.checkBoxCrop.AutoSize = True
        Me.checkBoxCrop.Location = New System.Drawing.Point(523, 92)
        Me.checkBoxCrop.Name = "checkBoxCrop"
        Me.checkBoxCrop.Size = New System.Drawing.Size(84, 17)
        Me.checkBoxCrop.TabIndex = 130
        Me.checkBoxCrop.Text = "Enable Crop"
        Me.checkBoxCrop.UseVisualStyleBackColor = True
        '
        'FormPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(875, 711)
        Me.Controls.Add(Me.checkBoxCrop)
        Me.Controls.Add(Me.numericL)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.numericT)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.numericR)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.numericB)
        Me.Controls.Add(Me.label8)
        Me.Controls.Add(Me.labelPosOrg)
        Me.Controls.Add(Me.comboBoxDI)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.comboAudDevice)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.labelAudQ)
        Me.Controls.Add(Me.labelVidQ)
        Me.Controls.Add(Me.checkBoxMaster)
        Me.Controls.Add(Me.comboVidDevice)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.panelPreview)
        Me.Controls.Add(Me.checkKeepAspect)
        Me.Controls.Add(Me.buttonFullScreen)
        Me.Controls.Add(Me.panelAudio)
        Me.Name = "FormPreview"
        Me.Text = "Secondary Preview"
        Me.panelAudio.ResumeLayout(False)
        Me.panelAudio.PerformLayout()
        CType(Me.trackBarAudio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents comboAudDevice As System.Windows.Forms.ComboBox
    Private label2 As System.Windows.Forms.Label
    Private WithEvents comboVidDevice As System.Windows.Forms.ComboBox
    Private label1 As System.Windows.Forms.Label
    Private WithEvents panelPreview As System.Windows.Forms.Panel
    Private WithEvents checkKeepAspect As System.Windows.Forms.CheckBox
    Private WithEvents buttonFullScreen As System.Windows.Forms.Button
    Private panelAudio As System.Windows.Forms.Panel
    Private WithEvents trackBarAudio As System.Windows.Forms.TrackBar
    Private labelAudioVolume As System.Windows.Forms.Label
    Private WithEvents checkBoxAudio As System.Windows.Forms.CheckBox
    Private WithEvents checkBoxMaster As System.Windows.Forms.CheckBox
    Private labelAudQ As System.Windows.Forms.Label
    Private labelVidQ As System.Windows.Forms.Label
    Private WithEvents timerStat As System.Windows.Forms.Timer
    Private label3 As System.Windows.Forms.Label
    Private WithEvents comboBoxDI As System.Windows.Forms.ComboBox
    Private labelPosOrg As System.Windows.Forms.Label
    Private WithEvents numericL As System.Windows.Forms.NumericUpDown
    Private label5 As System.Windows.Forms.Label
    Private WithEvents numericT As System.Windows.Forms.NumericUpDown
    Private label6 As System.Windows.Forms.Label
    Private WithEvents numericR As System.Windows.Forms.NumericUpDown
    Private label7 As System.Windows.Forms.Label
    Private WithEvents numericB As System.Windows.Forms.NumericUpDown
    Private label8 As System.Windows.Forms.Label
    Private WithEvents checkBoxCrop As System.Windows.Forms.CheckBox
End Class
