Imports System.IO
Imports MLCHARGENLib

''' <summary>
''' Character generator window for the main form's generator object. It lists the template files
''' of a folder (UpdateList) and the compositions loaded in the generator
''' (UpdateCompositionsList); a selected composition can be shown or hidden with the properties
''' text and the enter/show/exit times, and the generator's property page opened. The main form
''' keeps one instance and reuses it with Hide/Show, so closing only hides it.
''' </summary>
Partial Public Class FormCG
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caller sets the generator before calling UpdateList and UpdateCompositionsList.
    ''' </summary>
    Public m_pMLCharGen As CoMLCharGenClass
    ''' <summary>
    ''' Folder whose *.ml-cgc files UpdateList shows. Browse changes it to the folder of the
    ''' chosen file.
    ''' </summary>
    Public m_sPath As String = Environment.CurrentDirectory

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Lists the *.ml-cgc files of m_sPath. A missing folder leaves the list empty.
    ''' </summary>
    Public Sub UpdateList()
        listBoxFiles.Items.Clear()
        Try
            Dim diD As DirectoryInfo = New DirectoryInfo(m_sPath)
            For Each fiF As FileInfo In diD.GetFiles("*.ml-cgc")
                listBoxFiles.Items.Add(fiF.Name)
            Next
        Catch ex As Exception
        End Try
        If listBoxFiles.Items.Count > 0 Then
            listBoxFiles.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Lists the compositions loaded in m_pMLCharGen, by name and UID. Without a generator, or
    ''' when a call fails, the list stays empty or partial.
    ''' </summary>
    Public Sub UpdateCompositionsList()
        listViewCompositions.Items.Clear()
        Try
            Dim nCount As Integer = 0
            m_pMLCharGen.CompositionsGetCount(nCount)
            For i As Integer = 0 To nCount - 1
                Dim sName As String = Nothing
                Dim sUID As String = Nothing
                m_pMLCharGen.CompositionsGetByIndex(i, sName, sUID)
                Dim item As ListViewItem = listViewCompositions.Items.Add(sName)
                item.SubItems.Add(sUID)
            Next
        Catch ex As Exception
        End Try
        If listViewCompositions.Items.Count > 0 Then
            listViewCompositions.Items(0).Selected = True
        End If
    End Sub

    Private Sub LoadTemplate(ByVal _sPath As String)
        Try
            m_pMLCharGen.CompositionsLoadAll(_sPath, 0)
            UpdateCompositionsList()
        Catch ex As Exception
            MessageBox.Show(Me, "Error load configuration file:" & ex.Message, Me.Text)
        End Try
    End Sub

    Private Sub buttonLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonLoad.Click, listBoxFiles.DoubleClick
        If listBoxFiles.SelectedIndex >= 0 Then
            LoadTemplate(Path.Combine(m_sPath, CStr(listBoxFiles.SelectedItem)))
        End If
    End Sub

    Private Sub buttonBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonBrowse.Click
        Dim dlg As New OpenFileDialog
        dlg.InitialDirectory = m_sPath
        dlg.Filter = "CG Config File (*.ml-cgc)|*.ml-cgc;*.ml-cgs"
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            ' The list then shows the templates beside the chosen file.
            m_sPath = Path.GetDirectoryName(dlg.FileName)
            UpdateList()
            LoadTemplate(dlg.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the selected composition. As in the main form, a negative enter time hides
    ''' it.
    ''' </summary>
    Private Sub DisplayComposition(ByVal _bShow As Boolean)
        If listViewCompositions.SelectedItems.Count <= 0 Then
            Return
        End If
        Try
            Dim dEnter As Double = CDbl(numericEnter.Value)
            If Not _bShow Then
                dEnter *= -1
            End If
            m_pMLCharGen.CompositionsDisplay(listViewCompositions.SelectedItems(0).Text, textBoxProps.Text, dEnter, CDbl(numericShow.Value), CDbl(numericExit.Value))
        Catch ex As Exception
            MessageBox.Show(Me, "Display composition FAILED:" & ex.Message, Me.Text)
        End Try
    End Sub

    Private Sub buttonShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonShow.Click
        DisplayComposition(True)
    End Sub

    Private Sub buttonHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonHide.Click
        DisplayComposition(False)
    End Sub

    Private Sub buttonPP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonPP.Click
        Try
            m_pMLCharGen.ShowPropertiesPage(Me.Handle.ToInt32())
        Catch ex As Exception
        End Try
    End Sub

    Private Sub buttonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonClose.Click
        Me.Hide()
    End Sub

    Private Sub FormCG_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a user close becomes a hide, so the main form can show this instance again; other
        ' reasons, such as the owner closing, still close it.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Hide()
            e.Cancel = True
        End If
    End Sub

End Class
