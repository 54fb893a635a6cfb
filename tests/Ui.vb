''' <summary>
''' Drives the program's own Form1, the My.Forms default instance its start shows, on the test
''' thread, and reaches its controls and methods by name.
''' </summary>
Friend Module Ui
    Private Const Every As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>The default instance of a form of the program (My.Forms), as its code uses it.</summary>
    Function DefaultForm(ByVal name As String) As Form
        Dim app As Assembly = GetType(eBREAKER_PCX_DAT.Form1).Assembly
        Dim forms As Object = app.GetType("eBREAKER_PCX_DAT.My.MyProject").GetProperty("Forms", Every).GetValue(Nothing)
        Return forms.GetType().GetProperty(name, Every).GetValue(forms)
    End Function

    ''' <summary>Exceptions the program's event handlers threw while a test ran.</summary>
    Private ReadOnly Thrown As New List(Of Exception)

    ''' <summary>A fresh main window, shown as the program's start shows it.</summary>
    Function Started() As Form
        Thrown.Clear()
        RemoveHandler Application.ThreadException, AddressOf Record
        AddHandler Application.ThreadException, AddressOf Record
        Dim main As Form = DefaultForm("Form1")
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Shows a fresh main window connected to the unit stand-in on its first port.</summary>
    Function Connected() As Form
        Dim main As Form = Started()
        Click(main, "ポート検索")
        Click(main, "接続")
        Assert.Equal("接続中", Part(main, "LabelSTATUS").Text)
        Return main
    End Function

    Private Sub Record(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        Thrown.Add(e.Exception)
    End Sub

    Sub Finish(ByVal main As Form)
        If Not main.IsDisposed AndAlso Part(main, "LabelSTATUS").Text = "接続中" Then Click(main, "接続")
        main.Close()
        main.Dispose()
        Assert.Empty(Thrown)
    End Sub

    ''' <summary>The open window of a type, or Nothing.</summary>
    Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.Cast(Of Form)().OfType(Of T)().FirstOrDefault()
    End Function

    Function Part(ByVal owner As Object, ByVal name As String) As Object
        Dim t As Type = owner.GetType()
        Do While t IsNot Nothing
            Dim p As PropertyInfo = t.GetProperty(name, Every Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(owner)
            Dim f As FieldInfo = t.GetField(name, Every Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(owner)
            t = t.BaseType
        Loop
        Throw New MissingMemberException(owner.GetType().Name, name)
    End Function

    Function Run(ByVal owner As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim t As Type = owner.GetType()
        Do While t.GetMethod(name, Every Or BindingFlags.DeclaredOnly) Is Nothing
            t = t.BaseType
        Loop
        Try
            Return t.GetMethod(name, Every Or BindingFlags.DeclaredOnly).Invoke(owner, args)
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            Return Nothing
        End Try
    End Function

    ''' <summary>Clicks a button, check box or menu item of the form as a person would.</summary>
    Sub Click(ByVal owner As Object, ByVal name As String)
        Dim item As Object = Part(owner, name)
        If TypeOf item Is CheckBox Then
            Run(item, "OnClick", EventArgs.Empty)
        Else
            Run(item, "PerformClick")
        End If
        Application.DoEvents()
    End Sub

    Function Grid(ByVal main As Form, ByVal number As Integer) As DataGridView
        Return Part(main, "DataGridViewUserControl" & number)
    End Function

    ''' <summary>
    ''' Clicks a cell or header of a grid (-1 for a header) as the mouse does: the grid's own mouse
    ''' click handling at the middle of the cell.
    ''' </summary>
    Sub ClickCell(ByVal dgv As DataGridView, ByVal column As Integer, ByVal row As Integer, Optional ByVal keys As Keys = Keys.None)
        Dim cell As Rectangle = dgv.GetCellDisplayRectangle(column, row, False)
        Modifiers = keys
        Run(dgv, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2, 0))
        Modifiers = Keys.None
    End Sub

    ''' <summary>The modifier keys Control.ModifierKeys reports (Mono's X11 keyboard state) while a click is simulated.</summary>
    Private WriteOnly Property Modifiers As Keys
        Set(ByVal value As Keys)
            Dim xplat As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
            Dim driver As Object = xplat.GetField("driver", Every).GetValue(Nothing)
            Dim keyboard As Object = driver.GetType().GetField("Keyboard", Every).GetValue(Nothing)
            Dim keystate() As Byte = keyboard.GetType().GetField("key_state_table", Every).GetValue(keyboard)
            keystate(Keys.ShiftKey) = If((value And Keys.Shift) <> 0, &H80, 0)
            keystate(Keys.ControlKey) = If((value And Keys.Control) <> 0, &H80, 0)
        End Set
    End Property

    Function Values(ByVal dgv As DataGridView, ByVal row As Integer) As Single()
        Dim result(dgv.ColumnCount - 1) As Single
        For i As Integer = 0 To dgv.ColumnCount - 1
            result(i) = CSng(dgv.Item(i, row).Value)
        Next
        Return result
    End Function

    ''' <summary>Writes a map file as the program's save writes it, with both maps.</summary>
    Function MapFile(ByVal subMap(,) As Single, ByVal fullMap(,) As Single, ByVal subComment As String, ByVal fullComment As String) As String
        Dim path As String = IO.Path.GetTempFileName()
        Dim lines As New List(Of String)
        lines.Add("""Version"",""" & eBREAKER_PCX_DAT.Form1.DATAFILENAME & """,""" & eBREAKER_PCX_DAT.Form1.DATAFILEVER & """")
        lines.Add("""SaveDate"",""2026/12/15 (Tue) 10:00:00""")
        lines.Add("""SUB"",0,""" & subComment & """")
        AddRows(lines, subMap)
        lines.Add("""FULL"",1,""" & fullComment & """")
        AddRows(lines, fullMap)
        File.WriteAllLines(path, lines)
        Return path
    End Function

    Private Sub AddRows(ByVal lines As List(Of String), ByVal map(,) As Single)
        For row As Integer = 0 To 20
            Dim line As String = """" & row * 5 & "%"""
            For column As Integer = 0 To 31
                line &= "," & map(column, row)
            Next
            lines.Add(line)
        Next
    End Sub

    ''' <summary>A map whose every cell differs: value(column, row) scaled into the range given.</summary>
    Function Pattern(ByVal low As Integer, ByVal high As Integer, ByVal seed As Integer) As Single(,)
        Dim map(31, 20) As Single
        For row As Integer = 0 To 20
            For column As Integer = 0 To 31
                map(column, row) = low + ((column * 37 + row * 101 + seed * 13) Mod (high - low + 1))
            Next
        Next
        Return map
    End Function
End Module

''' <summary>
''' Answers the message boxes and file dialogs a job opens, from a timer on the test thread, and
''' records their text; file dialogs take the queued Files in turn.
''' OnTick runs on every tick, to work the program's other windows while the job waits on them.
''' </summary>
Friend Class Answers
    Implements IDisposable

    Public ReadOnly Shown As New List(Of String)
    Public ReadOnly Files As New Queue(Of String)
    Private ReadOnly Chosen As New HashSet(Of Form)
    Private working As Boolean
    Public Reply As Func(Of String, DialogResult) = Function(text) DialogResult.OK
    Public OnTick As Action
    Public WhileTalking As Boolean
    Private WithEvents Ticker As New Timer With {.Interval = 5}
    Private ReadOnly Started As Date = Date.Now

    Sub New(Optional ByVal tick As Action = Nothing)
        OnTick = tick
        Ticker.Start()
    End Sub

    Function Has(ByVal text As String) As Boolean
        Return Shown.Exists(Function(s) s.Contains(text))
    End Function

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        Dim timedOut As Boolean = (Date.Now - Started).TotalSeconds > 60
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If open.GetType().Name = "MessageBoxForm" AndAlso open.Visible AndAlso open.DialogResult = DialogResult.None Then
                Dim text As String = open.Text & ": " & Part(open, "msgbox_text")
                Shown.Add(text)
                open.DialogResult = If(timedOut, DialogResult.Cancel, Reply(text))
            ElseIf open.GetType().Name = "DialogForm" AndAlso open.Visible AndAlso Chosen.Add(open) Then
                ' A file dialog (Mono's own): the next queued file is typed in and chosen.
                Dim dialog As Object = Part(open, "owner")
                Shown.Add("file: " & dialog.Title)
                ' Posted, so that a message box the choice opens is answered by a later tick.
                If Files.Count > 0 And Not timedOut Then
                    Part(dialog, "fileNameComboBox").Text = Files.Dequeue()
                    open.BeginInvoke(Sub() Run(dialog, "OnClickOpenSaveButton", Nothing, EventArgs.Empty))
                Else
                    open.BeginInvoke(Sub() Run(dialog, "OnClickCancelButton", Nothing, EventArgs.Empty))
                End If
            ElseIf timedOut AndAlso TypeOf open IsNot eBREAKER_PCX_DAT.Form1 Then
                open.DialogResult = DialogResult.Abort
            End If
        Next
        ' The program's windows are worked only where a person could: not while a message box is up,
        ' nor while a command to the unit is under way unless WhileTalking.
        Dim stack As String = Environment.StackTrace
        If OnTick IsNot Nothing And Not timedOut And Not working AndAlso (WhileTalking OrElse Not stack.Contains("write_read_comm")) AndAlso Not stack.Contains("MessageBox.Show") Then
            working = True
            Try
                OnTick()
            Finally
                working = False
            End Try
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub
End Class
