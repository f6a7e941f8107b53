Imports VelneLor
Imports VisionMixerVBNET.IxteVexApp

''' <summary>Form1 as Sub Main creates it, and what the tests read back from it and from the mixer stand-in.</summary>
Friend Module Desk

    Public Function Mixer(ByVal form As Form1) As CoIxteVexClass
        Return Ui.Field(Of CoIxteVexClass)(form, "m_objVideoMixer")
    End Function

    Public Sub Click(ByVal form As Form, ByVal button As String)
        Ui.Field(Of Button)(form, button).PerformClick()
    End Sub

    Public Sub Menu(ByVal form As Form, ByVal item As String)
        Ui.Field(Of ToolStripMenuItem)(form, item).PerformClick()
    End Sub

    ''' <summary>Form1 shown as Main shows it; its start dialog is answered by handle (New Project when Nothing).</summary>
    Public Function Start(Optional ByVal handle As Action(Of Form) = Nothing) As Form1
        Dim form As New Form1()
        Dim handled As Boolean = False
        Ui.OnNextDialog(Sub(d)
                            handled = True
                            If handle Is Nothing Then Ui.Accept(d) Else handle(d)
                        End Sub)
        Ui.Show(form)
        Ui.WaitFor(Function() handled AndAlso Ui.OpenDialog() Is Nothing)
        Return form
    End Function

    ''' <summary>Runs the body on a started Form1 (New Project); the outputs and the mixer are closed after it.</summary>
    Public Sub RunMixer(ByVal body As Action(Of Form1))
        Ui.Run(Sub()
                   Dim form As Form1 = Start()
                   Try
                       body(form)
                   Finally
                       Ui.SetField(form, "m_bDirty", False)
                       Ui.Call(form, "CloseCapture")
                       Mixer(form).Close()
                   End Try
               End Sub)
    End Sub

    ''' <summary>Clicks Add Test Bars count times.</summary>
    Public Sub AddBars(ByVal form As Form1, ByVal count As Integer)
        For i As Integer = 1 To count
            Click(form, "buttonAddFake")
        Next
    End Sub

    ''' <summary>Adds test bars count times and clicks Apply.</summary>
    Public Sub Mix(ByVal form As Form1, ByVal count As Integer)
        AddBars(form, count)
        Click(form, "buttonApply")
    End Sub

    Public Sub SelectRow(ByVal form As Form1, ByVal list As String, ByVal row As Integer)
        Ui.Field(Of ListView)(form, list).Items(row).Selected = True
    End Sub

    ''' <summary>Each row's texts joined with "|".</summary>
    Public Function Rows(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray()
    End Function

    Public Function Order(ByVal form As Form1, ByVal stream As Integer) As Integer
        Dim n As Integer
        Mixer(form).GetStreamOrder(stream, n)
        Return n
    End Function

    Public Function State(ByVal form As Form1) As eMGState
        Dim info As MGO_INFO
        Mixer(form).GetInfo(info)
        Return info.eState
    End Function

    Public Function Rect(ByVal form As Form1, ByVal stream As Integer, ByVal index As Integer) As VM_MIXING_RECT
        Dim r As VM_MIXING_RECT
        Mixer(form).GetInputRect(stream, index, r)
        Return r
    End Function

    Public Function RectCount(ByVal form As Form1, ByVal stream As Integer) As Integer
        Dim n As Integer
        Mixer(form).GetInputRectCount(stream, n)
        Return n
    End Function

    ''' <summary>A private field of the stand-in's stream (m_arr, m_vmKey, ...).</summary>
    Public Function StreamField(Of T)(ByVal form As Form1, ByVal stream As Integer, ByVal name As String) As T
        Dim streams As IList = Ui.Field(Of IList)(Mixer(form), "m_listStreams")
        Return Ui.Field(Of T)(streams(stream), name)
    End Function

    ''' <summary>Places the mouse pointer over the list at x (the programs judge clicks on a list by it).</summary>
    Public Sub PointAt(ByVal list As ListView, ByVal x As Integer)
        Cursor.Position = list.PointToScreen(New Point(x, list.Height \ 2))
    End Sub

    ''' <summary>Runs the action and answers the message box or dialog it opens; returns the text it showed.</summary>
    Public Function AnswerTo(ByVal action As Action, ByVal buttonText As String) As String
        Return Ui.WhileDialog(action, Sub(d) Ui.Answer(d, buttonText))
    End Function
    ''' <summary>Clicks Add... and answers the scene dialog with the name and description.</summary>
    Public Sub AddScene(ByVal form As Form1, ByVal name As String, ByVal desc As String)
        Ui.WhileDialog(Sub() Click(form, "buttonAddScene"),
                       Sub(d)
                           Ui.Field(Of TextBox)(d, "textBoxName").Text = name
                           Ui.Field(Of TextBox)(d, "textBoxDesc").Text = desc
                           Ui.Accept(d)
                       End Sub)
    End Sub
End Module

''' <summary>A fresh folder for each test and the device lists of the stand-ins that the tests expect.</summary>
Public MustInherit Class DeskTests
    Implements IDisposable

    ''' <summary>The registry key of the character generator's template folder and demo mode (Form1.TransitionsAndCG.vb).</summary>
    Protected Const CgKey As String = "Software\AlnoDex\MLCharGen"

    Protected ReadOnly m_dir As String = Path.Combine(Path.GetTempPath(), "visionmixer-tests-" & Guid.NewGuid().ToString("N"))
    ReadOnly m_oldValues As New Dictionary(Of String, Object)

    ''' <summary>Also clears the template folder and demo mode in the registry (put back after the test).</summary>
    Protected Sub New()
        Directory.CreateDirectory(m_dir)
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(CgKey)
            For Each name As String In {"DemoPath", "DemoMode"}
                m_oldValues(name) = key.GetValue(name)
                key.DeleteValue(name, False)
            Next
        End Using
        Environment.SetEnvironmentVariable("MG_VIDEO_DEVICES", "Camera A;Camera B;Virtual Cam")
        Environment.SetEnvironmentVariable("MG_AUDIO_DEVICES", "Mic A;Mic B")
        Environment.SetEnvironmentVariable("MG_OBJECTS", "Studio A;Studio B")
        Environment.SetEnvironmentVariable("MG_DECKLINK_DEVICES", "Card 1")
        Environment.SetEnvironmentVariable("MG_DECKLINK_LINES", "Out A;Out B")
        Environment.SetEnvironmentVariable("MG_DV_DEVICES", "DV 1")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(CgKey)
            For Each pair As KeyValuePair(Of String, Object) In m_oldValues
                If pair.Value Is Nothing Then key.DeleteValue(pair.Key, False) Else key.SetValue(pair.Key, pair.Value)
            Next
        End Using
        Directory.Delete(m_dir, True)
    End Sub

    Protected Function NewFile(ByVal name As String, Optional ByVal text As String = "") As String
        Dim path As String = IO.Path.Combine(m_dir, name)
        File.WriteAllText(path, text)
        Return path
    End Function
End Class
