Partial Public Class mainFormVS

#Region "Чтение конфигурации прибора"
    ' Чтение параметров: из прибора (CFG\SAVE.TXT) или, без прибора, из выбранного файла - в выбранный прибор
    Private Sub ЧтениеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ЧтениеToolStripMenuItem.Click, ЧтениеПараметровToolStripMenuItem.Click
        ' Without a selected panel row there is no panel code to store into, so nothing is read.
        If tableAllDevices.CurrentRow Is Nothing Then Exit Sub
        Dim pathFile As String = getPathToDeviceVSPKGSM()
        ' getPathToDeviceVSPKGSM returns "" when no panel is found; the file dialog is then used,
        ' and also when the panel has no CFG\SAVE.TXT.
        If pathFile <> "" AndAlso File.Exists(pathFile & "CFG\SAVE.TXT") Then
            pathFile = pathFile & "CFG\SAVE.TXT"
        Else
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Filter = "txt-файлы (*.txt)|*.txt|" & "Все файлы (*.*)|*.*"
            If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            pathFile = OpenFileDialog1.FileName
        End If

        ' секции файла: 0 GSM, 1 ПК, 2 ключи, 3 имена зон; "* ключ" - заголовок секции
        Dim sections() As Dictionary(Of String, String) = {New Dictionary(Of String, String), New Dictionary(Of String, String), New Dictionary(Of String, String), New Dictionary(Of String, String)}
        ' -1 until the first "****" line, so lines before any section header are ignored. Headers
        ' past the fourth keep the index at 3, so any extra sections merge into the zone names.
        Dim numSection As Integer = -1
        For Each line As String In File.ReadAllLines(pathFile, System.Text.Encoding.GetEncoding(1251))
            If line.StartsWith("****") Then
                numSection = Math.Min(numSection + 1, 3)
            ElseIf numSection >= 0 And InStr(line, "=") > 0 Then
                ' The split is limited to 2 parts, so a value may itself contain "=". Only the key
                ' is trimmed. A repeated key keeps its last value.
                sections(numSection)(Trim(Split(line, "=", 2)(0))) = Split(line, "=", 2)(1)
            End If
        Next

        Dim codeDev As UInteger = CUInt(tableAllDevices.Item(0, tableAllDevices.CurrentRow.Index).Value)
        CreateStructConfigDataDevice(configDataDevice)
        ' Indices 0-3 hold SVER, SREV, HVER and HREV of the GSM header, and 4-7 the same fields of
        ' the PK header. For example, i=5 reads sections(1)("* SREV"). A missing field stays 0,
        ' and a value above 255 makes CByte throw.
        Dim arrParam(7) As Byte
        Dim heads() As String = {"* SVER", "* SREV", "* HVER", "* HREV"}
        For i As Integer = 0 To 7
            If sections(i \ 4).ContainsKey(heads(i Mod 4)) Then arrParam(i) = CByte(Val(sections(i \ 4)(heads(i Mod 4))))
        Next
        ' A non-empty message aborts before anything is written to the database.
        Dim result As String = checkVERAndREVConfig(arrParam)
        If result <> "" Then
            MsgBox(result, MsgBoxStyle.Exclamation, "Внимание!")
            Exit Sub
        End If

        StoreConfigGSM(codeDev, sections(0))
        StoreConfigPK(codeDev, sections(1))
        ' An empty key section leaves the panel's stored keys unchanged.
        If sections(2).Count > 0 Then
            ' TMn=0x<ИД ключа, 12 знаков><номер зоны, 2 знака><тип ключа>
            Dim keys As New List(Of String())
            For Each value As String In sections(2).Values
                ' Mid is 1-based and skips the "0x". For example, "0x0123456789AB051" gives id
                ' "0123456789AB", zone "05" and type "1", the same layout the writer produces.
                keys.Add({Mid(value, 3, 12), Mid(value, 15, 2), Mid(value, 17)})
            Next
            dataIO_DB.SetKeysOfDev(codeDev, keys)
        End If
        For Each name As KeyValuePair(Of String, String) In sections(3)
            ' "ZN3" yields row 3, matching the 1-based ZN numbering of the writer. Zones with no
            ' ZN line keep their previous SMS text.
            dataIO_DB.UpdateRowOfDev("Зоны", codeDev, CInt(Val(Mid(name.Key, 3))), {"SMS"}, {name.Value})
        Next

        ' Shows the panel number that StoreConfigGSM has just stored from PRIBOR.
        tableAllDevices.Item(3, tableAllDevices.CurrentRow.Index).Value = dataIO_DB.GetRowsOfDev("Приборы", codeDev, {"НомерПрибора"})(0, 0)
        updateAfterSelDevice(False, codeDev)
        MsgBox("Конфигурация прибора прочитана: " & pathFile, MsgBoxStyle.Information, "")
    End Sub

    ''' <summary>
    ''' Only a lowercase "0x" prefix is parsed as hex, so "0x1F" gives 31. Anything else goes
    ''' through Val, which takes the leading number and gives 0 for "". Invalid hex digits after
    ''' "0x" make Convert throw.
    ''' </summary>
    Private Function ConfNumber(ByVal value As String) As Long
        value = Trim(value)
        If value.StartsWith("0x") Then Return Convert.ToInt64(value.Substring(2), 16)
        Return CLng(Val(value))
    End Function

    Private Sub StoreConfigGSM(ByVal codeDev As UInteger, ByVal gsm As Dictionary(Of String, String))
        Dim value As String = Nothing
        Dim columns As New List(Of String), values As New List(Of Object)
        Dim fields() As String = {"PRIBOR", "НомерПрибора", "PAROL", "Пароль", "UPRAV", "ВходящийЗвонок", "POVTOR", "ПовторДозвона", "USSD", "USSD"}
        For i As Integer = 0 To fields.Length - 1 Step 2
            If gsm.TryGetValue(fields(i), value) Then
                columns.Add(fields(i + 1))
                ' PRIBOR is stored as the text of its number, so "07" becomes "7". UPRAV becomes
                ' True only for "1". POVTOR, PAROL and USSD are stored as read.
                values.Add(If(fields(i) = "PRIBOR", CStr(ConfNumber(value)), If(fields(i) = "UPRAV", CObj(value = "1"), value)))
            End If
        Next
        ' U1-U3: "мин,макс" или пусто - зона выключена; U4: "зона,температура,нагрев" или пусто
        For i As Integer = 1 To 3
            ' A present but empty U line only clears the access flag. A non-empty one must hold a
            ' comma, or index 1 of the split fails.
            If gsm.TryGetValue("U" & i, value) Then
                columns.Add("ДоступВыборТермЗона" & i) : values.Add(value <> "")
                If value <> "" Then
                    columns.Add("ТемперМинЗона" & i) : values.Add(ConfNumber(Split(value, ",")(0)))
                    columns.Add("ТемперМаксЗона" & i) : values.Add(ConfNumber(Split(value, ",")(1)))
                End If
            End If
        Next
        If gsm.TryGetValue("U4", value) Then
            columns.Add("ДоступВыборТермостблзр") : values.Add(value <> "")
            If value <> "" Then
                columns.AddRange({"ПривязкаТермстаблзКЗоне", "ТемперТермстаблзатра", "НагревОхлажд"})
                values.AddRange({ConfNumber(Split(value, ",")(0)), ConfNumber(Split(value, ",")(1)), Split(value, ",")(2) = "1"})
            End If
        End If
        ' Row 0 addresses the panel's own row in Приборы.
        dataIO_DB.UpdateRowOfDev("Приборы", codeDev, 0, columns.ToArray(), values.ToArray())

        ' T0-T9: "*" или "номер,1г1,...,8г8,продолжать"; Z0-Z9 - зона телефона
        For i As Integer = 0 To 9
            ' The lists are reused for each phone. When neither T<n> nor Z<n> is present, the row
            ' is updated with empty column arrays.
            columns.Clear() : values.Clear()
            If gsm.TryGetValue("T" & i, value) Then
                Dim f() As String = Split(value, ",")
                columns.AddRange({"Телефон", "ТелефонЦифры"})
                ' "*" or fewer than 10 fields clears the phone, all eight groups and the continue
                ' flag.
                If Trim(value) = "*" Or f.Length < 10 Then
                    values.AddRange({"-", "-"})
                    For j As Integer = 1 To 8
                        columns.Add("Группа" & j) : values.Add("-")
                    Next
                    columns.Add("ПродолжатьДозвон") : values.Add(False)
                Else
                    values.AddRange({f(0), f(0)})
                    For j As Integer = 1 To 8
                        ' Drops the group digit that the writer prefixes, so "31" at j=3 is stored
                        ' as "1".
                        columns.Add("Группа" & j) : values.Add(Mid(f(j), 2))
                    Next
                    columns.Add("ПродолжатьДозвон") : values.Add(f(9) = "1")
                End If
            End If
            If gsm.TryGetValue("Z" & i, value) Then
                columns.Add("НомерЗоны") : values.Add(If(Trim(value) = "", "0", Trim(value)))
            End If
            ' T0/Z0 go to row 1, so phone rows are 1-based.
            dataIO_DB.UpdateRowOfDev("ТелефоныДозвона", codeDev, i + 1, columns.ToArray(), values.ToArray())
        Next
    End Sub

    Private Sub StoreConfigPK(ByVal codeDev As UInteger, ByVal pk As Dictionary(Of String, String))
        Dim value As String = Nothing
        Dim columns As New List(Of String), values As New List(Of Object)
        For i As Integer = 1 To 3
            If pk.TryGetValue("RELAY" & i, value) Then
                columns.AddRange({"ТипРеле" & i, "Реле" & i})
                ' RELAY<n> is "function,mask". Both parts go through ConfNumber, so the mask may
                ' be written in hex.
                values.AddRange({ConfNumber(Split(value, ",")(0)), ConfNumber(Split(value, ",")(1))})
            End If
        Next
        Dim fields() As String = {"D1", "ВремяСвободногоДоступа", "D2", "ПаузаПостановки", "D3", "ПаузаТехнЗоны", "D4", "ПаузаПроверкиПожЗоны", "D5", "ВремяРеакцииЗоны",
                                  "E1", "УправлениеОповещением", "E2", "УправлениеИП", "DOUBLE", "Double", "LIVE", "LIVE"}
        For i As Integer = 0 To fields.Length - 1 Step 2
            If pk.TryGetValue(fields(i), value) Then
                columns.Add(fields(i + 1)) : values.Add(ConfNumber(value))
            End If
        Next
        dataIO_DB.UpdateRowOfDev("Приборы", codeDev, 0, columns.ToArray(), values.ToArray())

        ' PART - маски разделов: зона в разделе, бит которого задан
        Dim parts() As String = If(pk.TryGetValue("PART", value), Split(value, ","), New String() {})
        ' The division codes are read here so that a zone's bit in PART can be turned into a
        ' division code further down.
        Dim divisions(,) As String = dataIO_DB.GetRowsOfDev("Разделы", codeDev, {"КодРаздела"})
        For d As Integer = 0 To parts.Length - 1
            ' Mask d is stored on division row d+1.
            dataIO_DB.UpdateRowOfDev("Разделы", codeDev, d + 1, {"PART"}, {ConfNumber(parts(d))})
        Next
        Dim types() As String = If(pk.TryGetValue("TYPES", value), Split(value, ","), New String() {})
        Dim modes() As String = If(pk.TryGetValue("MODE", value), Split(value, ","), New String() {})
        Dim takts() As String = {"Т_ЗадержкаВходВыход", "Т_ОткрытаяДверь", "Т_ТревожнаяКнопка", "Т_ТихаяТревога", "Т_КонтрольОбрыва", "Т_Автовзвод", "Т_Круглосуточно", "Т_ОтказВТС", "Т_ФиксацияАктивности"}
        For z As Integer = 0 To 7
            columns.Clear() : values.Clear()
            ' тип 6 - зона с ключом управления: её тип остаётся
            If z < types.Length AndAlso ConfNumber(types(z)) <= typeDivAndZone(4) Then
                columns.Add("ТипЗоны") : values.Add(ConfNumber(types(z)))
            End If
            For k As Integer = 0 To Math.Min(modes.Length, takts.Length) - 1
                ' Bit z of each MODE value sets that tactic flag for zone z+1. For example,
                ' MODE(0)=0x5 sets the first flag for zones 1 and 3.
                columns.Add(takts(k)) : values.Add((ConfNumber(modes(k)) And (1L << z)) <> 0)
            Next
            If parts.Length > 0 Then
                Dim codeDiv As String = "0"
                For d As Integer = 0 To Math.Min(parts.Length, UBound(divisions, 1) + 1) - 1
                    ' The last division whose mask has bit z wins, and a zone found in no mask
                    ' gets code "0". For example, with PART=0x3,0x4, zone z=2 takes
                    ' divisions(1,0).
                    If (ConfNumber(parts(d)) And (1L << z)) <> 0 Then codeDiv = divisions(d, 0)
                Next
                columns.Add("КодРаздела") : values.Add(CInt(codeDiv))
            End If
            ' Zones are 1-based rows, and only zones 1-8 are touched.
            dataIO_DB.UpdateRowOfDev("Зоны", codeDev, z + 1, columns.ToArray(), values.ToArray())
        Next
    End Sub
#End Region

End Class
