Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs test code on one thread with a message loop, where all the program's forms live, and
''' answers the modal forms that the code opens: a Windows Forms timer finds the newest one and
''' gives it the next queued answer, recording the text of each message box.
''' </summary>
Public Module Ui
    ''' <summary>
    ''' A String that names a button answers a message box with it, another String answers a file
    ''' or folder dialog with that path, an Action(Of Form) drives one of the program's dialogs.
    ''' A message box with no answer left gets its first button, any other modal form is closed.
    ''' </summary>
    Public ReadOnly Answers As New Queue(Of Object)
    Public ReadOnly Messages As New List(Of String)
    Private Owner As Control
    Private ReadOnly Busy As New HashSet(Of Form)
    Private ReadOnly Seen As New HashSet(Of Form)
    Private ReadOnly Given As New Dictionary(Of Form, Object)
    Private Failure As Exception
    Public Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    Public Sub Run(ByVal body As Action)
        If Owner Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim t As New Thread(Sub()
                                    ' the pointer of the virtual display is kept off the forms
                                    Cursor.Position = New Drawing.Point(0, 0)
                                    Owner = New Control()
                                    Owner.CreateControl()
                                    Dim ticker As New System.Windows.Forms.Timer With {.Interval = 150}
                                    AddHandler ticker.Tick, AddressOf Answer
                                    ticker.Start()
                                    ready.Set()
                                    Application.Run()
                                End Sub)
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Owner.BeginInvoke(New MethodInvoker(AddressOf Quit)).AsyncWaitHandle.WaitOne(5000)
            t.IsBackground = True
            t.SetApartmentState(ApartmentState.STA)
            t.Start()
            ready.WaitOne()
        End If
        Dim err As Exception = Nothing
        Owner.Invoke(New MethodInvoker(Sub()
                                           Answers.Clear()
                                           Messages.Clear()
                                           Failure = Nothing
                                           Try
                                               body()
                                           Catch ex As Exception
                                               err = ex
                                           End Try
                                           ' a failure inside a dialog comes first: the rest follows from it
                                           If Failure IsNot Nothing Then err = Failure
                                           ' a dialog must leave the main window usable
                                           For Each main In Application.OpenForms.OfType(Of VIPMILAVEL.VIPMainForm)().Where(Function(m) Not m.Enabled).ToArray()
                                               If err Is Nothing Then err = New InvalidOperationException("The main window was left disabled.")
                                               main.Enabled = True
                                           Next
                                       End Sub))
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    ''' <summary>Disposes the forms on their own thread before the process ends.</summary>
    Private Sub Quit()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Dispose()
        Next
        Application.ExitThread()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Visible AndAlso x.Modal AndAlso Not Busy.Contains(x))
        If f Is Nothing Then Return
        ' A form is answered from the tick after the one that first sees it, when its modal loop
        ' runs: an answer given before that can be lost.
        If Seen.Add(f) Then
            RemoveHandler f.VisibleChanged, AddressOf Forget
            AddHandler f.VisibleChanged, AddressOf Forget
            Return
        End If
        ' A file dialog still open after its answer gets the same answer again: Mono's dialog can
        ' miss it while it fills its list.
        Dim a As Object = Nothing
        If Not Given.TryGetValue(f, a) Then a = If(Answers.Count > 0, Answers.Dequeue(), Nothing)
        If f.GetType().GetField("owner", Hidden) IsNot Nothing Then Given(f) = a
        Busy.Add(f)
        ' The answer runs from the message loop, not inside this tick, so that the timer ticks
        ' again and answers the dialogs that the answer itself opens.
        f.BeginInvoke(New MethodInvoker(Sub()
                                            Try
                                                Reply(f, a)
                                            Catch ex As Exception
                                                If Failure Is Nothing Then Failure = ex
                                                f.Close()
                                            Finally
                                                Busy.Remove(f)
                                            End Try
                                        End Sub))
    End Sub

    ''' <summary>A form that is hidden is forgotten, so a dialog shown again counts as new.</summary>
    Private Sub Forget(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As Form = sender
        If f.Visible Then Return
        Seen.Remove(f)
        Given.Remove(f)
    End Sub

    Private Sub Reply(ByVal f As Form, ByVal a As Object)
        Dim box As FieldInfo = f.GetType().GetField("msgbox_text", Hidden)
        Dim owner As FieldInfo = f.GetType().GetField("owner", Hidden)
        If box IsNot Nothing Then
            Messages.Add(CStr(box.GetValue(f)))
            Dim buttons As Button() = f.GetType().GetField("buttons", Hidden).GetValue(f)
            Dim b As Button = buttons.FirstOrDefault(Function(x) x IsNot Nothing AndAlso a IsNot Nothing AndAlso x.Text.Replace("&", "") = a.ToString())
            If b Is Nothing Then b = buttons.First(Function(x) x IsNot Nothing)
            b.PerformClick()
        ElseIf owner IsNot Nothing And TypeOf a Is String Then
            Dim dialog As Object = owner.GetValue(f)
            If TypeOf dialog Is FolderBrowserDialog Then
                CType(dialog, FolderBrowserDialog).SelectedPath = a
                CType(GetType(FolderBrowserDialog).GetField("okButton", Hidden).GetValue(dialog), Button).PerformClick()
            Else
                ' Mono's file view draws the pictures of its folder on a thread that holds a lock
                ' while it waits for this one, and Open waits for that lock: Open is pressed with
                ' the lock held here, else the still open dialog is answered again on a later tick.
                Dim view As Object = GetType(FileDialog).GetField("mwfFileView", Hidden).GetValue(dialog)
                Dim pictures As Object = view.GetType().GetField("thumbCreator", Hidden).GetValue(view)
                Dim gate As Object = If(pictures Is Nothing, New Object(), pictures.GetType().GetField("lockobject", Hidden).GetValue(pictures))
                If Not Monitor.TryEnter(gate) Then Return
                Try
                    CType(GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(dialog), ComboBox).Text = a
                    CType(GetType(FileDialog).GetField("openSaveButton", Hidden).GetValue(dialog), Button).PerformClick()
                Finally
                    Monitor.Exit(gate)
                End Try
            End If
        ElseIf TypeOf a Is Action(Of Form) Then
            CType(a, Action(Of Form))(f)
        Else
            f.Close()
        End If
    End Sub

    ''' <summary>Raises an event of a control through its own On... handler, as the control does.</summary>
    Public Sub Raise(ByVal c As Control, ByVal handler As String, ByVal e As EventArgs)
        c.GetType().GetMethod(handler, Hidden).Invoke(c, {e})
    End Sub

    ''' <summary>A click on a cell of a grid, as the grid reports it.</summary>
    Public Sub ClickCell(ByVal grid As DataGridView, ByVal column As Integer, ByVal row As Integer)
        grid.CurrentCell = grid.Item(column, row)
        Raise(grid, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(column, row, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
    End Sub

    ''' <summary>Types text into a cell of a grid and leaves it.</summary>
    Public Sub Type(ByVal grid As DataGridView, ByVal column As Integer, ByVal row As Integer, ByVal text As String)
        ClickCell(grid, column, row)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    ''' <summary>The main window with a new empty project, as File > New leaves it.</summary>
    Public Function NewProject() As VIPMILAVEL.VIPMainForm
        Dim f As VIPMILAVEL.VIPMainForm = MainForm()
        Answers.Enqueue("No")
        f.mnuNew.PerformClick()
        Answers.Clear()
        Messages.Clear()
        Return f
    End Function

    ''' <summary>Module Preferences set to create hard movable modules of the given size.</summary>
    Public Sub HardModules(ByVal f As VIPMILAVEL.VIPMainForm, ByVal length As String, ByVal width As String)
        Answers.Enqueue(New Action(Of Form)(Sub(p)
                                               Dim prefs = CType(p, VIPMILAVEL.VIPModulePreferences)
                                               prefs.radioCreateHardAsSpec.Checked = True
                                               prefs.textHardModuleLength.Text = length
                                               prefs.textHardModuleWidth.Text = width
                                               prefs.ButtonOK.PerformClick()
                                           End Sub))
        f.ButtonResetDefaultSize.PerformClick()
    End Sub

    ''' <summary>A new unsaved project of three hard 5 by 4 modules made by Create Module.</summary>
    Public Function ThreeModules() As VIPMILAVEL.VIPMainForm
        Dim f As VIPMILAVEL.VIPMainForm = NewProject()
        HardModules(f, "5", "4")
        For i = 1 To 3
            f.ButtonCreate.PerformClick()
        Next
        Return f
    End Function

    ''' <summary>The main window as My.MyApplication creates it, shown once.</summary>
    Public Function MainForm() As VIPMILAVEL.VIPMainForm
        Dim f As VIPMILAVEL.VIPMainForm = VIPMILAVEL.My.MyProject.Forms.VIPMainForm
        If Not f.Visible Then f.Show()
        Application.DoEvents()
        Return f
    End Function
End Module
