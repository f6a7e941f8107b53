Imports MLCHARGENLib

''' <summary>
''' Character generator window for the main form's generator object. It lists the template files
''' of the main form's template folder (UpdateList) and the compositions loaded in the generator
''' (UpdateCompositionsList). The main form keeps one instance and reuses it with Hide/Show, so
''' closing only hides it.
''' </summary>
Partial Public Class FormCG
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caller sets the generator before calling UpdateList and UpdateCompositionsList.
    ''' </summary>
    Public m_pMLCharGen As CoMLCharGenClass

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Lists the *.ml-cgc files of the template folder that the main form lists (the registry
    ''' value DemoPath). A missing folder leaves the list empty.
    ''' </summary>
    Public Sub UpdateList()
        listBoxFiles.Items.Clear()
        Try
            Dim diD As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(CStr(Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\AlnoDex\MLCharGen", "DemoPath", "")))
            For Each fiF As System.IO.FileInfo In diD.GetFiles("*.ml-cgc")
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

    Private Sub FormCG_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a user close becomes a hide, so the main form can show this instance again; other
        ' reasons, such as the owner closing, still close it.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Hide()
            e.Cancel = True
        End If
    End Sub

End Class
