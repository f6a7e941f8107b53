' Fills the transition picker, runs a random demo of stream and scene changes, resizes the form to
' show or hide the character generator panel, and drives the character generator's compositions. A
' demo folder and demo mode are read from the current user's registry. FillFileLists stores the
' folder in m_sDemoPath, and loading a file and browsing for content both read it back. Loading a
' configuration runs in a set order: load the file, enable the checkboxes and banner button whose
' composition types exist, re-send each checkbox's state, then refresh the lists in m_formCG. Each
' composition is shown or hidden through one CompositionsDisplay call, where a negative enter time
' means hide.
Imports VelneLor
Imports MLCHARGENLib


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each entry pairs a label with a parameter string of space-separated key=value pairs,
    ''' starting with Name= for the transform. Entries are added in a fixed order, and the first one
    ''' is selected at the end.
    ''' </summary>
    Private Sub FillTransitionsList()
        ' Clearing first means calling this again rebuilds the list rather than adding a second
        ' copy of every entry.
        comboTrans.Items.Clear()
        comboTrans.Items.Add(New CTransInfo("Random", "Name=DXImageTransform.Microsoft.RevealTrans"))
        comboTrans.Items.Add(New CTransInfo("Random", "Name=DXImageTransform.Microsoft.RevealTrans"))
        ' Any key=value pairs after the transform name set options for it, here Direction=Down.
        comboTrans.Items.Add(New CTransInfo("CheckerBoard", "Name=DXImageTransform.Microsoft.CheckerBoard Direction=Down"))
        comboTrans.Items.Add(New CTransInfo("Fade", "Name=DXImageTransform.Microsoft.Fade"))
        comboTrans.Items.Add(New CTransInfo("Iris", "Name=DXImageTransform.Microsoft.Iris"))
        comboTrans.Items.Add(New CTransInfo("Pixelate", "Name=DXImageTransform.Microsoft.Pixelate"))
        comboTrans.Items.Add(New CTransInfo("Random Bars", "Name=DXImageTransform.Microsoft.RandomBars"))
        comboTrans.Items.Add(New CTransInfo("Random Dissolve", "Name=DXImageTransform.Microsoft.RandomDissolve"))
        ' The three Stretch entries use the same transform and differ only in stretchStyle, and
        ' the two Wheel entries below differ only in spokes.
        comboTrans.Items.Add(New CTransInfo("Stretch Hide", "Name=DXImageTransform.Microsoft.Stretch stretchStyle=HIDE"))
        comboTrans.Items.Add(New CTransInfo("Stretch Spin", "Name=DXImageTransform.Microsoft.Stretch stretchStyle=SPIN"))
        comboTrans.Items.Add(New CTransInfo("Stretch Push", "Name=DXImageTransform.Microsoft.Stretch stretchStyle=PUSH"))
        comboTrans.Items.Add(New CTransInfo("Strips", "Name=DXImageTransform.Microsoft.Strips"))
        comboTrans.Items.Add(New CTransInfo("Wheel 2", "Name=DXImageTransform.Microsoft.Wheel spokes=2"))
        comboTrans.Items.Add(New CTransInfo("Wheel 6", "Name=DXImageTransform.Microsoft.Wheel spokes=6"))
        ' From here on every entry uses qedit.DxtJpeg. MaskNum picks the wipe pattern and
        ' ReplicateX/ReplicateY repeat it, so "Diamond Box" and "Diamond Box 2x2" both use
        ' MaskNum=48 and differ only by ReplicateX=2 ReplicateY=2.
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Horizontal", "Name=qedit.DxtJpeg MaskNum=1 ReplicateX=1"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Horizontal 2", "Name=qedit.DxtJpeg MaskNum=1 ReplicateX=2"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Vertical", "Name=qedit.DxtJpeg MaskNum=2 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Vertical 2", "Name=qedit.DxtJpeg MaskNum=2 ReplicateY=2"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Upper Right", "Name=qedit.DxtJpeg MaskNum=3 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Four Corners", "Name=qedit.DxtJpeg MaskNum=7 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Four Squares", "Name=qedit.DxtJpeg MaskNum=8 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Barn Vertical", "Name=qedit.DxtJpeg MaskNum=21 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Top Center", "Name=qedit.DxtJpeg MaskNum=23 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Diagonal", "Name=qedit.DxtJpeg MaskNum=42 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Triangles top/bottom", "Name=qedit.DxtJpeg MaskNum=43 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Triangles left/right", "Name=qedit.DxtJpeg MaskNum=44 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Diagonal stripe", "Name=qedit.DxtJpeg MaskNum=45 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Cross", "Name=qedit.DxtJpeg MaskNum=47 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Diamond Box", "Name=qedit.DxtJpeg MaskNum=48 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Diamond Box 2x2", "Name=qedit.DxtJpeg MaskNum=48 ReplicateX=2 ReplicateY=2"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Wedge Right", "Name=qedit.DxtJpeg MaskNum=62 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - V", "Name=qedit.DxtJpeg MaskNum=65 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Sawtooth", "Name=qedit.DxtJpeg MaskNum=71 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Arrow Head", "Name=qedit.DxtJpeg MaskNum=107 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Pentagon", "Name=qedit.DxtJpeg MaskNum=111 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Hexagon", "Name=qedit.DxtJpeg MaskNum=114 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Circle", "Name=qedit.DxtJpeg MaskNum=119 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Circle 2x2", "Name=qedit.DxtJpeg MaskNum=119 ReplicateX=2 ReplicateY=2"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Eye", "Name=qedit.DxtJpeg MaskNum=122 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Star", "Name=qedit.DxtJpeg MaskNum=128 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Star 4x4", "Name=qedit.DxtJpeg MaskNum=128 ReplicateX=4 ReplicateY=4"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Heart", "Name=qedit.DxtJpeg MaskNum=130 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Keyhole", "Name=qedit.DxtJpeg MaskNum=131 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Radial", "Name=qedit.DxtJpeg MaskNum=201 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Radial Left-Right Top-Bottom", "Name=qedit.DxtJpeg MaskNum=213 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Radial Right", "Name=qedit.DxtJpeg MaskNum=222 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Radial Bottom", "Name=qedit.DxtJpeg MaskNum=223 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Radial Top Clockwise, Bottom Anticlockwise", "Name=qedit.DxtJpeg MaskNum=227 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Radial Bottom Split", "Name=qedit.DxtJpeg MaskNum=233 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Center radial, top", "Name=qedit.DxtJpeg MaskNum=251 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Center radial, left", "Name=qedit.DxtJpeg MaskNum=252 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Box radial, top", "Name=qedit.DxtJpeg MaskNum=262 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Center radial, top, bottom", "Name=qedit.DxtJpeg MaskNum=264 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Matrix Horizontal", "Name=qedit.DxtJpeg MaskNum=301 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Matrix Diagonal", "Name=qedit.DxtJpeg MaskNum=303 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Matrix Clockwise Bottom-Right", "Name=qedit.DxtJpeg MaskNum=312 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Matrix Vertical top-left, bottom-right", "Name=qedit.DxtJpeg MaskNum=322 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Matrix Horizontal top-left, bottom-right", "Name=qedit.DxtJpeg MaskNum=326 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Matrix Diagonal bottom-left, top-right", "Name=qedit.DxtJpeg MaskNum=328 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Matrix Left double spiral, top-right", "Name=qedit.DxtJpeg MaskNum=342 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Matrix Quad spiral, left-right", "Name=qedit.DxtJpeg MaskNum=345 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Waterfall, right", "Name=qedit.DxtJpeg MaskNum=351 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Waterfall, horizontal, left", "Name=qedit.DxtJpeg MaskNum=352 "))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - Random", "Name=qedit.DxtJpeg MaskNum=352 "))
        ' The soft entries repeat the plain wipes in the same order, with the same MaskNum and
        ' replicate values, and add BorderSoftness=50 to each string.
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Horizontal", "Name=qedit.DxtJpeg MaskNum=1 BorderSoftness=50 ReplicateX=1"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Horizontal 2", "Name=qedit.DxtJpeg MaskNum=1 BorderSoftness=50 ReplicateX=2"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Vertical", "Name=qedit.DxtJpeg MaskNum=2 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Vertical 2", "Name=qedit.DxtJpeg MaskNum=2 BorderSoftness=50 ReplicateY=2"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Upper Right", "Name=qedit.DxtJpeg MaskNum=3 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Four Corners", "Name=qedit.DxtJpeg MaskNum=7 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Four Squares", "Name=qedit.DxtJpeg MaskNum=8 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Barn Vertical", "Name=qedit.DxtJpeg MaskNum=21 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Top Center", "Name=qedit.DxtJpeg MaskNum=23 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Diagonal", "Name=qedit.DxtJpeg MaskNum=42 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Triangles top/bottom", "Name=qedit.DxtJpeg MaskNum=43 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Triangles left/right", "Name=qedit.DxtJpeg MaskNum=44 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Diagonal stripe", "Name=qedit.DxtJpeg MaskNum=45 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Cross", "Name=qedit.DxtJpeg MaskNum=47 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Diamond Box", "Name=qedit.DxtJpeg MaskNum=48 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Diamond Box 2x2", "Name=qedit.DxtJpeg MaskNum=48 BorderSoftness=50 ReplicateX=2 ReplicateY=2"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Wedge Right", "Name=qedit.DxtJpeg MaskNum=62 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) V", "Name=qedit.DxtJpeg MaskNum=65 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Sawtooth", "Name=qedit.DxtJpeg MaskNum=71 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Arrow Head", "Name=qedit.DxtJpeg MaskNum=107 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Pentagon", "Name=qedit.DxtJpeg MaskNum=111 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Hexagon", "Name=qedit.DxtJpeg MaskNum=114 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Circle", "Name=qedit.DxtJpeg MaskNum=119 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Circle 2x2", "Name=qedit.DxtJpeg MaskNum=119 BorderSoftness=50 ReplicateX=2 ReplicateY=2"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Eye", "Name=qedit.DxtJpeg MaskNum=122 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Star", "Name=qedit.DxtJpeg MaskNum=128 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Star 4x4", "Name=qedit.DxtJpeg MaskNum=128 BorderSoftness=50 ReplicateX=4 ReplicateY=4"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Heart", "Name=qedit.DxtJpeg MaskNum=130 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Keyhole", "Name=qedit.DxtJpeg MaskNum=131 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Radial", "Name=qedit.DxtJpeg MaskNum=201 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Radial Left-Right Top-Bottom", "Name=qedit.DxtJpeg MaskNum=213 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Radial Right", "Name=qedit.DxtJpeg MaskNum=222 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Radial Bottom", "Name=qedit.DxtJpeg MaskNum=223 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Radial Top Clockwise, Bottom Anticlockwise", "Name=qedit.DxtJpeg MaskNum=227 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Radial Bottom Split", "Name=qedit.DxtJpeg MaskNum=233 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Center radial, top", "Name=qedit.DxtJpeg MaskNum=251 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Center radial, left", "Name=qedit.DxtJpeg MaskNum=252 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Box radial, top", "Name=qedit.DxtJpeg MaskNum=262 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Center radial, top, bottom", "Name=qedit.DxtJpeg MaskNum=264 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Matrix Horizontal", "Name=qedit.DxtJpeg MaskNum=301 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Matrix Diagonal", "Name=qedit.DxtJpeg MaskNum=303 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Matrix Clockwise Bottom-Right", "Name=qedit.DxtJpeg MaskNum=312 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Matrix Vertical top-left, bottom-right", "Name=qedit.DxtJpeg MaskNum=322 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Matrix Horizontal top-left, bottom-right", "Name=qedit.DxtJpeg MaskNum=326 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Matrix Diagonal bottom-left, top-right", "Name=qedit.DxtJpeg MaskNum=328 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Matrix Left double spiral, top-right", "Name=qedit.DxtJpeg MaskNum=342 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Matrix Quad spiral, left-right", "Name=qedit.DxtJpeg MaskNum=345 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Waterfall, right", "Name=qedit.DxtJpeg MaskNum=351 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Waterfall, horizontal, left", "Name=qedit.DxtJpeg MaskNum=352 BorderSoftness=50"))
        comboTrans.Items.Add(New CTransInfo("SMPTE Wipe - (Soft) Random", "Name=qedit.DxtJpeg MaskNum=352 BorderSoftness=50"))
        ' Index 0 is valid because the list has just been filled, so a transition is selected as
        ' soon as filling ends.
        comboTrans.SelectedIndex = 0
    End Sub

    'demo stuff
    Private Sub timerDemo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerDemo.Tick
        ' Each tick makes one random change: it either reorders an input stream or switches to a
        ' random scene. Both use the scene change time box as the duration argument.
        Try
            Dim rand As New Random
            ' rand.Next(2) returns 0 or 1, so each branch runs on about half of the ticks.
            If rand.Next(2) = 0 Then
                Dim cntInput As Integer
                m_objVideoMixer.GetInputStreamCount(cntInput)
                ' rand.Next(cntInput) gives an index from 0 to cntInput - 1, so with three inputs
                ' it is 0, 1 or 2. A count of 0 makes Next return 0.
                m_objVideoMixer.SetStreamOrder(rand.Next(cntInput), 0, 1, CInt(Fix(numericSceneChnageTime.Value)))
            Else
                Dim cntScenes As Integer
                m_objVideoMixer.GetSceneCount(cntScenes)
                Dim sceneDescription As String
                Dim sceneName As String
                ' The scene is picked by index, then selected by the name returned here. The
                ' description is fetched but not used.
                m_objVideoMixer.GetSceneInfo(rand.Next(cntScenes), sceneName, sceneDescription)
                ' Fix cuts the fraction before CInt rounds, so a value of 1500.7 is sent as 1500,
                ' not 1501.
                m_objVideoMixer.SelectScene2(sceneName, CInt(Fix(numericSceneChnageTime.Value)))
            End If
        Catch ex As Exception
            'just skip it -> if transition or scene is in progress
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the demo timer and swaps the button caption to match. The interval is read from the
    ''' box only when the demo starts, so changing the box while it runs has no effect until the
    ''' demo is restarted.
    ''' </summary>
    Private Sub buttonDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonDemo.Click
        If timerDemo.Enabled Then
            timerDemo.Enabled = False
            buttonDemo.Text = "Start Demo"
        Else
            ' The interval gives each change 5000 ms beyond its own duration. With a change time
            ' of 2000 the timer ticks every 7000 ms.
            timerDemo.Interval = CInt(Fix(numericSceneChnageTime.Value)) + 5000
            timerDemo.Enabled = True
            buttonDemo.Text = "Stop Demo"
        End If
    End Sub

    ''' <summary>
    ''' Switches the form between a narrow width ending at panelPreview and a wide width ending at
    ''' panelTemplate, and flips the arrows in the button caption to match. Nothing happens when no
    ''' character generator object exists.
    ''' </summary>
    Private Sub buttonCG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCG.Click
        If Not (m_objMLCharGen Is Nothing) Then
            ' The form counts as wide when its width passes panelTemplate's right edge. With the
            ' panel at X=600 and 300 wide, the edge is 900, so a width of 910 is wide and the form
            ' shrinks.
            If Me.Width > (panelTemplate.Location.X + panelTemplate.Width) Then
                Me.Width = panelPreview.Location.X + panelPreview.Width + 10
                Dim sCaption As String = buttonCG.Text
                sCaption = sCaption.Replace("<<", ">>")
                buttonCG.Text = sCaption
            Else
                Me.Width = (panelTemplate.Location.X + panelTemplate.Width) + 10
                Dim sCaption As String = buttonCG.Text
                sCaption = sCaption.Replace(">>", "<<")
                buttonCG.Text = sCaption
            End If
            Dim _location As Point = buttonCG.Location
            ' The button is kept 10 pixels from the new right edge: with a form width of 910 and a
            ' button width of 80, X becomes 820.
            _location.X = Me.Width - 10 - buttonCG.Width
            buttonCG.Location = _location
        End If
    End Sub

#Region "MLCharGen"

    ''' <summary>
    ''' Lists the configuration files in the given folder by name, then adds "&lt;Browse&gt;" as the
    ''' last item. The folder must exist, because GetFiles throws if it does not.
    ''' </summary>
    Private Sub FillFileLists(ByVal _sPath As String)
        comboBoxCGDemoFile.Items.Clear()
        'for each cconfiguration file
        Dim Dir As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(_sPath)
        Dim Files() As System.IO.FileInfo
        Dim TempFileInfo As System.IO.FileInfo
        ' Only file names go into the list. buttonCGLoad rebuilds the full path from m_sDemoPath,
        ' so the two must describe the same folder.
        Files = Dir.GetFiles("*.ml-cgc")
        For Each TempFileInfo In Files
            comboBoxCGDemoFile.Items.Add(TempFileInfo.Name)
        Next
        'add browse item
        comboBoxCGDemoFile.Items.Add("<Browse>")
        ' "<Browse>" has just been added, so the count is at least 1 here. The first item is
        ' selected (a file, or "<Browse>" if the folder has no matching files) and the folder is
        ' stored for loading and browsing.
        If comboBoxCGDemoFile.Items.Count > 0 Then
            comboBoxCGDemoFile.SelectedIndex = 0
            m_sDemoPath = _sPath
        End If
    End Sub

    ''' <summary>
    ''' Sets the demo checkbox and the file list from the registry, then enables the template panel,
    ''' the configuration button and the properties page button to match.
    ''' </summary>
    Private Sub UpdateDemoMode()
        ' A missing DemoMode value reads as 0, which means demo mode is off. A missing key reads as
        ' Nothing, which also becomes 0.
        Dim lDemoMode As Integer = CInt(Fix(If(Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\AlnoDex\MLCharGen", "DemoMode", 0), 0)))
        ' Any positive stored value checks the box. Zero or a negative value leaves it unchecked.
        ' Setting Checked here raises checkBoxCGDemo_CheckedChanged, whose focus test keeps this
        ' from being written back.
        checkBoxCGDemo.Checked = CBool(IIf(Fix(lDemoMode) > 0, True, False))
        ' A missing key makes GetValue return Nothing. In VB, Nothing compares equal to "", so the
        ' file list is not refilled, the same as for an empty value.
        Dim sDemoPath As String = CStr(Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\AlnoDex\MLCharGen", "DemoPath", ""))
        If sDemoPath <> "" Then
            FillFileLists(sDemoPath)
        End If
        ' The template panel is usable only outside demo mode and only when the file list has
        ' items.
        If checkBoxCGDemo.Checked = False AndAlso comboBoxCGDemoFile.Items.Count > 0 Then
            panelTemplate.Enabled = True
        Else
            panelTemplate.Enabled = False
        End If
        buttonCGConfig.Enabled = Not checkBoxCGDemo.Checked
        buttonCGShowPP.Enabled = Not checkBoxCGDemo.Checked
    End Sub

    ''' <summary>
    ''' Re-sends the current checked state of the four checkbox compositions by calling their
    ''' handlers directly. The handlers never read sender or e, so passing Nothing is harmless.
    ''' </summary>
    Private Sub UpdateCheckState()
        checkBoxCGLogo_CheckedChanged(Nothing, Nothing)
        checkBoxCGTitle_CheckedChanged(Nothing, Nothing)
        checkBoxCGStocks_CheckedChanged(Nothing, Nothing)
        checkBoxCGNews_CheckedChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Disables every composition control, then enables each one whose type appears among the
    ''' loaded compositions. A control with no matching composition stays disabled.
    ''' </summary>
    Private Sub UpdateCompositions()
        Try
            checkBoxCGLogo.Enabled = False
            checkBoxCGTitle.Enabled = False
            checkBoxCGStocks.Enabled = False
            checkBoxCGNews.Enabled = False
            buttonCGShowBanner.Enabled = False

            'check CG elements
            Dim iCount As Integer = 0
            ' If this call or any call in the loop throws, the catch ends the update quietly, and
            ' controls not yet enabled stay disabled.
            m_objMLCharGen.CompositionsGetCount(iCount)
            For i As Integer = 0 To iCount - 1
                Dim sCompName As String
                Dim sCompType As String
                ' Only the type is compared, and the name goes unused. Each comparison matches the
                ' exact string, so several compositions of one type just enable the same control
                ' again.
                m_objMLCharGen.CompositionsGetByIndex(i, sCompType, sCompName)

                'check name
                If sCompType = "logo" Then
                    checkBoxCGLogo.Enabled = True
                End If

                If sCompType = "title" Then
                    checkBoxCGTitle.Enabled = True
                End If

                If sCompType = "news" Then
                    checkBoxCGNews.Enabled = True
                End If

                If sCompType = "stocks-n-weather" Then
                    checkBoxCGStocks.Enabled = True
                End If
                'banner
                If sCompType = "banner" Then
                    buttonCGShowBanner.Enabled = True
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the generator's property page with this form's window handle passed as a 32-bit
    ''' integer. Any error is ignored.
    ''' </summary>
    Private Sub buttonCGShowPP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCGShowPP.Click
        Try
            m_objMLCharGen.ShowPropertiesPage(Me.Handle.ToInt32())
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves the demo mode setting, updates the template panel and the two buttons, and tells the
    ''' user to restart.
    ''' </summary>
    Private Sub checkBoxCGDemo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxCGDemo.CheckedChanged
        ' The box has focus only when the user changes it, so the Checked assignment in
        ' UpdateDemoMode neither writes to the registry nor shows the message.
        If checkBoxCGDemo.Focused Then
            ' IIf returns a boxed Integer, 1 or 0. UpdateDemoMode reads it back and treats any
            ' value above 0 as demo mode.
            Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\AlnoDex\MLCharGen", "DemoMode", IIf(checkBoxCGDemo.Checked, 1, 0))
            If checkBoxCGDemo.Checked = False AndAlso comboBoxCGDemoFile.Items.Count > 0 Then
                panelTemplate.Enabled = True
            Else
                panelTemplate.Enabled = False
            End If
            buttonCGConfig.Enabled = Not checkBoxCGDemo.Checked
            buttonCGShowPP.Enabled = Not checkBoxCGDemo.Checked
            MessageBox.Show("You need restart sample for changes to have effects", "AlnoDex Live Source Demo")
        End If
    End Sub

    Private Sub buttonCGLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCGLoad.Click
        Dim _sFilePatch As String = ""

        ' FillFileLists always adds "<Browse>" last, so any other selected index names a file in
        ' m_sDemoPath, and the last index opens the file dialog.
        If comboBoxCGDemoFile.SelectedIndex <> comboBoxCGDemoFile.Items.Count - 1 Then
            _sFilePatch = CStr(m_sDemoPath & "\" & comboBoxCGDemoFile.SelectedItem)
        Else
            Dim _dlgOpen As New OpenFileDialog
            ' One filter entry matches both the .ml-cgc and .ml-cgs extensions, though its label
            ' names only the first.
            _dlgOpen.Filter = "AlnoDex CG Config File (*.ml-cgc)|*.ml-cgc;*.ml-cgs"
            If _dlgOpen.ShowDialog(Me) = DialogResult.OK Then
                _sFilePatch = _dlgOpen.FileName
            End If
        End If

        ' A cancelled dialog leaves the path empty, so nothing is loaded and the current
        ' compositions stay as they are.
        If _sFilePatch <> "" Then
            Try
                ' After a successful load, UpdateCompositions runs before the display handlers. A
                ' handler that fails disables its checkbox, and running the handlers afterwards
                ' keeps that from being re-enabled. If the load throws, none of the later steps
                ' run.
                m_objMLCharGen.CompositionsLoadAll(_sFilePatch, 0)
                'update composition list
                UpdateCompositions()
                'update check state
                checkBoxCGLogo_CheckedChanged(sender, e)
                checkBoxCGTitle_CheckedChanged(sender, e)
                checkBoxCGStocks_CheckedChanged(sender, e)
                checkBoxCGNews_CheckedChanged(sender, e)
                'update config window
                m_formCG.UpdateList()
                m_formCG.UpdateCompositionsList()
            Catch ex As Exception
                ' ex.ToString() puts the exception type, message and stack trace into the message
                ' box.
                MessageBox.Show("Error load configuration file:" & ex.ToString(), "AlnoDex CG Demo")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the logo composition with no properties text, just as DisplayCGComposition
    ''' does for the other checkboxes.
    ''' </summary>
    Private Sub checkBoxCGLogo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxCGLogo.CheckedChanged
        Try
            Dim _val As Double = CDbl(numericEnterTime.Value)
            If Not checkBoxCGLogo.Checked Then
                _val *= -1
            End If
            ' With an enter time of 500 and the box unchecked, the third argument is -500 (hide),
            ' while the last argument stays 500.
            m_objMLCharGen.CompositionsDisplay("logo", "", _val, 0, CDbl(numericEnterTime.Value))
        Catch ex As Exception
            ' A failure disables the box. It stays disabled until the next UpdateCompositions
            ' re-enables it after a load.
            checkBoxCGLogo.Enabled = False
        End Try
    End Sub

    Private Sub checkBoxCGTitle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxCGTitle.CheckedChanged
        ' An empty title sends no text override. Otherwise the text goes as title::text='...'.
        ' The text is sent on every call, so calling this again updates it without changing
        ' visibility.
        Dim sCGText As String = textBoxTitle.Text
        If sCGText <> "" Then
            sCGText = "title::text='" & sCGText & "'"
        End If
        ' With the text Hello, the properties string is title::text='Hello'. With an empty box it
        ' is "", and only visibility is sent.
        DisplayCGComposition("title", sCGText, checkBoxCGTitle)
    End Sub

    Private Sub checkBoxCGStocks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxCGStocks.CheckedChanged
        ' No properties text is sent, so content set earlier through the stocks or weather browse
        ' buttons is not resent here.
        DisplayCGComposition("stocks-n-weather", "", checkBoxCGStocks)
    End Sub

    Private Sub checkBoxCGNews_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkBoxCGNews.CheckedChanged
        DisplayCGComposition("news", "", checkBoxCGNews)
    End Sub

    ''' <summary>
    ''' Shows or hides a composition with the given properties text as its checkbox says: the sign
    ''' of the enter time carries show or hide, as in checkBoxCGLogo_CheckedChanged. A failure
    ''' disables the checkbox.
    ''' </summary>
    Private Sub DisplayCGComposition(ByVal sComposition As String, ByVal sProps As String, ByVal checkBoxComp As CheckBox)
        Try
            Dim _val As Double = CDbl(numericEnterTime.Value)
            If Not checkBoxComp.Checked Then
                _val *= -1
            End If
            ' Only the third argument carries the sign. The fourth, 0, and the fifth, the plain
            ' enter time, stay the same whether the composition is shown or hidden.
            m_objMLCharGen.CompositionsDisplay(sComposition, sProps, _val, 0, CDbl(numericEnterTime.Value))
        Catch ex As Exception
            checkBoxComp.Enabled = False
        End Try
    End Sub

    Private Sub buttonCGShowBanner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCGShowBanner.Click
        Try
            ' Newlines become <br/> before carriage returns are dropped, so a CR-LF pair gives a
            ' single <br/>. Tabs become <tab/>.
            Dim sContent As String = textBoxBannerContent.Text
            sContent = sContent.Replace(vbLf, "<br/>")
            sContent = sContent.Replace(vbCr, "")
            sContent = sContent.Replace(vbTab, "<tab/>")
            ' With the title A and the content x, CR-LF, y, the string is banner-title::text='A'
            ' banner-content::text='x<br/>y'. Unlike the other compositions, the banner gets the
            ' show time as its fourth argument instead of 0.
            Dim sCGText As String = "banner-title::text='" & textBoxBannerTitle.Text & "' banner-content::text='" & sContent & "'"
            ' The banner is always shown (a positive enter time) and leaves after the show time.
            m_objMLCharGen.CompositionsDisplay("banner", sCGText, CDbl(numericEnterTime.Value), CDbl(numericShowTime.Value), CDbl(numericEnterTime.Value))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub buttonCGChangeTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCGChangeTitle.Click
        ' Re-running the title handler sends the new text and keeps the current checked state.
        checkBoxCGTitle_CheckedChanged(sender, e)
    End Sub

    Private Sub buttonCGBrowseWeather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCGBrowseWeather.Click
        ' Weather and stocks both go to the "stocks-n-weather" composition.
        BrowseCGContent("stocks-n-weather", "weather", checkBoxCGStocks)
    End Sub

    Private Sub buttonCGBrowseStocks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCGBrowseStocks.Click
        ' Stocks content goes to the same composition and checkbox as weather, with "stocks" as
        ' the part name.
        BrowseCGContent("stocks-n-weather", "stocks", checkBoxCGStocks)
    End Sub

    Private Sub buttonCGBrowseNews_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCGBrowseNews.Click
        ' News content uses "news" as both the composition and the part name.
        BrowseCGContent("news", "news", checkBoxCGNews)
    End Sub

    ''' <summary>
    ''' Sends a text file to a composition as the content of its part, shown or hidden as the
    ''' composition's checkbox says.
    ''' </summary>
    Private Sub BrowseCGContent(ByVal sComposition As String, ByVal sPart As String, ByVal checkBoxComp As CheckBox)
        Dim _dlgOpen As New OpenFileDialog
        ' The dialog opens in the demo folder that FillFileLists last stored.
        _dlgOpen.InitialDirectory = m_sDemoPath
        _dlgOpen.Filter = "Text Files (*.txt)|*.txt"
        If _dlgOpen.ShowDialog(Me) = DialogResult.OK Then
            ' Choosing a.txt in folder F with part weather sends weather::content='F\a.txt'. The
            ' full path goes in, not the file's text. A cancelled dialog sends nothing.
            DisplayCGComposition(sComposition, sPart & "::content='" & _dlgOpen.FileName & "'", checkBoxComp)
        End If
    End Sub

    ''' <summary>
    ''' Opens the CG window on the one character generator of this form, then refreshes its lists.
    ''' </summary>
    Private Sub buttonCGConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCGConfig.Click
        ' The generator is handed over on every click, so the window always works on the object
        ' this form currently holds.
        m_formCG.m_pMLCharGen = m_objMLCharGen
        ' Hiding first lets the window be shown again with this form as owner.
        m_formCG.Hide()
        ' Showing with Me as owner keeps the window tied to this form.
        m_formCG.Show(Me)
        ' The lists are refreshed after the window is shown, so they reflect the generator just
        ' handed over.
        m_formCG.UpdateList()
        m_formCG.UpdateCompositionsList()
    End Sub
#End Region

End Class
