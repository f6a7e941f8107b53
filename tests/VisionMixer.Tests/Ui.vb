Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Drives the program's forms as a user would: each test body runs on a UI thread of its own, forms are shown (so
''' their Load runs), controls are clicked and set, and the modal dialogs that the code opens are handled and closed by
''' a timer on that thread.
''' </summary>
Friend Module Ui

    Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>The first failure inside a dialog handler or a message loop of the running test.</summary>
    Private s_error As Exception

    ''' <summary>Runs the body on a new STA thread; forms left open are disposed; exceptions come back here.</summary>
    Public Sub Run(ByVal body As Action)
        Dim err As Exception = Nothing
        s_error = Nothing
        Dim onThreadException As ThreadExceptionEventHandler = Sub(s, e) Fail(e.Exception)
        Dim thread As New Thread(
            Sub()
                AddHandler Application.ThreadException, onThreadException
                Try
                    body()
                Catch ex As Exception
                    err = ex
                Finally
                    For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        form.Dispose()
                    Next
                    RemoveHandler Application.ThreadException, onThreadException
                End Try
            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        If Not thread.Join(TimeSpan.FromSeconds(60)) Then
            Throw New TimeoutException("The UI thread did not finish (a dialog left open?)")
        End If
        ' The fonts and images the forms leave behind are freed now, while no UI thread runs: libgdiplus aborts the
        ' process when it frees them at exit, after it has shut down.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        If s_error IsNot Nothing Then err = s_error
        If err IsNot Nothing Then ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    Private Sub Fail(ByVal ex As Exception)
        If s_error Is Nothing Then s_error = ex
    End Sub

    ''' <summary>Shows the form, which runs its Load, and lets it process its messages.</summary>
    Public Function Show(Of T As Form)(ByVal form As T) As T
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Processes messages (timers included) for the given time.</summary>
    Public Sub Wait(ByVal milliseconds As Integer)
        Dim [end] As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While DateTime.Now < [end]
    End Sub

    ''' <summary>Processes messages until the condition holds; fails after 10 s.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim [end] As DateTime = DateTime.Now.AddSeconds(10)
        While Not condition()
            If DateTime.Now > [end] Then Throw New TimeoutException("Waited 10 s in vain")
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>The modal dialog that is open now, or Nothing.</summary>
    Public Function OpenDialog() As Form
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) Not f.InvokeRequired AndAlso f.Modal AndAlso f.Visible)
    End Function

    ''' <summary>
    ''' Handles the next modal dialog that the code opens (one not open yet): once it shows, handle gets it and must close
    ''' it (see Accept, Answer). If handle throws, the dialog is closed and the test fails with that exception.
    ''' </summary>
    Public Sub OnNextDialog(ByVal handle As Action(Of Form))
        Dim before As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(f) Not f.InvokeRequired AndAlso f.Modal AndAlso f.Visible).ToList()
        Dim timer As New System.Windows.Forms.Timer()
        timer.Interval = 50
        AddHandler timer.Tick,
            Sub(s, e)
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) Not f.InvokeRequired AndAlso f.Modal AndAlso f.Visible AndAlso Not before.Contains(f))
                If dialog Is Nothing Then Return
                timer.Dispose()
                Try
                    handle(dialog)
                Catch ex As Exception
                    Fail(New InvalidOperationException("Handling the dialog '" & dialog.Text & "' failed", ex))
                    dialog.Close()
                End Try
            End Sub
        timer.Start()
    End Sub

    ''' <summary>Runs the action, handles the dialog it opens with handle and returns the text the dialog showed.</summary>
    Public Function WhileDialog(ByVal action As Action, ByVal handle As Action(Of Form)) As String
        Dim shown As String = Nothing
        Dim dialog As Form = Nothing
        OnNextDialog(Sub(d)
                         dialog = d
                         shown = Text(d)
                         handle(d)
                     End Sub)
        action()
        WaitFor(Function() dialog IsNot Nothing AndAlso (dialog.IsDisposed OrElse Not dialog.Visible))
        Return shown
    End Function

    ''' <summary>Clicks the dialog's default button (OK, Save, ...).</summary>
    Public Sub Accept(ByVal dialog As Form)
        dialog.AcceptButton.PerformClick()
    End Sub

    ''' <summary>Clicks the button with the given text (such as a message box's "Yes", "No", "Cancel").</summary>
    Public Sub Answer(ByVal dialog As Form, ByVal buttonText As String)
        AllControls(dialog).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = buttonText).PerformClick()
    End Sub

    ''' <summary>A message box's text (Mono draws it itself) or the texts of a dialog's controls.</summary>
    Public Function Text(ByVal dialog As Form) As String
        Dim field As FieldInfo = dialog.GetType().GetField("msgbox_text", Flags)
        If field IsNot Nothing Then Return CStr(field.GetValue(dialog))
        Return dialog.Text & vbLf & String.Join(vbLf, AllControls(dialog).Select(Function(c) c.Text))
    End Function

    ''' <summary>
    ''' Types the full path into a file dialog (Mono's own) and accepts it. The dialog is first taken to a folder that
    ''' stays and holds no pictures, since Mono starts in the last folder any program used, which may be gone, and makes
    ''' thumbnails of pictures on a thread that can outlive the dialog and bring the process down.
    ''' </summary>
    Public Sub ChooseFile(ByVal fileDialog As Form, ByVal path As String)
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "file-dialog-tests")).FullName
        Dim view As Object = Field(Of Object)(Field(Of Object)(fileDialog, "owner"), "mwfFileView")
        view.GetType().GetMethod("ChangeDirectory", Flags, Nothing, {GetType(Object), GetType(String)}, Nothing).Invoke(view, {Nothing, folder})
        fileDialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
        Accept(fileDialog)
    End Sub

    Public Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Private Function FindField(ByVal type As Type, ByVal name As String) As FieldInfo
        While type IsNot Nothing
            ' A WithEvents field of Visual Basic is stored as _name.
            Dim field As FieldInfo = If(type.GetField(name, Flags Or BindingFlags.DeclaredOnly), type.GetField("_" & name, Flags Or BindingFlags.DeclaredOnly))
            If field IsNot Nothing Then Return field
            type = type.BaseType
        End While
        Throw New MissingFieldException(name)
    End Function

    ''' <summary>A private field of the object, such as a form's control.</summary>
    Public Function Field(Of T)(ByVal obj As Object, ByVal name As String) As T
        Return CType(FindField(obj.GetType(), name).GetValue(obj), T)
    End Function

    Public Sub SetField(ByVal obj As Object, ByVal name As String, ByVal value As Object)
        FindField(obj.GetType(), name).SetValue(obj, value)
    End Sub

    ''' <summary>Calls a private method of the object (the first of that name with as many parameters).</summary>
    Public Function [Call](ByVal obj As Object, ByVal name As String, ByVal ParamArray args As Object()) As Object
        Dim method As MethodInfo = obj.GetType().GetMethods(Flags).First(Function(m) m.Name = name AndAlso m.GetParameters().Length = args.Length)
        Try
            Return method.Invoke(obj, args)
        Catch ex As TargetInvocationException
            ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            Return Nothing
        End Try
    End Function

    ''' <summary>Raises a control's event the way its own input handling does, e.g. Raise(trackBar, "OnScroll", EventArgs.Empty).</summary>
    Public Sub Raise(ByVal control As Control, ByVal onMethod As String, ByVal e As EventArgs)
        control.GetType().GetMethod(onMethod, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Type() {e.GetType()}, Nothing).Invoke(control, New Object() {e})
    End Sub

    ''' <summary>A mouse event at the point, as MouseDown/Move/Up pass it.</summary>
    Public Sub Mouse(ByVal control As Control, ByVal onMethod As String, ByVal x As Integer, ByVal y As Integer)
        Raise(control, onMethod, New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub

    ''' <summary>Presses a key combination as the form's command-key processing sees it; True when handled.</summary>
    Public Function Key(ByVal form As Form, ByVal keyData As Keys) As Boolean
        Dim msg As Message = Message.Create(form.Handle, &H104, CType(keyData And Keys.KeyCode, IntPtr), IntPtr.Zero)
        Dim method As MethodInfo = form.GetType().GetMethod("ProcessCmdKey", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return CBool(method.Invoke(form, New Object() {msg, keyData}))
    End Function
End Module
