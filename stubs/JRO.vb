' STAND-IN: JRO (Jet Replication Objects), the COM library whose JetEngine compacts a Jet
' database. There is no COM here, so this compacts the SQLite file of the database stand-in for
' real: VACUUM INTO writes a compacted copy of the source database to the destination file.

Namespace Global.JRO

    Public Class JetEngine

        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Dim target As String = Regex.Match(Destconnection, "Data Source\s*=\s*([^;]+)", RegexOptions.IgnoreCase).Groups(1).Value.Trim().Replace("\", "/")
            Dim source As New OleDb.OleDbConnection(SourceConnection)
            source.Open()
            Try
                Using c As SqliteCommand = source.Sqlite.CreateCommand()
                    c.CommandText = "VACUUM INTO ?"
                    c.Parameters.Add(New SqliteParameter() With {.Value = target})
                    c.ExecuteNonQuery()
                End Using
            Finally
                source.Close()
            End Try
        End Sub

    End Class

End Namespace
