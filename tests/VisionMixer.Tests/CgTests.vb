Imports Microsoft.Win32
Imports VisionMixerVBNET.IxteVexApp

''' <summary>
''' The character generator: the template folder and demo mode come from the registry (Form1's UpdateDemoMode), which the
''' tests set for the test's folder and restore afterwards.
''' </summary>
Public Class CgTests
    Inherits DeskTests

    ''' <summary>
    ''' A header line comes first, then one name|id line per composition, with the logo line
    ''' carrying a third field. The tests expect the loaded rows to keep this order and the logo
    ''' description to reach the property page as "logo [logo-1] - Logo".
    ''' </summary>
    Const FullTemplate As String = "cg-template 1" & vbLf & "logo|logo-1|Logo" & vbLf & "title|title-1" & vbLf & "news|news-1" & vbLf &
        "stocks-n-weather|sw-1" & vbLf & "banner|banner-1" & vbLf

    ''' <summary>
    ''' The DeskTests constructor runs first and records, then clears, DemoPath and DemoMode. This
    ''' then points DemoPath at the test's own folder, and Dispose writes the recorded value back.
    ''' </summary>
    Public Sub New()
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(CgKey)
            key.SetValue("DemoPath", m_dir)
        End Using
    End Sub

    ''' <summary>
    ''' The generator is read from a private field of the form by its name, so renaming
    ''' m_objMLCharGen in Form1 fails these tests only when they run.
    ''' </summary>
    Private Shared Function Generator(ByVal form As Form1) As MLCHARGENLib.CoMLCharGenClass
        Return Ui.Field(Of MLCHARGENLib.CoMLCharGenClass)(form, "m_objMLCharGen")
    End Function

    ''' <summary>The stand-in's record of one composition: shown, and the properties text it was last given.</summary>
    Private Shared Function Shown(ByVal form As Form1, ByVal name As String) As Tuple(Of Boolean, String)
        ' Single throws when no composition, or more than one, carries the name, so a missing or
        ' duplicated composition fails the test here rather than at the assert.
        Dim comp As Object = Ui.Field(Of IList)(Generator(form), "m_listCompositions").Cast(Of Object)().Single(Function(c) Ui.Field(Of String)(c, "m_strName") = name)
        Return Tuple.Create(Ui.Field(Of Boolean)(comp, "m_bShown"), Ui.Field(Of String)(comp, "m_strProps"))
    End Function

    ''' <summary>
    ''' The template is chosen by item text. A name not in the list gives IndexOf -1, which clears
    ''' the selection before the load click.
    ''' </summary>
    Private Shared Sub LoadTemplate(ByVal form As Form1, ByVal name As String)
        Dim combo As ComboBox = Ui.Field(Of ComboBox)(form, "comboBoxCGDemoFile")
        combo.SelectedIndex = combo.Items.IndexOf(name)
        Click(form, "buttonCGLoad")
    End Sub

    <Fact>
    Public Sub TemplateFromTheFolderEnablesAndDrivesItsCompositions()
        NewFile("show.ml-cgc", FullTemplate)
        RunMixer(Sub(form)
                     Mix(form, 1)
                     ' The combo is expected to list the template files found in the folder and to
                     ' end with a "<Browse>" entry.
                     Assert.Equal({"show.ml-cgc", "<Browse>"}, Ui.Field(Of ComboBox)(form, "comboBoxCGDemoFile").Items.Cast(Of String)())
                     Assert.True(Ui.Field(Of Panel)(form, "panelTemplate").Enabled)
                     ' Before any template is loaded the panel is usable but the logo box is not.
                     Assert.False(Ui.Field(Of CheckBox)(form, "checkBoxCGLogo").Enabled)
                     LoadTemplate(form, "show.ml-cgc")
                     For Each box As String In {"checkBoxCGLogo", "checkBoxCGTitle", "checkBoxCGNews", "checkBoxCGStocks"}
                         Assert.True(Ui.Field(Of CheckBox)(form, box).Enabled, box)
                     Next
                     Assert.True(Ui.Field(Of Button)(form, "buttonCGShowBanner").Enabled)

                     Ui.Field(Of CheckBox)(form, "checkBoxCGLogo").Checked = True
                     ' Checking a box shows its composition at once; the logo goes out with empty
                     ' properties text.
                     Assert.Equal(Tuple.Create(True, ""), Shown(form, "logo"))
                     Ui.Field(Of TextBox)(form, "textBoxTitle").Text = "Hello"
                     Ui.Field(Of CheckBox)(form, "checkBoxCGTitle").Checked = True
                     ' The title text is taken when the box is checked. Changing it afterwards
                     ' needs the Change Title button, as the next steps show.
                     Assert.Equal(Tuple.Create(True, "title::text='Hello'"), Shown(form, "title"))
                     Ui.Field(Of TextBox)(form, "textBoxTitle").Text = "Bye"
                     Click(form, "buttonCGChangeTitle")
                     Assert.Equal(Tuple.Create(True, "title::text='Bye'"), Shown(form, "title"))
                     Ui.Field(Of CheckBox)(form, "checkBoxCGLogo").Checked = False
                     Assert.False(Shown(form, "logo").Item1)

                     Ui.Field(Of TextBox)(form, "textBoxBannerTitle").Text = "Flash"
                     ' CRLF in the content becomes <br/> and a tab becomes <tab/>. Title and
                     ' content go out together in one properties string, separated by a space.
                     Ui.Field(Of TextBox)(form, "textBoxBannerContent").Text = "one" & vbCrLf & "two" & vbTab & "three"
                     Click(form, "buttonCGShowBanner")
                     Assert.Equal(Tuple.Create(True, "banner-title::text='Flash' banner-content::text='one<br/>two<tab/>three'"), Shown(form, "banner"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub ATemplateWithoutALogoLocksOnlyTheLogoBox()
        ' Only a title line follows the header, so the logo box must stay locked while the title
        ' box unlocks.
        NewFile("nologo.ml-cgc", "cg-template 1" & vbLf & "title|title-1" & vbLf)
        RunMixer(Sub(form)
                     Mix(form, 1)
                     LoadTemplate(form, "nologo.ml-cgc")
                     Assert.False(Ui.Field(Of CheckBox)(form, "checkBoxCGLogo").Enabled)
                     Assert.True(Ui.Field(Of CheckBox)(form, "checkBoxCGTitle").Enabled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub BrowseSendsTheNewsStocksAndWeatherFiles()
        NewFile("show.ml-cgc", FullTemplate)
        ' NewFile returns the full path, and the expected properties text embeds that path between
        ' quotes.
        Dim news As String = NewFile("news.txt", "Headline")
        Dim stocks As String = NewFile("stocks.txt", "ABC 1.0")
        Dim weather As String = NewFile("weather.txt", "Sunny")
        RunMixer(Sub(form)
                     Mix(form, 1)
                     LoadTemplate(form, "show.ml-cgc")
                     Ui.Field(Of CheckBox)(form, "checkBoxCGNews").Checked = True
                     ' WhileDialog runs the click while the second action answers the open-file
                     ' dialog that the click raises.
                     Ui.WhileDialog(Sub() Click(form, "buttonCGBrowseNews"), Sub(d) Ui.ChooseFile(d, news))
                     Assert.Equal(Tuple.Create(True, "news::content='" & news & "'"), Shown(form, "news"))
                     Ui.WhileDialog(Sub() Click(form, "buttonCGBrowseStocks"), Sub(d) Ui.ChooseFile(d, stocks))
                     ' The stocks file is sent even though its box is unchecked, so the
                     ' composition is not shown yet already holds the new content.
                     Assert.Equal(Tuple.Create(False, "stocks::content='" & stocks & "'"), Shown(form, "stocks-n-weather"))
                     Ui.Field(Of CheckBox)(form, "checkBoxCGStocks").Checked = True
                     Ui.WhileDialog(Sub() Click(form, "buttonCGBrowseWeather"), Sub(d) Ui.ChooseFile(d, weather))
                     ' Weather goes to the same stocks-n-weather composition and replaces the
                     ' stocks text there. It shows once the stocks box is checked.
                     Assert.Equal(Tuple.Create(True, "weather::content='" & weather & "'"), Shown(form, "stocks-n-weather"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub CgWindowAndPropertyPageShowTheTemplateFolderAndTheLoadedCompositions()
        NewFile("show.ml-cgc", FullTemplate)
        NewFile("other.ml-cgc", FullTemplate)
        RunMixer(Sub(form)
                     Mix(form, 1)
                     LoadTemplate(form, "show.ml-cgc")
                     Click(form, "buttonCGConfig")
                     Dim window As FormCG = Ui.Field(Of FormCG)(form, "m_formCG")
                     Assert.True(window.Visible)
                     ' The file list is sorted before comparing, since the window's own order is
                     ' not part of what is tested.
                     Assert.Equal({"other.ml-cgc", "show.ml-cgc"}, Ui.Field(Of ListBox)(window, "listBoxFiles").Items.Cast(Of String)().OrderBy(Function(n) n))
                     ' Each row joins its columns with "|", and the compositions are expected in
                     ' template order.
                     Assert.Equal({"logo|logo-1", "title|title-1", "news|news-1", "stocks-n-weather|sw-1", "banner|banner-1"},
                                  Rows(Ui.Field(Of ListView)(window, "listViewCompositions")))
                     Ui.Field(Of CheckBox)(form, "checkBoxCGLogo").Checked = True
                     ' The property page is accepted, and WhileDialog returns the text it showed.
                     Dim page As String = Ui.WhileDialog(Sub() Click(form, "buttonCGShowPP"), Sub(d) Ui.Accept(d))
                     Assert.Contains("Template: " & m_dir, page)
                     Assert.Contains("logo [logo-1] - Logo", page)
                     ' The logo was checked just before, so the page reports it as shown.
                     Assert.Contains("shown, enter 0.5 s", page)
                 End Sub)
    End Sub

    <Fact>
    Public Sub DemoModeFromTheRegistryLocksTheTemplatePanel()
        NewFile("show.ml-cgc", FullTemplate)
        ' This is written after the base constructor cleared it, so only this test starts in demo
        ' mode. Dispose restores the value recorded before the test.
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(CgKey)
            key.SetValue("DemoMode", 1)
        End Using
        RunMixer(Sub(form)
                     ' No streams are mixed here; demo mode is expected to be in force right after
                     ' start.
                     Assert.True(Ui.Field(Of CheckBox)(form, "checkBoxCGDemo").Checked)
                     Assert.False(Ui.Field(Of Panel)(form, "panelTemplate").Enabled)
                     Assert.False(Ui.Field(Of Button)(form, "buttonCGConfig").Enabled)
                     Assert.False(Ui.Field(Of Button)(form, "buttonCGShowPP").Enabled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ABadTemplateShowsTheLoadErrorAndKeepsTheCompositionsLoaded()
        NewFile("show.ml-cgc", FullTemplate)
        ' This file lacks the "cg-template 1" header line that the good templates begin with.
        NewFile("bad.ml-cgc", "logo|logo-1" & vbLf)
        RunMixer(Sub(form)
                     Mix(form, 1)
                     LoadTemplate(form, "show.ml-cgc")
                     ' AnswerTo presses OK on the error box and returns its text.
                     Dim shown As String = AnswerTo(Sub() LoadTemplate(form, "bad.ml-cgc"), "OK")
                     Assert.StartsWith("Error load configuration file:", shown)
                     Dim count As Integer
                     Generator(form).CompositionsGetCount(count)
                     ' The count is still the five compositions of the first template, so a failed
                     ' load leaves them loaded.
                     Assert.Equal(5, count)
                     Assert.True(Ui.Field(Of CheckBox)(form, "checkBoxCGLogo").Enabled)
                 End Sub)
    End Sub
End Class
