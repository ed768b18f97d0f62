' Helpers for the tests: a database made from the shipped sample, Form1 shown as the program
' shows it, its handlers called as the controls call them, and answers to its message boxes.
Friend Module Helpers

    Public ReadOnly TestFolder As String = IO.Path.GetDirectoryName(GetType(Helpers).Assembly.Location)

    ' A fresh folder holding gengo.mdb made from data/gengo.sql, with extraSql run after it.
    Public Function SampleDatabase(Optional ByVal extraSql As String = "") As String
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        Dim path = IO.Path.Combine(folder, "gengo.mdb")
        Scalar(path, IO.File.ReadAllText(IO.Path.Combine(TestFolder, "gengo.sql")) & extraSql)
        Return path
    End Function

    Public Function Scalar(ByVal path As String, ByVal sql As String) As Object
        Using con As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & path)
            con.Open()
            Using cmd = con.CreateCommand()
                cmd.CommandText = sql
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ' Form1 as the program shows it. Form1_Load takes the test host's own arguments as a start
    ' date and era name, so these are emptied, as a start without arguments leaves them.
    Public Function OpenForm() As Form1
        Dim form As New Form1()
        form.Show()
        For Each field In {"sGengomei", "sKaigenbi", "sRyakugou"}
            SetPrivate(form, field, "")
        Next
        Return form
    End Function

    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, args)
    End Function

    Public Sub SetPrivate(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(target, value)
    End Sub

    ' A file dropped onto the path box.
    Public Sub Drop(ByVal form As Form1, ByVal path As String)
        Dim data As New DataObject(DataFormats.FileDrop, New String() {path})
        CallPrivate(form, "TargetDB_DragDrop", form.TargetDB, New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ' Enter pressed in one of the new-era boxes.
    Public Sub PressEnter(ByVal form As Form1, ByVal box As TextBox)
        CallPrivate(form, box.Name & "_KeyPress", box, New KeyPressEventArgs(ChrW(13)))
    End Sub

    Public Function GridColumn(ByVal form As Form1, ByVal column As String) As String()
        Return form.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(column).Value)).ToArray()
    End Function

End Module

' Answers the message boxes that a flow shows, in the given order (OK once the list runs out),
' and keeps their captions.
Friend NotInheritable Class Answers
    Implements IDisposable

    Public ReadOnly Captions As New List(Of String)
    Private ReadOnly pending As Queue(Of DialogResult)
    Private WithEvents Ticker As New Timer() With {.Interval = 20}

    Public Sub New(ByVal ParamArray answers() As DialogResult)
        pending = New Queue(Of DialogResult)(answers)
        Ticker.Start()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToArray()
            Captions.Add(box.Text)
            box.DialogResult = If(pending.Count > 0, pending.Dequeue(), DialogResult.OK)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub

End Class
