' The tactics from the menu and from their toolbar twins.
Public Module TaktikTests

    ''' <summary>
    ''' Joins the zone types of the device in zone order with no separator, so eight zones read as
    ''' eight digits, for example 12000000.
    ''' </summary>
    Private Function ZoneTypes(ByVal device As Integer) As String
        Return CStr(Db("SELECT group_concat(ТипЗоны, '') FROM (SELECT ТипЗоны FROM Зоны WHERE КодПрибора = " & device & " ORDER BY ПорядковыйНомер)"))
    End Function

    ''' <summary>
    ''' Joins the PART mask of each division of the device, in division order, with '|'.
    ''' </summary>
    Private Function Parts(ByVal device As Integer) As String
        Return CStr(Db("SELECT group_concat(PART, '|') FROM (SELECT PART FROM Разделы WHERE КодПрибора = " & device & " ORDER BY ПорядковыйНомер)"))
    End Function

    Public Sub TestTaktikFromMenuAndFromToolbar()
        ' Zone 1 is placed in division 1 with mask 1 before the program starts. The test can then
        ' show that a tactic applied to device 2 leaves device 1's masks alone.
        FreshDb(TwoDevices & "UPDATE Зоны SET КодРаздела = 1 WHERE КодЗоны = 1; UPDATE Разделы SET PART = 1 WHERE КодРаздела = 1;")
        Dim main = StartMain()
        SelectRow(main.tableAllDevices, 1)
        ' The tactic asks for confirmation before writing. The OK answer is set before the click,
        ' and the Cancel case at the end shows that this answer decides whether anything changes.
        Answer(DialogResult.OK)
        Click(main.ДляДомаИОфисаВариант2ToolStripMenuItem)
        Equal("12000000", ZoneTypes(2), "home and office 2: zone 1 access point, zone 2 fire, the rest alarm")
        Equal("1|0|1|1|2|2|2|2", Db("SELECT group_concat(coalesce(r.ПорядковыйНомер, 0), '|') FROM (SELECT * FROM Зоны WHERE КодПрибора = 2 ORDER BY ПорядковыйНомер) z LEFT JOIN Разделы r ON r.КодРаздела = z.КодРаздела"), "zones over two divisions")
        ' Zones 1, 3 and 4 in division 1 set bits 0, 2 and 3, so 1+4+8 = 13. Zones 5 to 8 in
        ' division 2 give 16+32+64+128 = 240. The fire zone 2 belongs to no division.
        Equal("13|240|0|0", Parts(2), "each division's mask holds its own zones")
        Equal("1|0|0|0", Parts(1), "the other device's masks stay")
        Equal("Охранная - Точка доступа", main.tableZones(2, 0).Value, "the grid shows zone 1")
        Equal("Пожарная", main.tableZones(2, 1).Value, "the grid shows zone 2")
        Check(main.ДляДомаИОфисаВариант2ToolStripMenuItem.BackColor = Drawing.Color.LightGray And main.НадежнаяОхранаToolStripMenuItem.BackColor <> Drawing.Color.LightGray, "its item highlighted")
        Answer(DialogResult.OK)
        ' The toolbar item must act like the fire protection menu item, moving the highlight onto
        ' that menu entry.
        Click(main.ToolStripMenuItem6)
        Equal("22222222", ZoneTypes(2), "fire protection from the toolbar: every zone fire")
        Equal("0|0|0|0", Parts(2), "and no division holds a zone")
        Check(main.ОхранаОтПожараToolStripMenuItem.BackColor = Drawing.Color.LightGray And main.ДляДомаИОфисаВариант2ToolStripMenuItem.BackColor <> Drawing.Color.LightGray, "the highlight follows")
        Answer(DialogResult.Cancel)
        Click(main.ToolStripMenuItem7)
        Equal("22222222", ZoneTypes(2), "cancel changes nothing")
    End Sub

    Public Sub TestTaktikNotAllowedForTheType()
        FreshDb(TwoDevices)
        Dim main = StartMain()
        ' The first device stays selected. Neither click may ask a question or change its zone
        ' types, so no message is recorded and the seeded types remain.
        Click(main.ToolStripMenuItem3)
        Click(main.ToolStripMenuItem5)
        Equal("02444444", ZoneTypes(1), "a two-zone device takes neither the country house nor home and office 2")
        Equal(0, Messages.Count, "nothing asked")
    End Sub

    Public Sub TestHeatControlTaktikSwitchesHeatOn()
        FreshDb(TwoDevices)
        Dim main = StartMain()
        SelectRow(main.tableAllDevices, 1)
        Answer(DialogResult.OK)
        ' The heat control tactic must also set the device's flag in Приборы and tick its menu
        ' item, not only change zone types.
        Click(main.ToolStripMenuItem1)
        Equal("30000000", ZoneTypes(2), "heat control: zone 1 technological, the rest alarm")
        Equal(1, Db("SELECT ДоступВыборТермостблзр || '' FROM Приборы WHERE КодПрибора = 2"), "heat control on")
        Check(main.УправлениетепломToolStripMenuItem.Checked, "and shown in the menu")
    End Sub
End Module

