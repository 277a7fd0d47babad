' Handles editing, creating, deleting and reordering rows in four grids: devices
' (tableAllDevices), call entries (tableTel_GrpEvents), divisions and zones. The Change and New
' handlers copy the current cells into the rec arrays, make the grid editable, lock some columns,
' disable the other tables' buttons through EnabledOtherTableBtn and call BeginEdit. Device
' creation and deletion write to dataIO_DB and then rebuild the dependent grids. Row and selection
' events on the devices grid keep nTDevSelect in step with the selected row and reload dependent
' data through checkAndUpdate. The flags isPressNew and isExitEditRow*, and the index nTDevSelect,
' are form state that these handlers read and set in a fixed order.
Partial Public Class mainFormVS
    Inherits System.Windows.Forms.Form

#Region "Сохраняем значения текущих выделенных ячеек в строках таблиц Приборы, Телефонные номера дозвона, Разделы, Зоны"

    ''' <summary>
    ''' Copies the text of columns 2 to 5 of the current device row into recTablDevices_(0..3). On
    ''' an empty grid nothing is copied, so the array keeps its earlier contents.
    ''' </summary>
    Private Sub SaveParamsDevice()
        If tableAllDevices.RowCount > 0 Then
            recTablDevices_(0) = CStr(tableAllDevices.Item(2, tableAllDevices.CurrentRow.Index).Value)
            recTablDevices_(1) = CStr(tableAllDevices.Item(3, tableAllDevices.CurrentRow.Index).Value)
            recTablDevices_(2) = CStr(tableAllDevices.Item(4, tableAllDevices.CurrentRow.Index).Value)
            recTablDevices_(3) = CStr(tableAllDevices.Item(5, tableAllDevices.CurrentRow.Index).Value)

        End If


    End Sub

#End Region

#Region "Устанавливаем строковые параметры для записи в таблицу"

    Private Sub btnChgDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChgDevice.Click
        ' The body reads CurrentRow, so an empty grid ends the click here.
        If tableAllDevices.RowCount < 1 Then Exit Sub

        ' isPressNew is cleared just below. That flag makes the KeyDown/KeyUp handlers stop
        ' pinning the cursor to the last row, and it lets RowEnter run its normal row-change path
        ' while an existing device is edited.
        isExitEditRowD = True
        btnCancelDev.Enabled = True
        btnOkDevice.Enabled = True
        btnChgDevice.Enabled = False
        newDevice.Enabled = False
        btnDelDevice.Enabled = False
        'Строка для проверке нажатия New
        isPressNew = False
        EnabledOtherTableBtn(tablDevice, False)
        ' The snapshot is taken before the grid is unlocked, so it holds the values as they were
        ' before editing.
        Call SaveParamsDevice() 'Сохраняем значения текущих ячеек в строки таблиц

        ' Changing the grid's ReadOnly raises ReadOnlyChanged, and tables_ReadOnlyChanged then
        ' clears every column and row flag. The column locks must therefore be set after this
        ' line; set before it, they would be wiped.
        tableAllDevices.ReadOnly = False
        ' Number and type are locked. Only name, phone and note can be changed on an existing
        ' device, so editing starts in the first of them.
        tableAllDevices.Columns(1).ReadOnly = True
        ' Column 2 stays locked, so the type of an existing device can't change here.
        ' newDevice_Click leaves that column open.
        tableAllDevices.Columns(2).ReadOnly = True

        ' BeginEdit(True) opens the name cell with its whole text selected, so typing replaces it.
        tableAllDevices.CurrentCell = tableAllDevices.Item(3, tableAllDevices.CurrentRow.Index)
        tableAllDevices.BeginEdit(True)

    End Sub

#End Region

