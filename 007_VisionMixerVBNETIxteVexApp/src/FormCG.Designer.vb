Partial Public Class FormCG
    Private labelTemplates As System.Windows.Forms.Label
    Private WithEvents listBoxFiles As System.Windows.Forms.ListBox
    Private WithEvents buttonLoad As System.Windows.Forms.Button
    Private WithEvents buttonBrowse As System.Windows.Forms.Button
    Private labelCompositions As System.Windows.Forms.Label
    Private listViewCompositions As System.Windows.Forms.ListView
    Private columnName As System.Windows.Forms.ColumnHeader
    Private columnUID As System.Windows.Forms.ColumnHeader
    Private WithEvents buttonShow As System.Windows.Forms.Button
    Private WithEvents buttonHide As System.Windows.Forms.Button
    Private WithEvents buttonPP As System.Windows.Forms.Button
    Private labelProps As System.Windows.Forms.Label
    Private textBoxProps As System.Windows.Forms.TextBox
    Private labelEnter As System.Windows.Forms.Label
    Private numericEnter As System.Windows.Forms.NumericUpDown
    Private labelShow As System.Windows.Forms.Label
    Private numericShow As System.Windows.Forms.NumericUpDown
    Private labelExit As System.Windows.Forms.Label
    Private numericExit As System.Windows.Forms.NumericUpDown
    Private WithEvents buttonClose As System.Windows.Forms.Button

    Private components As System.ComponentModel.IContainer = Nothing

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Windows Form Designer generated code"

    Private Sub InitializeComponent()
        Me.labelTemplates = New System.Windows.Forms.Label
        Me.listBoxFiles = New System.Windows.Forms.ListBox
        Me.buttonLoad = New System.Windows.Forms.Button
        Me.buttonBrowse = New System.Windows.Forms.Button
        Me.labelCompositions = New System.Windows.Forms.Label
        Me.listViewCompositions = New System.Windows.Forms.ListView
        Me.columnName = New System.Windows.Forms.ColumnHeader
        Me.columnUID = New System.Windows.Forms.ColumnHeader
        Me.buttonShow = New System.Windows.Forms.Button
        Me.buttonHide = New System.Windows.Forms.Button
        Me.buttonPP = New System.Windows.Forms.Button
        Me.labelProps = New System.Windows.Forms.Label
        Me.textBoxProps = New System.Windows.Forms.TextBox
        Me.labelEnter = New System.Windows.Forms.Label
        Me.numericEnter = New System.Windows.Forms.NumericUpDown
        Me.labelShow = New System.Windows.Forms.Label
        Me.numericShow = New System.Windows.Forms.NumericUpDown
        Me.labelExit = New System.Windows.Forms.Label
        Me.numericExit = New System.Windows.Forms.NumericUpDown
        Me.buttonClose = New System.Windows.Forms.Button
        CType(Me.numericEnter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericShow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericExit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labelTemplates
        '
        Me.labelTemplates.Location = New System.Drawing.Point(8, 8)
        Me.labelTemplates.Name = "labelTemplates"
        Me.labelTemplates.Size = New System.Drawing.Size(320, 16)
        Me.labelTemplates.TabIndex = 0
        Me.labelTemplates.Text = "Templates:"
        '
        'listBoxFiles
        '
        Me.listBoxFiles.Location = New System.Drawing.Point(8, 26)
        Me.listBoxFiles.Name = "listBoxFiles"
        Me.listBoxFiles.Size = New System.Drawing.Size(320, 82)
        Me.listBoxFiles.TabIndex = 1
        '
        'buttonLoad
        '
        Me.buttonLoad.Location = New System.Drawing.Point(336, 26)
        Me.buttonLoad.Name = "buttonLoad"
        Me.buttonLoad.Size = New System.Drawing.Size(96, 23)
        Me.buttonLoad.TabIndex = 2
        Me.buttonLoad.Text = "Load"
        '
        'buttonBrowse
        '
        Me.buttonBrowse.Location = New System.Drawing.Point(336, 55)
        Me.buttonBrowse.Name = "buttonBrowse"
        Me.buttonBrowse.Size = New System.Drawing.Size(96, 23)
        Me.buttonBrowse.TabIndex = 3
        Me.buttonBrowse.Text = "Browse..."
        '
        'labelCompositions
        '
        Me.labelCompositions.Location = New System.Drawing.Point(8, 116)
        Me.labelCompositions.Name = "labelCompositions"
        Me.labelCompositions.Size = New System.Drawing.Size(320, 16)
        Me.labelCompositions.TabIndex = 4
        Me.labelCompositions.Text = "Compositions:"
        '
        'listViewCompositions
        '
        Me.listViewCompositions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnName, Me.columnUID})
        Me.listViewCompositions.FullRowSelect = True
        Me.listViewCompositions.HideSelection = False
        Me.listViewCompositions.Location = New System.Drawing.Point(8, 134)
        Me.listViewCompositions.MultiSelect = False
        Me.listViewCompositions.Name = "listViewCompositions"
        Me.listViewCompositions.Size = New System.Drawing.Size(320, 130)
        Me.listViewCompositions.TabIndex = 5
        Me.listViewCompositions.View = System.Windows.Forms.View.Details
        '
        'columnName
        '
        Me.columnName.Text = "Name"
        Me.columnName.Width = 180
        '
        'columnUID
        '
        Me.columnUID.Text = "UID"
        Me.columnUID.Width = 130
        '
        'buttonShow
        '
        Me.buttonShow.Location = New System.Drawing.Point(336, 134)
        Me.buttonShow.Name = "buttonShow"
        Me.buttonShow.Size = New System.Drawing.Size(96, 23)
        Me.buttonShow.TabIndex = 6
        Me.buttonShow.Text = "Show"
        '
        'buttonHide
        '
        Me.buttonHide.Location = New System.Drawing.Point(336, 163)
        Me.buttonHide.Name = "buttonHide"
        Me.buttonHide.Size = New System.Drawing.Size(96, 23)
        Me.buttonHide.TabIndex = 7
        Me.buttonHide.Text = "Hide"
        '
        'buttonPP
        '
        Me.buttonPP.Location = New System.Drawing.Point(336, 192)
        Me.buttonPP.Name = "buttonPP"
        Me.buttonPP.Size = New System.Drawing.Size(96, 23)
        Me.buttonPP.TabIndex = 8
        Me.buttonPP.Text = "Properties..."
        '
        'labelProps
        '
        Me.labelProps.Location = New System.Drawing.Point(8, 272)
        Me.labelProps.Name = "labelProps"
        Me.labelProps.Size = New System.Drawing.Size(320, 16)
        Me.labelProps.TabIndex = 9
        Me.labelProps.Text = "Properties (e.g. title::text='Hello'):"
        '
        'textBoxProps
        '
        Me.textBoxProps.Location = New System.Drawing.Point(8, 290)
        Me.textBoxProps.Name = "textBoxProps"
        Me.textBoxProps.Size = New System.Drawing.Size(424, 20)
        Me.textBoxProps.TabIndex = 10
        '
        'labelEnter
        '
        Me.labelEnter.Location = New System.Drawing.Point(8, 322)
        Me.labelEnter.Name = "labelEnter"
        Me.labelEnter.Size = New System.Drawing.Size(40, 16)
        Me.labelEnter.TabIndex = 11
        Me.labelEnter.Text = "Enter:"
        '
        'numericEnter
        '
        Me.numericEnter.DecimalPlaces = 1
        Me.numericEnter.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numericEnter.Location = New System.Drawing.Point(48, 320)
        Me.numericEnter.Name = "numericEnter"
        Me.numericEnter.Size = New System.Drawing.Size(60, 20)
        Me.numericEnter.TabIndex = 12
        Me.numericEnter.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'labelShow
        '
        Me.labelShow.Location = New System.Drawing.Point(120, 322)
        Me.labelShow.Name = "labelShow"
        Me.labelShow.Size = New System.Drawing.Size(40, 16)
        Me.labelShow.TabIndex = 13
        Me.labelShow.Text = "Show:"
        '
        'numericShow
        '
        Me.numericShow.DecimalPlaces = 1
        Me.numericShow.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numericShow.Location = New System.Drawing.Point(160, 320)
        Me.numericShow.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numericShow.Name = "numericShow"
        Me.numericShow.Size = New System.Drawing.Size(60, 20)
        Me.numericShow.TabIndex = 14
        '
        'labelExit
        '
        Me.labelExit.Location = New System.Drawing.Point(232, 322)
        Me.labelExit.Name = "labelExit"
        Me.labelExit.Size = New System.Drawing.Size(40, 16)
        Me.labelExit.TabIndex = 15
        Me.labelExit.Text = "Exit:"
        '
        'numericExit
        '
        Me.numericExit.DecimalPlaces = 1
        Me.numericExit.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numericExit.Location = New System.Drawing.Point(272, 320)
        Me.numericExit.Name = "numericExit"
        Me.numericExit.Size = New System.Drawing.Size(60, 20)
        Me.numericExit.TabIndex = 16
        Me.numericExit.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'buttonClose
        '
        Me.buttonClose.Location = New System.Drawing.Point(336, 350)
        Me.buttonClose.Name = "buttonClose"
        Me.buttonClose.Size = New System.Drawing.Size(96, 23)
        Me.buttonClose.TabIndex = 17
        Me.buttonClose.Text = "Close"
        '
        'FormCG
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(440, 382)
        Me.Controls.Add(Me.labelTemplates)
        Me.Controls.Add(Me.listBoxFiles)
        Me.Controls.Add(Me.buttonLoad)
        Me.Controls.Add(Me.buttonBrowse)
        Me.Controls.Add(Me.labelCompositions)
        Me.Controls.Add(Me.listViewCompositions)
        Me.Controls.Add(Me.buttonShow)
        Me.Controls.Add(Me.buttonHide)
        Me.Controls.Add(Me.buttonPP)
        Me.Controls.Add(Me.labelProps)
        Me.Controls.Add(Me.textBoxProps)
        Me.Controls.Add(Me.labelEnter)
        Me.Controls.Add(Me.numericEnter)
        Me.Controls.Add(Me.labelShow)
        Me.Controls.Add(Me.numericShow)
        Me.Controls.Add(Me.labelExit)
        Me.Controls.Add(Me.numericExit)
        Me.Controls.Add(Me.buttonClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormCG"
        Me.ShowInTaskbar = False
        Me.Text = "Character Generator"
        CType(Me.numericEnter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericShow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericExit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

#End Region

End Class
