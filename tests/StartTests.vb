' The program starts and its main window lists the devices of its database.
Public Module StartTests

    ''' <summary>
    ''' The seeded first device has two zones and the second has eight. The division counts below
    ''' follow from that: two divisions for two zones and four for eight. Selecting a device must
    ''' refill the phone, division and zone tables for it.
    ''' </summary>
    Public Sub TestStartListsDevicesAndSwitchingReloadsTables()
        FreshDb(TwoDevices)
        Dim main = StartMain()
        Equal(2, main.tableAllDevices.RowCount, "devices listed")
        ' Columns 2 to 5 of the device grid hold the type, name, phone and comment. The type shows
        ' as the first entry of PrjConstants.typesDevice.
        Equal(PrjConstants.typesDevice(0), main.tableAllDevices(2, 0).Value, "type of the first device")
        Equal("11", main.tableAllDevices(3, 0).Value, "name of the first device")
        Equal("+7 900 111", main.tableAllDevices(4, 0).Value, "phone of the first device")
        Equal("Офис", main.tableAllDevices(5, 1).Value, "comment of the second device")
        Equal(10, main.tableTel_GrpEvents.RowCount, "phones of the first device")
        Equal("+7 900 001", main.tableTel_GrpEvents(2, 0).Value, "first phone of the first device")
        Equal(2, main.tableDivisions.RowCount, "divisions of a 2-zone device")
        Equal(2, main.tableZones.RowCount, "zones of a 2-zone device")
        ' Selecting row 1 switches to the second device. The checks after it show that every
        ' dependent table was reloaded rather than kept from the first device.
        SelectRow(main.tableAllDevices, 1)
        Equal("+7 900 002", main.tableTel_GrpEvents(2, 0).Value, "first phone of the second device")
        Equal(4, main.tableDivisions.RowCount, "divisions of an 8-zone device")
        Equal(8, main.tableZones.RowCount, "zones of an 8-zone device")
        Equal("Зона 2.1", main.tableZones(3, 0).Value, "zone name of the second device")
    End Sub

    ' Installed fewer than three folders below the root, the program looks for its database at the
    ' root and, finding none, stays on its message about it.
    Public Sub TestStartFromAShallowFolder()
        ' The executable is copied rather than run in place, so the location of the copy decides
        ' where the program looks for its database. The copy overwrites one left by an earlier
        ' run.
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "VCPCGSM2.Start")
        IO.Directory.CreateDirectory(dir)
        IO.File.Copy(GetType(mainFormVS).Assembly.Location, IO.Path.Combine(dir, "VCPCGSM2.exe"), True)
        ' Started through mono as a separate process. If it ended within eight seconds, it did not
        ' stay on its message. If it is still running, it is killed so that no process outlives
        ' the test.
        Dim p = Diagnostics.Process.Start("mono", IO.Path.Combine(dir, "VCPCGSM2.exe"))
        Dim ended As Boolean = p.WaitForExit(8000)
        If Not ended Then p.Kill()
        Check(Not ended, "the program stays up, on its message")
    End Sub

    ''' <summary>
    ''' With an empty database no device can be selected. So every action that needs a device must
    ''' be disabled, while adding a device stays enabled.
    ''' </summary>
    Public Sub TestStartWithoutDevicesDisablesEditing()
        FreshDb()
        Dim main = StartMain()
        Equal(0, main.tableAllDevices.RowCount, "devices listed")
        Check(Not main.btnChgDevice.Enabled And Not main.btnDelDevice.Enabled And Not main.btnDelAllDevice.Enabled And Not main.btnExtraDevices.Enabled, "device buttons disabled")
        Check(Not main.ВыборТактикиToolStripMenuItem.Enabled And Not main.ЗаписьКонфигурацииToolStripMenuItem.Enabled And Not main.КонтрольТемпературыToolStripMenuItem1.Enabled, "menus disabled")
        Check(Not main.SplitVtlDevice.Panel2.Enabled And Not main.SplitVtlDivisionZones.Panel1.Enabled, "other tables disabled")
        Check(main.newDevice.Enabled, "a device can be added")
    End Sub
End Module