#Region "Создание записи в таблицах (стандартные команды телефонных номеров и групп)"

    ''' <summary>
    ''' Saves the last row of the devices grid to the database. CreateRowForNewDevOrDouble adds that
    ''' row with a proposed number in column 1. Empty cells are replaced by defaults.
    ''' InsertNewDeviceToDB returns a device number, which is written into column 0 and returned.
    ''' Call, division and zone records are created only when that number is not zero, so a zero
    ''' return leaves the device with no related rows and puts 0 in column 0.
    ''' </summary>
    Private Function CreateNewDeviceTelCalls() As Integer

        Dim typeDevNum As Integer
        Dim nameDevice As String
        Dim newNum As Integer = 0
        Dim numNewDevice As Integer
        Dim numOrderType As Integer = 0
        Dim commDevice As String 'Коммуникация с оборудованием
        Dim phoneDevice As String 'Номер телефонного аппарата прибора
        Dim typeDev As String

        ' Column 1 of the new row holds the number placed there by CreateRowForNewDevOrDouble, or
        ' whatever the user typed if the column was unlocked.
        numNewDevice = CInt(tableAllDevices.Item(1, tableAllDevices.Rows.Count - 1).Value)

        typeDev = CType(tableAllDevices.Item(2, tableAllDevices.Rows.Count - 1).Value, String)

        ' An empty type is stored as type number 7. An empty name defaults to "00", and empty
        ' phone and note default to "".
        If typeDev Is Nothing Then
            typeDev = ""
            typeDevNum = 7
        Else
            ' The type text is turned into its number by dataIO_DB. The order number written to
            ' numOrderType is not read again in this function.
            typeDevNum = dataIO_DB.ConvTypeDeviceTextToDig(typeDev, numOrderType)
        End If

        nameDevice = CType(tableAllDevices.Item(3, tableAllDevices.Rows.Count - 1).Value, String)
        If nameDevice Is Nothing Then
            nameDevice = "00"
        End If

        phoneDevice = CType(tableAllDevices.Item(4, tableAllDevices.Rows.Count - 1).Value, String)
        If phoneDevice Is Nothing Then
            phoneDevice = ""
        End If

        commDevice = CType(tableAllDevices.Item(5, tableAllDevices.Rows.Count - 1).Value, String)
        If commDevice Is Nothing Then
            commDevice = ""

        End If

        'Номер прибора, тип контроллера, наименование, номер телефона, примечание
        newNum = dataIO_DB.InsertNewDeviceToDB(CUInt(numNewDevice), typeDevNum, nameDevice, phoneDevice, dataIO_DB.GetOnlyDigitInStr(phoneDevice), commDevice) 'Возвращаем номер созданного прибора
        ' Column 0 receives the result even when it is zero.
        tableAllDevices.Item(0, tableAllDevices.Rows.Count - 1).Value = newNum
        If newNum <> 0 Then
            ' The form's isDouble flag is passed along, so the call records depend on the mode the
            ' form is in.
            dataIO_DB.InsertNewTelCalls(CUInt(newNum), isDouble)
            dataIO_DB.InsertNewDivisions(CUInt(newNum))
            dataIO_DB.InsertNewZones(CUInt(newNum))
        End If

        Return newNum

    End Function

#End Region

#Region "Создание записи в таблице Разделы"

    ''' <summary>
    ''' Starts editing the current division row. The method reads CurrentRow without a row-count
    ''' check, so it needs a current row. Columns 1 to 4 are copied into recTablDivis and the row
    ''' index into numEditRowDivins.
    ''' </summary>
    Private Sub btnNewChgDivsn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewChgDivsn.Click

        isExitEditRowS = True

        btnCancelDivsn.Enabled = True
        btnOkDivsn.Enabled = True
        btnNewChgDivsn.Enabled = False
        btnDelDivsn.Enabled = False
        EnabledOtherTableBtn(tablDivision, False)

        recTablDivis(0) = CStr(tableDivisions.Item(1, tableDivisions.CurrentRow.Index).Value)
        recTablDivis(1) = CStr(tableDivisions.Item(2, tableDivisions.CurrentRow.Index).Value)
        recTablDivis(2) = CStr(tableDivisions.Item(3, tableDivisions.CurrentRow.Index).Value)
        recTablDivis(3) = CStr(tableDivisions.Item(4, tableDivisions.CurrentRow.Index).Value)
        numEditRowDivins = tableDivisions.CurrentRow.Index


        ' This raises ReadOnlyChanged, which clears all column locks. Columns 1 and 4 are
        ' therefore locked after it, and editing starts in column 2, the column btnDelDivsn_Click
        ' resets to the unused type.
        tableDivisions.ReadOnly = False
        tableDivisions.Columns(1).ReadOnly = True
        tableDivisions.Columns(4).ReadOnly = True
        tableDivisions.CurrentCell = tableDivisions.Item(2, tableDivisions.CurrentRow.Index)
        tableDivisions.BeginEdit(True)


    End Sub

#End Region

