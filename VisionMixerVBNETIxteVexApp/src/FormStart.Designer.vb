Partial Public Class FormStart
	Private buttonNew As System.Windows.Forms.Button
	Private label5 As System.Windows.Forms.Label
	Private label1 As System.Windows.Forms.Label
	Private WithEvents buttonOpen As System.Windows.Forms.Button
	Private buttonExit As System.Windows.Forms.Button

	Private components As System.ComponentModel.Container = Nothing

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormStart))
        Me.buttonNew = New System.Windows.Forms.Button
        Me.label5 = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.buttonOpen = New System.Windows.Forms.Button
        Me.buttonExit = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'buttonNew
        '
        Me.buttonNew.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buttonNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.buttonNew.Location = New System.Drawing.Point(56, 152)
        Me.buttonNew.Name = "buttonNew"
        Me.buttonNew.Size = New System.Drawing.Size(128, 23)
        Me.buttonNew.TabIndex = 0
        Me.buttonNew.Text = "New Project"
        '
        'label5
        '
        Me.label5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.label5.Image = CType(resources.GetObject("label5.Image"), System.Drawing.Image)
        Me.label5.Location = New System.Drawing.Point(28, 9)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(184, 56)
        Me.label5.TabIndex = 20
        '
        'label1
        '
        Me.label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Short), Integer), CType(CType(232, Short), Integer), CType(CType(254, Short), Integer))
        Me.label1.Location = New System.Drawing.Point(12, 72)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(216, 183)
        Me.label1.TabIndex = 21
        Me.label1.Text = ChrW(13) & ChrW(10) & "AlnoDex Vision Mixer Demo v.2.8.6 " & ChrW(13) & ChrW(10) & "Copyright 2007-2010" & _
        " AlnoDex" & ChrW(13) & ChrW(10) & "http://www.alnodex.example"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'buttonOpen
        '
        Me.buttonOpen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.buttonOpen.Location = New System.Drawing.Point(56, 184)
        Me.buttonOpen.Name = "buttonOpen"
        Me.buttonOpen.Size = New System.Drawing.Size(128, 23)
        Me.buttonOpen.TabIndex = 22
        Me.buttonOpen.Text = "Load Project"
        '
        'buttonExit
        '
        Me.buttonExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buttonExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.buttonExit.Location = New System.Drawing.Point(56, 216)
        Me.buttonExit.Name = "buttonExit"
        Me.buttonExit.Size = New System.Drawing.Size(128, 23)
        Me.buttonExit.TabIndex = 23
        Me.buttonExit.Text = "Exit"
        '
        'FormStart
        '
        Me.AcceptButton = Me.buttonNew
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.buttonExit
        Me.ClientSize = New System.Drawing.Size(240, 264)
        Me.ControlBox = False
        Me.Controls.Add(Me.buttonExit)
        Me.Controls.Add(Me.buttonOpen)
        Me.Controls.Add(Me.buttonNew)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormStart"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
