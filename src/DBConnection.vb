Imports System.Data.OleDb

Public Class DBConnection
    '******************************************************
    '* Класс DBConnection предназначен для работы с БД Access
    '* посредством выполнения QUERY-команд
    '******************************************************

    Private connectionString_ As String
    Protected conn_ As OleDbConnection

    '* SetConnectionString устанавливает строку соединения с БД
    Public Sub SetConnectionString(ByVal connectionString As [String])
        connectionString_ = connectionString
    End Sub

    '* Connect производит коннект к базе по имеющейся строке
    Public Sub Connect()
        ' Only creates the connection object. MakeQuery or OpenConnectDB opens it, and every other
        ' member needs Connect called first.
        conn_ = New OleDbConnection(connectionString_)
    End Sub

    '* MakeQuery выполняет SQL-запрос, заданный в строке 'query'
    '* 1) открыть соединение, 
    '* 2) задать текст SQL-запроса
    '* 3) выполнить SQL-запрос
    '* 4) возвращает переменную result класса OleDbDataReader
    Public Function MakeQuery(ByVal query As String) As OleDbDataReader
        Dim result As OleDbDataReader
        Dim cmd As OleDbCommand

        cmd = conn_.CreateCommand()
        cmd.CommandText = query
        Try
            ' The connection is opened once and stays open for later calls until Close. If opening
            ' fails, the application ends.
            If (conn_.State <> ConnectionState.Open) Then
                conn_.Open()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
            End
        End Try

        ' Errors here are not caught. The caller must close the returned reader before running the
        ' next command.
        result = cmd.ExecuteReader()
        Return result
    End Function

    '* MakeNonReaderQuery_ChkErr выполняет SQL-запрос, заданный в строке 'query'
    '* внутри транзакции, это подходит
    '* для SQL-операций типа INSERT, DELETE, обновление Записи.
    Public Function MakeNonReaderQuery_ChkErr(ByVal query As String) As Integer
        Try
            Dim cmd As OleDbCommand
            ' The connection must already be open, because BeginTransaction fails on a closed one.
            cmd = conn_.CreateCommand()
            cmd.CommandText = query
            ' OLE DB requires the command to carry the pending transaction.
            cmd.Transaction = conn_.BeginTransaction()
            cmd.ExecuteNonQuery()
            cmd.Transaction.Commit()
            ' Always 0. On failure the program ends instead of returning.
            Return 0
        Catch ex As Exception
            MsgBox(ex.ToString)
            MsgBox(" Возможная причина сбоя - в БД отсутствуют запрашиваемые данные! Нажмите кнопку 'OK' для выхода из программы.", MsgBoxStyle.Exclamation)
            End
        End Try
    End Function

    Public Sub OpenConnectDB()
        'будем считать, что одной строки соединения для всей программы достаточно (не надо открывать/закрывать БД как в процедуре MakeQuery)
        Try
            If (conn_.State <> ConnectionState.Open) Then
                conn_.Open()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
            MsgBox(" Сбой (в процедуре MakeQuery) при открытии БД! ", MsgBoxStyle.Exclamation)
            End
        End Try
    End Sub

    Public Sub Close()
        conn_.Close()
    End Sub

End Class