#Region "Создание записи в таблице Зоны"

    ''' <summary>
    ''' Builds the choices for a zone's division cell. Element 0 is always "-", followed by the
    ''' division numbers of one device that fit the zone type. For typeZone equal to
    ''' typeDivAndZone(4), only "-" is returned and no query runs.
    ''' </summary>
    Private Function GetListNumDivForZone(ByVal typeZone As UInt32) As String()
        Dim nDevice As UInt32 = 0
        Dim nDiv() As UInt32
        Dim newStr As String

        Dim strResult(0) As String

        If typeZone = typeDivAndZone(4) Then
            strResult(0) = "-"
            Return strResult
        End If
        ' The device comes from the first selected row, or else from the first row. With an empty
        ' devices grid the message is shown and End stops the whole process.
        If tableAllDevices.SelectedRows.Count > 0 Then
            nDevice = CUInt(tableAllDevices.SelectedRows.Item(0).Cells(0).Value)
        ElseIf tableAllDevices.RowCount > 0 Then
            nDevice = CUInt(tableAllDevices.Rows(0).Cells(0).Value)
        Else
            MsgBox(" Не могу получить номера разделов для зон, зависимую от таблицы Приборы! Выходим из программы!", MsgBoxStyle.Exclamation)
            End
        End If
        Dim i As Integer
        ' Both alarm zone types accept divisions of type 0 or 1. Every other zone type accepts
        ' only divisions whose ТипРаздела equals typeZone itself.
        If typeZone = alarmZone Or typeZone = alarmPAZone Then
            'Для Охранной или Охранной - Точка доступа
            newStr = "Select Разделы.ПорядковыйНомер FROM Разделы where (Разделы.КодПрибора = " & nDevice & " ) and " & _
      "((Разделы.ТипРаздела = " & 0 & " ) or (Разделы.ТипРаздела = " & 1 & "))"
        Else
            newStr = "Select Разделы.ПорядковыйНомер FROM Разделы where (Разделы.КодПрибора = " & nDevice & " ) " & _
        "and (Разделы.ТипРаздела = " & typeZone & " ) "
        End If
        ' The query text is built by concatenation. nDevice and typeZone are unsigned integers, so
        ' they add only digits.
        nDiv = dataIO_DB.GetNumbersDivForZone(newStr)
        strResult(0) = "-"
        If nDiv Is Nothing = False Then
            For i = 0 To nDiv.Length - 1
                ' ReDim Preserve x(n) gives n+1 elements, and n is the current length, so the
                ' array grows by one on each pass. For nDiv = {2, 5}, the result is {"-"}, then
                ' {"-","2"}, then {"-","2","5"}.
                ReDim Preserve strResult(strResult.Length)
                strResult(i + 1) = CStr(nDiv(i))
            Next
        End If

        Return strResult

    End Function

    ''' <summary>
    ''' Starts editing the current zone row. The method copies columns 2, 3, 5 and 7 into
    ''' recTabZones, builds the allowed types and division lists for this row, and then unlocks the
    ''' grid with some columns locked.
    ''' </summary>
    Private Sub btnNewChgZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewChgZone.Click
        Dim strDiv() As String
        Dim tempStrTypeZone() As String

        strDiv = Nothing
        ReDim tempStrTypeZone(0)

        isExitEditRowZ = True
        btnCancelZone.Enabled = True
        btnOkZone.Enabled = True
        btnNewChgZone.Enabled = False
        btnExtraZone.Enabled = False
        btnKeysZone.Enabled = False
        EnabledOtherTableBtn(tablZones, False)

        recTabZones(0) = CStr(tableZones.Item(2, tableZones.CurrentRow.Index).Value)
        recTabZones(1) = CStr(tableZones.Item(3, tableZones.CurrentRow.Index).Value)
        recTabZones(2) = CStr(tableZones.Item(5, tableZones.CurrentRow.Index).Value)
        recTabZones(3) = CStr(tableZones.Item(7, tableZones.CurrentRow.Index).Value)
        ' Trim also covers a "-" with surrounding spaces. Either way the division snapshot becomes
        ' "0".
        If Trim(recTabZones(2)) = "-" Then
            'Мне не нравится тот вид, когда не выбраны зоны при задании служебных зон
            recTabZones(2) = "0"
        End If

        ' previousValueTypeZone keeps the type text from before editing.
        previousValueTypeZone = recTabZones(0)

        ' A zone of this exact type gets a one-item list holding typesZone(1). Every other zone
        ' gets typesZone 0, 2, 3 and 4, and typesZone(1) is left out. So this list never moves a
        ' zone into or out of that type.
        If recTabZones(0) = "Охранная - Точка доступа" Then
            tempStrTypeZone(0) = typesZone(1)
        Else
            ReDim tempStrTypeZone(3)
            tempStrTypeZone(0) = typesZone(0)
            tempStrTypeZone(1) = typesZone(2)
            tempStrTypeZone(2) = typesZone(3)
            tempStrTypeZone(3) = typesZone(4)

        End If

        ' The division choices come from the zone's type before editing, as read in
        ' recTabZones(0).
        strDiv = GetListNumDivForZone(dataIO_DB.ConvTypeZoneTextToDig(recTabZones(0)))

        ' As in the other Change handlers, the column locks come after the grid-level ReadOnly
        ' change, because its handler clears them.
        tableZones.ReadOnly = False
        tableZones.Columns(1).ReadOnly = True


        ' Only row 0 loses its editable type, and only while checkPointAccess is set.
        If checkPointAccess And tableZones.CurrentRow.Index = 0 Then

            tableZones.Columns(2).ReadOnly = True

        Else
            tableZones.Columns(2).ReadOnly = False

        End If
        tableZones.Columns(4).ReadOnly = True
        tableZones.Columns(6).ReadOnly = True

        ' Both lists are handed over for the current row before BeginEdit, so the editor opens
        ' with them in place.
        ListNumDivsZone(tableZones.CurrentRow.Index, strDiv)
        CreateListTypesZone(tableZones.CurrentRow.Index, tempStrTypeZone)

        tableZones.CurrentCell = tableZones.Item(2, tableZones.CurrentRow.Index)
        tableZones.BeginEdit(True)


    End Sub

#End Region

