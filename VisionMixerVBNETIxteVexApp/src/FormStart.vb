' Start dialog that places itself at a caller-set point and loads a mixer configuration file into
' a caller-supplied object, then closes.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports VelneLor

Partial Public Class FormStart
	Inherits System.Windows.Forms.Form

	Public ptLeftTop As Point
	''' <summary>
	''' Must be assigned before Open is clicked; it is never created here.
	''' </summary>
	Public m_pMixerConfig As IMGMixerConfig
	''' <summary>
	''' Stays Nothing unless a load succeeds.
	''' </summary>
	Public m_sFileName As String = Nothing
	Public m_bAbout As Boolean = False

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

	Private Sub FormStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Location = ptLeftTop
		If m_bAbout Then
			' About mode shortens the form and relabels the New button.
			Height = 186
			buttonNew.Text = "Close"
		End If
	End Sub

	Private Sub buttonOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOpen.Click
		Dim dlg As System.Windows.Forms.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
		dlg.Filter = "Alnodex Video Mixer Files (*.vms)|*.vms"
		If dlg.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then Return

		Try
			m_pMixerConfig.LoadFromFile(dlg.FileName)
			m_sFileName = dlg.FileName
		Catch ex As Exception
			MessageBox.Show(Me, "Error load from '" & dlg.FileName & "' file:" & ChrW(10) & ex.ToString, "AlnoDex Video Mixer")
			' On failure the form stays open for another attempt.
			Return
		End Try

		Me.Close()
	End Sub

End Class 'FormStart
