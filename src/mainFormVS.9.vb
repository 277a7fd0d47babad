Imports System.IO
Imports JRO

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
        Public type, subType As Integer
        Public sver As Byte
        Public srev, hver, hrev, mod_id As Integer
    End Structure

    Public Structure typeThermZone
        Public thermMin, thermMax As Integer
    End Structure

    Public Structure typeThermStabil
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
        Public TEL(,) As String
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
        Public TYPES() As Integer
        Public MODE() As UInteger
        Public PART() As UInteger
        Public RELAY(,) As UInteger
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

    Public Structure typeConfigDateDevice
        Public sectionGSM As typeSectionGSM
        Public sectionPK As typeSectionPK
        Public sectionKey() As typeSectionKey
        Public sectionConfNameZone() As typeSectionConfNameZone
    End Structure

    Private configDateDevice As typeConfigDateDevice
#End Region

#Region "Размеры таблиц"
    ' Таблицы телефонов, разделов и зон: по ширине и по высоте, как велят настройки.
    Private Sub ReSizeTable(ByVal isResize As Boolean)
        If Not isResize Then Exit Sub
        For Each table As DataGridView In New DataGridView() {tableTel_GrpEvents, tableDivisions, tableZones}
            If childSetting.cbAllTablesAlwaysVisibleHz.Checked Then
                table.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            Else
                table.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            End If
            If childSetting.cbAllTablesAlwaysVisible.Checked AndAlso table.RowCount > 0 Then
                Dim h As Integer = (table.ClientSize.Height - table.ColumnHeadersHeight) \ table.RowCount
                For Each row As DataGridViewRow In table.Rows
                    row.Height = Math.Max(row.MinimumHeight, Math.Min(h, table.RowTemplate.Height))
                Next
            End If
        Next
    End Sub

    ' Столбцы таблицы зон, как велят настройки.
    Private Sub ReSizeTableDivisionsAndZones()
        tableZones.Columns(4).Visible = childSetting.chbIsColmnParmtrs.Checked
        tableZones.Columns(3).Visible = childSetting.chbIsColmnNames.Checked
        ReSizeTable(True)
    End Sub
#End Region

    ' Тактика "Управление теплом" выбранного прибора: в БД и в меню.
    Private Sub ManageHeat(ByVal onOff As Boolean)
        dataIO_DB.UpdateManageHeat(CUInt(tableAllDevices.Item(0, tableAllDevices.CurrentRow.Index).Value), onOff)
        УправлениетепломToolStripMenuItem.Checked = onOff
    End Sub

#Region "База данных"
    Private Sub compressionDB()
        Dim connCopy As String = Replace(PrjConstants.connProviderConfig, pathToDBS, pathToCopyDBS)
        dataIO_DB.Close()
        If File.Exists(pathToCopyDBS) Then File.Delete(pathToCopyDBS)
        Dim engine As New JetEngine()
        engine.CompactDatabase(PrjConstants.connProviderConfig, connCopy)
        File.Delete(pathToDBS)
        File.Move(pathToCopyDBS, pathToDBS)
        dataIO_DB = New workWithDB(PrjConstants.connProviderConfig)
    End Sub

    Private Sub copyDBWithNewName()
        Dim pathCopy As String = Replace(pathToDBS, ".vdb", "_" & Format(Now, "yyyy-MM-dd_HH-mm-ss") & ".vdb")
        File.Copy(pathToDBS, pathCopy)
        MsgBox("Копия базы данных сохранена в файле: " & pathCopy, MsgBoxStyle.Information, "")
    End Sub
#End Region

#Region "Файлы прибора"
    Public Sub WriteNewFile(ByVal path As String, ByVal fileName As String, ByVal text As String)
        File.WriteAllText(path & fileName, text, System.Text.Encoding.GetEncoding(1251))
    End Sub

    Private Sub WriteConfNewDev()
        Throw New NotImplementedException()
    End Sub

    Private Function ConvDBToConfFile(ByVal typeZone As Integer, ByVal codeZone As UInteger) As String
        Throw New NotImplementedException()
    End Function

    Private Sub CreateStructConfigDateDevice(ByRef cfg As typeConfigDateDevice)
        Throw New NotImplementedException()
    End Sub

    Private Function ReadGSMFromDB(ByVal code As UInteger) As Boolean
        Throw New NotImplementedException()
    End Function

    Private Function ReadPKFromDB(ByVal code As UInteger, ByVal arrCodeZone() As UInteger) As Boolean
        Throw New NotImplementedException()
    End Function

    Private Function ReadKeyFromDB(ByVal code As UInteger) As Boolean
        Throw New NotImplementedException()
    End Function

    Private Function ReadConfNameZoneFromDB(ByVal code As UInteger) As Boolean
        Throw New NotImplementedException()
    End Function

    Private Function ReadEnabledThermoSensor(ByVal code As UInteger) As Boolean()
        Throw New NotImplementedException()
    End Function
#End Region

    Private Sub tableDivisions_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles tableDivisions.DataError

    End Sub

    Private Sub tableTel_GrpEvents_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles tableTel_GrpEvents.DataError

    End Sub

End Class
