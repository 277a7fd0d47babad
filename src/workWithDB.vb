''' <summary>
''' The program's reads and writes of its database: devices, their dial-out phones, divisions,
''' zones, keys and relays. Values go into the SQL as parameters.
''' </summary>
Public Class workWithDB
    Inherits DBConnection

    ' The device of the last GetAddParamsOfDev call, for IsDoubleRele.
    Private lastCodeDev As Integer

    ''' <summary>
    ''' The connection string is set before Connect and OpenConnectDB, both inherited from
    ''' DBConnection, are called. Every helper below builds its commands on the inherited conn_.
    ''' </summary>
    Public Sub New(ByVal connectionString As String)
        SetConnectionString(connectionString)
        Connect()
        OpenConnectDB()
    End Sub

#Region "Запросы"
    ''' <summary>
    ''' Builds a new command on conn_ for each call and binds the values in the order given. Callers
    ''' must list their values in the same order as the "?" marks in sql. Values for WHERE clauses
    ''' therefore come last in the UPDATE statements.
    ''' </summary>
    Private Function Command(ByVal sql As String, ByVal values() As Object) As OleDb.OleDbCommand
        Dim cmd As OleDb.OleDbCommand = conn_.CreateCommand()
        cmd.CommandText = sql
        For Each v As Object In values
            ' OleDb ignores the parameter name and matches parameters by position, so every
            ' parameter can be called "?".
            cmd.Parameters.AddWithValue("?", v)
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' The caller must dispose the returned reader. Rows and KeyNumbers do this with Using.
    ''' </summary>
    Private Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As OleDb.OleDbDataReader
        Return Command(sql, values).ExecuteReader()
    End Function

    ''' <summary>
    ''' Returns the number of rows affected. SetKeysOfDev uses it to choose between update and
    ''' insert, and DelKey uses it to report success.
    ''' </summary>
    Private Function Exec(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Return Command(sql, values).ExecuteNonQuery()
    End Function

    ''' <summary>
    ''' Returns the first column of the first row, or Nothing when the query returns no rows.
    ''' GetNumDivForZone relies on that Nothing.
    ''' </summary>
    Private Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Return Command(sql, values).ExecuteScalar()
    End Function

    ' The rows of a query as (record, field) text; one record of Nothing when there are none.
    Private Function Rows(ByVal fields As Integer, ByVal sql As String, ByVal ParamArray values() As Object) As String(,)
        ' Reads every record first, because the number of rows is not known until the reader is
        ' finished.
        Dim list As New List(Of String())
        Using r As OleDb.OleDbDataReader = Query(sql, values)
            While r.Read()
                Dim rec(fields - 1) As String
                For f As Integer = 0 To fields - 1
                    ' A database null stays Nothing. Other values become their text, so Boolean
                    ' fields come back as text that callers turn back into Booleans with CBool.
                    If Not r.IsDBNull(f) Then rec(f) = CStr(r.GetValue(f))
                Next
                list.Add(rec)
            End While
        End Using
        ' Math.Max keeps at least one row. With no records, row 0 stays all Nothing, and callers
        ' test r(0, 0) Is Nothing to detect the empty case. For example, 0 records give res(0,
        ' fields - 1) of Nothing, and 3 records give res(2, fields - 1).
        Dim res(Math.Max(list.Count, 1) - 1, fields - 1) As String
        For i As Integer = 0 To list.Count - 1
            For f As Integer = 0 To fields - 1
                res(i, f) = list(i)(f)
            Next
        Next
        Return res
    End Function

    ''' <summary>
    ''' Passes the raw SQL text to the inherited MakeNonReaderQuery_ChkErr, with no parameters.
    ''' </summary>
    Public Function ExecuteQuery(ByVal sql As String) As Integer
        Return MakeNonReaderQuery_ChkErr(sql)
    End Function
#End Region

#Region "Приборы"
    ''' <summary>
    ''' Reads the single value ВерсияБазы from table База.
    ''' </summary>
    Public Function GetVerDB() As String
        Return CStr(Scalar("SELECT ВерсияБазы FROM База"))
    End Function

    ''' <summary>
    ''' Returns the devices in ПорядковыйНомер order, transposed to (field, device). Returns Nothing
    ''' when there are no devices.
    ''' </summary>
    Public Function GetAllRecTablDev() As String(,)
        Dim recs(,) As String = Rows(6, "SELECT КодПрибора, ПорядковыйНомер, ТипПрибора, НомерПрибора, Телефон, Примечание FROM Приборы ORDER BY ПорядковыйНомер")
        If recs(0, 0) Is Nothing Then Return Nothing
        ' Six fields by the number of devices. For example, 3 devices give recs(2, 5) and then
        ' res(5, 2).
        Dim res(5, UBound(recs, 1)) As String
        For d As Integer = 0 To UBound(recs, 1)
            For f As Integer = 0 To 5
                res(f, d) = recs(d, f)
            Next
            ' Field 2 holds the stored type code, which is replaced by its text from typesDevice.
            res(2, d) = ConvTypeDeviceDigToText(CInt(recs(d, 2)))
        Next
        Return res
    End Function

    ''' <summary>
    ''' Reverses ConvTypeDeviceTextToDig by trying each entry of typesDevice until one maps to
    ''' typeCode. Returns "" when no entry does.
    ''' </summary>
    Private Function ConvTypeDeviceDigToText(ByVal typeCode As Integer) As String
        For i As Integer = 0 To typesDevice.Length - 1
            If ConvTypeDeviceTextToDig(typesDevice(i), 0) = typeCode Then Return typesDevice(i)
        Next
        Return ""
    End Function

    ''' <summary>2, 4 or 8 (the zones) for the older types, 102, 104, 108 for the newer; 7 when unknown.
    ''' numOrder is the type's place in typesDevice, from 1.</summary>
    Public Function ConvTypeDeviceTextToDig(ByVal text As String, ByRef numOrder As Integer) As Integer
        Dim codes() As Integer = {2, 4, 8, 102, 104, 108}
        ' Array.IndexOf returns -1 for text that is not in typesDevice, so numOrder becomes 0 in
        ' that case. The text is trimmed first. For example, text found at index 3 gives numOrder
        ' 4 and the code codes(3) = 102.
        numOrder = Array.IndexOf(typesDevice, Trim(text)) + 1
        ' Unknown text sets both numOrder and the result to 7.
        If numOrder = 0 Then
            numOrder = 7
            Return 7
        End If
        Return codes(numOrder - 1)
    End Function

    ''' <summary>
    ''' Keeps only the digits. Spaces, "+", "(", ")" and "-" are dropped. For example, "+7 (495)
    ''' 123-45-67" gives "74951234567". Any other character shows a message box and returns the text
    ''' "error" instead of digits.
    ''' </summary>
    Public Function GetOnlyDigitInStr(ByVal s As String) As String
        Dim digits As String = ""
        For Each c As Char In CStr(s)
            If c Like "[0-9]" Then
                digits &= c
            ElseIf Not c Like "[ +()-]" Then
                MsgBox("Внимание! Номер телефона может содержать только цифры и разделители ( +-() ) !", MsgBoxStyle.OkOnly, "")
                Return "error"
            End If
        Next
        Return digits
    End Function

    ''' <summary>The smallest number from 1 up that the sorted list of the query lacks.</summary>
    Public Function MinNumForDevice(ByVal sql As String) As Integer
        ' Counts up while the values run 1, 2, 3, and stops at the first gap. For example, 1, 2, 4
        ' gives 3; 2, 3 gives 1; no rows gives 1. A duplicate such as 1, 1, 2 is skipped, giving
        ' 3.
        Dim num As Integer = 1
        Using r As OleDb.OleDbDataReader = MakeQuery(sql)
            While r.Read()
                If Not r.IsDBNull(0) Then
                    If r.GetInt32(0) > num Then Exit While
                    If r.GetInt32(0) = num Then num += 1
                End If
            End While
        End Using
        Return num
    End Function

    Public Function InsertNewDeviceToDB(ByVal num As UInteger, ByVal typeCode As Integer, ByVal name As String, ByVal phone As String, ByVal phoneDigits As String, ByVal note As String) As Integer
        Exec("INSERT INTO Приборы (ПорядковыйНомер, ТипПрибора, НомерПрибора, Телефон, ТелефонЦифры, Примечание) VALUES (?, ?, ?, ?, ?, ?)", num, typeCode, name, phone, phoneDigits, note)
        Return CInt(Scalar("SELECT @@IDENTITY"))
    End Function

    ''' <summary>
    ''' Creates the device's ten dial-out phone rows numbered 1 to 10. Their other fields are left
    ''' to the table's defaults.
    ''' </summary>
    Public Sub InsertNewTelCalls(ByVal code As UInteger, ByVal isDouble As Boolean)
        For i As Integer = 1 To 10
            Exec("INSERT INTO ТелефоныДозвона (КодПрибора, ПорядковыйНомер) VALUES (?, ?)", code, i)
        Next
    End Sub

    ''' <summary>
    ''' Creates the four divisions numbered 1 to 4, each with type 4.
    ''' </summary>
    Public Sub InsertNewDivisions(ByVal code As UInteger)
        For i As Integer = 1 To 4
            Exec("INSERT INTO Разделы (КодПрибора, ПорядковыйНомер, ТипРаздела) VALUES (?, ?, 4)", code, i)
        Next
    End Sub

    ''' <summary>
    ''' Creates eight zones numbered 1 to 8, each with type 4 and a default name. GetTypeZones and
    ''' the relay bit masks expect zone numbers in this 1 to 8 range.
    ''' </summary>
    Public Sub InsertNewZones(ByVal code As UInteger)
        For i As Integer = 1 To 8
            Exec("INSERT INTO Зоны (КодПрибора, ПорядковыйНомер, ТипЗоны, Наименование) VALUES (?, ?, 4, 'Имя зоны')", code, i)
        Next
    End Sub

    ''' <summary>
    ''' typeCode arrives as text and goes through CInt, so it must be numeric text. The WHERE value
    ''' is bound last, after the six SET values.
    ''' </summary>
    Public Sub UpdateDeviceToDB(ByVal code As UInteger, ByVal num As UInteger, ByVal typeCode As String, ByVal name As String, ByVal phone As String, ByVal phoneDigits As String, ByVal note As String)
        Exec("UPDATE Приборы SET ПорядковыйНомер = ?, ТипПрибора = ?, НомерПрибора = ?, Телефон = ?, ТелефонЦифры = ?, Примечание = ? WHERE КодПрибора = ?", num, CInt(typeCode), name, phone, phoneDigits, note, code)
    End Sub

    ''' <summary>
    ''' Keys belong to zones, not to the device directly, so they are found through the device's
    ''' zones. This must run before DelZonesDev; once the zones are gone, the subquery finds
    ''' nothing. Returns the number of keys removed.
    ''' </summary>
    Public Function DelKeysDev(ByVal codeDev As String) As UInteger
        Return Exec("DELETE FROM Ключи WHERE КодЗоны IN (SELECT КодЗоны FROM Зоны WHERE КодПрибора = ?)", CInt(codeDev))
    End Function

    ''' <summary>
    ''' Returns the number of zone rows removed.
    ''' </summary>
    Public Function DelZonesDev(ByVal codeDev As String) As UInteger
        Return Exec("DELETE FROM Зоны WHERE КодПрибора = ?", CInt(codeDev))
    End Function

    ''' <summary>
    ''' Returns the number of division rows removed.
    ''' </summary>
    Public Function DelDivisionsDev(ByVal codeDev As String) As UInteger
        Return Exec("DELETE FROM Разделы WHERE КодПрибора = ?", CInt(codeDev))
    End Function

    ''' <summary>
    ''' Returns the number of dial-out phone rows removed.
    ''' </summary>
    Public Function DelTelCallsDev(ByVal codeDev As String) As UInteger
        Return Exec("DELETE FROM ТелефоныДозвона WHERE КодПрибора = ?", CInt(codeDev))
    End Function

    ''' <summary>
    ''' Removes only the device row. Its keys, zones, divisions and phones are removed by the
    ''' Del...Dev functions.
    ''' </summary>
    Public Sub DeleteDeviceToDB(ByVal code As UInteger)
        Exec("DELETE FROM Приборы WHERE КодПрибора = ?", code)
    End Sub

    ''' <summary>0..4 the combo indexes, 5..6 the flags, 7..9 the relay types, 10 Double, 11 AlternLogicRele.</summary>
    Public Function GetAddParamsOfDev(ByVal code As Integer) As String()
        ' Remembered so that IsDoubleRele can later look up this device's type.
        lastCodeDev = code
        ' The five times and pauses come back as combo indexes by subtraction. For example, a
        ' stored ПаузаПостановки of 1 gives index 3 - 1 = 2.
        Dim r(,) As String = Rows(12, "SELECT 3 - ВремяСвободногоДоступа, 3 - ПаузаПостановки, 3 - ПаузаТехнЗоны, 3 - ПаузаПроверкиПожЗоны, 2 - ВремяРеакцииЗоны, " &
            "УправлениеОповещением <> 0, УправлениеИП <> 0, ТипРеле1, ТипРеле2, ТипРеле3, Double <> 0, AlternLogicRele <> 0 FROM Приборы WHERE КодПрибора = ?", code)
        ' Returns Nothing when the device does not exist.
        If r(0, 0) Is Nothing Then Return Nothing
        Dim res(11) As String
        For i As Integer = 0 To 11
            res(i) = r(0, i)
            ' Indexes 5, 6, 10 and 11 are flags and become "True" or "False". The relay types at 7
            ' to 9 stay numeric text.
            If i = 5 Or i = 6 Or i > 9 Then res(i) = CBool(r(0, i)).ToString
        Next
        Return res
    End Function

    ''' <summary>p as fillArrFromForme makes it: 7 is the mask of the remote-control relays (1, 2, 4).</summary>
    Public Sub UpdateAddParamsOfDev(ByVal code As Integer, ByVal p() As String)
        ' Starts from the stored relay types, so relays not named in the mask keep their current
        ' type unless they were remote-control relays.
        Dim rele() As UInteger = GetRele(code)
        For i As Integer = 0 To 2
            ' A set bit makes that relay a remote-control relay. A cleared bit turns a
            ' remote-control relay back to its default from releDefault. For example, p(7) = "5"
            ' sets relays 1 and 3.
            If (CInt(p(7)) And (1 << i)) <> 0 Then
                rele(i) = constTRele_DIST
            ElseIf rele(i) = constTRele_DIST Then
                rele(i) = releDefault(i, 0)
            End If
        Next
        Exec("UPDATE Приборы SET ВремяСвободногоДоступа = ?, ПаузаПостановки = ?, ПаузаТехнЗоны = ?, ПаузаПроверкиПожЗоны = ?, ВремяРеакцииЗоны = ?, " &
             "УправлениеОповещением = ?, УправлениеИП = ?, ТипРеле1 = ?, ТипРеле2 = ?, ТипРеле3 = ?, Double = ?, AlternLogicRele = ? WHERE КодПрибора = ?",
             CInt(p(0)), CInt(p(1)), CInt(p(2)), CInt(p(3)), CInt(p(4)), CBool(p(5)), CBool(p(6)), rele(0), rele(1), rele(2), CBool(p(8)), CBool(p(9)), code)
    End Sub

    ''' <summary>0 the incoming ring, 1 the repeats, 2 the password, 3 the transmission minutes, 4 USSD.</summary>
    Public Function GetTelCallParamsOfDev(ByVal code As Integer) As String()
        ' Returns Nothing when the device does not exist. Otherwise the ring flag comes back as
        ' "True" or "False".
        Dim r(,) As String = Rows(5, "SELECT ВходящийЗвонок <> 0, ПовторДозвона, Пароль, ПередачаМинут, USSD FROM Приборы WHERE КодПрибора = ?", code)
        If r(0, 0) Is Nothing Then Return Nothing
        Return {CBool(r(0, 0)).ToString, r(0, 1), r(0, 2), r(0, 3), r(0, 4)}
    End Function

    Public Sub UpdateTelCallParamsOfDev(ByVal code As Integer, ByVal ring As Boolean, ByVal repeats As Integer, ByVal pwd As String, ByVal minutes As Integer, ByVal ussd As String)
        Exec("UPDATE Приборы SET ВходящийЗвонок = ?, ПовторДозвона = ?, Пароль = ?, ПередачаМинут = ?, USSD = ? WHERE КодПрибора = ?", ring, repeats, pwd, minutes, ussd, code)
    End Sub

    Public Function GetPollFireZoneVerif(ByVal code As Integer) As Integer
        ' Returns 1 for any positive pause and 0 otherwise. A missing device gives Nothing, which
        ' CInt turns into 0.
        Return If(CInt(Scalar("SELECT ПаузаПроверкиПожЗоны FROM Приборы WHERE КодПрибора = ?", code)) > 0, 1, 0)
    End Function

    ''' <summary>0..2 the relay types, 3..5 their zone masks.</summary>
    Public Function GetRele(ByVal codeDev As UInteger) As UInteger()
        ' Val turns a null field or a missing device into 0. Each mask has one bit per zone, so
        ' Реле1 = 5 means zones 1 and 3.
        Dim r(,) As String = Rows(6, "SELECT ТипРеле1, ТипРеле2, ТипРеле3, Реле1, Реле2, Реле3 FROM Приборы WHERE КодПрибора = ?", codeDev)
        Dim res(5) As UInteger
        For i As Integer = 0 To 5
            res(i) = CUInt(Val(r(0, i)))
        Next
        Return res
    End Function

    ''' <summary>The type codes of the device's eight zones; zones the device lacks are unused.</summary>
    Public Function GetTypeZones(ByVal codeDev As UInteger) As Integer()
        ' Every slot starts as constTZone_UnknownMegaG, and only zones that have rows overwrite
        ' their slot. For example, a device with rows for zones 1 to 4 keeps the default in res(4)
        ' to res(7).
        Dim res() As Integer = Enumerable.Repeat(constTZone_UnknownMegaG, 8).ToArray()
        Dim r(,) As String = Rows(2, "SELECT ПорядковыйНомер, ТипЗоны FROM Зоны WHERE КодПрибора = ?", codeDev)
        For i As Integer = 0 To UBound(r, 1)
            ' Zone number n goes to slot n - 1. Numbers above 8 are ignored.
            If r(i, 0) IsNot Nothing AndAlso CInt(r(i, 0)) <= 8 Then res(CInt(r(i, 0)) - 1) = CInt(r(i, 1))
        Next
        Return res
    End Function

    ' Thermostabilization works through relay 2.
    Public Function IsTermostabilization(ByVal code As UInteger) As Boolean
        ' A missing device gives Nothing, which CBool reads as False.
        Return CBool(Scalar("SELECT ДоступВыборТермостблзр FROM Приборы WHERE КодПрибора = ?", code))
    End Function

    ' The temperature columns, in this order.
    Private Shared ReadOnly tempColumns() As String = {"ТемперМинЗона1", "ТемперМаксЗона1", "ТемперМинЗона2", "ТемперМаксЗона2", "ТемперМинЗона3", "ТемперМаксЗона3",
        "ТемперТермстаблзатра", "ПривязкаТермстаблзКЗоне", "НагревОхлажд", "ДоступВыборТермостблзр", "ДоступВыборТермЗона1", "ДоступВыборТермЗона2", "ДоступВыборТермЗона3"}

    ''' <summary>0..5 min and max of zones 1-3, 6 the thermostabilization temperature, 7 its zone, 8 heating (1) or cooling (0),
    ''' 9 thermostabilization on, 10..12 zones 1-3 on.</summary>
    Public Function GetTempParamsOfDev(ByVal code As UInteger) As Integer()
        ' One row is read, and the SELECT list is built from tempColumns.
        Dim r(,) As String = Rows(13, "SELECT " & String.Join(", ", tempColumns) & " FROM Приборы WHERE КодПрибора = ?", code)
        Dim res(12) As Integer
        For i As Integer = 0 To 12
            ' The first eight are numbers, with null read as 0. The last five are flags returned
            ' as 1 or 0.
            res(i) = If(i < 8, CInt(Val(r(0, i))), If(CBool(r(0, i)), 1, 0))
        Next
        Return res
    End Function

    Public Sub UpdateTempParamsOfDev(ByVal code As UInteger, ByVal t() As Integer)
        ' Joining with " = ?, " and appending " = ?" yields "ТемперМинЗона1 = ?, ...,
        ' ДоступВыборТермЗона3 = ?". The flags at 8 to 12 are stored as True for any value other
        ' than zero.
        Exec("UPDATE Приборы SET " & String.Join(" = ?, ", tempColumns) & " = ? WHERE КодПрибора = ?",
             t(0), t(1), t(2), t(3), t(4), t(5), t(6), t(7), t(8) <> 0, t(9) <> 0, t(10) <> 0, t(11) <> 0, t(12) <> 0, code)
    End Sub

    ' Heat control (the heat-control tactic) is thermostabilization through relay 2.
    Public Sub UpdateManageHeat(ByVal code As UInteger, ByVal onOff As Boolean)
        ' Writes the same column as tempColumns(9), the thermostabilization flag.
        Exec("UPDATE Приборы SET ДоступВыборТермостблзр = ? WHERE КодПрибора = ?", onOff, code)
    End Sub

    ' Double relays are a feature of the newer types.
    Public Function IsDoubleRele() As Boolean
        ' Uses the device of the last GetAddParamsOfDev call, so that call must come first. Type
        ' codes 102, 104 and 108 are above 100, while 2, 4 and 8 are not.
        Return CInt(Scalar("SELECT ТипПрибора FROM Приборы WHERE КодПрибора = ?", lastCodeDev)) > 100
    End Function
#End Region

#Region "Телефоны дозвона"
    ''' <summary>(record, field): 0 code, 1 phone, 2..9 the groups, 10 keep dialing, 11 zone, 12 subscriber, 13 to the station.</summary>
    Public Function GetAllRecTablTelCalls(ByVal codeDev As String) As String(,)
        ' With no phones, the single all-Nothing row is returned rather than Nothing.
        Dim r(,) As String = Rows(14, "SELECT КодТелефонаДозвона, Телефон, Группа1, Группа2, Группа3, Группа4, Группа5, Группа6, Группа7, Группа8, " &
            "ПродолжатьДозвон <> 0, НомерЗоны, Абонент, НаПульт <> 0 FROM ТелефоныДозвона WHERE КодПрибора = ? ORDER BY ПорядковыйНомер", CInt(codeDev))
        If r(0, 0) IsNot Nothing Then
            For i As Integer = 0 To UBound(r, 1)
                ' Fields 10 and 13 become "True" or "False".
                r(i, 10) = CBool(r(i, 10)).ToString
                r(i, 13) = CBool(r(i, 13)).ToString
            Next
        End If
        Return r
    End Function

    ''' <summary>
    ''' groups needs at least eight chars. Each char is stored as its own one-character string.
    ''' </summary>
    Public Sub UpdateTelCallsToDB(ByVal idTel As Integer, ByVal order As Integer, ByVal phone As String, ByVal digits As String, ByVal groups() As Char, ByVal prolong As Boolean, ByVal abonent As String, ByVal numZone As String)
        Exec("UPDATE ТелефоныДозвона SET ПорядковыйНомер = ?, Телефон = ?, ТелефонЦифры = ?, Группа1 = ?, Группа2 = ?, Группа3 = ?, Группа4 = ?, Группа5 = ?, Группа6 = ?, Группа7 = ?, Группа8 = ?, " &
             "ПродолжатьДозвон = ?, Абонент = ?, НомерЗоны = ? WHERE КодТелефонаДозвона = ?", order, phone, digits,
             CStr(groups(0)), CStr(groups(1)), CStr(groups(2)), CStr(groups(3)), CStr(groups(4)), CStr(groups(5)), CStr(groups(6)), CStr(groups(7)),
             prolong, abonent, numZone, idTel)
    End Sub

    ''' <summary>
    ''' Both arguments must be numeric text for CInt.
    ''' </summary>
    Public Sub UpdOrderInTelCalls(ByVal idTel As String, ByVal newOrder As String)
        Exec("UPDATE ТелефоныДозвона SET ПорядковыйНомер = ? WHERE КодТелефонаДозвона = ?", CInt(newOrder), CInt(idTel))
    End Sub

    ''' <summary>The phones of the device given to the station: (i, 0) the code, (i, 1) the phone; at least two rows.</summary>
    Public Function GetTelForPult(ByVal code As Integer, ByRef count As Integer) As String(,)
        ' Only the phones marked for the station are read, in dialing order.
        Dim r(,) As String = Rows(2, "SELECT КодТелефонаДозвона, Телефон FROM ТелефоныДозвона WHERE КодПрибора = ? AND НаПульт <> 0 ORDER BY ПорядковыйНомер", code)
        ' count is 0 for the empty result and otherwise the number of rows.
        count = If(r(0, 0) Is Nothing, 0, UBound(r, 1) + 1)
        ' At least two rows are returned. Padding rows have code "0" and no phone. For example,
        ' one linked phone gives row 0 real and row 1 as ("0", Nothing).
        Dim res(Math.Max(count, 2) - 1, 1) As String
        For i As Integer = 0 To UBound(res, 1)
            res(i, 0) = "0"
            If i < count Then res(i, 0) = r(i, 0) : res(i, 1) = r(i, 1)
        Next
        Return res
    End Function

    Public Sub UpdateTelephForPult(ByVal idTel As Integer, ByVal phone As String, ByVal linked As Boolean)
        ' The digits column comes from GetOnlyDigitInStr, which shows its message for disallowed
        ' characters.
        Exec("UPDATE ТелефоныДозвона SET Телефон = ?, ТелефонЦифры = ?, НаПульт = ? WHERE КодТелефонаДозвона = ?", phone, GetOnlyDigitInStr(phone), linked, idTel)
    End Sub

    Public Sub UpdNotLinkTelphPult(ByVal code As Integer, ByVal idTel As String)
        ' Val turns non-numeric idTel into 0. Matching on the device too leaves other devices'
        ' phones untouched.
        Exec("UPDATE ТелефоныДозвона SET НаПульт = 0 WHERE КодПрибора = ? AND КодТелефонаДозвона = ?", code, CInt(Val(idTel)))
    End Sub
#End Region

#Region "Разделы"
    ''' <summary>(record, field): 0 code, 1 number, 2 type, 3 name.</summary>
    Public Function GetDivisions(ByVal codeDev As String) As String(,)
        ' Returns the divisions in number order, with their type code shown as text from
        ' typesDivision.
        Return WithTypeText(Rows(4, "SELECT КодРаздела, ПорядковыйНомер, ТипРаздела, Наименование FROM Разделы WHERE КодПрибора = ? ORDER BY ПорядковыйНомер", CInt(codeDev)), typesDivision)
    End Function

    ' Field 2 of the records, a type code, as its text.
    Private Function WithTypeText(ByVal r(,) As String, ByVal names() As String) As String(,)
        ' The type code is used directly as an index into names, so codes are zero-based positions
        ' in that array. The array passed in is changed in place and returned.
        If r(0, 0) IsNot Nothing Then
            For i As Integer = 0 To UBound(r, 1)
                r(i, 2) = names(CInt(r(i, 2)))
            Next
        End If
        Return r
    End Function

    Public Sub UpdateDivisToDB(ByVal codeDiv As UInteger, ByVal type As UInteger, ByVal name As String)
        ' Updates the division's type and name.
        Exec("UPDATE Разделы SET ТипРаздела = ?, Наименование = ? WHERE КодРаздела = ?", type, name, codeDiv)
    End Sub

    Public Sub DelRelationDivAndZones(ByVal codeDiv As UInteger)
        ' Detaches the division's zones by setting their КодРаздела to 0. The zones themselves are
        ' kept.
        Exec("UPDATE Зоны SET КодРаздела = 0 WHERE КодРаздела = ?", codeDiv)
    End Sub

    ''' <summary>
    ''' Runs sql as raw text. The first column must be an integer. Returns Nothing, not an empty
    ''' array, when no rows come back.
    ''' </summary>
    Public Function GetNumbersDivForZone(ByVal sql As String) As UInteger()
        Dim list As New List(Of UInteger)
        Using r As OleDb.OleDbDataReader = MakeQuery(sql)
            While r.Read()
                list.Add(CUInt(r.GetInt32(0)))
            End While
        End Using
        If list.Count = 0 Then Return Nothing
        Return list.ToArray()
    End Function

    Public Function GetNumKeyForDivision(ByVal code As String) As String
        ' Lists the keys of every zone that belongs to the division.
        Return KeyNumbers("SELECT НомерКлючаВПриборе FROM Ключи WHERE КодЗоны IN (SELECT КодЗоны FROM Зоны WHERE КодРаздела = ?) ORDER BY НомерКлючаВПриборе", CInt(code))
    End Function

    Public Function GetNumKeyForZone(ByVal code As String) As String
        Return KeyNumbers("SELECT НомерКлючаВПриборе FROM Ключи WHERE КодЗоны = ? ORDER BY НомерКлючаВПриборе", CInt(code))
    End Function

    ' "12,15," or "-" when there is none.
    Private Function KeyNumbers(ByVal sql As String, ByVal code As Integer) As String
        ' Joins the key numbers, each followed by a comma. For example, keys 12 and 15 give
        ' "12,15,". The column must be text because of GetString.
        Dim res As String = ""
        Using r As OleDb.OleDbDataReader = Query(sql, code)
            While r.Read()
                res &= r.GetString(0) & ","
            End While
        End Using
        ' Returns "-" when no key was found.
        Return If(res = "", "-", res)
    End Function
#End Region

#Region "Зоны"
    ''' <summary>(record, field): 0 code, 1 number, 2 type, 3 name, 7 SMS.</summary>
    Public Function GetZones(ByVal codeDev As String) As String(,)
        ' Fields 5 and 6 are empty placeholder columns. Field 4 is the division code, left as a
        ' code.
        Return WithTypeText(Rows(8, "SELECT КодЗоны, ПорядковыйНомер, ТипЗоны, Наименование, КодРаздела, '', '', SMS FROM Зоны WHERE КодПрибора = ? ORDER BY ПорядковыйНомер", CInt(codeDev)), typesZone)
    End Function

    Public Function GetNumDivForZone(ByVal codeZone As String) As String
        ' The join yields no row when the zone's КодРаздела matches no division, which gives "-".
        Dim num As Object = Scalar("SELECT Разделы.ПорядковыйНомер FROM Зоны, Разделы WHERE Зоны.КодРаздела = Разделы.КодРаздела AND Зоны.КодЗоны = ?", CInt(codeZone))
        Return If(num Is Nothing, "-", CStr(num))
    End Function

    ''' <summary>The place of the text in typesZone, 999 when it has none.</summary>
    Public Function ConvTypeZoneTextToDig(ByVal text As String) As UInteger
        Dim i As Integer = Array.IndexOf(typesZone, Trim(text))
        ' For example, text at index 2 of typesZone gives 2, and text not found gives 999.
        Return If(i < 0, 999UI, CUInt(i))
    End Function

    Public Sub UpdateZoneToDB(ByVal codeZone As UInteger, ByVal type As UInteger, ByVal codeDiv As UInteger, ByVal name As String)
        ' codeDiv 0 leaves the zone without a division, as DelRelationDivAndZones does.
        Exec("UPDATE Зоны SET ТипЗоны = ?, КодРаздела = ?, Наименование = ? WHERE КодЗоны = ?", type, codeDiv, name, codeZone)
    End Sub

    ' The nine tactic flags of a zone, in this order.
    Private Shared ReadOnly taktsZone() As String = {"Т_ЗадержкаВходВыход", "Т_ОткрытаяДверь", "Т_ТревожнаяКнопка", "Т_ТихаяТревога",
        "Т_КонтрольОбрыва", "Т_Автовзвод", "Т_Круглосуточно", "Т_ОтказВТС", "Т_ФиксацияАктивности"}

    Public Sub SetDefTaktsZone(ByVal codeZone As Integer, ByVal takts() As Boolean)
        ' takts must hold nine values, in the order of taktsZone.
        Exec("UPDATE Зоны SET " & String.Join(" = ?, ", taktsZone) & " = ? WHERE КодЗоны = ?",
             takts(0), takts(1), takts(2), takts(3), takts(4), takts(5), takts(6), takts(7), takts(8), codeZone)
    End Sub

    ''' <summary>delay, open door, alarm button, silent, loop-off control, autoset, 24 hours.</summary>
    Public Function GetAddParamsZoneAlarm(ByVal codeZone As UInteger) As Boolean()
        ' String.Join over taktsZone from index 0 for 7 entries selects only the alarm flags.
        Dim r(,) As String = Rows(7, "SELECT " & String.Join(", ", taktsZone, 0, 7) & " FROM Зоны WHERE КодЗоны = ?", codeZone)
        Dim res(6) As Boolean
        For i As Integer = 0 To 6
            ' A null flag or a missing zone reads as False.
            res(i) = CBool(r(0, i))
        Next
        Return res
    End Function

    Public Sub UpdateAddParmsZoneAlarm(ByVal codeZone As UInteger, ByVal flags() As Boolean)
        ' Writes the seven alarm flags in the same order GetAddParamsZoneAlarm reads them.
        Exec("UPDATE Зоны SET " & String.Join(" = ?, ", taktsZone, 0, 7) & " = ? WHERE КодЗоны = ?",
             flags(0), flags(1), flags(2), flags(3), flags(4), flags(5), flags(6), codeZone)
    End Sub

    Public Function GetAddParamsZoneFire(ByVal codeZone As UInteger, ByRef pattern As Integer, ByRef is24h As Boolean, ByRef autoset As Boolean, ByRef tailBig As Boolean) As Integer
        Dim r(,) As String = Rows(4, "SELECT ШаблонПожЗоны, Т_Круглосуточно, Т_Автовзвод, Т_БольшойТокШлейфа FROM Зоны WHERE КодЗоны = ?", codeZone)
        ' Returns 1 when the zone does not exist, leaving the ByRef values as they were. Returns 0
        ' after filling them.
        If r(0, 0) Is Nothing Then Return 1
        pattern = CInt(r(0, 0)) : is24h = CBool(r(0, 1)) : autoset = CBool(r(0, 2)) : tailBig = CBool(r(0, 3))
        Return 0
    End Function

    Public Sub UpdateAddParmsZoneFire(ByVal codeZone As UInteger, ByVal autoset As Boolean, ByVal is24h As Boolean, ByVal tailBig As Boolean, ByVal pattern As Integer)
        ' Updates the fire zone's autoset, 24-hour and large-current flags and its pattern.
        Exec("UPDATE Зоны SET Т_Автовзвод = ?, Т_Круглосуточно = ?, Т_БольшойТокШлейфа = ?, ШаблонПожЗоны = ? WHERE КодЗоны = ?", autoset, is24h, tailBig, pattern, codeZone)
    End Sub

    Public Function GetAddParamsZoneTech(ByVal codeZone As UInteger, ByRef is24h As Boolean, ByRef failVTS As Boolean, ByRef fixActive As Boolean) As Integer
        Dim r(,) As String = Rows(3, "SELECT Т_Круглосуточно, Т_ОтказВТС, Т_ФиксацияАктивности FROM Зоны WHERE КодЗоны = ?", codeZone)
        ' Returns 1 when the zone does not exist, with the ByRef values unchanged. Returns 0
        ' otherwise.
        If r(0, 0) Is Nothing Then Return 1
        is24h = CBool(r(0, 0)) : failVTS = CBool(r(0, 1)) : fixActive = CBool(r(0, 2))
        Return 0
    End Function

    Public Sub UpdateAddParmsZoneTech(ByVal codeZone As UInteger, ByVal is24h As Boolean, ByVal failVTS As Boolean, ByVal fixActive As Boolean)
        ' Updates the technical zone's 24-hour, ВТС-failure and activity-fixing flags.
        Exec("UPDATE Зоны SET Т_Круглосуточно = ?, Т_ОтказВТС = ?, Т_ФиксацияАктивности = ? WHERE КодЗоны = ?", is24h, failVTS, fixActive, codeZone)
    End Sub

    ''' <summary>The zone's SMS and the relay masks of its device.</summary>
    Public Sub GetAddParamsZone(ByVal codeZone As UInteger, ByRef sms As String, ByRef r1 As Byte, ByRef r2 As Byte, ByRef r3 As Byte)
        ' The join reaches the zone's device for its three relay masks. One bit per zone for eight
        ' zones fits in a Byte.
        Dim r(,) As String = Rows(4, "SELECT Зоны.SMS, Приборы.Реле1, Приборы.Реле2, Приборы.Реле3 FROM Зоны, Приборы WHERE Зоны.КодПрибора = Приборы.КодПрибора AND Зоны.КодЗоны = ?", codeZone)
        sms = r(0, 0)
        r1 = CByte(Val(r(0, 1))) : r2 = CByte(Val(r(0, 2))) : r3 = CByte(Val(r(0, 3)))
    End Sub

    ''' <summary>Stores the SMS and puts the zone on the relays whose bit (1, 2, 4) is set, off the others.</summary>
    Public Sub UpdateAddParmsZone(ByVal codeZone As UInteger, ByVal sms As String, ByVal bits As Byte)
        Dim zone(,) As String = Rows(2, "SELECT КодПрибора, ПорядковыйНомер FROM Зоны WHERE КодЗоны = ?", codeZone)
        ' Zone number n owns bit 1 << (n - 1). For example, zone 3 owns bit 4.
        Dim bit As UInteger = 1UI << (CInt(zone(0, 1)) - 1)
        Dim rele() As UInteger = GetRele(CUInt(zone(0, 0)))
        For i As Integer = 0 To 2
            ' For example, bits = 5 with zone 3 sets bit 4 in the masks of relays 1 and 3 and
            ' clears it in relay 2's mask.
            rele(i + 3) = If((bits And (1 << i)) <> 0, rele(i + 3) Or bit, rele(i + 3) And Not bit)
        Next
        ' The SMS and the relay masks are written by two separate statements.
        Exec("UPDATE Зоны SET SMS = ? WHERE КодЗоны = ?", sms, codeZone)
        Exec("UPDATE Приборы SET Реле1 = ?, Реле2 = ?, Реле3 = ? WHERE КодПрибора = ?", rele(3), rele(4), rele(5), CUInt(zone(0, 0)))
    End Sub

    Public Function GetAddParmsZoneAlrmForScr(ByVal codeZone As UInteger) As String
        ' Uses the first seven tactic columns for the alarm zone's screen text.
        Return TaktsText(codeZone, {"Задержка", "Откр. дверь", "Трев. кнопка", "Тихая тревога", "Контроль обрыва", "Автовзвод", "Круглосуточно"}, taktsZone.Take(7))
    End Function

    Public Function GetAddParmsZoneFireForScr(ByVal codeZone As UInteger) As String
        ' Names and columns go in pairs by position.
        Return TaktsText(codeZone, {"Автовзвод", "Круглосуточно", "Большой ток"}, {"Т_Автовзвод", "Т_Круглосуточно", "Т_БольшойТокШлейфа"})
    End Function

    Public Function GetAddParmsZoneTechForScr(ByVal codeZone As UInteger) As String
        ' Names and columns go in pairs by position.
        Return TaktsText(codeZone, {"Круглосуточно", "Отказ ВТС", "Фикс. активности"}, {"Т_Круглосуточно", "Т_ОтказВТС", "Т_ФиксацияАктивности"})
    End Function

    ' The names of the zone's flags that are on, each followed by "; ".
    Private Function TaktsText(ByVal codeZone As UInteger, ByVal names() As String, ByVal columns As IEnumerable(Of String)) As String
        ' The column list must have as many entries as names. A null flag reads as False and is
        ' left out.
        Dim r(,) As String = Rows(names.Length, "SELECT " & String.Join(", ", columns) & " FROM Зоны WHERE КодЗоны = ?", codeZone)
        Dim res As String = ""
        For i As Integer = 0 To names.Length - 1
            If CBool(r(0, i)) Then res &= names(i) & "; "
        Next
        Return res
    End Function

    Public Function GetSMSAndReleZone(ByVal codeZone As UInteger) As String
        Dim sms As String = "", r(2) As Byte, res As String = ""
        GetAddParamsZone(codeZone, sms, r(0), r(1), r(2))
        ' Finds the zone's own bit in the device masks.
        Dim bit As Integer = 1 << (CInt(Scalar("SELECT ПорядковыйНомер FROM Зоны WHERE КодЗоны = ?", codeZone)) - 1)
        ' For example, zone 2 with no SMS and masks 3, 0 and 2 gives "Реле 1; Реле 3; ".
        If Trim(sms) <> "" Then res = "SMS: " & sms & "; "
        For i As Integer = 0 To 2
            If (r(i) And bit) <> 0 Then res &= "Реле " & (i + 1) & "; "
        Next
        Return res
    End Function
#End Region

#Region "Конфигурация"
    ''' <summary>The columns of the device's records in table (Приборы, or one record a number in the others), (record, column).</summary>
    Public Function GetRowsOfDev(ByVal table As String, ByVal codeDev As UInteger, ByVal columns() As String) As String(,)
        ' table and columns become part of the SQL text, and only codeDev is bound as a parameter.
        ' Приборы has one row per device, so only the other tables are ordered by number.
        Return Rows(columns.Length, "SELECT " & String.Join(", ", columns) & " FROM " & table & " WHERE КодПрибора = ?" & If(table = "Приборы", "", " ORDER BY ПорядковыйНомер"), codeDev)
    End Function

    ''' <summary>Stores values in columns of the device's record in table: in Приборы its only one, elsewhere the one of that number.</summary>
    Public Sub UpdateRowOfDev(ByVal table As String, ByVal codeDev As UInteger, ByVal order As Integer, ByVal columns() As String, ByVal values() As Object)
        ' With no columns the SET list would be empty, so nothing runs.
        If columns.Length = 0 Then Exit Sub
        Dim args As New List(Of Object)(values)
        ' Bind order is the values, then codeDev, then order, matching the placeholders of the
        ' built statement. values must have as many entries as columns.
        args.Add(codeDev)
        If table <> "Приборы" Then args.Add(order)
        Exec("UPDATE " & table & " SET " & String.Join(" = ?, ", columns) & " = ? WHERE КодПрибора = ?" & If(table = "Приборы", "", " AND ПорядковыйНомер = ?"), args.ToArray())
    End Sub

    ''' <summary>The device's keys become these: (key, 0) ИД_КЛЮЧА, (key, 1) the zone's number, (key, 2) ТипКлюча.
    ''' A key already stored keeps its owner; the others are removed.</summary>
    Public Sub SetKeysOfDev(ByVal codeDev As UInteger, ByVal keys As List(Of String()))
        ' Keys reach the device only through its zones, so this subquery limits every step to this
        ' device's keys.
        Const zonesOfDev As String = "SELECT КодЗоны FROM Зоны WHERE КодПрибора = ?"
        Dim ids As New List(Of Object)(keys.Select(Function(k) k(0)))
        ' Removes this device's keys whose ИД_КЛЮЧА is not in the list, or all of them when the
        ' list is empty. codeDev is bound first for the subquery, then one "?" per id.
        Exec("DELETE FROM Ключи WHERE КодЗоны IN (" & zonesOfDev & ")" & If(ids.Count = 0, "", " AND ИД_КЛЮЧА NOT IN (" & String.Join(", ", ids.Select(Function(k) "?")) & ")"),
             New Object() {codeDev}.Concat(ids).ToArray())
        For n As Integer = 0 To keys.Count - 1
            ' Turns the zone's number within the device into its КодЗоны.
            Dim zone As Object = Scalar("SELECT КодЗоны FROM Зоны WHERE КодПрибора = ? AND ПорядковыйНомер = ?", codeDev, CInt(keys(n)(1)))
            ' A stored key of this device is moved to its zone and renumbered to its list position
            ' n + 1. When no row changes, the key is new and is inserted with that same number and
            ' an empty name. For example, keys A and B against stored A and C: C is deleted, A
            ' becomes number 1, and B is inserted as 2.
            If Exec("UPDATE Ключи SET КодЗоны = ?, ТипКлюча = ?, НомерКлючаВПриборе = ? WHERE ИД_КЛЮЧА = ? AND КодЗоны IN (" & zonesOfDev & ")", zone, CInt(keys(n)(2)), n + 1, keys(n)(0), codeDev) = 0 Then
                Exec("INSERT INTO Ключи (НомерКлючаВСистеме, НомерКлючаВПриборе, ФИО, ТипКлюча, ИД_КЛЮЧА, ИД_КЛЮЧА_ПОРТАЛ, КодЗоны) VALUES (?, ?, '', ?, ?, '0', ?)", n + 1, n + 1, CInt(keys(n)(2)), keys(n)(0), zone)
            End If
        Next
    End Sub

    ''' <summary>The device's keys: (key, 0) ИД_КЛЮЧА, (key, 1) the zone's number, (key, 2) ТипКлюча.</summary>
    Public Function GetKeysOfDev(ByVal codeDev As UInteger) As String(,)
        ' Ordered by НомерКлючаВПриборе, so keys come back in the order SetKeysOfDev numbered
        ' them.
        Return Rows(3, "SELECT Ключи.ИД_КЛЮЧА, Зоны.ПорядковыйНомер, Ключи.ТипКлюча FROM Ключи, Зоны WHERE Ключи.КодЗоны = Зоны.КодЗоны AND Зоны.КодПрибора = ? ORDER BY Ключи.НомерКлючаВПриборе", codeDev)
    End Function
#End Region

#Region "Ключи"
    ''' <summary>(field, key): КодКлюча, НомерКлючаВСистеме, НомерКлючаВПриборе, ФИО, ТипКлюча, ИД_КЛЮЧА, ИД_КЛЮЧА_ПОРТАЛ.</summary>
    Public Function GetAllKeysZone(ByVal sql As String, ByVal codeZone As Integer) As String(,)
        ' sql must select seven fields and have one "?" for the zone code.
        Dim r(,) As String = Rows(7, sql, codeZone)
        ' Returns Nothing when the zone has no keys. Otherwise the records are transposed to
        ' (field, key).
        If r(0, 0) Is Nothing Then Return Nothing
        Dim res(6, UBound(r, 1)) As String
        For k As Integer = 0 To UBound(r, 1)
            For f As Integer = 0 To 6
                res(f, k) = r(k, f)
            Next
        Next
        Return res
    End Function

    Public Sub DelKeysZone(ByVal codeZone As UInteger)
        ' Removes every key of the zone.
        Exec("DELETE FROM Ключи WHERE КодЗоны = ?", codeZone)
    End Sub

    ''' <summary>0 when the key was deleted.</summary>
    Public Function DelKey(ByVal codeKey As UInteger) As Integer
        ' Returns 1 when no key had that code.
        Return If(Exec("DELETE FROM Ключи WHERE КодКлюча = ?", codeKey) > 0, 0, 1)
    End Function
#End Region

End Class
