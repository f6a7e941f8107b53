Partial Class FormChangeStream
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private WithEvents buttonBrowse As System.Windows.Forms.Button
    Private WithEvents bottonCancel As System.Windows.Forms.Button
    Private WithEvents bottonOk As System.Windows.Forms.Button
    Private WithEvents checkBoxInOut As System.Windows.Forms.CheckBox
    Private WithEvents radioButtonFile As System.Windows.Forms.RadioButton
    Private WithEvents radioButtonDevice As System.Windows.Forms.RadioButton
    Private WithEvents comboVidDevice As System.Windows.Forms.ComboBox
    Private WithEvents comboAudDevice As System.Windows.Forms.ComboBox
    Private WithEvents comboInput As System.Windows.Forms.ComboBox
    Private WithEvents comboFormatVid As System.Windows.Forms.ComboBox
    Private WithEvents buttonStmProps As System.Windows.Forms.Button
    Private WithEvents buttonDevProps As System.Windows.Forms.Button
    Private WithEvents buttonSetCustom As System.Windows.Forms.Button
    Private WithEvents buttonTest As System.Windows.Forms.Button
    Private WithEvents timerTest As System.Windows.Forms.Timer
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormChangeStream))
        Me.textPath = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.buttonBrowse = New System.Windows.Forms.Button()
        Me.bottonCancel = New System.Windows.Forms.Button()
        Me.bottonOk = New System.Windows.Forms.Button()
        Me.openFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.checkBoxPreLoad = New System.Windows.Forms.CheckBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.numericIn = New System.Windows.Forms.NumericUpDown()
        Me.label4 = New System.Windows.Forms.Label()
        Me.numericOut = New System.Windows.Forms.NumericUpDown()
        Me.label5 = New System.Windows.Forms.Label()
        Me.checkBoxInOut = New System.Windows.Forms.CheckBox()
        Me.panelFile = New System.Windows.Forms.Panel()
        Me.numericTime = New System.Windows.Forms.NumericUpDown()
        Me.label12 = New System.Windows.Forms.Label()
        Me.labelCount = New System.Windows.Forms.Label()
        Me.labelLast = New System.Windows.Forms.Label()
        Me.buttonTest = New System.Windows.Forms.Button()
        Me.radioButtonFile = New System.Windows.Forms.RadioButton()
        Me.radioButtonDevice = New System.Windows.Forms.RadioButton()
        Me.panelDevice = New System.Windows.Forms.Panel()
        Me.panelCustom = New System.Windows.Forms.Panel()
        Me.buttonSetCustom = New System.Windows.Forms.Button()
        Me.numericH = New System.Windows.Forms.NumericUpDown()
        Me.numericW = New System.Windows.Forms.NumericUpDown()
        Me.numericRate = New System.Windows.Forms.NumericUpDown()
        Me.label9 = New System.Windows.Forms.Label()
        Me.label11 = New System.Windows.Forms.Label()
        Me.label10 = New System.Windows.Forms.Label()
        Me.buttonStmProps = New System.Windows.Forms.Button()
        Me.buttonDevProps = New System.Windows.Forms.Button()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.comboVidDevice = New System.Windows.Forms.ComboBox()
        Me.label7 = New System.Windows.Forms.Label()
        Me.comboAudDevice = New System.Windows.Forms.ComboBox()
        Me.comboInput = New System.Windows.Forms.ComboBox()
        Me.label8 = New System.Windows.Forms.Label()
        Me.comboFormatVid = New System.Windows.Forms.ComboBox()
        Me.timerTest = New System.Windows.Forms.Timer(Me.components)
        CType(Me.numericIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelFile.SuspendLayout()
        CType(Me.numericTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelDevice.SuspendLayout()
        Me.panelCustom.SuspendLayout()
        CType(Me.numericH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'textPath
        '
        Me.textPath.Location = New System.Drawing.Point(81, 6)
        Me.textPath.Name = "textPath"
        Me.textPath.Size = New System.Drawing.Size(284, 20)
        Me.textPath.TabIndex = 3
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(6, 5)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(74, 20)
        Me.label1.TabIndex = 2
        Me.label1.Text = "New Path:"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'buttonBrowse
        '
        Me.buttonBrowse.Location = New System.Drawing.Point(371, 5)
        Me.buttonBrowse.Name = "buttonBrowse"
        Me.buttonBrowse.Size = New System.Drawing.Size(29, 23)
        Me.buttonBrowse.TabIndex = 66
        Me.buttonBrowse.Text = ">>"
        Me.buttonBrowse.UseVisualStyleBackColor = True
        '
        'bottonCancel
        '
        Me.bottonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bottonCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bottonCancel.Location = New System.Drawing.Point(89, 308)
        Me.bottonCancel.Name = "bottonCancel"
        Me.bottonCancel.Size = New System.Drawing.Size(75, 23)
        Me.bottonCancel.TabIndex = 68
        Me.bottonCancel.Text = "Cancel"
        '
        'bottonOk
        '
        Me.bottonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bottonOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.bottonOk.Location = New System.Drawing.Point(8, 308)
        Me.bottonOk.Name = "bottonOk"
        Me.bottonOk.Size = New System.Drawing.Size(75, 23)
        Me.bottonOk.TabIndex = 67
        Me.bottonOk.Text = "Apply"
        '
        'openFileDialog1
        '
        Me.openFileDialog1.Filter = resources.GetString("openFileDialog1.Filter")
        '
        'checkBoxPreLoad
        '
        Me.checkBoxPreLoad.AutoSize = True
        Me.checkBoxPreLoad.Location = New System.Drawing.Point(81, 55)
        Me.checkBoxPreLoad.Name = "checkBoxPreLoad"
        Me.checkBoxPreLoad.Size = New System.Drawing.Size(313, 17)
        Me.checkBoxPreLoad.TabIndex = 69
        Me.checkBoxPreLoad.Text = "Pre-Load file ( will be played when current file reach the end )"
        Me.checkBoxPreLoad.UseVisualStyleBackColor = True
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(155, 32)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(33, 20)
        Me.label2.TabIndex = 70
        Me.label2.Text = "In:"
        Me.label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numericIn
        '
        Me.numericIn.DecimalPlaces = 2
        Me.numericIn.Enabled = False
        Me.numericIn.Location = New System.Drawing.Point(190, 32)
        Me.numericIn.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numericIn.Name = "numericIn"
        Me.numericIn.Size = New System.Drawing.Size(71, 20)
        Me.numericIn.TabIndex = 71
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(372, 32)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(34, 20)
        Me.label4.TabIndex = 75
        Me.label4.Text = "sec"
        Me.label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numericOut
        '
        Me.numericOut.DecimalPlaces = 2
        Me.numericOut.Enabled = False
        Me.numericOut.Location = New System.Drawing.Point(294, 32)
        Me.numericOut.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numericOut.Name = "numericOut"
        Me.numericOut.Size = New System.Drawing.Size(71, 20)
        Me.numericOut.TabIndex = 74
        Me.numericOut.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(259, 32)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(33, 20)
        Me.label5.TabIndex = 73
        Me.label5.Text = "Out:"
        Me.label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'checkBoxInOut
        '
        Me.checkBoxInOut.Location = New System.Drawing.Point(81, 32)
        Me.checkBoxInOut.Name = "checkBoxInOut"
        Me.checkBoxInOut.Size = New System.Drawing.Size(79, 20)
        Me.checkBoxInOut.TabIndex = 76
        Me.checkBoxInOut.Text = "Use In/Out"
        Me.checkBoxInOut.UseVisualStyleBackColor = True
        '
        'panelFile
        '
        Me.panelFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.panelFile.Controls.Add(Me.numericTime)
        Me.panelFile.Controls.Add(Me.label12)
        Me.panelFile.Controls.Add(Me.labelCount)
        Me.panelFile.Controls.Add(Me.labelLast)
        Me.panelFile.Controls.Add(Me.buttonTest)
        Me.panelFile.Controls.Add(Me.label1)
        Me.panelFile.Controls.Add(Me.textPath)
        Me.panelFile.Controls.Add(Me.buttonBrowse)
        Me.panelFile.Controls.Add(Me.checkBoxInOut)
        Me.panelFile.Controls.Add(Me.checkBoxPreLoad)
        Me.panelFile.Controls.Add(Me.label4)
        Me.panelFile.Controls.Add(Me.label2)
        Me.panelFile.Controls.Add(Me.numericOut)
        Me.panelFile.Controls.Add(Me.numericIn)
        Me.panelFile.Controls.Add(Me.label5)
        Me.panelFile.Location = New System.Drawing.Point(8, 32)
        Me.panelFile.Name = "panelFile"
        Me.panelFile.Size = New System.Drawing.Size(410, 116)
        Me.panelFile.TabIndex = 79
        '
        'numericTime
        '
        Me.numericTime.Location = New System.Drawing.Point(365, 91)
        Me.numericTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericTime.Name = "numericTime"
        Me.numericTime.Size = New System.Drawing.Size(39, 20)
        Me.numericTime.TabIndex = 91
        Me.numericTime.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'label12
        '
        Me.label12.AutoSize = True
        Me.label12.Location = New System.Drawing.Point(245, 95)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(120, 13)
        Me.label12.TabIndex = 90
        Me.label12.Text = "Sec. between changes:"
        '
        'labelCount
        '
        Me.labelCount.Location = New System.Drawing.Point(339, 73)
        Me.labelCount.Name = "labelCount"
        Me.labelCount.Size = New System.Drawing.Size(61, 14)
        Me.labelCount.TabIndex = 87
        Me.labelCount.Text = "Count: 0"
        '
        'labelLast
        '
        Me.labelLast.Location = New System.Drawing.Point(9, 73)
        Me.labelLast.Name = "labelLast"
        Me.labelLast.Size = New System.Drawing.Size(324, 14)
        Me.labelLast.TabIndex = 86
        Me.labelLast.Text = "Previous:"
        '
        'buttonTest
        '
        Me.buttonTest.Enabled = False
        Me.buttonTest.Location = New System.Drawing.Point(9, 90)
        Me.buttonTest.Name = "buttonTest"
        Me.buttonTest.Size = New System.Drawing.Size(230, 23)
        Me.buttonTest.TabIndex = 85
        Me.buttonTest.Text = "Stress Test (change last 2 file files by timer)"
        Me.buttonTest.UseVisualStyleBackColor = True
        '
        'radioButtonFile
        '
        Me.radioButtonFile.AutoSize = True
        Me.radioButtonFile.Location = New System.Drawing.Point(11, 8)
        Me.radioButtonFile.Name = "radioButtonFile"
        Me.radioButtonFile.Size = New System.Drawing.Size(41, 17)
        Me.radioButtonFile.TabIndex = 80
        Me.radioButtonFile.TabStop = True
        Me.radioButtonFile.Text = "File"
        Me.radioButtonFile.UseVisualStyleBackColor = True
        '
        'radioButtonDevice
        '
        Me.radioButtonDevice.AutoSize = True
        Me.radioButtonDevice.Location = New System.Drawing.Point(58, 8)
        Me.radioButtonDevice.Name = "radioButtonDevice"
        Me.radioButtonDevice.Size = New System.Drawing.Size(82, 17)
        Me.radioButtonDevice.TabIndex = 81
        Me.radioButtonDevice.TabStop = True
        Me.radioButtonDevice.Text = "Live Source"
        Me.radioButtonDevice.UseVisualStyleBackColor = True
        '
        'panelDevice
        '
        Me.panelDevice.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.panelDevice.Controls.Add(Me.panelCustom)
        Me.panelDevice.Controls.Add(Me.buttonStmProps)
        Me.panelDevice.Controls.Add(Me.buttonDevProps)
        Me.panelDevice.Controls.Add(Me.label3)
        Me.panelDevice.Controls.Add(Me.label6)
        Me.panelDevice.Controls.Add(Me.comboVidDevice)
        Me.panelDevice.Controls.Add(Me.label7)
        Me.panelDevice.Controls.Add(Me.comboAudDevice)
        Me.panelDevice.Controls.Add(Me.comboInput)
        Me.panelDevice.Controls.Add(Me.label8)
        Me.panelDevice.Controls.Add(Me.comboFormatVid)
        Me.panelDevice.Location = New System.Drawing.Point(8, 154)
        Me.panelDevice.Name = "panelDevice"
        Me.panelDevice.Size = New System.Drawing.Size(410, 148)
        Me.panelDevice.TabIndex = 82
        '
        'panelCustom
        '
        Me.panelCustom.Controls.Add(Me.buttonSetCustom)
        Me.panelCustom.Controls.Add(Me.numericH)
        Me.panelCustom.Controls.Add(Me.numericW)
        Me.panelCustom.Controls.Add(Me.numericRate)
        Me.panelCustom.Controls.Add(Me.label9)
        Me.panelCustom.Controls.Add(Me.label11)
        Me.panelCustom.Controls.Add(Me.label10)
        Me.panelCustom.Enabled = False
        Me.panelCustom.Location = New System.Drawing.Point(53, 62)
        Me.panelCustom.Name = "panelCustom"
        Me.panelCustom.Size = New System.Drawing.Size(353, 23)
        Me.panelCustom.TabIndex = 83
        '
        'buttonSetCustom
        '
        Me.buttonSetCustom.Location = New System.Drawing.Point(272, -1)
        Me.buttonSetCustom.Name = "buttonSetCustom"
        Me.buttonSetCustom.Size = New System.Drawing.Size(75, 23)
        Me.buttonSetCustom.TabIndex = 84
        Me.buttonSetCustom.Text = "Set Custom"
        Me.buttonSetCustom.UseVisualStyleBackColor = True
        '
        'numericH
        '
        Me.numericH.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numericH.Location = New System.Drawing.Point(153, 0)
        Me.numericH.Maximum = New Decimal(New Integer() {2048, 0, 0, 0})
        Me.numericH.Minimum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.numericH.Name = "numericH"
        Me.numericH.Size = New System.Drawing.Size(45, 20)
        Me.numericH.TabIndex = 40
        Me.numericH.Value = New Decimal(New Integer() {576, 0, 0, 0})
        '
        'numericW
        '
        Me.numericW.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numericW.Location = New System.Drawing.Point(96, 0)
        Me.numericW.Maximum = New Decimal(New Integer() {2048, 0, 0, 0})
        Me.numericW.Minimum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.numericW.Name = "numericW"
        Me.numericW.Size = New System.Drawing.Size(45, 20)
        Me.numericW.TabIndex = 39
        Me.numericW.Value = New Decimal(New Integer() {720, 0, 0, 0})
        '
        'numericRate
        '
        Me.numericRate.DecimalPlaces = 2
        Me.numericRate.Location = New System.Drawing.Point(213, 0)
        Me.numericRate.Name = "numericRate"
        Me.numericRate.Size = New System.Drawing.Size(49, 20)
        Me.numericRate.TabIndex = 43
        Me.numericRate.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Location = New System.Drawing.Point(17, 3)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(80, 13)
        Me.label9.TabIndex = 38
        Me.label9.Text = "Custom Format:"
        '
        'label11
        '
        Me.label11.AutoSize = True
        Me.label11.Location = New System.Drawing.Point(197, 4)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(18, 13)
        Me.label11.TabIndex = 42
        Me.label11.Text = "@"
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Location = New System.Drawing.Point(142, 4)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(12, 13)
        Me.label10.TabIndex = 41
        Me.label10.Text = "x"
        '
        'buttonStmProps
        '
        Me.buttonStmProps.Location = New System.Drawing.Point(325, 35)
        Me.buttonStmProps.Name = "buttonStmProps"
        Me.buttonStmProps.Size = New System.Drawing.Size(75, 23)
        Me.buttonStmProps.TabIndex = 37
        Me.buttonStmProps.Text = "Props"
        Me.buttonStmProps.UseVisualStyleBackColor = True
        '
        'buttonDevProps
        '
        Me.buttonDevProps.Location = New System.Drawing.Point(325, 7)
        Me.buttonDevProps.Name = "buttonDevProps"
        Me.buttonDevProps.Size = New System.Drawing.Size(75, 23)
        Me.buttonDevProps.TabIndex = 36
        Me.buttonDevProps.Text = "Props"
        Me.buttonDevProps.UseVisualStyleBackColor = True
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(0, 118)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(80, 16)
        Me.label3.TabIndex = 35
        Me.label3.Text = "Input Line:"
        Me.label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label6
        '
        Me.label6.Location = New System.Drawing.Point(0, 8)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(80, 21)
        Me.label6.TabIndex = 29
        Me.label6.Text = "Video Device:"
        Me.label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboVidDevice
        '
        Me.comboVidDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboVidDevice.Location = New System.Drawing.Point(81, 8)
        Me.comboVidDevice.Name = "comboVidDevice"
        Me.comboVidDevice.Size = New System.Drawing.Size(234, 21)
        Me.comboVidDevice.TabIndex = 28
        '
        'label7
        '
        Me.label7.Location = New System.Drawing.Point(0, 91)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(80, 16)
        Me.label7.TabIndex = 34
        Me.label7.Text = "Audio Device:"
        Me.label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboAudDevice
        '
        Me.comboAudDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboAudDevice.Location = New System.Drawing.Point(81, 90)
        Me.comboAudDevice.Name = "comboAudDevice"
        Me.comboAudDevice.Size = New System.Drawing.Size(234, 21)
        Me.comboAudDevice.TabIndex = 33
        '
        'comboInput
        '
        Me.comboInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboInput.Enabled = False
        Me.comboInput.Location = New System.Drawing.Point(81, 117)
        Me.comboInput.Name = "comboInput"
        Me.comboInput.Size = New System.Drawing.Size(234, 21)
        Me.comboInput.TabIndex = 30
        '
        'label8
        '
        Me.label8.Location = New System.Drawing.Point(0, 36)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(80, 16)
        Me.label8.TabIndex = 32
        Me.label8.Text = "Video Format:"
        Me.label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboFormatVid
        '
        Me.comboFormatVid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboFormatVid.Enabled = False
        Me.comboFormatVid.Location = New System.Drawing.Point(81, 35)
        Me.comboFormatVid.Name = "comboFormatVid"
        Me.comboFormatVid.Size = New System.Drawing.Size(234, 21)
        Me.comboFormatVid.TabIndex = 31
        '
        'timerTest
        '
        Me.timerTest.Interval = 2000
        '
        'FormChangeStream
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(426, 367)
        Me.ControlBox = False
        Me.Controls.Add(Me.panelDevice)
        Me.Controls.Add(Me.radioButtonDevice)
        Me.Controls.Add(Me.radioButtonFile)
        Me.Controls.Add(Me.panelFile)
        Me.Controls.Add(Me.bottonCancel)
        Me.Controls.Add(Me.bottonOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormChangeStream"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Change Stream"
        CType(Me.numericIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelFile.ResumeLayout(False)
        Me.panelFile.PerformLayout()
        CType(Me.numericTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelDevice.ResumeLayout(False)
        Me.panelCustom.ResumeLayout(False)
        Me.panelCustom.PerformLayout()
        CType(Me.numericH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private textPath As System.Windows.Forms.TextBox
    Private label1 As System.Windows.Forms.Label
    Private openFileDialog1 As System.Windows.Forms.OpenFileDialog
    Private checkBoxPreLoad As System.Windows.Forms.CheckBox
    Private label2 As System.Windows.Forms.Label
    Private numericIn As System.Windows.Forms.NumericUpDown
    Private label4 As System.Windows.Forms.Label
    Private numericOut As System.Windows.Forms.NumericUpDown
    Private label5 As System.Windows.Forms.Label
    Private panelFile As System.Windows.Forms.Panel
    Private panelDevice As System.Windows.Forms.Panel
    Private label3 As System.Windows.Forms.Label
    Private label6 As System.Windows.Forms.Label
    Private label7 As System.Windows.Forms.Label
    Private label8 As System.Windows.Forms.Label
    Private numericRate As System.Windows.Forms.NumericUpDown
    Private numericH As System.Windows.Forms.NumericUpDown
    Private label11 As System.Windows.Forms.Label
    Private label10 As System.Windows.Forms.Label
    Private numericW As System.Windows.Forms.NumericUpDown
    Private label9 As System.Windows.Forms.Label
    Private panelCustom As System.Windows.Forms.Panel
    Private labelLast As System.Windows.Forms.Label
    Private labelCount As System.Windows.Forms.Label
    Private numericTime As System.Windows.Forms.NumericUpDown
    Private label12 As System.Windows.Forms.Label
End Class
