''' <summary>
''' Asks for the name and description of a new scene. On OK the two texts are copied into
''' strName and strDesc, which the caller passes to AddCurrentScene.
''' </summary>
Partial Public Class FormAddScene
    Inherits System.Windows.Forms.Form

    Public strName As String = ""
    Public strDesc As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub buttonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOK.Click
        ' The button's DialogResult closes the dialog with OK after this handler runs.
        strName = textBoxName.Text
        strDesc = textBoxDesc.Text
    End Sub

End Class
