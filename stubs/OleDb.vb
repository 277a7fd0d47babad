' STAND-IN: the System.Data.OleDb classes that this program calls, for machines without the Jet
' engine (Mono's OleDb is not implemented). It is not the real provider: the work is handed to
' SQLite through Mono.Data.Sqlite. The file path comes from the connection string's Data Source,
' the Jet password is ignored, and only the Jet SQL that the program's own statements use and SQLite
' lacks is translated: identifiers compared case-insensitively beyond ASCII, "DELETE * FROM",
' @@IDENTITY, and table-qualified columns in UPDATE ... SET. Parameters are positional ("?"), as in OLE DB.

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable
        Friend ReadOnly Sqlite As SqliteConnection
        Private ReadOnly names_ As New Dictionary(Of String, String)

        Public Sub New(ByVal connectionString As String)
            Dim m As Match = Regex.Match(connectionString, "Data Source\s*=\s*([^;]+)", RegexOptions.IgnoreCase)
            Sqlite = New SqliteConnection("Data Source=" & m.Groups(1).Value.Trim().Replace("\", "/") & ";FailIfMissing=True")
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            Sqlite.Open()
            ' The names of the tables and columns, so that SQL text may name them in any case.
            Dim tables As New List(Of String)
            Using c As SqliteCommand = Sqlite.CreateCommand()
                c.CommandText = "SELECT name FROM sqlite_master WHERE type = 'table'"
                Using r As SqliteDataReader = c.ExecuteReader()
                    While r.Read()
                        tables.Add(r.GetString(0))
                    End While
                End Using
            End Using
            For Each t As String In tables
                names_(t.ToUpperInvariant()) = t
                Using c As SqliteCommand = Sqlite.CreateCommand()
                    c.CommandText = "PRAGMA table_info(""" & t & """)"
                    Using r As SqliteDataReader = c.ExecuteReader()
                        While r.Read()
                            names_(r.GetString(1).ToUpperInvariant()) = r.GetString(1)
                        End While
                    End Using
                End Using
            Next
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand(Nothing, Me)
        End Function

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Sqlite.BeginTransaction())
        End Function

        ' Jet SQL as SQLite takes it; string literals are left as they are.
        Friend Function Translate(ByVal sql As String) As String
            Dim parts() As String = Regex.Split(sql, "('(?:[^']|'')*')")
            Dim updated As Match = Regex.Match(sql, "^\s*UPDATE\s+([\w]+)", RegexOptions.IgnoreCase)
            For i As Integer = 0 To parts.Length - 1 Step 2
                Dim p As String = Regex.Replace(parts(i), "DELETE\s+\*\s+FROM", "DELETE FROM", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "@@IDENTITY", "last_insert_rowid()", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\w+", AddressOf ExactName)
                If updated.Success Then
                    p = Regex.Replace(p, "\b" & Exact(updated.Groups(1).Value) & "\.", "")
                End If
                parts(i) = p
            Next
            Return String.Concat(parts)
        End Function

        Private Function ExactName(ByVal word As Match) As String
            Return Exact(word.Value)
        End Function

        Private Function Exact(ByVal word As String) As String
            Dim name As String = Nothing
            If names_.TryGetValue(word.ToUpperInvariant(), name) Then Return name
            Return word
        End Function
    End Class

    Public Class OleDbTransaction
        Friend ReadOnly Sqlite As SqliteTransaction

        Friend Sub New(ByVal transaction As SqliteTransaction)
            Sqlite = transaction
        End Sub

        Public Sub Commit()
            Sqlite.Commit()
        End Sub

        Public Sub Rollback()
            Sqlite.Rollback()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        Public Sub AddWithValue(ByVal name As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Private Function Prepared() As SqliteCommand
            Dim c As SqliteCommand = Connection.Sqlite.CreateCommand()
            c.CommandText = Connection.Translate(CommandText)
            ' Commands here take the connection's pending transaction only when Transaction is
            ' set, and nothing checks it. The real OleDbCommand throws InvalidOperationException
            ' when its connection has a local transaction pending and Transaction is not set.
            If Transaction IsNot Nothing Then c.Transaction = Transaction.Sqlite
            For Each v As Object In Parameters.Values
                c.Parameters.Add(New SqliteParameter() With {.Value = v})
            Next
            Return c
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Using c As SqliteCommand = Prepared()
                Return New OleDbDataReader(c.ExecuteReader())
            End Using
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = Prepared()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using c As SqliteCommand = Prepared()
                Return c.ExecuteScalar()
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ' The rows are read at once and the SQLite statement is finished, so that no open reader keeps
    ' a lock on the file, as none does under Jet.
    Public Class OleDbDataReader
        Implements IDisposable
        Private ReadOnly rows_ As New List(Of Object())
        Private row_ As Integer = -1

        Friend Sub New(ByVal reader As SqliteDataReader)
            Using reader
                While reader.Read()
                    Dim values(reader.FieldCount - 1) As Object
                    reader.GetValues(values)
                    rows_.Add(values)
                End While
            End Using
        End Sub

        Public Function Read() As Boolean
            row_ += 1
            Return row_ < rows_.Count
        End Function

        Public Function GetValue(ByVal i As Integer) As Object
            ' Calling this before Read, or after Read has returned False, indexes out of rows_ and
            ' throws ArgumentOutOfRangeException. The real OleDbDataReader throws
            ' InvalidOperationException, since no data is present.
            Return rows_(row_)(i)
        End Function

        Public Function IsDBNull(ByVal i As Integer) As Boolean
            Return TypeOf GetValue(i) Is DBNull
        End Function

        Public Function GetInt32(ByVal i As Integer) As Integer
            ' Convert.ToInt32 accepts any convertible value, such as the Int64 that SQLite
            ' returns. The real OleDbDataReader.GetInt32 does no conversion and throws
            ' InvalidCastException unless the column is already Int32.
            Return Convert.ToInt32(GetValue(i))
        End Function

        Public Function GetBoolean(ByVal i As Integer) As Boolean
            Return Convert.ToBoolean(GetValue(i))
        End Function

        Public Function GetString(ByVal i As Integer) As String
            Return Convert.ToString(GetValue(i))
        End Function

        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
