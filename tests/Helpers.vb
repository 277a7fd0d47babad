' What every test shares: a fresh database, the program's main window as the program makes it,
' the answers to its modal windows, and clicks as a user gives them.
Public Module Helpers
    Public ReadOnly TestsDir As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", ".."))
    Public ReadOnly DbPath As String = Path.Combine(TestsDir, "DB_DOM", "ZalrariaDom.vdb")

    ' The texts of the message boxes answered so far.
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New Queue(Of Func(Of Form, DialogResult))
    Private WithEvents modalTimer As New Timer With {.Interval = 50, .Enabled = True}
    Private unanswered As Integer

    ' Two devices of different types, each with ten phones, four divisions and eight zones.
    Public Const TwoDevices As String =
        "INSERT INTO Приборы (КодПрибора, ПорядковыйНомер, ТипПрибора, НомерПрибора, Телефон, ТелефонЦифры, Примечание) VALUES (1, 1, 2, '11', '+7 900 111', '7900111', 'Дача'), (2, 2, 108, '22', '+7 900 222', '7900222', 'Офис');" &
        "WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i+1 FROM n WHERE i<10) INSERT INTO ТелефоныДозвона (КодПрибора, ПорядковыйНомер, Телефон) SELECT d, i, CASE WHEN i=1 THEN '+7 900 00' || d ELSE '-' END FROM n, (SELECT 1 AS d UNION SELECT 2);" &
        "WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i+1 FROM n WHERE i<4) INSERT INTO Разделы (КодПрибора, ПорядковыйНомер, ТипРаздела, Наименование) SELECT d, i, CASE WHEN i=1 THEN 0 ELSE 4 END, 'Раздел ' || i FROM n, (SELECT 1 AS d UNION SELECT 2);" &
        "WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i+1 FROM n WHERE i<8) INSERT INTO Зоны (КодПрибора, ПорядковыйНомер, ТипЗоны, Наименование) SELECT d, i, CASE WHEN i=1 THEN 0 WHEN i=2 THEN 2 ELSE 4 END, 'Зона ' || d || '.' || i FROM n, (SELECT 1 AS d UNION SELECT 2);"

    ' A database made from the schema, with the rows the test needs.
    Public Sub FreshDb(Optional ByVal rows As String = "")
        Directory.CreateDirectory(Path.GetDirectoryName(DbPath))
        If File.Exists(DbPath) Then File.Delete(DbPath)
        Db(File.ReadAllText(Path.Combine(TestsDir, "..", "DB_DOM", "ZalrariaDom.sql")) & rows)
    End Sub

    ' Runs SQL on the test database; the first value of the result.
    Public Function Db(ByVal sql As String) As Object
        Using conn As New SqliteConnection("Data Source=" & DbPath)
            conn.Open()
            Using cmd As SqliteCommand = conn.CreateCommand()
                cmd.CommandText = sql
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ' The main window as the program starts it: a new default instance, shown.
    Public Function StartMain() As mainFormVS
        If Global.VCPCGSM_2.My.MyProject.Forms.mainFormVS IsNot Nothing Then
            Global.VCPCGSM_2.My.MyProject.Forms.mainFormVS.Dispose()
            Global.VCPCGSM_2.My.MyProject.Forms.mainFormVS = Nothing
        End If
        Dim main As mainFormVS = Global.VCPCGSM_2.My.MyProject.Forms.mainFormVS
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ' Answers the next modal window: act on it and give the result that closes it.
    Public Sub Answer(ByVal act As Func(Of Form, DialogResult))
        answers.Enqueue(act)
    End Sub

    Public Sub Answer(ByVal result As DialogResult)
        Answer(Function(f) result)
    End Sub

    Private Sub modalTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles modalTimer.Tick
        ' The wait for the panel closes by itself; the window that waits is answered after it.
        If Application.OpenForms.OfType(Of WaitRestartDevice)().Any() Then Return
        Dim modal As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If modal Is Nothing Then Return
        If answers.Count = 0 Then
            ' A window no test expected is closed after five seconds, so that the run goes on.
            unanswered += 1
            If unanswered < 100 Then Return
            answers.Enqueue(Function(f) DialogResult.Cancel)
            Console.WriteLine("unexpected window: " & modal.Text)
        End If
        unanswered = 0
        Dim text As FieldInfo = modal.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(modal)))
        Dim act As Func(Of Form, DialogResult) = answers.Dequeue()
        ' Acted on from the window's own loop, so that the timer answers the windows it opens.
        modal.BeginInvoke(New Action(Sub()
                                         Dim result As DialogResult = act(modal)
                                         If result <> DialogResult.None And Not modal.IsDisposed Then modal.DialogResult = result
                                     End Sub))
    End Sub

    ' The panel stand-in: started with a fresh journal, or stopped.
    Public ReadOnly PanelDrive As String = "/media/ZALRARIA-GSM/"

    Public Sub Panel(ByVal action As String)
        Dim p = Diagnostics.Process.Start("bash", Path.Combine(TestsDir, "..", "stubs", "panel") & " " & action)
        p.WaitForExit()
    End Sub

    Public Function PanelFile(ByVal name As String) As String
        Return File.ReadAllText(PanelDrive & name, Text.Encoding.GetEncoding(1251))
    End Function

    ' A mouse press on a control, for the handlers that answer MouseDown: it takes the focus first.
    Public Sub MouseDown(ByVal c As Control)
        c.Focus()
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
        Application.DoEvents()
    End Sub

    Public Sub Click(ByVal item As ToolStripItem)
        item.PerformClick()
        Application.DoEvents()
    End Sub

    Public Sub Click(ByVal b As Button)
        b.PerformClick()
        Application.DoEvents()
    End Sub

    ' A mouse click on a cell of a grid.
    Public Sub SelectRow(ByVal grid As DataGridView, ByVal row As Integer, Optional ByVal column As Integer = 1)
        Dim r As Drawing.Rectangle = grid.GetCellDisplayRectangle(column, row, False)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        For Each handler As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(DataGridView).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {args})
        Next
        Application.DoEvents()
    End Sub

    ' A cell edited as the user edits it: made current, in editing (as entering it opens it) or opened
    ' for editing (a locked cell is neither), and given the value.
    Public Sub EditCell(ByVal grid As DataGridView, ByVal column As Integer, ByVal row As Integer, ByVal value As Object)
        grid.EndEdit()
        grid.CurrentCell = grid(column, row)
        Application.DoEvents()
        Check(grid.IsCurrentCellInEditMode OrElse grid.BeginEdit(True), grid.Name & " cell (" & column & ", " & row & ") can be edited")
        grid.EndEdit()
        grid(column, row).Value = value
    End Sub

    ' A key pressed on the focused control, through the same steps as the window's message loop.
    Public Sub PressKey(ByVal c As Control, ByVal key As System.Windows.Forms.Keys)
        c.Focus()
        Dim m As Message = Message.Create(c.Handle, &H100, New IntPtr(CInt(key)), IntPtr.Zero)
        c.PreProcessControlMessage(m)
        Application.DoEvents()
    End Sub

    Public Sub Check(ByVal condition As Boolean, ByVal what As String)
        If Not condition Then Throw New Exception("failed: " & what)
    End Sub

    Public Sub Equal(ByVal expected As Object, ByVal actual As Object, ByVal what As String)
        If Not Object.Equals(CStr(expected), CStr(actual)) Then Throw New Exception("failed: " & what & ": expected <" & CStr(expected) & ">, got <" & CStr(actual) & ">")
    End Sub
End Module