#Region "Создаем строку для нового оборудования или двойника"

    ''' <summary>
    ''' Appends a row holding the given type, name, phone and note. Column 1 gets the value
    ''' MinNumForDevice computes from the existing device numbers in ascending order. Column 0 stays
    ''' empty until CreateNewDeviceTelCalls stores the database number there.
    ''' </summary>
    Private Sub CreateRowForNewDevOrDouble(ByVal typeDevice As String, ByVal nameDevice As String, ByVal numTelDevice As String, ByVal commDevice As String)

        ' On an empty grid the height is set to two template row heights plus one. For example, a
        ' 22-pixel template gives 45.
        If tableAllDevices.RowCount = 0 Then tableAllDevices.Height = tableAllDevices.RowTemplate.Height * 2 + 1
        tableAllDevices.Rows.Add()
        tableAllDevices.Item(1, tableAllDevices.Rows.Count - 1).Value = dataIO_DB.MinNumForDevice("SELECT Приборы.ПорядковыйНомер FROM Приборы " & _
            "ORDER BY Приборы.ПорядковыйНомер").ToString
        tableAllDevices.Item(2, tableAllDevices.Rows.Count - 1).Value = typeDevice
        tableAllDevices.Item(3, tableAllDevices.Rows.Count - 1).Value = nameDevice
        tableAllDevices.Item(4, tableAllDevices.Rows.Count - 1).Value = numTelDevice
        tableAllDevices.Item(5, tableAllDevices.Rows.Count - 1).Value = commDevice
    End Sub

#End Region

    'Создаем запись в табл. Приборы
    Private Sub newDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newDevice.Click

        ' isExitEditRowD is false while the row is being added and becomes true again just before
        ' BeginEdit.
        isExitEditRowD = False
        ВыборТактикиToolStripMenuItem.Enabled = False

        btnCancelDev.Enabled = True
        btnOkDevice.Enabled = True
        btnChgDevice.Enabled = False
        newDevice.Enabled = False
        btnDelDevice.Enabled = False
        ' isPressNew is set next, before the row is added. When the new row becomes current,
        ' RowEnter then skips its row-change path (checkAndUpdate), so the dependent grids are not
        ' reloaded for a device the database doesn't hold yet.
        EnabledOtherTableBtn(tablDevice, False)
        'Строка для проверке нажатия New
        isPressNew = True

        ' With no devices, nTDevSelect = -1 makes RowEnter find no earlier row. Both type texts
        ' stay "", and no table resize happens.
        If tableAllDevices.RowCount = 0 Then
            nTDevSelect = -1
        End If

        ' The name is "0" and the phone and note are single spaces. These cells are therefore not
        ' Nothing, and CreateNewDeviceTelCalls' defaults apply only if the user clears them.
        CreateRowForNewDevOrDouble("MIRAVIO – ДОМ  GSM – В8", "0", " ", " ")


        tableAllDevices.ReadOnly = False
        ' Unlike btnChgDevice_Click, the type column stays editable, and editing starts there in
        ' column 2.
        tableAllDevices.Columns(1).ReadOnly = True

        tableAllDevices.CurrentCell = tableAllDevices.Item(2, tableAllDevices.Rows.Count - 1)

        isExitEditRowD = True
        tableAllDevices.BeginEdit(True)

    End Sub

    'Расчитываем тип зоны (Инициализация lastSelectTypeZone, обновление кастомных кнопок окна Зоны (Ключи, Доп. функции
    'Вход: current row, current cell
    Private Sub CalcTypeZone()

        ' Maps the type text in column 2 of the first selected zone row to lastSelectTypeZone and
        ' sets the two buttons. Keys is enabled only for the two alarm types (0 and 1). Extra is
        ' enabled for the other known types, except typesZone(4). No selection or unknown text
        ' disables both and sets typeZoneNotDefine.
        Dim valueTypeZone As String = ""

        If tableZones.SelectedRows.Count = 0 Then
            btnKeysZone.Enabled = False
            btnExtraZone.Enabled = False
            lastSelectTypeZone = typeZoneNotDefine
            Exit Sub
        End If

        valueTypeZone = CStr(tableZones.Rows(tableZones.SelectedRows(0).Index).Cells(2).Value)
        btnExtraZone.Enabled = True

        ' Case values are compared in order, and the first equal entry of typesZone wins.
        Select Case valueTypeZone

            Case typesZone(4)
                btnKeysZone.Enabled = False
                btnExtraZone.Enabled = False
                lastSelectTypeZone = notUseZone

            Case typesZone(0)
                btnKeysZone.Enabled = True
                lastSelectTypeZone = alarmZone

            Case typesZone(1)
                btnKeysZone.Enabled = True
                lastSelectTypeZone = alarmPAZone

            Case typesZone(2)
                btnKeysZone.Enabled = False
                lastSelectTypeZone = fireZone

            Case typesZone(3)
                btnKeysZone.Enabled = False
                lastSelectTypeZone = techZone

            Case Else
                btnKeysZone.Enabled = False
                btnExtraZone.Enabled = False
                lastSelectTypeZone = typeZoneNotDefine
        End Select

    End Sub

    ' Mono selects the row after CurrentCellChanged: its selection reaches the same code.
    Private Sub tableZones_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tableZones.CurrentCellChanged, tableZones.SelectionChanged

        ' The handler is wired to two events, so it can run twice per move. Each run recomputes
        ' from the current selection, so the outcome is the same.
        CalcTypeZone()

    End Sub

    Private Sub tableAllDevices_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tableAllDevices.KeyDown

        ' While an unsaved new device row exists (isPressNew), Up and PageUp put the current cell
        ' back on column 1 of the last row. Doing this on both KeyDown and KeyUp overrides the
        ' grid's own move to the row above.
        If e.KeyCode = System.Windows.Forms.Keys.Up Or e.KeyCode = System.Windows.Forms.Keys.PageUp Then
            If isPressNew Then

                tableAllDevices.CurrentCell = tableAllDevices.Item(1, tableAllDevices.Rows.Count - 1)
            End If
        End If

    End Sub

    Private Sub tableAllDevices_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tableAllDevices.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Up Or e.KeyCode = System.Windows.Forms.Keys.PageUp Then
            If isPressNew Then
                tableAllDevices.CurrentCell = tableAllDevices.Item(1, tableAllDevices.Rows.Count - 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets a division to the unused type rather than removing its row. First its links to zones
    ''' are removed and the zones grid is reloaded for the current device. CalcTypeZone then runs,
    ''' because the zones selection may have changed. Only after that are the division's type and
    ''' name overwritten in the database and in the grid.
    ''' </summary>
    Private Sub btnDelDivsn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelDivsn.Click

        Dim numDivDel As Integer = 0
        Dim nameDiv As String

        If MsgBox("ВНИМАНИЕ!  При удалении раздела, его параметры будут удалены из базы и восстановить их будет невозможно!     Продолжить удаление раздела?", _
     MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "Внимание!") = MsgBoxResult.Cancel Then Exit Sub

        ' Column 0 holds the division's database number.
        numDivDel = CInt(tableDivisions.Item(0, tableDivisions.CurrentRow.Index).Value)
        nameDiv = " "
        'Сначала убираем ссылки на разделы у зон
        dataIO_DB.DelRelationDivAndZones(CUInt(numDivDel))
        ' The zones grid is rebuilt for the device in column 0 of the current devices row.
        selectZones(False, CStr(tableAllDevices.Item(0, tableAllDevices.CurrentRow.Index).Value), 0)
        CalcTypeZone()

        'Потом у раздела меняем тип
        dataIO_DB.UpdateDivisToDB(CUInt(numDivDel), typeDivAndZone(notUseZone), nameDiv)
        ' The grid cells are set to match the database update just made: the unused type, a blank
        ' name, and "-" in column 4.
        tableDivisions.Item(2, tableDivisions.CurrentRow.Index).Value = "Неиспользуемый"
        tableDivisions.Item(3, tableDivisions.CurrentRow.Index).Value = " "
        tableDivisions.Item(4, tableDivisions.CurrentRow.Index).Value = "-"

    End Sub

#Region "Удаление прибора"

    ''' <summary>
    ''' Deletes the current device and everything linked to it, then refreshes the form. With
    ''' isAllDel set, the per-device confirmation is skipped. A row whose type cell (column 2) is
    ''' Nothing is left in place.
    ''' </summary>
    Private Sub deleteDevice(ByVal isAllDel As Boolean)
        Dim numDevDel As UInteger
        numDevDel = 0
        Dim answer As MsgBoxResult
        If tableAllDevices.RowCount < 1 Then Exit Sub
        numDevDel = CUInt(tableAllDevices.Item(0, tableAllDevices.CurrentRow.Index).Value)

        If Not tableAllDevices.Item(2, tableAllDevices.CurrentRow.Index).Value Is Nothing Then
            If Not isAllDel Then
                answer = MsgBox("ВНИМАНИЕ!  При удалении прибора записи о 'телефонах дозвона', 'разделы' и 'зоны' прибора также будут удалены из базы и восстановить их будет невозможно!     Продолжить удаление прибора?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "Внимание!")
                If answer = MsgBoxResult.Cancel Then Exit Sub
            End If

            'Удаляем записи в таблице Приборы (удаление сопровождаем удалением связанных записей в таблицах Зоны, Разделы, Таблица Номеров телефонов
            dataIO_DB.DelKeysDev(CStr(numDevDel))

            ' Together with DelKeysDev above, the dependent records (keys, zones, divisions,
            ' calls) are removed before the device record.
            dataIO_DB.DelZonesDev(CStr(numDevDel))
            dataIO_DB.DelDivisionsDev(CStr(numDevDel))
            dataIO_DB.DelTelCallsDev(CStr(numDevDel))
            dataIO_DB.DeleteDeviceToDB(numDevDel)

            ' Once the row is removed, the dependent grids are reloaded from the first selected
            ' row. The code relies on a selected row existing after the removal. With no rows
            ' left, the three lower grids are just cleared.
            tableAllDevices.Rows.Remove(tableAllDevices.CurrentRow)
            If tableAllDevices.Rows.Count > 0 Then
                numDevDel = CUInt(tableAllDevices.SelectedRows(0).Cells(0).Value)
                updateAfterSelDevice(False, numDevDel)

            Else
                tableTel_GrpEvents.Rows.Clear()
                tableDivisions.Rows.Clear()
                tableZones.Rows.Clear()
            End If

            ' nTDevSelect is clamped to the last valid index. For example, with 3 rows and
            ' nTDevSelect = 2, one deletion leaves RowCount 2 and clamps it to 1. Deleting the
            ' only row gives -1, which blocks the device buttons.
            If tableAllDevices.RowCount - 1 < nTDevSelect Then nTDevSelect = tableAllDevices.RowCount - 1
            If nTDevSelect < 0 Then
                BlockButtonForNoDevices()
                EnabledOtherTableBtn(tablDevice, False)
                ЗаписьКонфигурацииToolStripMenuItem.Enabled = False

            End If
        End If

    End Sub

    Private Sub btnDelDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelDevice.Click


        'После удаления прибора также очищаем ниже лежащие таблицы (удаляем все записи)
        Call deleteDevice(False)
        ' The table sizes are recalculated whether or not the user cancelled the deletion.
        Call ReSizeTable(True)
        'Делаем еще один тест на наличие ниже лежащих таблиц
        If tableAllDevices.RowCount < 1 Then
            btnDelAllDevice.Enabled = False
            КонтрольТемпературыToolStripMenuItem1.Enabled = False

        End If

    End Sub
    Private Sub btnDelAllDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelAllDevice.Click

        If MsgBox("ВНИМАНИЕ!  При удалении всех приборов записи о 'телефонах дозвона', 'разделы' и 'зоны' приборов также будут удалены из базы и восстановить их будет невозможно!     Продолжить удаление всех приборов?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "Внимание!") = MsgBoxResult.Cancel Then Exit Sub
        ' The For bounds are read once, so deleteDevice runs once per row present at the start.
        ' Each call removes the current row, and for 3 rows there are 3 calls.
        For i As Integer = tableAllDevices.RowCount - 1 To 0 Step -1
            Call deleteDevice(True)
        Next
        Call ReSizeTable(True)
        btnDelAllDevice.Enabled = False
        КонтрольТемпературыToolStripMenuItem1.Enabled = False

    End Sub
#End Region

    ''' <summary>
    ''' Reloads the dependent grids only when the selected row's index differs from nTDevSelect.
    ''' RowEnter and SelectionChanged can both fire for one move, and this test keeps a single
    ''' selection from loading twice. The device number is taken from column 0.
    ''' </summary>
    Private Sub checkAndUpdate(ByVal isAddNewRows As Boolean)

        Dim numRecrd As UInteger = 0

        'Это пишем только для переходов возникающих не при создании новой строки таблицы Приборы
        If tableAllDevices.SelectedRows.Count > 0 Then
            If tableAllDevices.SelectedRows(0).Index <> nTDevSelect Then
                nTDevSelect = tableAllDevices.SelectedRows(0).Index
                numRecrd = CUInt(tableAllDevices.SelectedRows(0).Cells(0).Value)
                updateAfterSelDevice(isAddNewRows, numRecrd)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Compares the device type of the previously tracked row (nTDevSelect) with that of the row
    ''' tracked after checkAndUpdate. When they differ and isResize is set, the lower tables'
    ''' columns are rebuilt. The method then sets the label, menus and call-grid column 12 from the
    ''' selected device's type order. Outside new-row mode, a negative nTDevSelect ends the method
    ''' before any update.
    ''' </summary>
    Private Sub tableAllDevices_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tableAllDevices.RowEnter
        Dim numberTypeDev As Integer
        Dim beforTypeDeviceText As String = ""

        Dim afterTypeDeviceText As String = ""
        numberTypeDev = 0
        Dim typeDevice As String = ""

        If Not isPressNew Then
            'Сюда попадаем когда переходим с одной строки Приборов на другую
            If nTDevSelect > tableAllDevices.RowCount - 1 Then
                beforTypeDeviceText = CStr(tableAllDevices.Item(2, tableAllDevices.RowCount - 1).Value)
            ElseIf nTDevSelect < 0 Then
                Exit Sub
            Else
                beforTypeDeviceText = CStr(tableAllDevices.Item(2, nTDevSelect).Value)
            End If
            'После смены строки ТаблицаПриборы проверяем и выполняем обновление строк в табл.Разделы, табл.Зоны, табл.Телефоны дозвона
            checkAndUpdate(False)
        End If
        If nTDevSelect > tableAllDevices.RowCount - 1 Then
            afterTypeDeviceText = CStr(tableAllDevices.Item(2, tableAllDevices.RowCount - 1).Value)
        ElseIf nTDevSelect > -1 Then

            afterTypeDeviceText = CStr(tableAllDevices.Item(2, nTDevSelect).Value)
        End If


        If beforTypeDeviceText <> afterTypeDeviceText Then
            If isResize Then
                ReSizeTableDivisionsAndZones() ' Тут пересоздаем видимые столбики таблиц внизу
            End If
        End If
        If tableAllDevices.SelectedRows.Count > 0 Then

            typeDevice = CStr(tableAllDevices.Item(2, tableAllDevices.SelectedRows(0).Index).Value)

            ' The range test below reads numOrderTypeDevice after this conversion call.
            numberTypeDev = dataIO_DB.ConvTypeDeviceTextToDig(typeDevice, numOrderTypeDevice)

            ' Orders 4, 5 and 6 pass this test. For example, 5 selects seekingLabel2, enables both
            ' menus and shows column 12, while 3 or 7 hides that column.
            If numOrderTypeDevice > 3 And numOrderTypeDevice < 7 Then

                seekingLabel = seekingLabel2

                'Меню Добавить  для контроля температуры
                ЖурналСобытийToolStripMenuItem.Enabled = True

                КонтрольТемпературыToolStripMenuItem1.Enabled = True
                tableTel_GrpEvents.Columns(12).Visible = True
            Else

                seekingLabel = seekingLabel1

                'Отменяем Меню Добавить  для контроля температуры
                ЖурналСобытийToolStripMenuItem.Enabled = False

                КонтрольТемпературыToolStripMenuItem1.Enabled = False
                tableTel_GrpEvents.Columns(12).Visible = False
            End If
        End If


    End Sub

    ' Mono raises RowEnter before the entered row is selected; the selection reaches the same code.
    Private Sub tableAllDevices_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tableAllDevices.SelectionChanged
        ' RowEnter never reads its e argument, so Nothing can be passed. The call is skipped while
        ' the form is disposing and while tableCellPutBack refers to the devices grid.
        If Not Disposing And tableCellPutBack IsNot tableAllDevices Then tableAllDevices_RowEnter(sender, Nothing)
    End Sub

    ' .NET clears the own ReadOnly of a grid's columns and rows when the grid becomes read-only, and
    ' ignores one set while it is; Mono keeps them. So each change of the grid's ReadOnly clears them.
    Private Sub tables_ReadOnlyChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tableAllDevices.ReadOnlyChanged, tableTel_GrpEvents.ReadOnlyChanged, tableDivisions.ReadOnlyChanged, tableZones.ReadOnlyChanged
        ' Row flags are cleared too, so any row lock set before a ReadOnly change is lost.
        Dim table As DataGridView = DirectCast(sender, DataGridView)
        For Each column As DataGridViewColumn In table.Columns
            column.ReadOnly = False
        Next
        For Each row As DataGridViewRow In table.Rows
            row.ReadOnly = False
        Next
    End Sub

    ' The four grids keep an edited row as .NET does (PrjConstants.KeepRowOnCancel).
    Private Sub tables_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tableAllDevices.CurrentCellChanged, tableTel_GrpEvents.CurrentCellChanged, tableDivisions.CurrentCellChanged, tableZones.CurrentCellChanged
        ' Select Case True takes the first Case whose condition holds. A sender that isn't one of
        ' the first three grids goes to the zones branch. Each grid passes its own RowValidating
        ' handler.
        Select Case True
            Case sender Is tableAllDevices : KeepRowOnCancel(tableAllDevices, AddressOf tableAllDevices_RowValidating)
            Case sender Is tableTel_GrpEvents : KeepRowOnCancel(tableTel_GrpEvents, AddressOf tableTel_GrpEvents_RowValidating)
            Case sender Is tableDivisions : KeepRowOnCancel(tableDivisions, AddressOf tableDivisions_RowValidating)
            Case Else : KeepRowOnCancel(tableZones, AddressOf tableZones_RowValidating)
        End Select
    End Sub

#Region "Перемещение записей в таблице ТелВызовы"

    'Здесь обеспечиваем перемещение записей вверх и вниз
    Private Sub changeRecTelCall(ByVal downPress As Boolean)
        ' Swaps the selected call row with its neighbour below (downPress) or above. Columns 0, 2,
        ' 11, 12, 13 and the eight columns listed in indGrTelCall are exchanged, but column 1 is
        ' not. Column 1 therefore keeps its position value while the rest of the record moves, and
        ' okMoveRecTelCall_Click relies on this when it writes to the database. The selection
        ' follows the moved record, so repeated presses keep moving the same entry.
        Dim strTmp(7) As String

        Dim oldValueMustBeMove As String
        Dim numberRecChg, ind As Integer
        Dim i As Integer
        Dim lastNumber As Integer = tableTel_GrpEvents.RowCount - 1
        Dim oldNumTel As String
        Dim oldNumZone As String
        Dim oldProlong As String
        Dim oldAbonent As String

        With tableTel_GrpEvents
            ' The method needs a selected row. Selecting the first or last row stops the move in
            ' that direction.
            numberRecChg = .SelectedRows(0).Index

            If downPress Then
                'Нижняя строка таблица не подлежить переносу
                If numberRecChg = lastNumber Then Exit Sub
                ind = numberRecChg + 1
            Else
                'Верхняя строка таблица не подлежить переносу
                If numberRecChg = 0 Then Exit Sub
                ind = numberRecChg - 1
            End If

            oldValueMustBeMove = CStr(.Rows(numberRecChg).Cells(0).Value)

            oldNumTel = CStr(.Rows(numberRecChg).Cells(2).Value)
            oldProlong = CStr(.Rows(numberRecChg).Cells(11).Value)

            For i = 0 To 7
                strTmp(i) = CStr(.Rows(numberRecChg).Cells(indGrTelCall(i)).Value)
            Next

            oldAbonent = CStr(.Rows(numberRecChg).Cells(13).Value)

            oldNumZone = CStr(.Rows(numberRecChg).Cells(12).Value)

            'Перезаписываем строки First в сTwo воспользовавшись массивом
            .Rows(numberRecChg).Cells(0).Value = .Rows(ind).Cells(0).Value
            ' For example, with B selected at row 1 and up pressed, row 0 takes B's values here
            ' and row 1 takes A's values below.
            .Rows(numberRecChg).Cells(2).Value = .Rows(ind).Cells(2).Value
            .Rows(numberRecChg).Cells(11).Value = .Rows(ind).Cells(11).Value
            For i = 0 To 7
                .Rows(numberRecChg).Cells(indGrTelCall(i)).Value = .Rows(ind).Cells(indGrTelCall(i)).Value
            Next

            .Rows(numberRecChg).Cells(13).Value = .Rows(ind).Cells(13).Value

            .Rows(numberRecChg).Cells(12).Value = .Rows(ind).Cells(12).Value

            '........................................................................
            'Перезаписываем в Two 
            .Rows(ind).Cells(0).Value = oldValueMustBeMove
            .Rows(ind).Cells(2).Value = oldNumTel
            .Rows(ind).Cells(11).Value = oldProlong
            For i = 0 To 7
                .Rows(ind).Cells(indGrTelCall(i)).Value = strTmp(i)
            Next

            .Rows(ind).Cells(13).Value = oldAbonent
            .Rows(ind).Cells(12).Value = oldNumZone

            ' Moving the selection to ind lets the next press move the same record again.
            .Rows(numberRecChg).Selected = False
            .Rows(ind).Selected = True
        End With

    End Sub


    ''' <summary>
    ''' Enters move mode: the up, down, OK and cancel buttons are enabled and panelChangeTelCall is
    ''' disabled. isExitEditRowT is cleared. Nothing is written to the database until OK is pressed.
    ''' </summary>
    Private Sub moveRecTelCall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles moveRecTelCall.Click
        EnabledOtherTableBtn(moveRecTelCall_, False)
        isExitEditRowT = False
        moveRecTelCall.Enabled = False
        cancelMoveRecTelCall.Enabled = True
        okMoveRecTelCall.Enabled = True
        upRecTel.Enabled = True
        downRecTel.Enabled = True
        panelChangeTelCall.Enabled = False

    End Sub

    Private Sub cancelMoveRecTelCall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelMoveRecTelCall.Click

        tableTel_GrpEvents.Enabled = True
        moveRecTelCall.Enabled = True
        cancelMoveRecTelCall.Enabled = False
        okMoveRecTelCall.Enabled = False
        upRecTel.Enabled = False
        downRecTel.Enabled = False
        panelChangeTelCall.Enabled = True

        'Вместо восстановления бывшей таблицы вспомогательной таблицы, выводим записи считанные базы, пренебрегая изменением
        Dim codeDev As Integer = CType(tableAllDevices.Item(0, tableAllDevices.CurrentRow.Index).Value, Integer)

        Call selectTelCalls(CStr(codeDev))
        EnabledOtherTableBtn(tablTelCalls, True)
    End Sub

    ''' <summary>
    ''' Ends move mode and writes the new order. Each row passes its column 0 value as old and its
    ''' column 1 value as new to UpdOrderInTelCalls. Column 0 moved with the record and column 1
    ''' stayed with the position, so each record gets the value of the place it now holds. For
    ''' example, if B was moved into row 0, whose column 1 is "1", B's column 0 value is paired with
    ''' "1".
    ''' </summary>
    Private Sub okMoveRecTelCall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles okMoveRecTelCall.Click
        Dim newNumber As String
        Dim oldNumber As String
        Dim numberRows As Integer
        Dim i As Integer

        numberRows = tableTel_GrpEvents.RowCount

        tableTel_GrpEvents.Enabled = True
        moveRecTelCall.Enabled = True
        cancelMoveRecTelCall.Enabled = False
        okMoveRecTelCall.Enabled = False
        upRecTel.Enabled = False
        downRecTel.Enabled = False
        panelChangeTelCall.Enabled = True
        For i = 0 To (numberRows - 1)
            newNumber = CStr(tableTel_GrpEvents.Rows(i).Cells(1).Value)
            oldNumber = CStr(tableTel_GrpEvents.Rows(i).Cells(0).Value)
            dataIO_DB.UpdOrderInTelCalls(oldNumber, newNumber)
        Next

        EnabledOtherTableBtn(tablTelCalls, True)

    End Sub


    Private Sub upRecTel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upRecTel.Click

        ' False moves the selected row up, and downRecTel passes True to move it down.
        changeRecTelCall(False)

    End Sub

    Private Sub downRecTel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles downRecTel.Click

        changeRecTelCall(True)

    End Sub

#End Region

    'Изменение стиля ячеек в DataGridView
    Private Sub changeStyleDGCombColmn(ByVal styleCell As DataGridViewComboBoxDisplayStyle, ByVal styleCellPopup As System.Windows.Forms.FlatStyle)
        ' Sets one display style and one flat style on all nine combo columns: Group1 to Group8
        ' and numZone.
        Group1.DisplayStyle = styleCell
        Group2.DisplayStyle = styleCell
        Group3.DisplayStyle = styleCell
        Group4.DisplayStyle = styleCell
        Group5.DisplayStyle = styleCell
        Group6.DisplayStyle = styleCell
        Group7.DisplayStyle = styleCell
        Group8.DisplayStyle = styleCell
        numZone.DisplayStyle = styleCell

        'ComboBox всплывающий на стадии выбора
        Group1.FlatStyle = styleCellPopup
        Group2.FlatStyle = styleCellPopup
        Group3.FlatStyle = styleCellPopup
        Group4.FlatStyle = styleCellPopup
        Group5.FlatStyle = styleCellPopup
        Group6.FlatStyle = styleCellPopup
        Group7.FlatStyle = styleCellPopup
        Group8.FlatStyle = styleCellPopup
        numZone.FlatStyle = styleCellPopup
    End Sub

End Class
