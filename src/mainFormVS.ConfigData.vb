Partial Public Class mainFormVS

#Region "Структуры"
    ' Одна запись таблицы телефонов дозвона.
    Public Structure typeTelCalls
        Public numTel As String
        Public group() As Char
        Public prolongTCall As Boolean
        Public abonent As String
        Public numZone As String
    End Structure

    ' Конфигурация прибора, как она пишется в файл (WriteConfigDToFile).
    Public Structure typeHeadGSM
        ''' <summary>
        ''' CreateStructConfigDataDevice sets subType to the PK subtype Mod 100 and the four version
        ''' fields from the GSM constants.
        ''' </summary>
        Public type, subType As Integer
        Public sver As Byte
        Public srev, hver, hrev, mod_id As Integer
    End Structure

    Public Structure typeThermZone
        ''' <summary>
        ''' Filled from elements 0..5 of GetTempParamsOfDev: zone 1 takes 0 and 1, zone 2 takes 2
        ''' and 3, zone 3 takes 4 and 5.
        ''' </summary>
        Public thermMin, thermMax As Integer
    End Structure

    Public Structure typeThermStabil
        ''' <summary>
        ''' numSens takes element 7, thermoStabil element 6, and isIncrease is True when element 8
        ''' is non-zero (heating).
        ''' </summary>
        Public numSens, thermoStabil As Integer
        Public isIncrease As Boolean
    End Structure

    Public Structure typeSectionGSM
        Public headGSM As typeHeadGSM
        Public PROG_ID, PRIBOR As Integer
        Public PAROL As String
        Public UPRAV, POVTOR As Integer
        Public USSD As String
        Public PULT_POVTOR As Integer
        ''' <summary>
        ''' Row i is phone i: column 0 holds its digits or "*", 1..8 its eight group cells, and 9
        ''' "1" or "0".
        ''' </summary>
        Public TEL(,) As String
        ''' <summary>
        ''' One entry per phone row: the trimmed zone number, or "-" when the zone is blank or "0".
        ''' </summary>
        Public z0_9() As String
        Public u1, u2, u3 As typeThermZone
        Public u4 As typeThermStabil
    End Structure

    Public Structure typeHeadPK
        Public TYPE, SUBTYPE As Integer
        Public SVER As Byte
        Public SREV, HVER, HREV, MOD_ID As Integer
    End Structure

    Public Structure typeSectionPK
        Public headPK As typeHeadPK
        ''' <summary>
        ''' TYPES(i) is the type of zone i, MODE(k) a bit mask of the zones with tactic k on, PART
        ''' the division values, and RELAY(r, 0/1) the type and value of relay r+1.
        ''' </summary>
        Public TYPES() As Integer
        Public MODE() As UInteger
        Public PART() As UInteger
        Public RELAY(,) As UInteger
        ''' <summary>
        ''' Come from device columns 6..12; D1..D5 are numbers, while E1, E2 and logicDOUBLE are 1
        ''' or 0.
        ''' </summary>
        Public D1, D2, D3, D4, D5, E1, E2 As Integer
        Public logicDOUBLE, LIVE As Integer
    End Structure

    Public Structure typeSectionKey
        Public keyID As String
        Public tailOfKey As Integer
        Public keyLock As Integer
    End Structure

    Public Structure typeSectionConfNameZone
        Public textSms As String
    End Structure

    Public Structure typeConfigDataDevice
        Public sectionGSM As typeSectionGSM
        Public sectionPK As typeSectionPK
        Public sectionKey() As typeSectionKey
        Public sectionConfNameZone() As typeSectionConfNameZone
    End Structure

    ''' <summary>
    ''' The Read...FromDB functions write into fixed-size arrays, so CreateStructConfigDataDevice
    ''' must have sized them first.
    ''' </summary>
    Private configDataDevice As typeConfigDataDevice
#End Region

#Region "Размеры таблиц"
    ' Таблицы телефонов, разделов и зон: по ширине и по высоте, как велят настройки.
    Private Sub ReSizeTable(ByVal isResize As Boolean)
        ' ReSizeTableDivisionsAndZones always passes True, so only other callers can skip the
        ' resize.
        If Not isResize Then Exit Sub
        For Each table As DataGridView In New DataGridView() {tableTel_GrpEvents, tableDivisions, tableZones}
            ' Fill mode does not suit a grid with frozen columns, so such grids take the manual
            ' branch below.
            Dim frozen As Boolean = table.Columns.Cast(Of DataGridViewColumn)().Any(Function(c) c.Frozen)
            If childSetting.cbAllTablesAlwaysVisibleHz.Checked And Not frozen Then
                table.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            ElseIf childSetting.cbAllTablesAlwaysVisibleHz.Checked Then
                ' Fill is refused on a grid with frozen columns: its visible columns are scaled to the width
                Dim cols = table.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).ToList()
                ' The room is the client width less the row headers, 2 pixels and a visible
                ' vertical scroll bar.
                Dim room As Integer = table.ClientSize.Width - If(table.RowHeadersVisible, table.RowHeadersWidth, 0) - 2 -
                    If(table.Controls.OfType(Of VScrollBar)().Any(Function(s) s.Visible), SystemInformation.VerticalScrollBarWidth, 0)
                Dim total As Integer = cols.Sum(Function(c) c.Width)
                For Each c As DataGridViewColumn In cols
                    ' Integer scaling never goes below MinimumWidth: widths 100 and 300 in 200
                    ' pixels of room become 50 and 150.
                    c.Width = Math.Max(c.MinimumWidth, c.Width * room \ total)
                Next
            Else
                table.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            End If
            ' RowCount > 0 keeps the division below from dividing by zero.
            If childSetting.cbAllTablesAlwaysVisible.Checked AndAlso table.RowCount > 0 Then
                ' Example: 220 pixels, 20 of header and 8 rows give 25. The result is capped at
                ' the template height and floored at MinimumHeight, so rows can shrink but never
                ' grow past the template.
                Dim h As Integer = (table.ClientSize.Height - table.ColumnHeadersHeight) \ table.RowCount
                For Each row As DataGridViewRow In table.Rows
                    row.Height = Math.Max(row.MinimumHeight, Math.Min(h, table.RowTemplate.Height))
                Next
            End If
        Next
    End Sub

    ' Столбцы таблицы зон, как велят настройки.
    Private Sub ReSizeTableDivisionsAndZones()
        ' Each settings box shows or hides one zone column, and the widths are recomputed after
        ' both changes.
        tableZones.Columns(4).Visible = childSetting.chbIsColmnParmtrs.Checked
        tableZones.Columns(3).Visible = childSetting.chbIsColmnNames.Checked
        ReSizeTable(True)
    End Sub
#End Region

    ' Тактика "Управление теплом" выбранного прибора: в БД и в меню.
    Private Sub ManageHeat(ByVal onOff As Boolean)
        ' Needs a current device row; the database is written first, then the menu check mirrors
        ' onOff.
        dataIO_DB.UpdateManageHeat(CUInt(tableAllDevices.Item(0, tableAllDevices.CurrentRow.Index).Value), onOff)
        УправлениетепломToolStripMenuItem.Checked = onOff
    End Sub

#Region "База данных"
    Private Sub compressionDB()
        ' Every occurrence of pathToDBS in the connection string is replaced, so the copy string
        ' differs only in the file path.
        Dim connCopy As String = Replace(PrjConstants.connProviderConfig, pathToDBS, pathToCopyDBS)
        ' Jet compaction needs the database closed, and a new workWithDB is opened on the original
        ' string once the swap is done.
        dataIO_DB.Close()
        ' CompactDatabase fails if the target file exists, so any earlier copy is removed first.
        If File.Exists(pathToCopyDBS) Then File.Delete(pathToCopyDBS)
        Dim engine As New JRO.JetEngine()
        engine.CompactDatabase(PrjConstants.connProviderConfig, connCopy)
        ' The original is deleted only after the compacted copy has been written.
        File.Delete(pathToDBS)
        File.Move(pathToCopyDBS, pathToDBS)
        dataIO_DB = New workWithDB(PrjConstants.connProviderConfig)
    End Sub

    Private Sub copyDBWithNewName()
        ' Each ".vdb" in the path is replaced by "_yyyy-MM-dd_HH-mm-ss.vdb"; File.Copy raises if a
        ' copy with that name already exists.
        Dim pathCopy As String = Replace(pathToDBS, ".vdb", "_" & Format(Now, "yyyy-MM-dd_HH-mm-ss") & ".vdb")
        File.Copy(pathToDBS, pathCopy)
        MsgBox("Копия базы данных сохранена в файле: " & pathCopy, MsgBoxStyle.Information, "")
    End Sub
#End Region

#Region "Файлы прибора"
    Public Sub WriteNewFile(ByVal path As String, ByVal fileName As String, ByVal text As String)
        ' The path and name are joined directly, so the path must end with a separator. The text
        ' is encoded as Windows-1251, and an existing file is overwritten.
        File.WriteAllText(path & fileName, text, System.Text.Encoding.GetEncoding(1251))
    End Sub

    ' Запись конфигурации в прибор новых типов (4-6): CFG\LOAD.TXT, ожидание ответа прибора
    Private Sub WriteConfNewDev()
        ' An empty result means no device was found.
        Dim pathDevice As String = getPathToDeviceVSPKGSM()
        ' прибор отвечает новым файлом SAVE.TXT
        If pathDevice <> "" AndAlso File.Exists(pathDevice & "CFG\SAVE.TXT") Then File.Delete(pathDevice & "CFG\SAVE.TXT")
        ' Or evaluates both operands, so the configuration is written even when no device path was
        ' found; the wait runs only when the write succeeds and a path exists.
        If Not WriteConfDevToFileAndDevice() Or pathDevice = "" Then Exit Sub
        WaitAnswerDevice("   Выполняется запись конфигурации в прибор.", "Конфигурация прибора успешно записана в прибор!")
    End Sub

    ' Ожидание ответа прибора на запрос и сообщение о результате
    Private Sub WaitAnswerDevice(ByVal textWork As String, ByVal textDone As String)
        ' resWork is read after the modal dialog closes: 1 shows textDone, 222 a no-answer
        ' warning, and any other value shows nothing.
        Dim objFrmWaitRestartDevice As WaitRestartDevice = New WaitRestartDevice
        objFrmWaitRestartDevice.Label2.Text = textWork
        objFrmWaitRestartDevice.Label3.Text = "Не отключайте прибор от компьютера!"
        objFrmWaitRestartDevice.ShowDialog()
        Select Case objFrmWaitRestartDevice.resWork
            Case 1
                MsgBox(textDone, MsgBoxStyle.Information, "")
            Case 222
                MsgBox("Внимание! Прибор не ответил! Проверьте подключение прибора и повторите.", MsgBoxStyle.Exclamation, "Внимание!")
        End Select
    End Sub

    ' Установка часов прибора: файл SET-TIME.TXT с текущими датой и временем компьютера
    Friend Sub SetWatchDevice()
        Dim pathDevice As String = getPathToDeviceVSPKGSM()
        If pathDevice = "" Then
            MsgBox("Внимание! Прибор не подключён! Перед началом работы с прибором, подключите его.", MsgBoxStyle.Critical, "Внимание!")
            Exit Sub
        End If
        If File.Exists(pathDevice & "CFG\SAVE.TXT") Then File.Delete(pathDevice & "CFG\SAVE.TXT")
        ' The computer's clock in day-first, 24-hour form; the same string is written to the
        ' device and shown in the success message.
        Dim timeSet As String = Format(Now, "dd.MM.yyyy HH:mm:ss")
        WriteNewFile(pathDevice, "SET-TIME.TXT", timeSet)
        WaitAnswerDevice("   Выполняется установка часов прибора.", "Часы прибора установлены: " & timeSet)
    End Sub

    ' Тип зоны в секции TYPES
    Private Function ConvDBToConfFile(ByVal typeZone As Integer, ByVal codeZone As UInteger) As String
        ' The type number becomes its decimal text, for example 2 gives "2".
        Return CStr(typeZone)
    End Function

    Private Sub CreateStructConfigDataDevice(ByRef cfg As typeConfigDataDevice)
        ' Order numbers 4, 5 and 6 select the second set of version constants; 3 and 7 do not.
        Dim isNew As Boolean = numOrderTypeDevice > 3 And numOrderTypeDevice < 7
        cfg = New typeConfigDataDevice
        ' The Read...FromDB functions rely on these bounds: 10x10 phones, 10 zone numbers, 8 zone
        ' types, 9 tactic masks, 4 divisions and 3x2 relays.
        ReDim cfg.sectionGSM.TEL(9, 9)
        ReDim cfg.sectionGSM.z0_9(9)
        ReDim cfg.sectionPK.TYPES(7)
        ReDim cfg.sectionPK.MODE(8)
        ReDim cfg.sectionPK.PART(3)
        ReDim cfg.sectionPK.RELAY(2, 1)
        ' An upper bound of -1 gives empty arrays rather than Nothing, so a device without keys or
        ' SMS names still has zero-length sections.
        ReDim cfg.sectionKey(-1)
        ReDim cfg.sectionConfNameZone(-1)
        cfg.sectionGSM.headGSM.sver = If(isNew, gsmSoftVER2, gsmSoftVER)
        cfg.sectionGSM.headGSM.srev = If(isNew, gsmSoftREV2, gsmSoftREV)
        cfg.sectionGSM.headGSM.hver = If(isNew, gsmHardVER2, gsmHardVER)
        cfg.sectionGSM.headGSM.hrev = If(isNew, gsmHardREV2, gsmHardREV)
        cfg.sectionPK.headPK.SVER = If(isNew, pkSoftVER2, pkSoftVER)
        cfg.sectionPK.headPK.SREV = If(isNew, pkSoftREV2, pkSoftREV)
        cfg.sectionPK.headPK.HVER = If(isNew, pkHardVER2, pkHardVER)
        cfg.sectionPK.headPK.HREV = If(isNew, pkHardREV2, pkHardREV)
        ' подтип - код типа прибора (больше 100 у новых)
        cfg.sectionPK.headPK.SUBTYPE = dataIO_DB.ConvTypeDeviceTextToDig(CStr(tableAllDevices.Item(2, tableAllDevices.CurrentRow.Index).Value), 0)
        ' The GSM subtype keeps the last two digits: 105 becomes 5, and 3 stays 3.
        cfg.sectionGSM.headGSM.subType = cfg.sectionPK.headPK.SUBTYPE Mod 100
        cfg.sectionGSM.PULT_POVTOR = PultPovtorConst
    End Sub

    ' Секция GSM: прибор, телефоны дозвона и их зоны, термодатчики
    Private Function ReadGSMFromDB(ByVal code As UInteger) As Boolean
        Dim dev(,) As String = dataIO_DB.GetRowsOfDev("Приборы", code, {"НомерПрибора", "Пароль", "ВходящийЗвонок", "ПовторДозвона", "USSD"})
        Dim tel(,) As String = dataIO_DB.GetAllRecTablTelCalls(CStr(code))
        ' A missing device or phone list leaves (0, 0) as Nothing, and False is returned before
        ' any field is written.
        If dev(0, 0) Is Nothing Or tel(0, 0) Is Nothing Then Return False
        With configDataDevice.sectionGSM
            .PRIBOR = CInt(Val(dev(0, 0)))
            .PAROL = dev(0, 1)
            .UPRAV = If(CBool(dev(0, 2)), 1, 0)
            .POVTOR = CInt(Val(dev(0, 3)))
            .USSD = dev(0, 4)
            ' At most ten phone rows are copied; with fewer rows the remaining TEL entries stay
            ' Nothing.
            For i As Integer = 0 To Math.Min(9, UBound(tel, 1))
                ' номер - только цифры, "*" - нет номера
                Dim digits As String = dataIO_DB.GetOnlyDigitInStr(tel(i, 1))
                ' Both an empty digit string and the "error" result become "*".
                .TEL(i, 0) = If(digits = "" Or digits = "error", "*", digits)
                For j As Integer = 1 To 8
                    ' Group columns 2..9 of the phone row shift one position left into TEL(i,
                    ' 1..8).
                    .TEL(i, j) = tel(i, j + 1)
                Next
                .TEL(i, 9) = If(CBool(tel(i, 10)), "1", "0")
                .z0_9(i) = If(Trim(tel(i, 11)) = "" Or Trim(tel(i, 11)) = "0", "-", Trim(tel(i, 11)))
            Next
            ' Same 13-element layout as in CtrlTemp; the on/off flags 9..12 are read by
            ' ReadEnabledThermoSensor instead.
            Dim t() As Integer = dataIO_DB.GetTempParamsOfDev(code)
            .u1.thermMin = t(0) : .u1.thermMax = t(1)
            .u2.thermMin = t(2) : .u2.thermMax = t(3)
            .u3.thermMin = t(4) : .u3.thermMax = t(5)
            .u4.thermoStabil = t(6) : .u4.numSens = t(7) : .u4.isIncrease = t(8) <> 0
        End With
        Return True
    End Function

    Private Function ReadEnabledThermoSensor(ByVal code As UInteger) As Boolean()
        Dim t() As Integer = dataIO_DB.GetTempParamsOfDev(code)
        ' The order is zones 1, 2 and 3 followed by stabilization, which differs from the stored
        ' order where the stabilization flag comes first.
        Return {t(10) <> 0, t(11) <> 0, t(12) <> 0, t(9) <> 0}
    End Function

    ' Секция ПК: типы зон, маски тактик и разделов, реле, параметры прибора
    Private Function ReadPKFromDB(ByVal code As UInteger, ByVal arrCodeZone() As UInteger) As Boolean
        Dim zones(,) As String = dataIO_DB.GetRowsOfDev("Зоны", code, {"КодЗоны", "ТипЗоны", "Т_ЗадержкаВходВыход", "Т_ОткрытаяДверь", "Т_ТревожнаяКнопка", "Т_ТихаяТревога",
                                                                     "Т_КонтрольОбрыва", "Т_Автовзвод", "Т_Круглосуточно", "Т_ОтказВТС", "Т_ФиксацияАктивности"})
        Dim parts(,) As String = dataIO_DB.GetRowsOfDev("Разделы", code, {"PART"})
        Dim dev(,) As String = dataIO_DB.GetRowsOfDev("Приборы", code, {"ТипРеле1", "Реле1", "ТипРеле2", "Реле2", "ТипРеле3", "Реле3",
            "ВремяСвободногоДоступа", "ПаузаПостановки", "ПаузаТехнЗоны", "ПаузаПроверкиПожЗоны", "ВремяРеакцииЗоны", "УправлениеОповещением", "УправлениеИП",
            "Double", "LIVE", "AlternLogicRele"})
        ' The zone and device rows must exist, but divisions may be missing.
        If zones(0, 0) Is Nothing Or dev(0, 0) Is Nothing Then Return False
        With configDataDevice.sectionPK
            For i As Integer = 0 To Math.Min(7, UBound(zones, 1))
                ' arrCodeZone is the caller's array and receives the zone codes in row order, so
                ' it needs room for up to eight.
                arrCodeZone(i) = CUInt(zones(i, 0))
                .TYPES(i) = CInt(zones(i, 1))
                ' MODE(k) - маска зон с включённой тактикой k
                For k As Integer = 0 To 8
                    ' Tactic k is column k+2 and zone i sets bit i: a tactic on in zones 0 and 2
                    ' gives MODE(k) = 5. Or only adds bits, so MODE must start at zero, as
                    ' CreateStructConfigDataDevice leaves it.
                    If CBool(zones(i, k + 2)) Then .MODE(k) = .MODE(k) Or CUInt(1 << i)
                Next
            Next
            For i As Integer = 0 To Math.Min(3, UBound(parts, 1))
                ' Val turns non-numeric text into 0.
                .PART(i) = CUInt(Val(parts(i, 0)))
            Next
            For i As Integer = 0 To 2
                ' Even columns hold relay types and odd columns their values: relay 2 (i = 1)
                ' reads columns 2 and 3.
                .RELAY(i, 0) = CUInt(Val(dev(0, 2 * i)))
                .RELAY(i, 1) = CUInt(Val(dev(0, 2 * i + 1)))
            Next
            ' Columns 6..10 go through Val, and columns 11 and 12 become 1 or 0, giving seven
            ' values in the order D1..D5, E1, E2.
            Dim d() As Integer = Enumerable.Range(6, 7).Select(Function(c) If(c < 11, CInt(Val(dev(0, c))), If(CBool(dev(0, c)), 1, 0))).ToArray()
            .D1 = d(0) : .D2 = d(1) : .D3 = d(2) : .D4 = d(3) : .D5 = d(4) : .E1 = d(5) : .E2 = d(6)
            .logicDOUBLE = If(CBool(dev(0, 13)), 1, 0)
            .LIVE = CInt(Val(dev(0, 14)))
        End With
        ' Besides filling the section, this sets the shared alternative-relay flag from column 15.
        PrjConstants.isAltLogicRele = CBool(dev(0, 15))
        Return True
    End Function

    ' Секция ключей ТМ
    Private Function ReadKeyFromDB(ByVal code As UInteger) As Boolean
        Dim keys(,) As String = dataIO_DB.GetKeysOfDev(code)
        ' A device without keys is not an error: the section stays as sized by
        ' CreateStructConfigDataDevice and True is returned.
        If keys(0, 0) Is Nothing Then Return True
        ReDim configDataDevice.sectionKey(UBound(keys, 1))
        For i As Integer = 0 To UBound(keys, 1)
            configDataDevice.sectionKey(i).keyID = keys(i, 0)
            configDataDevice.sectionKey(i).tailOfKey = CInt(keys(i, 1))
            configDataDevice.sectionKey(i).keyLock = CInt(keys(i, 2))
        Next
        Return True
    End Function

    ' Секция имён зон: SMS зон прибора
    Private Function ReadConfNameZoneFromDB(ByVal code As UInteger) As Boolean
        Dim zones(,) As String = dataIO_DB.GetRowsOfDev("Зоны", code, {"SMS"})
        ' The zone count of the device type in the grid's column 2 limits how many SMS texts are
        ' taken.
        Dim countZone As Integer = CountTailDevice(CStr(tableAllDevices.Item(2, tableAllDevices.CurrentRow.Index).Value))
        ' The smaller of that count and the rows read: 8 zones with 10 rows give 8 entries.
        ReDim configDataDevice.sectionConfNameZone(Math.Min(countZone, UBound(zones, 1) + 1) - 1)
        For i As Integer = 0 To configDataDevice.sectionConfNameZone.Length - 1
            configDataDevice.sectionConfNameZone(i).textSms = CStr(zones(i, 0))
        Next
        Return True
    End Function
#End Region

    ''' <summary>
    ''' Handling DataError stops the grid's default error dialog for cell values it cannot show.
    ''' </summary>
    Private Sub tableDivisions_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles tableDivisions.DataError

    End Sub

    ''' <summary>
    ''' Same as for tableDivisions.
    ''' </summary>
    Private Sub tableTel_GrpEvents_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles tableTel_GrpEvents.DataError

    End Sub

End Class
