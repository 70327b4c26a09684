''' <summary>
''' Runs the programs' forms on one UI thread for the tests and answers the modal dialogs they open
''' (message boxes, file and folder dialogs, input boxes and the programs' own dialogs), so that no
''' test waits for a person.
''' </summary>
Public Module Gui
    Private host As Control
    Private ReadOnly answers As New Queue(Of Object)
    Private ReadOnly handled As New HashSet(Of Form)
    ''' <summary>The text of every message box answered, in order.</summary>
    Public ReadOnly Said As New List(Of String)
    ''' <summary>Exceptions that reached the UI thread's message loop unhandled.</summary>
    Public ReadOnly Errors As New List(Of Exception)

    Private Sub StartUi()
        If host IsNot Nothing Then Exit Sub
        Dim ready As New Threading.ManualResetEvent(False)
        Dim t As New Threading.Thread(
            Sub()
                AddHandler Application.ThreadException, Sub(o, e) Errors.Add(e.Exception)
                host = New Control
                host.CreateControl()
                Dim h = host.Handle
                Dim tm As New Timer With {.Interval = 40}
                AddHandler tm.Tick, AddressOf Tick
                tm.Start()
                ready.Set()
                Application.Run()
            End Sub)
        t.IsBackground = True
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>Runs the code on the UI thread and waits for it; its exceptions reach the caller.</summary>
    Public Sub [Do](ByVal a As Action)
        StartUi()
        host.Invoke(a)
    End Sub

    Public Function Run(Of T)(ByVal f As Func(Of T)) As T
        StartUi()
        Return CType(host.Invoke(f), T)
    End Function

    ''' <summary>
    ''' Queues answers for the next modal dialogs, in order: a DialogResult for a message box, a path
    ''' (or several, as a String array) for a file or folder dialog, a String for an input box, or an
    ''' Action(Of Form) for any other dialog. Without an answer a message box gets its first button and
    ''' any other dialog is cancelled.
    ''' </summary>
    Public Sub Answer(ByVal ParamArray replies() As Object)
        SyncLock answers
            For Each r In replies
                answers.Enqueue(r)
            Next
        End SyncLock
    End Sub

    Public Sub Reset()
        SyncLock answers
            answers.Clear()
        End SyncLock
        Said.Clear()
        Errors.Clear()
    End Sub

    ''' <summary>The default instance of a form of a program (My.Forms), made on the UI thread.</summary>
    Public Function DefaultForm(Of T As Form)() As T
        Return Run(Function()
                       Dim myProject = GetType(T).Assembly.GetTypes().First(Function(x) x.FullName = "My.MyProject" OrElse x.FullName.EndsWith(".My.MyProject"))
                       Dim forms = myProject.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
                       Return CType(forms.GetType().GetProperty(GetType(T).Name).GetValue(forms), T)
                   End Function)
    End Function

    Private Function NextAnswer() As Object
        SyncLock answers
            If answers.Count = 0 Then Return Nothing
            Return answers.Dequeue()
        End SyncLock
    End Function

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        Dim open = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible AndAlso Not handled.Contains(f)).ToList()
        handled.RemoveWhere(Function(f) f.IsDisposed OrElse Not f.Visible)
        If open.Count = 0 Then Exit Sub
        Dim form = open.Last()
        handled.Add(form)
        AddHandler form.VisibleChanged, AddressOf Hidden
        Dim reply = NextAnswer()
        Dim typeName = form.GetType().FullName
        If typeName.EndsWith("MessageBoxForm") Then
            Said.Add(CStr(Field(form, "msgbox_text")))
            Console.WriteLine("MessageBox: " & Said.Last())
            If TypeOf reply Is DialogResult Then
                form.DialogResult = CType(reply, DialogResult)
            Else
                CType(Field(form, "buttons"), Button())(0).PerformClick()
            End If
        ElseIf typeName.EndsWith("DialogForm") AndAlso Not TypeOf reply Is Action(Of Form) Then
            Dim dlg = Field(form, "owner")
            Dim paths As String() = If(TypeOf reply Is String, {CStr(reply)}, TryCast(reply, String()))
            If TypeOf dlg Is ColorDialog AndAlso TypeOf reply Is System.Drawing.Color Then
                CType(dlg, ColorDialog).Color = CType(reply, System.Drawing.Color) : form.DialogResult = DialogResult.OK
            ElseIf paths Is Nothing Then
                form.DialogResult = DialogResult.Cancel
            ElseIf TypeOf dlg Is FolderBrowserDialog Then
                SetField(dlg, "selectedPath", paths(0))
                SetField(dlg, "old_selectedPath", paths(0))
                form.DialogResult = DialogResult.OK
            Else
                CType(Field(dlg, "fileNameComboBox"), ComboBox).Text = If(paths.Length = 1, paths(0), String.Join(" ", paths.Select(Function(p) """" & p & """")))
                CType(Field(dlg, "openSaveButton"), Button).PerformClick()
            End If
        ElseIf TypeOf reply Is Action(Of Form) Then
            CType(reply, Action(Of Form))(form)
        ElseIf TypeOf reply Is String Then
            Dim box = AllControls(form).OfType(Of TextBox)().FirstOrDefault()
            If box IsNot Nothing Then box.Text = CStr(reply)
            form.DialogResult = DialogResult.OK
        Else
            form.DialogResult = If(TypeOf reply Is DialogResult, CType(reply, DialogResult), DialogResult.Cancel)
        End If
    End Sub

    ''' <summary>A dialog form shown again later (a reused dialog) is answered again.</summary>
    Private Sub Hidden(ByVal sender As Object, ByVal e As EventArgs)
        Dim f = CType(sender, Form)
        If f.Visible Then Exit Sub
        handled.Remove(f)
        RemoveHandler f.VisibleChanged, AddressOf Hidden
    End Sub

    ''' <summary>Raises an object's protected event method, such as "OnDragDrop", on the UI thread.</summary>
    Public Sub Raise(ByVal o As Object, ByVal method As String, ByVal e As EventArgs)
        [Do](Sub() o.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(o, {e}))
    End Sub

    ''' <summary>Selects just these rows of the list, as a user's clicks would.</summary>
    Public Sub SelectOnly(ByVal lv As ListView, ByVal ParamArray rows() As Integer)
        [Do](Sub()
                 lv.SelectedItems.Clear()
                 For Each r In rows : lv.Items(r).Selected = True : Next
             End Sub)
    End Sub

    ''' <summary>The event data of a drop of these files.</summary>
    Public Function FileDrop(ByVal ParamArray files() As String) As DragEventArgs
        Return New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
    End Function

    Public Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Public Function Field(ByVal o As Object, ByVal name As String) As Object
        Dim t = o.GetType()
        While t IsNot Nothing
            Dim f = t.GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
            If f IsNot Nothing Then Return f.GetValue(o)
            t = t.BaseType
        End While
        Throw New MissingFieldException(o.GetType().Name, name)
    End Function

    Public Sub SetField(ByVal o As Object, ByVal name As String, ByVal value As Object)
        Dim t = o.GetType()
        While t IsNot Nothing
            Dim f = t.GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
            If f IsNot Nothing Then f.SetValue(o, value) : Exit Sub
            t = t.BaseType
        End While
        Throw New MissingFieldException(o.GetType().Name, name)
    End Sub
End Module
