Partial Public Class FormCG
    Private labelTemplates As System.Windows.Forms.Label
    Private listBoxFiles As System.Windows.Forms.ListBox
    Private labelCompositions As System.Windows.Forms.Label
    Private listViewCompositions As System.Windows.Forms.ListView
    Private columnName As System.Windows.Forms.ColumnHeader
    Private columnUID As System.Windows.Forms.ColumnHeader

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
        Me.labelCompositions = New System.Windows.Forms.Label
        Me.listViewCompositions = New System.Windows.Forms.ListView
        Me.columnName = New System.Windows.Forms.ColumnHeader
        Me.columnUID = New System.Windows.Forms.ColumnHeader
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
        'labelCompositions
        '
        Me.labelCompositions.Location = New System.Drawing.Point(8, 116)
        Me.labelCompositions.Name = "labelCompositions"
        Me.labelCompositions.Size = New System.Drawing.Size(320, 16)
        Me.labelCompositions.TabIndex = 2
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
        Me.listViewCompositions.TabIndex = 3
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
        'FormCG
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(336, 272)
        Me.Controls.Add(Me.labelTemplates)
        Me.Controls.Add(Me.listBoxFiles)
        Me.Controls.Add(Me.labelCompositions)
        Me.Controls.Add(Me.listViewCompositions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormCG"
        Me.ShowInTaskbar = False
        Me.Text = "Character Generator"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

#End Region

End Class
