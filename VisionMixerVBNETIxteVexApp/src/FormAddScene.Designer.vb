Partial Public Class FormAddScene
    Private labelName As System.Windows.Forms.Label
    Private textBoxName As System.Windows.Forms.TextBox
    Private labelDesc As System.Windows.Forms.Label
    Private textBoxDesc As System.Windows.Forms.TextBox
    Private WithEvents buttonOK As System.Windows.Forms.Button
    Private buttonCancel As System.Windows.Forms.Button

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
        Me.labelName = New System.Windows.Forms.Label
        Me.textBoxName = New System.Windows.Forms.TextBox
        Me.labelDesc = New System.Windows.Forms.Label
        Me.textBoxDesc = New System.Windows.Forms.TextBox
        Me.buttonOK = New System.Windows.Forms.Button
        Me.buttonCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'labelName
        '
        Me.labelName.Location = New System.Drawing.Point(8, 12)
        Me.labelName.Name = "labelName"
        Me.labelName.Size = New System.Drawing.Size(80, 16)
        Me.labelName.TabIndex = 0
        Me.labelName.Text = "Name:"
        '
        'textBoxName
        '
        Me.textBoxName.Location = New System.Drawing.Point(88, 10)
        Me.textBoxName.Name = "textBoxName"
        Me.textBoxName.Size = New System.Drawing.Size(240, 20)
        Me.textBoxName.TabIndex = 1
        '
        'labelDesc
        '
        Me.labelDesc.Location = New System.Drawing.Point(8, 40)
        Me.labelDesc.Name = "labelDesc"
        Me.labelDesc.Size = New System.Drawing.Size(80, 16)
        Me.labelDesc.TabIndex = 2
        Me.labelDesc.Text = "Description:"
        '
        'textBoxDesc
        '
        Me.textBoxDesc.Location = New System.Drawing.Point(88, 38)
        Me.textBoxDesc.Name = "textBoxDesc"
        Me.textBoxDesc.Size = New System.Drawing.Size(240, 20)
        Me.textBoxDesc.TabIndex = 3
        '
        'buttonOK
        '
        Me.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buttonOK.Location = New System.Drawing.Point(172, 72)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.Size = New System.Drawing.Size(75, 23)
        Me.buttonOK.TabIndex = 4
        Me.buttonOK.Text = "OK"
        '
        'buttonCancel
        '
        Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buttonCancel.Location = New System.Drawing.Point(253, 72)
        Me.buttonCancel.Name = "buttonCancel"
        Me.buttonCancel.Size = New System.Drawing.Size(75, 23)
        Me.buttonCancel.TabIndex = 5
        Me.buttonCancel.Text = "Cancel"
        '
        'FormAddScene
        '
        Me.AcceptButton = Me.buttonOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.buttonCancel
        Me.ClientSize = New System.Drawing.Size(336, 104)
        Me.Controls.Add(Me.labelName)
        Me.Controls.Add(Me.textBoxName)
        Me.Controls.Add(Me.labelDesc)
        Me.Controls.Add(Me.textBoxDesc)
        Me.Controls.Add(Me.buttonOK)
        Me.Controls.Add(Me.buttonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAddScene"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Scene"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

#End Region

End Class
