' Devices added, changed, cancelled and deleted from the main window.
Public Module DeviceTests

    ' New, the row filled in as the user fills it, then the input as given.
    Private Sub NewDeviceRow(ByVal main As mainFormVS, ByVal type As String, ByVal number As String, ByVal phone As String, ByVal note As String)
        Click(main.newDevice)
        Dim row As Integer = main.tableAllDevices.RowCount - 1
        ' Columns 2 to 5 are filled in that order, and EditCell ends the previous cell's edit
        ' before each new value is set.
        EditCell(main.tableAllDevices, 2, row, type)
        EditCell(main.tableAllDevices, 3, row, number)
        EditCell(main.tableAllDevices, 4, row, phone)
        EditCell(main.tableAllDevices, 5, row, note)
    End Sub

    Public Sub TestAddDevice()
        FreshDb(TwoDevices)
        Dim main = StartMain()
        NewDeviceRow(main, PrjConstants.typesDevice(4), "7", "+7 (900) 333-44-55", "Склад")
        ' MouseDown, not Click: OK is reached through OnMouseDown, after the button has taken the
        ' focus.
        MouseDown(main.btnOkDevice)
        Equal(3, main.tableAllDevices.RowCount, "devices listed")
        Equal(2, main.tableAllDevices.CurrentRow.Index, "the new device is selected")
        ' Column 0 of the new row holds КодПрибора, which the queries below use to find the stored
        ' record.
        Dim code = main.tableAllDevices(0, 2).Value
        Equal(104, Db("SELECT ТипПрибора FROM Приборы WHERE КодПрибора = " & code), "type stored")
        ' The digits-only column drops every non-digit, so "+7 (900) 333-44-55" becomes
        ' 79003334455. ПорядковыйНомер 3 follows the two seeded devices.
        Equal("7|+7 (900) 333-44-55|79003334455|Склад|3", Db("SELECT НомерПрибора || '|' || Телефон || '|' || ТелефонЦифры || '|' || Примечание || '|' || ПорядковыйНомер FROM Приборы WHERE КодПрибора = " & code), "device stored")
        ' Ten phones, four divisions and eight zones are expected for the new device, the same
        ' counts the seed gives each device.
        Equal(10, Db("SELECT count(*) FROM ТелефоныДозвона WHERE КодПрибора = " & code), "phones stored")
        Equal(4, Db("SELECT count(*) FROM Разделы WHERE КодПрибора = " & code), "divisions stored")
        Equal(8, Db("SELECT count(*) FROM Зоны WHERE КодПрибора = " & code), "zones stored")
        Equal(10, main.tableTel_GrpEvents.RowCount, "its phones shown")
        Equal(4, main.tableZones.RowCount, "its zones shown")
        Check(main.btnChgDevice.Enabled And main.btnDelAllDevice.Enabled, "the device buttons are back")
    End Sub

    Public Sub TestAddDeviceRefusesBadInput()
        FreshDb(TwoDevices)
        Dim main = StartMain()
        NewDeviceRow(main, PrjConstants.typesDevice(4), "7a", "+7 900", "")
        ' Each Answer must be queued before the press that opens the box, because the timer hands
        ' out answers in queue order to whichever modal window is on top.
        Answer(DialogResult.OK)
        MouseDown(main.btnOkDevice)
        ' Only one fault is fixed per round. The letter goes here, so the next OK is refused for
        ' the apostrophe in the note alone.
        main.tableAllDevices(3, 2).Value = "7"
        main.tableAllDevices(5, 2).Value = "Склад 'А'"
        Answer(DialogResult.OK)
        MouseDown(main.btnOkDevice)
        main.tableAllDevices(5, 2).Value = "Склад"
        ' This phone has 16 digits (1+3+3+2+2+2+3), one over the limit of 15 that the third
        ' refusal names.
        main.tableAllDevices(4, 2).Value = "+7 900 123 45 67 89 012"
        Answer(DialogResult.OK)
        MouseDown(main.btnOkDevice)
        Equal(2, Db("SELECT count(*) FROM Приборы"), "nothing stored")
        ' Messages holds the text of every box answered, so exactly three means three refusals and
        ' no success box.
        Equal(3, Messages.Count, "refusals")
        Check(Messages(0).Contains("только цифровые значения"), "number with a letter: " & Messages(0))
        Check(Messages(1).Contains("недопустимый символ (')"), "apostrophe: " & Messages(1))
        Check(Messages(2).Contains("не может превышать 15"), "long phone: " & Messages(2))
    End Sub

    Public Sub TestChangeAndCancelDevice()
        FreshDb(TwoDevices)
        Dim main = StartMain()
        Click(main.btnChgDevice)
        EditCell(main.tableAllDevices, 3, 0, "13")
        EditCell(main.tableAllDevices, 5, 0, "Дача 2")
        MouseDown(main.btnOkDevice)
        Equal("13|Дача 2", Db("SELECT НомерПрибора || '|' || Примечание FROM Приборы WHERE КодПрибора = 1"), "change stored")
        Click(main.btnChgDevice)
        EditCell(main.tableAllDevices, 3, 0, "99")
        ' Cancel comes after an edit to "99", so both the grid and the database must still show
        ' the "13" stored before.
        MouseDown(main.btnCancelDev)
        Equal("13", main.tableAllDevices(3, 0).Value, "cancel restores the row")
        Equal("13", Db("SELECT НомерПрибора FROM Приборы WHERE КодПрибора = 1"), "cancel stores nothing")
        ' A new row is added and then cancelled. No assertion follows; this part only has to run
        ' through without an exception.
        Click(main.newDevice)
        EditCell(main.tableAllDevices, 2, 2, PrjConstants.typesDevice(3))
        MouseDown(main.btnCancelDev)
    End Sub

    Public Sub TestOtherRowClickedDuringChange()
        FreshDb(TwoDevices)
        Dim main = StartMain()
        Click(main.btnChgDevice)
        EditCell(main.tableAllDevices, 5, 0, "Баня")
        ' The click lands on column 5 of row 1 while row 0 is being changed, and the current row
        ' must not move.
        SelectRow(main.tableAllDevices, 1, 5)
        Equal(0, main.tableAllDevices.CurrentRow.Index, "the edited row stays current")
        MouseDown(main.btnCancelDev)
        ' Cancel must put "Баня" back to "Дача" and leave row 1 untouched.
        Equal("Дача|Офис", main.tableAllDevices(5, 0).Value & "|" & main.tableAllDevices(5, 1).Value, "each row keeps its own values")
        Click(main.btnChgDevice)
        ' OK with nothing edited must store the rows exactly as shown, so the notes read back
        ' unchanged.
        MouseDown(main.btnOkDevice)
        Equal("Дача,Офис", Db("SELECT group_concat(Примечание) FROM Приборы"), "and so does the database")
    End Sub

    ' A device whose stored type is in no list has no zone or division rows to show, and is deleted whole.
    Public Sub TestDeviceOfUnlistedTypeSelectedAndDeleted()
        FreshDb(TwoDevices & "UPDATE Приборы SET ТипПрибора = 7 WHERE КодПрибора = 2;")
        Dim main = StartMain()
        SelectRow(main.tableAllDevices, 1)
        Equal("0|0", main.tableDivisions.RowCount & "|" & main.tableZones.RowCount, "no rows, not even the other device's divisions")
        ' OK answers the confirmation box that the delete button opens.
        Answer(DialogResult.OK)
        Click(main.btnDelDevice)
        ' Each subquery counts device 2's rows in one table. Joined with '|', a single string
        ' covers all four tables.
        Equal("0|0|0|0", Db("SELECT (SELECT count(*) FROM Приборы WHERE КодПрибора = 2) || '|' || (SELECT count(*) FROM Зоны WHERE КодПрибора = 2) || '|' || (SELECT count(*) FROM Разделы WHERE КодПрибора = 2) || '|' || (SELECT count(*) FROM ТелефоныДозвона WHERE КодПрибора = 2)"), "device 2 removed with its records")
        Equal(1, main.tableAllDevices.RowCount, "its row removed")
    End Sub

    Public Sub TestDeleteOneAndAllDevices()
        FreshDb(TwoDevices)
        Dim main = StartMain()
        ' With no row selected, device 1 (row 0) is the one deleted, so the device numbered "22"
        ' remains.
        Answer(DialogResult.OK)
        Click(main.btnDelDevice)
        Equal(1, main.tableAllDevices.RowCount, "one device left")
        Equal("22", main.tableAllDevices(3, 0).Value, "the other device stays")
        Equal("0|0|0|0", Db("SELECT (SELECT count(*) FROM Приборы WHERE КодПрибора = 1) || '|' || (SELECT count(*) FROM Зоны WHERE КодПрибора = 1) || '|' || (SELECT count(*) FROM Разделы WHERE КодПрибора = 1) || '|' || (SELECT count(*) FROM ТелефоныДозвона WHERE КодПрибора = 1)"), "device 1 removed with its records")
        ' After the delete, the remaining device 2 becomes the one shown, with its eight zones.
        Equal(8, main.tableZones.RowCount, "the other device's zones shown")
        Answer(DialogResult.OK)
        Click(main.btnDelAllDevice)
        Equal(0, main.tableAllDevices.RowCount, "no device left")
        ' The four counts are added, so 0 means every table is empty.
        Equal(0, Db("SELECT (SELECT count(*) FROM Приборы) + (SELECT count(*) FROM Зоны) + (SELECT count(*) FROM Разделы) + (SELECT count(*) FROM ТелефоныДозвона)"), "database empty")
        Check(Not main.btnChgDevice.Enabled And Not main.btnDelAllDevice.Enabled And Not main.ВыборТактикиToolStripMenuItem.Enabled, "no-device state")
    End Sub
End Module
