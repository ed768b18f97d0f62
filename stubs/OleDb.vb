' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which Mono does not implement and
' which is Windows-only. It holds only the members that Form1 calls and hands the work on to
' SQLite through Mono.Data.Sqlite: the database file is an SQLite file, and the Access SQL that
' Form1 sends is turned into SQLite's. Only builds off Windows compile it (see JKE3012.vbproj).
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As New Mono.Data.Sqlite.SqliteConnection()
        Private stConnectionString As String

        ' Only Data Source is used. Backslashes are path separators, and a missing file is an
        ' error, as in Jet, rather than a new database.
        Public Property ConnectionString As String
            Get
                Return stConnectionString
            End Get
            Set(ByVal value As String)
                stConnectionString = value
                Dim jet As New Common.DbConnectionStringBuilder() With {.ConnectionString = value}
                Dim source As String = CStr(jet("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
                Sqlite.ConnectionString = New Mono.Data.Sqlite.SqliteConnectionStringBuilder() With {
                    .DataSource = source, .FailIfMissing = True}.ConnectionString
            End Set
        End Property

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public Sub Dispose()
            Sqlite.Dispose()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand(Sqlite.CreateCommand())
        End Function
    End Class

    Public Class OleDbCommand
        Private ReadOnly command As Mono.Data.Sqlite.SqliteCommand
        Private ReadOnly parameterList As OleDbParameterCollection

        Friend Sub New(ByVal command As Mono.Data.Sqlite.SqliteCommand)
            Me.command = command
            parameterList = New OleDbParameterCollection(command.Parameters)
        End Sub

        Public Property CommandText As String
            Get
                Return command.CommandText
            End Get
            Set(ByVal value As String)
                command.CommandText = ToSqliteSql(value)
            End Set
        End Property

        Public ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return parameterList
            End Get
        End Property

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(command.ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return command.ExecuteNonQuery()
        End Function

        ' Access date literals (#1/1/2999#, #1868/1/1#) become 'yyyy/MM/dd' text, Mid( becomes
        ' substr( and DELETE * FROM becomes DELETE FROM. IIf, [names] and ? are SQLite's too.
        Friend Shared Function ToSqliteSql(ByVal sql As String) As String
            Dim invariant = Globalization.CultureInfo.InvariantCulture
            sql = Text.RegularExpressions.Regex.Replace(sql, "#([^#]+)#",
                Function(m) "'" & Date.Parse(m.Groups(1).Value, invariant).ToString("yyyy/MM/dd", invariant) & "'")
            sql = Text.RegularExpressions.Regex.Replace(sql, "\bMid\(", "substr(", Text.RegularExpressions.RegexOptions.IgnoreCase)
            Return Text.RegularExpressions.Regex.Replace(sql, "\bDELETE\s+\*\s+FROM\b", "DELETE FROM", Text.RegularExpressions.RegexOptions.IgnoreCase)
        End Function
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly parameters As Mono.Data.Sqlite.SqliteParameterCollection

        Friend Sub New(ByVal parameters As Mono.Data.Sqlite.SqliteParameterCollection)
            Me.parameters = parameters
        End Sub

        ' OLE DB binds ? by position and ignores the name, so the value goes in unnamed, in order.
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As Mono.Data.Sqlite.SqliteParameter
            Dim parameter As New Mono.Data.Sqlite.SqliteParameter() With {.Value = value}
            parameters.Add(parameter)
            Return parameter
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As Mono.Data.Sqlite.SqliteDataReader

        Friend Sub New(ByVal reader As Mono.Data.Sqlite.SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return reader(name)
            End Get
        End Property

        Public Sub Close()
            reader.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly selectCommandText As String
        Private ReadOnly selectConnectionString As String

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            Me.selectCommandText = selectCommandText
            Me.selectConnectionString = selectConnectionString
        End Sub

        ' Like the real adapter, it opens its own connection for the fill and closes it after.
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim connection As New OleDbConnection() With {.ConnectionString = selectConnectionString}
            Try
                connection.Open()
                Using adapter As New Mono.Data.Sqlite.SqliteDataAdapter(OleDbCommand.ToSqliteSql(selectCommandText), connection.Sqlite)
                    Return adapter.Fill(dataTable)
                End Using
            Finally
                connection.Dispose()
            End Try
        End Function
    End Class

End Namespace
