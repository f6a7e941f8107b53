' Declares the state behind the mixer's main window: Windows Forms controls for inputs, scenes,
' rectangles, outputs, audio and banner text, and a GDI handle-release import. It also holds the
' COM mixer object with its mixer and scene interfaces, one object per output type, a
' character-generator object, several child forms, and fields that track a source or target
' rectangle for a stream. The Imports lines bring in the COM type libraries whose classes these
' fields use. No field has an initializer, so each starts as Nothing, False, 0 or an empty
' Rectangle until assigned.
Imports VelneLor
Imports MGDECKLINKLib
Imports DVCAPTURELib
Imports MLCAPTUREASFLib
Imports AVICAPTURELib
Imports RTMPCAPTURELib
Imports MLCHARGENLib

Partial Public Class Form1

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Releases a GDI object handle, for example a bitmap handle from Bitmap.GetHbitmap. The
    ''' garbage collector does not free such handles, so each one created needs one matching call or
    ''' the process leaks GDI handles. It returns True on success.
    ''' </summary>
    Public Declare Function DeleteObject Lib "gdi32.dll" (ByVal hObject As IntPtr) As Boolean
    Private m_sFileName As String

    ''' <summary>
    ''' Fields declared WithEvents can be named in Handles clauses. Assigning a new control to such
    ''' a field moves those handlers to it. Plain fields such as panelInputs cannot be the target of
    ''' a Handles clause.
    ''' </summary>
    Private WithEvents panelPreview As System.Windows.Forms.Panel
    Private WithEvents panelStream1 As System.Windows.Forms.Panel
    Private WithEvents panelStream2 As System.Windows.Forms.Panel
    Private panelInputs As System.Windows.Forms.Panel
    Private WithEvents buttonAdd As System.Windows.Forms.Button
    Private WithEvents buttonApply As System.Windows.Forms.Button
    Private columnVidDevice As System.Windows.Forms.ColumnHeader
    Private columnRes As System.Windows.Forms.ColumnHeader
    Private label5 As System.Windows.Forms.Label
    Private imageList1 As System.Windows.Forms.ImageList
    Private WithEvents buttonConfig As System.Windows.Forms.Button
    Private WithEvents listDevices As System.Windows.Forms.ListView
    Private WithEvents buttonRemoveAll As System.Windows.Forms.Button
    Private comboVidInputs As System.Windows.Forms.ComboBox
    Private columnNo As System.Windows.Forms.ColumnHeader
    Private WithEvents buttonRemove As System.Windows.Forms.Button
    ''' <summary>
    ''' Four input slots, numbered 1 to 4, each get a WithEvents panel and check box here and a pair
    ''' of left and right level labels further down. Declaration order, such as 4 before 3, has no
    ''' effect.
    ''' </summary>
    Private WithEvents checkStream1 As System.Windows.Forms.CheckBox
    Private WithEvents checkStream2 As System.Windows.Forms.CheckBox
    Private WithEvents checkStream4 As System.Windows.Forms.CheckBox
    Private WithEvents checkStream3 As System.Windows.Forms.CheckBox
    Private WithEvents panelStream4 As System.Windows.Forms.Panel
    Private WithEvents panelStream3 As System.Windows.Forms.Panel
    Private columnHeader1 As System.Windows.Forms.ColumnHeader
    Private columnHeader2 As System.Windows.Forms.ColumnHeader
    Private columnHeader3 As System.Windows.Forms.ColumnHeader
    Private WithEvents buttonAddRect As System.Windows.Forms.Button
    Private WithEvents buttonRemoveRect As System.Windows.Forms.Button
    Private labelHelp As System.Windows.Forms.Label
    Private columnHeader0 As System.Windows.Forms.ColumnHeader
    Private labelSrcRect As System.Windows.Forms.Label
    Private labelDstRect As System.Windows.Forms.Label
    Private WithEvents buttonAddScene As System.Windows.Forms.Button
    Private columnHeaderName As System.Windows.Forms.ColumnHeader
    Private columnHeaderDesc As System.Windows.Forms.ColumnHeader
    Private WithEvents listRects As System.Windows.Forms.ListView
    Private WithEvents buttonRemoveScene As System.Windows.Forms.Button
    Private WithEvents buttonApplyScene As System.Windows.Forms.Button
    Private WithEvents listScene As System.Windows.Forms.ListView
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers can update controls
    ''' directly. A handler that runs longer than the interval delays the next tick rather than
    ''' overlapping it.
    ''' </summary>
    Private WithEvents timerStart As System.Windows.Forms.Timer
    ''' <summary>
    ''' Each ColorDialog keeps its own Color between ShowDialog calls. Keeping separate dialogs for
    ''' borders, text, key and background means each remembers only its own last choice.
    ''' </summary>
    Private colorBorders As System.Windows.Forms.ColorDialog
    Private fontDialogText As System.Windows.Forms.FontDialog
    Private colorDialogText As System.Windows.Forms.ColorDialog
    Private openFileImage As System.Windows.Forms.OpenFileDialog
    Private colorDialogKey As System.Windows.Forms.ColorDialog
    Private WithEvents buttonCG As System.Windows.Forms.Button
    Private WithEvents buttonAddFile As System.Windows.Forms.Button
    Private textBoxFile As System.Windows.Forms.TextBox
    Private WithEvents buttonClose As System.Windows.Forms.Button
    Private label14 As System.Windows.Forms.Label
    Private WithEvents checkBoxHTTP As System.Windows.Forms.CheckBox
    Private label30 As System.Windows.Forms.Label
    Private textServerURL As System.Windows.Forms.TextBox
    Private WithEvents checkBoxMMS As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal clamped to Minimum..Maximum, so reading it as a port or
    ''' bitrate needs a conversion to an integer type.
    ''' </summary>
    Private numericPort As System.Windows.Forms.NumericUpDown
    Private label33 As System.Windows.Forms.Label
    Private numericBitrate As System.Windows.Forms.NumericUpDown
    Private label32 As System.Windows.Forms.Label
    ''' <summary>
    ''' TrackBar.Value must stay within Minimum..Maximum or setting it throws
    ''' ArgumentOutOfRangeException. Setting it from code raises ValueChanged but not Scroll, so
    ''' Scroll alone separates user drags from programmatic updates.
    ''' </summary>
    Private WithEvents trackBarFilePos As System.Windows.Forms.TrackBar
    Private WithEvents buttonRewind As System.Windows.Forms.Button
    Private WithEvents buttonChangeName As System.Windows.Forms.Button
    Private WithEvents buttonPlayPause As System.Windows.Forms.Button
    Private WithEvents timerPos As System.Windows.Forms.Timer
    Private WithEvents buttonBrowse As System.Windows.Forms.Button
    Private openFileSource As System.Windows.Forms.OpenFileDialog
    Private WithEvents checkBoxLoop As System.Windows.Forms.CheckBox
    Private WithEvents buttonChroma As System.Windows.Forms.Button
    Private labelMainLevelL As System.Windows.Forms.Label
    Private labelMainLevelR As System.Windows.Forms.Label
    Private label35 As System.Windows.Forms.Label
    Private label34 As System.Windows.Forms.Label
    Private label17 As System.Windows.Forms.Label
    Private comboAudInputs As System.Windows.Forms.ComboBox
    Private columnAudDevice As System.Windows.Forms.ColumnHeader
    Private WithEvents timerAudioLevel_n_BuffStat As System.Windows.Forms.Timer
    Private labelLevelR1 As System.Windows.Forms.Label
    Private labelLevelL1 As System.Windows.Forms.Label
    Private labelLevelR2 As System.Windows.Forms.Label
    Private labelLevelL2 As System.Windows.Forms.Label
    Private labelLevelR4 As System.Windows.Forms.Label
    Private labelLevelL4 As System.Windows.Forms.Label
    Private labelLevelR3 As System.Windows.Forms.Label
    Private labelLevelL3 As System.Windows.Forms.Label
    Private WithEvents buttonAudioMixer As System.Windows.Forms.Button
    Private WithEvents buttonChangeRect As System.Windows.Forms.Button
    Private label1 As System.Windows.Forms.Label
    Private numericSceneChnageTime As System.Windows.Forms.NumericUpDown
    Private label2 As System.Windows.Forms.Label
    Private groupBoxBackground As System.Windows.Forms.GroupBox
    Private WithEvents buttonBackgroundBrowse As System.Windows.Forms.Button
    ''' <summary>
    ''' Radio buttons sharing one container are mutually exclusive. A switch raises CheckedChanged
    ''' on both the cleared and the newly checked button, so a shared handler should act only when
    ''' Checked is True.
    ''' </summary>
    Private WithEvents radioBGPicture As System.Windows.Forms.RadioButton
    Private WithEvents radioBGColor As System.Windows.Forms.RadioButton
    Private WithEvents radioBGNone As System.Windows.Forms.RadioButton
    Private groupInputStreamProps As System.Windows.Forms.GroupBox
    Private colorBackground As System.Windows.Forms.ColorDialog
    Private openFileBackground As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Unlike most labels here, this one is declared WithEvents, so its events, such as clicks, can
    ''' be handled.
    ''' </summary>
    Private WithEvents labelBackgroundColor As System.Windows.Forms.Label
    Private WithEvents buttonStreamUp As System.Windows.Forms.Button
    Private WithEvents buttonStreamDown As System.Windows.Forms.Button
    Private checkBoxRearrangeScene As System.Windows.Forms.CheckBox
    Private WithEvents checkBoxAudio As System.Windows.Forms.CheckBox
    Private labelPosCur As System.Windows.Forms.Label
    Private WithEvents trackBarAudio As System.Windows.Forms.TrackBar
    Private labelAudioVolume As System.Windows.Forms.Label
    Private panelAudio As System.Windows.Forms.Panel
    Private WithEvents checkKeepAspect As System.Windows.Forms.CheckBox
    Private label3 As System.Windows.Forms.Label
    Private comboBoxSinks As System.Windows.Forms.ComboBox
    Private WithEvents buttonAddSink As System.Windows.Forms.Button
    Private label4 As System.Windows.Forms.Label
    Private WithEvents checkBoxWMVFile As System.Windows.Forms.CheckBox
    Private textBoxWMVFile As System.Windows.Forms.TextBox
    Private saveFileWMV As System.Windows.Forms.SaveFileDialog
    Private labelOutput As System.Windows.Forms.Label
    Private labelOutputWMV As System.Windows.Forms.Label
    Private menuStrip1 As System.Windows.Forms.MenuStrip
    Private fileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private helpToolStripMenuHelp As System.Windows.Forms.ToolStripMenuItem
    Private groupBox4 As System.Windows.Forms.GroupBox
    Private comboTrans As System.Windows.Forms.ComboBox
    Private comboBoxTransTo As System.Windows.Forms.ComboBox
    Private labelTransFrom As System.Windows.Forms.Label
    Private label7 As System.Windows.Forms.Label
    Private checkBothTrans As System.Windows.Forms.CheckBox
    Private columnHeaderHotKey As System.Windows.Forms.ColumnHeader
    Private textBoxProfile As System.Windows.Forms.TextBox
    Private openFileProfile As System.Windows.Forms.OpenFileDialog
    Private textBoxDV As System.Windows.Forms.TextBox
    Private labelOutputDV As System.Windows.Forms.Label
    Private saveFileDV As System.Windows.Forms.SaveFileDialog
    Private labelShortcut As System.Windows.Forms.Label
    Private label13 As System.Windows.Forms.Label
    Private label6 As System.Windows.Forms.Label
    Private label8 As System.Windows.Forms.Label
    Private panel2 As System.Windows.Forms.Panel
    Private panel1 As System.Windows.Forms.Panel
    Private panel3 As System.Windows.Forms.Panel
    Private label9 As System.Windows.Forms.Label
    Private panel4 As System.Windows.Forms.Panel
    Private panel5 As System.Windows.Forms.Panel
    Private panelFiles As System.Windows.Forms.Panel
    Private labelFileName As System.Windows.Forms.Label
    Private textBoxRTMPLink As System.Windows.Forms.TextBox
    Private label15 As System.Windows.Forms.Label
    Private labelOutRTMP As System.Windows.Forms.Label
    Private panel6 As System.Windows.Forms.Panel
    Private label18 As System.Windows.Forms.Label
    Private panelTemplate As System.Windows.Forms.Panel
    Private labelWarn As System.Windows.Forms.Label
    Private label19 As System.Windows.Forms.Label
    Private numericEnterTime As System.Windows.Forms.NumericUpDown
    Private label20 As System.Windows.Forms.Label
    Private label21 As System.Windows.Forms.Label
    Private numericShowTime As System.Windows.Forms.NumericUpDown
    Private label22 As System.Windows.Forms.Label
    Private textBoxBannerContent As System.Windows.Forms.TextBox
    Private label23 As System.Windows.Forms.Label
    Private textBoxBannerTitle As System.Windows.Forms.TextBox
    Private label24 As System.Windows.Forms.Label
    Private label25 As System.Windows.Forms.Label
    Private WithEvents checkBoxCGStocks As System.Windows.Forms.CheckBox
    Private WithEvents buttonCGChangeTitle As System.Windows.Forms.Button
    Private textBoxTitle As System.Windows.Forms.TextBox
    Private WithEvents checkBoxCGTitle As System.Windows.Forms.CheckBox
    Private WithEvents checkBoxCGLogo As System.Windows.Forms.CheckBox
    Private panel7 As System.Windows.Forms.Panel
    Private label26 As System.Windows.Forms.Label
    Private label27 As System.Windows.Forms.Label
    Private comboBoxCGDemoFile As System.Windows.Forms.ComboBox
    Private label28 As System.Windows.Forms.Label
    Private WithEvents checkBoxAVIMJPEG As System.Windows.Forms.CheckBox
    Private WithEvents buttonMJPGBrowse As System.Windows.Forms.Button
    Private textBoxMJPEG As System.Windows.Forms.TextBox
    Private labelOutputMJPEG As System.Windows.Forms.Label
    Private WithEvents checkBoxUseAudio As System.Windows.Forms.CheckBox
    Private labelOutBuffers As System.Windows.Forms.Label
    Private WithEvents timerDLOutput As System.Windows.Forms.Timer
    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#End Region

    ''' <summary>
    ''' The mixer's COM coclass, together with its mixer and scene interfaces in the next fields.
    ''' All three are Nothing until assigned, so any member access before that raises
    ''' NullReferenceException.
    ''' </summary>
    Private m_objVideoMixer As CoIxteVexClass

    Private m_pMLVideoMixer As IMLVideoMixer

    Private m_pMLVideoMixerScene As IMLVideoMixerScene

    ''' <summary>
    ''' Each output type has its own field and COM class from the libraries imported above. A value
    ''' of Nothing means that output object has not been created.
    ''' </summary>
    Private m_objDLCapture As CoDeckLinkSinkClass

    Private m_objDVCapture As CoDVTapeCaptureClass
    Private m_objASFCapture As CoMLCaptureASFClass
    Private m_objDVFileCapture As CoDVFileCaptureClass
    Private m_objAVIFileCapture As CoAVICaptureClass
    Private m_objRTMPCapture As CoRTMPCaptureClass
    ''' <summary>
    ''' Each child form field stays Nothing until Form1_Load creates its form. The child forms hide
    ''' instead of closing when the user closes them, so the same instance is shown again.
    ''' </summary>
    Private m_formChroma As FormChromaKey
    Private m_formAudMixer As FormAudMixer
    Private m_formMixRect As FormMixRect
    Private m_formAddFile As FormChangeStream
    ''' <summary>
    ''' The flag and rectangle pairs record a source rectangle and a target rectangle, with
    ''' m_nStream holding a stream index that starts at 0. Rectangle is a value type, so changing a
    ''' copy read from m_rcSource or m_rcTarget has no effect until it is assigned back.
    ''' </summary>
    Private m_bSourceRect As Boolean
    Private m_nStream As Integer
    ''' <summary>
    ''' Holds a Panel reference that starts as Nothing. Assigning it shares the control rather than
    ''' copying it, because Panel is a reference type.
    ''' </summary>
    Private m_panelCapture As Panel
    Private m_rcSource As Rectangle
    Private m_bTargetRect As Boolean
    Private m_rcTarget As Rectangle

    ''' <summary>
    ''' Character-generator COM object from MLCHARGENLib; it stays Nothing until assigned, like the
    ''' other COM fields.
    ''' </summary>
    Private m_objMLCharGen As CoMLCharGenClass
    Private m_formCG As FormCG
    ''' <summary>
    ''' A path string that starts as Nothing, not an empty string, until assigned.
    ''' </summary>
    Private m_sDemoPath As String

End Class
