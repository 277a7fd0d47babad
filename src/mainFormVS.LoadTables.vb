' Loads the selected device's data from the database through dataIO_DB into three grids: call
' phones into tableTel_GrpEvents, divisions into tableDivisions and zones into tableZones. The
' division and zone row counts come from CountTailDevice, applied to column 2 of the selected row
' of tableAllDevices (or its first row), so tableAllDevices must be filled before any select
' routine runs. updateAfterSelDevice runs phones, divisions, zones and then CalcTypeZone in that
' order, and the two updAftr routines rerun only the later steps and then restore the current
' cells. mainFormVS_Load builds the connection, checks the database version, fills tableAllDevices
' and loads its first device. When a read comes back empty, the user is offered to end the
' program; if they decline, the routine returns False and leaves its grid as it was.
Partial Public Class mainFormVS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the drop-down items of the zone-type cell (column 2) in row numRow with the strings
    ''' in listTypesZone. selectZones calls it before it assigns the cell's value, so the value it
    ''' assigns must be one of these items.
    ''' </summary>
    Private Sub CreateListTypesZone(ByVal numRow As Integer, ByVal listTypesZone() As String)
        Dim col As DataGridViewComboBoxCell
        col = tableZones.Rows(numRow).Cells(2)
        If col.Items.Count > 0 Then
            ' The item count is read once, and item 0 is removed that many times, so the list ends
            ' up empty whatever it held.
            For i As Integer = 0 To (col.Items.Count - 1)
                col.Items.Remove(col.Items(0))
            Next
        End If
        For i As Integer = 0 To listTypesZone.Length - 1
            ' AddRange takes a parameter array, so each string is added as one item and the
            ' original order is kept.
            col.Items.AddRange(listTypesZone(i))
        Next i
    End Sub

    ''' <summary>
    ''' Does the same as CreateListTypesZone, but for the division-number cell in column 5.
    ''' selectZones fills it from GetListNumDivForZone before it sets the cell's value.
    ''' </summary>
    Private Sub ListNumDivsZone(ByVal numRow As Integer, ByVal listNumbersDivis() As String)
        Dim col As DataGridViewComboBoxCell
        col = tableZones.Rows(numRow).Cells(5)
        If col.Items.Count > 0 Then
            For i As Integer = 0 To (col.Items.Count - 1)
                col.Items.Remove(col.Items(0))
            Next
        End If
        For i As Integer = 0 To listNumbersDivis.Length - 1
            col.Items.AddRange(listNumbersDivis(i))
        Next i
    End Sub

    ''' <summary>
    ''' Maps a device type string to its number of zones. Types 0 and 3 give 2, types 1 and 4 give
    ''' 4, and types 2 and 5 give 8. Any string that matches none of them gives 0, which makes
    ''' selectDivisions and selectZones keep no rows.
    ''' </summary>
    Private Function CountTailDevice(ByVal typeDevice As String) As Integer
        Dim countTail As Integer

        countTail = 0
        Select Case typeDevice
            Case PrjConstants.typesDevice(0)
                countTail = 2
            Case PrjConstants.typesDevice(1)
                countTail = 4
            Case PrjConstants.typesDevice(2)
                countTail = 8
            Case PrjConstants.typesDevice(3)
                countTail = 2
            Case PrjConstants.typesDevice(4)
                countTail = 4
            Case PrjConstants.typesDevice(5)
                countTail = 8
            Case Else 'любые другие приборы
                countTail = 0
        End Select
        Return countTail
    End Function

    ''' <summary>
    ''' Builds the text for the parameters cell (column 4) of zone row numRow. The query it calls
    ''' depends on the zone type string, and a Nothing result counts as empty. For every type except
    ''' "Неиспользуемая", the zone's SMS and relay text is appended. A type the Select does not list
    ''' gets only that appended part. The function always returns False.
    ''' </summary>
    Private Function OutAddValuesInFieldParamtrs(ByVal numRow As Integer, ByVal typeZone As String, ByVal codeZone As UInt32) As Boolean
        Dim addParmValuesS As String
        addParmValuesS = ""

        ' The cell is cleared first, so the old text does not stay if one of the queries throws.
        tableZones.Rows(numRow).Cells(4).Value = ""
        Select Case typeZone
            Case "Охранная", "Охранная - Точка доступа"
                Dim addParmValues As String
                addParmValues = dataIO_DB.GetAddParmsZoneAlrmForScr(codeZone)
                If addParmValues IsNot Nothing Then
                    addParmValuesS = addParmValues
                Else
                    addParmValuesS = ""
                End If
            Case "Пожарная"
                Dim addParmValues As String
                addParmValues = dataIO_DB.GetAddParmsZoneFireForScr(codeZone)
                If addParmValues IsNot Nothing Then
                    addParmValuesS = addParmValues
                Else
                    addParmValuesS = ""
                End If
            Case "Технологическая"
                Dim addParmValues As String
                addParmValues = dataIO_DB.GetAddParmsZoneTechForScr(codeZone)
                If addParmValues IsNot Nothing Then
                    addParmValuesS = addParmValues
                Else
                    addParmValuesS = ""
                End If
        End Select
        'добавляем SMS и Реле относящиеся к зоне
        If typeZone <> "Неиспользуемая" Then
            addParmValuesS += dataIO_DB.GetSMSAndReleZone(codeZone)
        End If
        tableZones.Rows(numRow).Cells(4).Value = addParmValuesS
        Return False
    End Function

    ''' <summary>
    ''' Copies the device's call-phone records into tableTel_GrpEvents. The array is indexed record
    ''' first and field second, with fields 0 to 13. Returns False only when no records exist.
    ''' </summary>
    Private Function selectTelCalls(ByVal codeDev As String) As Boolean
        Dim numTel As Integer
        Dim answer As MsgBoxResult
        Dim cntRjctTel As Integer = 0
        Dim numTelvtlTabl As Integer = 0
        Dim allTelefonsFromDB(,) As String
        allTelefonsFromDB = dataIO_DB.GetAllRecTablTelCalls(codeDev)
        'Обрабатываем присланные телефоны
        cntRjctTel = 0
        ' An empty result is marked by a Nothing in the first cell. The user may quit, or keep the
        ' current grid contents.
        If allTelefonsFromDB(0, 0) IsNot Nothing Then
            For numTel = 0 To UBound(allTelefonsFromDB, 1) Step 1
                ' A record is copied when field 13 (the used flag) is false, or once more than one
                ' record has been skipped. So at most the first two records flagged true are
                ' skipped. Example with flags T,T,T,F: records 1 and 2 are skipped (cntRjctTel
                ' becomes 2), and records 3 and 4 are both copied.
                If (Not CBool(allTelefonsFromDB(numTel, 13))) Or (cntRjctTel > 1) Then 'значение поля "Используется"
                    ' The grid gains one row per copied record until it has 10 rows. After that,
                    ' existing rows are overwritten in place.
                    If tableTel_GrpEvents.RowCount < 10 Then tableTel_GrpEvents.Rows.Add() 'если из БД прочитано телефонов больше строк в таблице (согласно дизайна и алгоритма), то добавляем это количество в таблицу
                    tableTel_GrpEvents(0, numTelvtlTabl).Value = allTelefonsFromDB(numTel, 0) 'This is GroupСобытий  
                    ' Column 1 numbers the copied rows 1, 2, 3… in grid order, not by their
                    ' position in the database, so skipped records leave no gaps.
                    tableTel_GrpEvents(1, numTelvtlTabl).Value = numTelvtlTabl + 1 'номер телефона д.б. от 1
                    tableTel_GrpEvents(2, numTelvtlTabl).Value = allTelefonsFromDB(numTel, 1) 'This is TelFull
                    tableTel_GrpEvents(3, numTelvtlTabl).Value = allTelefonsFromDB(numTel, 2) 'This is UserFIO
                    tableTel_GrpEvents(4, numTelvtlTabl).Value = allTelefonsFromDB(numTel, 3) 'This is OwnerFIO
                    tableTel_GrpEvents(5, numTelvtlTabl).Value = allTelefonsFromDB(numTel, 4) 'This is Tel_On
                    tableTel_GrpEvents(6, numTelvtlTabl).Value = allTelefonsFromDB(numTel, 5) 'This is TypeTel
                    tableTel_GrpEvents(7, numTelvtlTabl).Value = allTelefonsFromDB(numTel, 6) 'This is Tel_Tabl
                    tableTel_GrpEvents(8, numTelvtlTabl).Value = allTelefonsFromDB(numTel, 7) 'This is Tel_SpravS
                    tableTel_GrpEvents(9, numTelvtlTabl).Value = allTelefonsFromDB(numTel, 8) 'This is Tel_SMS
                    tableTel_GrpEvents(10, numTelvtlTabl).Value = allTelefonsFromDB(numTel, 9) 'This is Tel_Master
                    tableTel_GrpEvents(11, numTelvtlTabl).Value = allTelefonsFromDB(numTel, 10) 'This is Tel_Kod
                    ' A single space, or a value equal to 0, is shown as "0" in the zone-number
                    ' column. Any other value is shown trimmed.
                    Select Case allTelefonsFromDB(numTel, 11)
                        Case " "
                            tableTel_GrpEvents(12, numTelvtlTabl).Value = "0"
                        Case 0
                            tableTel_GrpEvents(12, numTelvtlTabl).Value = "0"
                        Case Else
                            tableTel_GrpEvents(12, numTelvtlTabl).Value = Trim(allTelefonsFromDB(numTel, 11)) 'This is N_Zone
                    End Select
                    tableTel_GrpEvents(13, numTelvtlTabl).Value = allTelefonsFromDB(numTel, 12) 'This is TelRing
                    tableTel_GrpEvents(14, numTelvtlTabl).Value = allTelefonsFromDB(numTel, 13) 'This is Used

                    numTelvtlTabl = numTelvtlTabl + 1
                Else
                    cntRjctTel += 1
                End If
            Next
        Else 'если данных по прибору в базе не оказалось, рекомендуем выйти из программы 
            answer = MsgBox(" Отсутствуют данные по 'Телефонам Дозвона' прибора ! Возможная причина - сбой при чтении/записи данных БД (Код прибора = " & codeDev & "). Выйти из программы?", MsgBoxStyle.YesNo)
            If answer = MsgBoxResult.Yes Then End
            Return False
        End If
        ' Because of the condition above, cntRjctTel cannot pass 2; the cap keeps the trimming
        ' loop at no more than two removals.
        If cntRjctTel > 2 Then cntRjctTel = 2
        numTel = 0
        If cntRjctTel > 0 Then
            ' Removes trailing rows while the row count plus the skipped count exceeds 10,
            ' removing at most two and never going below 8 rows. Example: 10 rows with 2 skipped
            ' gives 10+2−10=2, so one row is removed; then 9+2−10=1, so another is removed,
            ' leaving 8.
            While ((tableTel_GrpEvents.RowCount + cntRjctTel - 10) > 0) And (numTel < 2)
                If tableTel_GrpEvents.RowCount > 8 Then tableTel_GrpEvents.Rows.Remove(tableTel_GrpEvents.Rows(tableTel_GrpEvents.RowCount - 1))
                numTel += 1
            End While
        End If
        ' Needs at least one row; a device with records always leaves one, because skipped records
        ' never empty the grid from the start.
        tableTel_GrpEvents.CurrentCell = tableTel_GrpEvents(1, 0)

        ReSizeTable(True)

        Return True


    End Function

    Private Function selectDivisions(ByVal addRequired As Boolean, ByVal codeDev As String) As Boolean
        Dim divisions(,) As String
        Dim t As Integer
        Dim answer As MsgBoxResult
        Dim countDivisions As Integer
        Dim countTail As Integer = 0

        divisions = dataIO_DB.GetDivisions(codeDev)


        ' An empty result is marked by Nothing in the first cell. In that case the user may end
        ' the program; otherwise the grid keeps its old rows.
        If divisions(0, 0) Is Nothing Then
            answer = MsgBox(" Отсутствуют данные по 'Разделам' прибора! Возможная причина - сбой при чтении/записи данных БД (Код прибора = " & codeDev & "). Выйти из программы?", MsgBoxStyle.YesNo)
            If answer = MsgBoxResult.Yes Then End
            Return False
        End If
        'Проверяем - на какую модель таблицей загружаем (4 или 8 строк)
        If tableAllDevices.SelectedRows.Count > 0 Then
            countTail = CountTailDevice(tableAllDevices(2, tableAllDevices.SelectedRows(0).Index).Value)
        Else
            If tableAllDevices.RowCount > 0 Then
                countTail = CountTailDevice(tableAllDevices(2, 0).Value)
            Else
                MsgBox(" Не могу отобразить таблицу Разделы, зависимую от таблицы Приборы! Выходим из программы!", MsgBoxStyle.Exclamation)
                End
            End If
        End If
        ' A 2-zone device gets 2 division rows, 4 and 8-zone devices get 4, and an unknown type
        ' gets none.
        countDivisions = countTail
        If countTail = 8 Then
            countDivisions = 4
        End If

        If divisions IsNot Nothing Then
            For t = 0 To countDivisions - 1
                ' A row is added when addRequired is set, or while the grid has fewer than 4 rows.
                ' Without addRequired, existing rows are reused and rows 0..3 are overwritten.
                If (addRequired = True) Or (tableDivisions.RowCount < 4) Then
                    tableDivisions.Rows.Add()
                End If
                ' Column 0 keeps the division code. GetNumKeyForDivision below and later edits
                ' rely on it to find the record.
                tableDivisions(0, t).Value = divisions(t, 0) 'Это всегда код раздела
                tableDivisions(1, t).Value = (t + 1)
                Dim typesDivision() As String
                ReDim typesDivision(0)
                ' An access-point division gets typesDivision(1) as its only choice; every other
                ' division gets types 0, 2, 3 and 4. So the grid never offers a switch into or out
                ' of the access-point type.
                If (divisions(t, 2) = "Охранный - Точка доступа") Then
                    typesDivision(0) = PrjConstants.typesDivision(1)
                Else
                    ReDim typesDivision(3)
                    typesDivision(0) = PrjConstants.typesDivision(0)
                    typesDivision(1) = PrjConstants.typesDivision(2)
                    typesDivision(2) = PrjConstants.typesDivision(3)
                    typesDivision(3) = PrjConstants.typesDivision(4)
                End If
                CreateListTypesDivision(t, typesDivision)


                ' A blank or missing type is shown as typesDivision(4), which is in the list built
                ' above for non-access-point divisions.
                If divisions(t, 2) = " " Or divisions(t, 2) Is Nothing Then
                    tableDivisions(2, t).Value = PrjConstants.typesDivision(4)
                Else
                    tableDivisions(2, t).Value = divisions(t, 2)
                End If
                tableDivisions(3, t).Value = divisions(t, 3)
                tableDivisions(4, t).Value = dataIO_DB.GetNumKeyForDivision(divisions(t, 0))


            Next t
            ' A 2-zone device keeps only two division rows, and a type with no zones none; rows
            ' left from a larger device are dropped.
            If countTail < 4 Then
                For t = tableDivisions.RowCount - 1 To countDivisions Step -1
                    tableDivisions.Rows.Remove(tableDivisions.Rows(t))
                Next t
            End If
        Else
            Return False
        End If
        If tableDivisions.RowCount > 0 Then tableDivisions.CurrentCell = tableDivisions(1, 0)
        Return True
    End Function

    Private Function selectZones(ByVal addRequired As Boolean, ByVal codeDev As String, ByVal numZoneRowCurr As Integer) As Boolean
        Dim dataZone() As String = Nothing
        Dim typesZone() As String
        ReDim typesZone(0)
        Dim answer As MsgBoxResult

        Dim countTail As Integer
        If tableAllDevices.SelectedRows.Count > 0 Then
            countTail = CountTailDevice(tableAllDevices(2, tableAllDevices.SelectedRows(0).Index).Value)
        Else
            If tableAllDevices.RowCount > 0 Then
                countTail = CountTailDevice(tableAllDevices(2, 0).Value)
            Else
                MsgBox(" Не могу отобразить таблицу Зоны, зависимую от таблицы Приборы! Выходим из программы!", MsgBoxStyle.Exclamation)
                End
            End If
        End If

        Dim zones(,) As String = dataIO_DB.GetZones(codeDev)
        ' The same first-cell Nothing check marks a device with no zone records.
        If zones(0, 0) IsNot Nothing Then
            For j As Integer = 0 To countTail - 1
                ' A row is added when addRequired is set, or while the grid has fewer than 8 rows.
                ' Otherwise rows are reused in place, as in selectDivisions.
                If (addRequired = True) Or (tableZones.RowCount < 8) Then
                    tableZones.Rows.Add()
                End If
                tableZones(0, j).Value = zones(j, 0)
                tableZones(1, j).Value = (j + 1)
                ' This is the same list rule as for divisions: an access-point zone gets only
                ' typesZone(1), and every other zone gets types 0, 2, 3 and 4.
                If (zones(j, 2) = "Охранная - Точка доступа") Then
                    ReDim typesZone(0)
                    typesZone(0) = PrjConstants.typesZone(1)
                Else
                    ReDim typesZone(3)
                    typesZone(0) = PrjConstants.typesZone(0)
                    typesZone(1) = PrjConstants.typesZone(2)
                    typesZone(2) = PrjConstants.typesZone(3)
                    typesZone(3) = PrjConstants.typesZone(4)
                End If
                CreateListTypesZone(j, typesZone)
                tableZones(2, j).Value = zones(j, 2) ' в zones - выходной параметр sql-запроса с БД
                tableZones(3, j).Value = zones(j, 3)
                ' The parameter text is fetched only while column 4 is shown. When the column is
                ' hidden, the cell keeps whatever it held.
                If (tableZones.Columns(4).Visible = True) Then
                    OutAddValuesInFieldParamtrs(j, zones(j, 2), zones(j, 0))
                End If

                ' The division choices depend on the zone type's numeric code, read back from the
                ' cell that was just set.
                dataZone = GetListNumDivForZone(dataIO_DB.ConvTypeZoneTextToDig(tableZones(2, j).Value))

                ListNumDivsZone(j, dataZone)
                ' A one-item list means the zone cannot be assigned to a division, so "-" is shown
                ' instead of a stored division number.
                If (dataZone.Length = 1) Then
                    tableZones(5, j).Value = "-"
                Else
                    tableZones(5, j).Value = dataIO_DB.GetNumDivForZone(zones(j, 0))
                End If
                'Присвоение номера ключа для зоны ЭДС (проверка сделана для случая, когда значение из БД не определилось)
                If (Not (Mid(Trim(zones(j, 2)), 1, 8) = PrjConstants.typesZone(0)) Or ((zones(j, 0) Is Nothing) Or (zones(j, 0) < 1))) Then
                    tableZones(6, j).Value = "-"
                Else
                    tableZones(6, j).Value = dataIO_DB.GetNumKeyForZone(zones(j, 0))
                End If
                tableZones(7, j).Value = zones(j, 7)
            Next j
            ' Removes rows left from a device with more zones, so exactly countTail rows remain.
            For s As Integer = tableZones.RowCount - 1 To countTail Step -1
                tableZones.Rows.Remove(tableZones.Rows(s))
            Next
        Else ' это - когда данных по прибору нет вообще (таблиц "Приборы" "Зоны" и т.д.) 
            answer = MsgBox(" Отсутствуют данные по зонам прибора! Возможная причина - сбой при чтении/записи данных БД (Код прибора = " & codeDev & "). Выйти из программы?", MsgBoxStyle.YesNo)
            If answer = MsgBoxResult.Yes Then End
            Return False
        End If
        ' A type with no zones (see CountTailDevice) leaves no row to select.
        If tableZones.RowCount > 0 Then tableZones.CurrentCell = tableZones(2, numZoneRowCurr)
        ' The shared checkPointAccess flag follows the first zone's type only, and it is reset to
        ' False when there are no rows.
        If tableZones.RowCount > 0 AndAlso tableZones(2, 0).Value = "Охранная - Точка доступа" Then
            PrjConstants.checkPointAccess = True
        Else
            PrjConstants.checkPointAccess = False
        End If
        Return True
    End Function


    ''' <summary>
    ''' Reloads every dependent grid after a device is chosen. The False results of the select
    ''' routines are ignored, so each later step still runs. CalcTypeZone runs after zones are
    ''' loaded. Tooltip text is built only when the divisions, zones, devices and phone grids all
    ''' have rows.
    ''' </summary>
    Private Sub updateAfterSelDevice(ByVal addRequired As Boolean, ByVal codeDevice As UInt32)
        selectTelCalls(codeDevice)
        selectDivisions(addRequired, codeDevice)
        selectZones(addRequired, codeDevice, 0)
        CalcTypeZone()
        If tableDivisions.RowCount > 0 Then
            tableDivisions.CurrentCell = tableDivisions(2, 0)
            If tableZones.RowCount > 0 Then
                tableZones.CurrentCell = tableZones(2, 0)
                If tableAllDevices.RowCount > 0 And tableTel_GrpEvents.RowCount > 0 Then
                    createToolTipText()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds divisions and zones for the same device and then restores the caller's current
    ''' rows. Both indexes must still exist after the reload.
    ''' </summary>
    Private Sub updAftrChngDivOrZone(ByVal addRequired As Boolean, ByVal codeDevice As UInt32, ByVal numRowDivis As Integer, ByVal numRowZone As Integer)
        selectDivisions(addRequired, codeDevice)
        selectZones(addRequired, codeDevice, 0)
        CalcTypeZone()
        tableDivisions.CurrentCell = tableDivisions(2, numRowDivis)
        tableZones.CurrentCell = tableZones(2, numRowZone)
    End Sub

    ''' <summary>
    ''' Rebuilds only the zones grid. selectZones first places the cursor on row 0, and then it is
    ''' moved to numRowZone, which must be within the new row count.
    ''' </summary>
    Private Sub updAftrChngZone(ByVal addRequired As Boolean, ByVal codeDevice As UInt32, ByVal numRowZone As Integer)
        selectZones(addRequired, codeDevice, 0)
        CalcTypeZone()
        tableZones.CurrentCell = tableZones(2, numRowZone)
    End Sub

    Private Sub mainFormVS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim connStr As String

        GetPathToDB(pathToDBS, pathToCopyDBS, pathToHelpS)
        numEditRowDivins = 55555
        isPressNew = False
        tableAllDevices.ReadOnly = True
        'assigning DB path and connection string to the DB here:
        connStr = "Provider= Microsoft.Jet.OLEDB.4.0; Data Source=" + pathToDBS + ";Jet OLEDB:Database Password=" & prl
        PrjConstants.connProviderConfig = connStr

        ' dataIO_DB is created here, and every select routine in this class reads through it, so
        ' nothing may load before this line.
        dataIO_DB = New workWithDB(PrjConstants.connProviderConfig)

        Try
            dbVerReading = dataIO_DB.GetVerDB()
            ' The old version value ends the program, the expected dbVer value continues, and any
            ' other value also ends the program.
            Select Case dbVerReading
                Case dbVerOld
                    MsgBox("ВНИМАНИЕ! БД старой версии. Выходим из программы !", MsgBoxStyle.Critical, "Внимание!")
                    End

                    Dim rez As MsgBoxResult
                    rez = MsgBox("ВНИМАНИЕ! БД старой версии. Программа преобразует БД, предварительно сохранив копию старой БД. Вы согласны?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "Внимание!")
                    If rez = MsgBoxResult.Cancel Then
                        MsgBox("Данная версия программы работает только с новой версией БД. Выходим из программы!", MsgBoxStyle.Critical)
                        End
                    End If

                    copyDBWithNewName()


                    Try
                        dataIO_DB.MakeNonReaderQuery_ChkErr("alter table Приборы add column LIVE int null")
                        dataIO_DB.MakeNonReaderQuery_ChkErr("alter table Приборы add column ТемперМинЗона1 int null")
                        dataIO_DB.MakeNonReaderQuery_ChkErr("alter table Приборы add column ТемперМаксЗона1 int null")
                        dataIO_DB.MakeNonReaderQuery_ChkErr("alter table Приборы add column ТемперМинЗона2 int null")
                        dataIO_DB.MakeNonReaderQuery_ChkErr("alter table Приборы add column ТемперМаксЗона2 int null")
                        dataIO_DB.MakeNonReaderQuery_ChkErr("alter table Приборы add column ТемперМинЗона3 int null")
                        dataIO_DB.MakeNonReaderQuery_ChkErr("alter table Приборы add column ТемперМаксЗона3 int null")
                        dataIO_DB.MakeNonReaderQuery_ChkErr("alter table Приборы add column ТемперТермстаблзатра int null")
                        dataIO_DB.MakeNonReaderQuery_ChkErr("alter table Приборы add column ПривязкаТермстаблзКЗоне int null")
                        dataIO_DB.MakeNonReaderQuery_ChkErr("alter table Приборы add column НагревОхлажд logical null")

                        dataIO_DB.MakeNonReaderQuery_ChkErr("alter table Приборы add column ДоступВыборТермостблзр logical null")
                        dataIO_DB.MakeNonReaderQuery_ChkErr("alter table Приборы add column ДоступВыборТермЗона1 logical null")
                        dataIO_DB.MakeNonReaderQuery_ChkErr("alter table Приборы add column ДоступВыборТермЗона2 logical null")
                        dataIO_DB.MakeNonReaderQuery_ChkErr("alter table Приборы add column ДоступВыборТермЗона3 logical null")

                        dataIO_DB.MakeNonReaderQuery_ChkErr("alter table ТелефоныДозвона add column НомерЗоны string null")
                        dataIO_DB.MakeNonReaderQuery_ChkErr("update ТелефоныДозвона SET ТелефоныДозвона.НомерЗоны = " & Chr(34) & "0" & Chr(34))


                        dataIO_DB.MakeNonReaderQuery_ChkErr("update Приборы SET Приборы.LIVE = 0")

                        dataIO_DB.MakeNonReaderQuery_ChkErr("update База SET База.ВерсияБазы = " & Chr(34) & "2.0" & Chr(34))

                    Catch ex As Exception
                    End Try
                Case dbVer
                Case Else
                    MsgBox("Версия БД не соответсвует заданной! Работа приложения прекращается!", MsgBoxStyle.Critical)
                    End
            End Select
        Catch ex As Exception
            ' Any exception from opening the database or reading its version ends the program
            ' after this message.
            MsgBox(" Сбой программы при открытии базы данных. Возможно указан не верный путь к БД или база повреждена (или ошибка в sql-запросе)! (Файл базы данных - ZalrariaDom.vdb, должен распологаться в подкаталоге DB_DOM, на 3 уровня вложенности выше расположения запускаемого файла)", MsgBoxStyle.Exclamation)
            End
        End Try


        Dim devices(,) As String
        ' This array is indexed field first and record second, the reverse of the phone, division
        ' and zone arrays, which is why UBound is taken on dimension 2.
        devices = dataIO_DB.GetAllRecTablDev()

        Dim t As Integer
        If devices IsNot Nothing AndAlso devices.Length > 0 Then
            For t = 0 To UBound(devices, 2)
                tableAllDevices.Rows.Add()
                tableAllDevices(0, t).Value = devices(0, t).ToString
                tableAllDevices(1, t).Value = devices(1, t).ToString
                tableAllDevices(2, t).Value = devices(2, t)
                tableAllDevices(3, t).Value = devices(3, t)
                tableAllDevices(4, t).Value = devices(4, t)
                tableAllDevices(5, t).Value = devices(5, t)
            Next
            If tableAllDevices.Rows.Count > 0 Then
                ' The first device is loaded with addRequired True, so the division and zone rows
                ' are added fresh on the empty grids.
                updateAfterSelDevice(True, tableAllDevices(0, 0).Value)
            End If
        Else
            ' With no devices, the buttons and menu items that need a device are disabled instead
            ' of loading any grid.
            BlockButtonForNoDevices()
            EnabledOtherTableBtn(tablDevice, False)
            ЗаписьКонфигурацииToolStripMenuItem.Enabled = False
            КонтрольТемпературыToolStripMenuItem1.Enabled = False
        End If
        isResize = True
        ReSizeTable(isResize)

        'max size of screen at 1280 X 768 x 900
        Dim screenWidth As Integer
        Dim screenHeight As Integer
        screenWidth = Screen.PrimaryScreen.Bounds.Width
        screenHeight = Screen.PrimaryScreen.Bounds.Height
        ' The window is maximized when the screen is at most 1280 pixels wide or at most 900
        ' pixels high, because either limit alone is enough.
        If (screenWidth <= 1280) Or (screenHeight <= 900) Then
            Me.WindowState = FormWindowState.Maximized
        End If

        ' The panel minimums and the fixed device-grid height are set after the possible maximize,
        ' and ReSizeTable runs again so the grids fit the final layout.
        SplitVtlDevice.Panel2MinSize = 390
        SplitVtlDivisionZones.Panel2MinSize = 300
        SplitHztDevZone.Panel1MinSize = 0
        SplitHztDevZone.Panel2MinSize = 0
        tableAllDevices.Height = 66
        ReSizeTable(True)
    End Sub

#Region "ТекстДляПодсказок"
    ''' <summary>
    ''' Converts an "hh:mm:ss" string to seconds by fixed character positions: hours from characters
    ''' 1–2, minutes from 4–5 and seconds from 7–8, with the separators ignored. Example: "01:02:03"
    ''' gives 3600+120+3 = 3723. A non-numeric field makes the implicit conversion throw.
    ''' </summary>
    Private Function ConvertTimeToNumber(ByVal time As String) As Integer
        Dim retSecond As Integer = 0
        time = Trim(time)
        retSecond = Mid(time, 1, 2)
        retSecond = retSecond * 60 * 60
        retSecond = retSecond + Mid(time, 4, 2) * 60
        retSecond = retSecond + Mid(time, 7, 2)
        Return retSecond
    End Function

#End Region

End Class
