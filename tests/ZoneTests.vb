' Divisions, zones, the zones' extra parameters and keys of the selected device.
Public Module ZoneTests

    ''' <summary>
    ''' Every test here starts from the two seeded devices with the eight-zone second device
    ''' selected. That device fills the tables with four divisions and eight zones.
    ''' </summary>
    Private Function StartOnDevice2() As mainFormVS
        FreshDb(TwoDevices)
        Dim main = StartMain()
        SelectRow(main.tableAllDevices, 1)
        Return main
    End Function

    Public Sub TestDivisionEditCancelAndDelete()
        Dim main = StartOnDevice2()
        ' The third argument picks a column as well as the row. Column 3 is the division name, as
        ' the edits below show.
        SelectRow(main.tableDivisions, 1, 3)
        Click(main.btnNewChgDivsn)
        ' Column 2 takes the type and column 3 the name. The type is stored by its index, so
        ' 'Пожарный' becomes 2 and the unused type becomes 4.
        EditCell(main.tableDivisions, 2, 1, "Пожарный")
        EditCell(main.tableDivisions, 3, 1, "Кухня")
        MouseDown(main.btnOkDivsn)
        Equal("2|Кухня", Db("SELECT ТипРаздела || '|' || Наименование FROM Разделы WHERE КодПрибора = 2 AND ПорядковыйНомер = 2"), "division stored")
        Check(main.btnNewChgDivsn.Enabled And Not main.btnOkDivsn.Enabled, "edit mode left")
        SelectRow(main.tableZones, 1)
        Dim divisions = DirectCast(main.tableZones(5, 1), DataGridViewComboBoxCell).Items
        Click(main.btnNewChgZone)
        ' Once division 2 is a fire division, the fire zone in row 1 may join it. The zone's
        ' division list is rebuilt when zone editing begins.
        Check(DirectCast(main.tableZones(5, 1), DataGridViewComboBoxCell).Items.Contains("2"), "the fire zone may now join division 2")
        MouseDown(main.btnCancelZone)
        SelectRow(main.tableDivisions, 1, 3)
        Click(main.btnNewChgDivsn)
        EditCell(main.tableDivisions, 3, 1, "Зал")
        MouseDown(main.btnCancelDivsn)
        ' Cancel must put back both the grid row and the stored name, so both are checked.
        Equal("Кухня", main.tableDivisions(3, 1).Value, "cancel restores the row")
        Equal("Кухня", Db("SELECT Наименование FROM Разделы WHERE КодПрибора = 2 AND ПорядковыйНомер = 2"), "cancel stores nothing")
        ' Zone 1 is linked to division 1 directly in the database, so that deleting that division
        ' has a zone to unlink.
        Db("UPDATE Зоны SET КодРаздела = (SELECT КодРаздела FROM Разделы WHERE КодПрибора = 2 AND ПорядковыйНомер = 1) WHERE КодПрибора = 2 AND ПорядковыйНомер = 1")
        SelectRow(main.tableDivisions, 0, 3)
        Answer(DialogResult.OK)
        Click(main.btnDelDivsn)
        ' A deleted division keeps its row but takes type 4, the unused type. The subquery counts
        ' the zones still pointing at it, which must be none.
        Equal("4|0", Db("SELECT ТипРаздела || '|' || (SELECT count(*) FROM Зоны WHERE КодРаздела = Разделы.КодРаздела) FROM Разделы WHERE КодПрибора = 2 AND ПорядковыйНомер = 1"), "deleted division unused and unlinked")
        Equal("Неиспользуемый", main.tableDivisions(2, 0).Value, "its row shows it")
    End Sub

    ''' <summary>
    ''' A name containing an apostrophe is refused before anything is stored. The single message
    ''' must name the bad character, and the seeded name stays.
    ''' </summary>
    Public Sub TestDivisionNameWithApostropheRefused()
        Dim main = StartOnDevice2()
        SelectRow(main.tableDivisions, 1, 3)
        Click(main.btnNewChgDivsn)
        EditCell(main.tableDivisions, 3, 1, "Кухня 'А'")
        Answer(DialogResult.OK)
        MouseDown(main.btnOkDivsn)
        Equal("Раздел 2", Db("SELECT Наименование FROM Разделы WHERE КодПрибора = 2 AND ПорядковыйНомер = 2"), "nothing stored")
        Check(Messages.Count = 1 AndAlso Messages(0).Contains("недопустимый символ"), "refused with a message")
    End Sub

    ' An access-point division or zone is offered its own type alone, whichever row it is in.
    Public Sub TestAccessPointRowsOfferOnlyTheirType()
        ' Division 1 and zone 3 of device 2 become access points, type 1, before the program
        ' starts, so the grids load them that way.
        FreshDb(TwoDevices & "UPDATE Разделы SET ТипРаздела = 1 WHERE КодПрибора = 2 AND ПорядковыйНомер = 1; UPDATE Зоны SET ТипЗоны = 1 WHERE КодПрибора = 2 AND ПорядковыйНомер = 3;")
        Dim main = StartMain()
        SelectRow(main.tableAllDevices, 1)
        ' Returns a row's type choices, taken from the combo cell in column 2 and joined with
        ' commas.
        Dim types = Function(grid As DataGridView, row As Integer) String.Join(",", DirectCast(grid(2, row), DataGridViewComboBoxCell).Items.Cast(Of Object)())
        Equal(PrjConstants.typesDivision(1), types(main.tableDivisions, 0), "the access-point division")
        ' The row after the access-point division is offered every division type except the access
        ' point, which is index 1 in typesDivision.
        Equal("Охранный,Пожарный,Технологический,Неиспользуемый", types(main.tableDivisions, 1), "the division after it")
        ' Zone row 2 is the third zone, showing that the rule is not tied to the first row.
        Equal(PrjConstants.typesZone(1), types(main.tableZones, 2), "the access-point zone after two others")
    End Sub

    ''' <summary>
    ''' Fifteen characters is the SMS limit. Sixteen must be refused with one message, and the
    ''' stored SMS keeps its seeded value.
    ''' </summary>
    Public Sub TestZoneSmsLongerThan15Refused()
        Dim main = StartOnDevice2()
        SelectRow(main.tableZones, 0)
        Click(main.btnNewChgZone)
        EditCell(main.tableZones, 7, 0, "1234567890ABCDEF")
        Answer(DialogResult.OK)
        MouseDown(main.btnOkZone)
        Equal("", Db("SELECT SMS FROM Зоны WHERE КодПрибора = 2 AND ПорядковыйНомер = 1"), "nothing stored")
        Check(Messages.Count = 1 AndAlso Messages(0).Contains("не может превышать 15"), "refused with a message")
    End Sub

    Public Sub TestZoneChangeStoredAndCancelled()
        Dim main = StartOnDevice2()
        ' Zone 2 gets a tactic flag set beforehand. Its value of 0 after the change shows that a
        ' new type resets the zone's tactics to their defaults.
        Db("UPDATE Зоны SET Т_Автовзвод = 1 WHERE КодПрибора = 2 AND ПорядковыйНомер = 2")
        SelectRow(main.tableZones, 1)
        Click(main.btnNewChgZone)
        EditCell(main.tableZones, 2, 1, "Охранная")
        EditCell(main.tableZones, 3, 1, "Прихожая")
        ' Column 5 takes the division's number within the device. The database stores the
        ' division's key instead, which is read next to build the expected row.
        EditCell(main.tableZones, 5, 1, "1")
        MouseDown(main.btnOkZone)
        Dim div1 = Db("SELECT КодРаздела FROM Разделы WHERE КодПрибора = 2 AND ПорядковыйНомер = 1")
        Equal("0|Прихожая|" & div1 & "|0", Db("SELECT ТипЗоны || '|' || Наименование || '|' || КодРаздела || '|' || Т_Автовзвод FROM Зоны WHERE КодПрибора = 2 AND ПорядковыйНомер = 2"), "zone stored with default tactics")
        ' Zone 2 alone in division 1 sets bit 1, so the mask is 2.
        Equal(2, Db("SELECT PART FROM Разделы WHERE КодРаздела = " & div1), "the division's mask holds zone 2")
        Equal("Охранная", main.tableZones(2, 1).Value, "the row shows the type")
        Equal("1", main.tableZones(5, 1).Value, "the row shows the division")
        SelectRow(main.tableZones, 1)
        Click(main.btnNewChgZone)
        EditCell(main.tableZones, 3, 1, "Чулан")
        MouseDown(main.btnCancelZone)
        Equal("Прихожая", main.tableZones(3, 1).Value, "cancel restores the row")
        Equal("Прихожая", Db("SELECT Наименование FROM Зоны WHERE КодПрибора = 2 AND ПорядковыйНомер = 2"), "cancel stores nothing")
    End Sub

    Public Sub TestUnusedZoneHasNoDivision()
        Dim main = StartOnDevice2()
        ' Zone 1 is linked to division 1, and the device is selected again so the grid reloads the
        ' zone with its division.
        Db("UPDATE Зоны SET КодРаздела = (SELECT КодРаздела FROM Разделы WHERE КодПрибора = 2 AND ПорядковыйНомер = 1) WHERE КодПрибора = 2 AND ПорядковыйНомер = 1")
        SelectRow(main.tableAllDevices, 0) : SelectRow(main.tableAllDevices, 1)
        SelectRow(main.tableZones, 0)
        Click(main.btnNewChgZone)
        ' Choosing the unused type narrows the division choices to '-' at once, before OK is
        ' pressed.
        EditCell(main.tableZones, 2, 0, "Неиспользуемая")
        Dim choices = DirectCast(main.tableZones(5, 0), DataGridViewComboBoxCell).Items
        Check(choices.Count = 1 AndAlso CStr(choices(0)) = "-", "only '-' offered")
        EditCell(main.tableZones, 5, 0, "-")
        MouseDown(main.btnOkZone)
        ' An unused zone is stored as type 4 with division key 0.
        Equal("4|0", Db("SELECT ТипЗоны || '|' || КодРаздела FROM Зоны WHERE КодПрибора = 2 AND ПорядковыйНомер = 1"), "unused zone with no division")
        Equal("-", main.tableZones(5, 0).Value, "the row shows no division")
    End Sub

    ' Opens the zone's extra dialog, lets act change it with Change and OK, and closes it.
    Private Sub ExtraZone(ByVal main As mainFormVS, ByVal row As Integer, ByVal act As Action(Of Form))
        SelectRow(main.tableZones, row)
        ' The answer is a function of the opened form. act works inside the dialog, and then OK is
        ' returned as the dialog's result.
        Answer(Function(f)
                   act(f)
                   Return DialogResult.OK
               End Function)
        Click(main.btnExtraZone)
    End Sub

    ''' <summary>
    ''' Searches the form's controls at every depth for the named button, clicks it and returns it,
    ''' so callers can read its state afterwards.
    ''' </summary>
    Private Function Press(ByVal f As Form, ByVal name As String) As Button
        Dim b = DirectCast(f.Controls.Find(name, True)(0), Button)
        b.PerformClick()
        Return b
    End Function

    Public Sub TestZoneExtraDialogsStoreAndReopen()
        Dim main = StartOnDevice2()
        ' Zone 3 becomes technological, type 3, and the device is reselected. Rows 0, 1 and 2 then
        ' open the alarm, fire and technological dialogs, as the casts show.
        Db("UPDATE Зоны SET ТипЗоны = 3 WHERE КодПрибора = 2 AND ПорядковыйНомер = 3")
        SelectRow(main.tableAllDevices, 0) : SelectRow(main.tableAllDevices, 1)
        ExtraZone(main, 0, Sub(f)
                               Dim d = DirectCast(f, extParamAlarmZon)
                               ' Each dialog is switched into editing with btnChange before its
                               ' fields are set, and btnOk then stores them.
                               Press(d, "btnChange")
                               d.licenseDelayInOut.Checked = True
                               d.lowAlarm.Checked = True
                               d.valueSMS.Text = "Вход"
                               d.chbRele1.Checked = True
                               Press(d, "btnOk")
                           End Sub)
        ExtraZone(main, 1, Sub(f)
                               Dim d = DirectCast(f, extParmFireZon)
                               Press(d, "btnChange")
                               d.chb24hour.Checked = True
                               d.valueSMS.Text = "Пожар"
                               d.chbRele3.Checked = True
                               Press(d, "btnOk")
                           End Sub)
        ExtraZone(main, 2, Sub(f)
                               Dim d = DirectCast(f, extParmTechnZon)
                               Press(d, "btnChange")
                               d.chbFailVTS.Checked = True
                               d.valueSMS.Text = "Вода"
                               Press(d, "btnOk")
                           End Sub)
        Equal("1|1|Вход", Db("SELECT Т_ЗадержкаВходВыход || '|' || Т_ТихаяТревога || '|' || SMS FROM Зоны WHERE КодПрибора = 2 AND ПорядковыйНомер = 1"), "alarm zone stored")
        Equal("1|Пожар", Db("SELECT Т_Круглосуточно || '|' || SMS FROM Зоны WHERE КодПрибора = 2 AND ПорядковыйНомер = 2"), "fire zone stored")
        Equal("1|Вода", Db("SELECT Т_ОтказВТС || '|' || SMS FROM Зоны WHERE КодПрибора = 2 AND ПорядковыйНомер = 3"), "technological zone stored")
        ' Relay 1 was ticked for zone 1 and relay 3 for zone 2. The device row holds a zone number
        ' per relay: 1, none, then 2.
        Equal("1|0|2", Db("SELECT Реле1 || '|' || Реле2 || '|' || Реле3 FROM Приборы WHERE КодПрибора = 2"), "relays of the zones stored")
        Equal("Пожар", main.tableZones(7, 1).Value, "the grid shows the SMS")
        Dim shown As String = ""
        ExtraZone(main, 0, Sub(f)
                               Dim d = DirectCast(f, extParamAlarmZon)
                               shown = d.licenseDelayInOut.Checked & "|" & d.lowAlarm.Checked & "|" & d.valueSMS.Text & "|" & d.chbRele1.Checked
                               ' Pressing Default and then Cancel must leave the stored values as
                               ' they were, which the last check proves.
                               Press(d, "btnDefault")
                               Press(d, "btnCancel")
                           End Sub)
        Equal("True|True|Вход|True", shown, "alarm zone reopened")
        ' Nothing is pressed here, and the dialog still ends with OK. The check only reads what
        ' the dialog loaded from the database.
        ExtraZone(main, 1, Sub(f)
                               Dim d = DirectCast(f, extParmFireZon)
                               shown = d.chb24hour.Checked & "|" & d.valueSMS.Text & "|" & d.chbRele3.Checked
                           End Sub)
        Equal("True|Пожар|True", shown, "fire zone reopened")
        Equal("1|1|Вход", Db("SELECT Т_ЗадержкаВходВыход || '|' || Т_ТихаяТревога || '|' || SMS FROM Зоны WHERE КодПрибора = 2 AND ПорядковыйНомер = 1"), "cancel stores nothing")
    End Sub

    ' The fire and the technological zone's dialogs refuse an SMS with an apostrophe and stay in editing,
    ' so that it can be mended or cancelled.
    Public Sub TestZoneExtraSmsWithApostropheRefused()
        Dim main = StartOnDevice2()
        Db("UPDATE Зоны SET ТипЗоны = 3 WHERE КодПрибора = 2 AND ПорядковыйНомер = 3")
        SelectRow(main.tableAllDevices, 0) : SelectRow(main.tableAllDevices, 1)
        Dim editing As String = ""
        ' Rows 1 and 2 are the fire zone and the technological zone.
        For Each row In {1, 2}
            ExtraZone(main, row, Sub(f)
                                     Press(f, "btnChange")
                                     DirectCast(f.Controls.Find("valueSMS", True)(0), TextBox).Text = "Кухня 'А'"
                                     ' OK answers the refusal message. btnOk is read after its
                                     ' click, and it must still be enabled, meaning the dialog is
                                     ' still in editing.
                                     Answer(DialogResult.OK)
                                     editing &= Press(f, "btnOk").Enabled & "|"
                                     Press(f, "btnCancel")
                                 End Sub)
        Next
        Equal("True|True|", editing, "both dialogs stay in editing")
        Equal("|", Db("SELECT group_concat(SMS, '|') FROM Зоны WHERE КодПрибора = 2 AND ПорядковыйНомер IN (2, 3)"), "nothing stored")
        Check(Messages.Count = 2 AndAlso Messages.All(Function(m) m.Contains("недопустимый символ (')")), "refused with a message")
    End Sub

    ' The Keys form of the alarm zone 1, clicked after the unused zone 3; act works in it before it is closed.
    Private Sub KeysOfZone(ByVal main As mainFormVS, ByVal act As Action(Of VCPCGSM_2.Keys))
        ' Zone 3 is selected before zone 1, so the keys button acts on the current row after a
        ' change of rows.
        SelectRow(main.tableZones, 2)
        SelectRow(main.tableZones, 0)
        Answer(Function(f)
                   act(DirectCast(f, VCPCGSM_2.Keys))
                   Return DialogResult.OK
               End Function)
        Click(main.btnKeysZone)
    End Sub

    Public Sub TestKeysAddChangeDelete()
        Dim main = StartOnDevice2()
        ' The zone's key in the database is read so that the key rows can be matched to it.
        Dim zone = Db("SELECT КодЗоны FROM Зоны WHERE КодПрибора = 2 AND ПорядковыйНомер = 1")
        KeysOfZone(main, Sub(k)
                             k.newKey.PerformClick()
                             ' The key is entered by its 12-character value. The new key is the
                             ' grid's last row.
                             k.inputValueKey.PerformClick()
                             Dim row = k.keysZone.RowCount - 1
                             EditCell(k.keysZone, 5, row, "0123456789AB")
                             EditCell(k.keysZone, 3, row, "Иванов")
                             MouseDown(k.okEditKey)
                             ' Column 0 of the new row must hold the key's database code. The
                             ' query reads the only key there is.
                             Equal(Db("SELECT КодКлюча FROM Ключи"), k.keysZone(0, row).Value, "the new key's row holds its code")
                         End Sub)
        ' The device's first key gets number 1 and key type 0.
        Equal("1|0123456789AB|Иванов|0", Db("SELECT НомерКлючаВПриборе || '|' || ИД_КЛЮЧА || '|' || ФИО || '|' || ТипКлюча FROM Ключи WHERE КодЗоны = " & zone), "key added")
        ' Column 6 lists the zone's key numbers, each followed by a comma, and shows '-' when the
        ' zone has none.
        Equal("1,", main.tableZones(6, 0).Value, "the zone shows its key")
        KeysOfZone(main, Sub(k)
                             SelectRow(k.keysZone, 0, 3)
                             k.changeKey.PerformClick()
                             EditCell(k.keysZone, 5, 0, "0123456789AC")
                             MouseDown(k.okEditKey)
                         End Sub)
        Equal("0123456789AC", Db("SELECT ИД_КЛЮЧА FROM Ключи WHERE КодЗоны = " & zone), "key changed")
        KeysOfZone(main, Sub(k)
                             SelectRow(k.keysZone, 0, 3)
                             Answer(DialogResult.OK)
                             k.btnDelKey.PerformClick()
                         End Sub)
        Equal(0, Db("SELECT count(*) FROM Ключи"), "key deleted")
        Equal("-", main.tableZones(6, 0).Value, "the zone shows no key")
    End Sub

    Public Sub TestOtherKeyClickedDuringChange()
        Dim main = StartOnDevice2()
        Dim zone = Db("SELECT КодЗоны FROM Зоны WHERE КодПрибора = 2 AND ПорядковыйНомер = 1")
        ' Two keys are seeded for zone 1, and they appear as rows 0 and 1 of the key grid.
        Db("INSERT INTO Ключи (НомерКлючаВСистеме, НомерКлючаВПриборе, ФИО, ИД_КЛЮЧА, КодЗоны) VALUES (1, 1, 'Иванов', '0123456789AB', " & zone & "), (2, 2, 'Петров', '0123456789CD', " & zone & ")")
        KeysOfZone(main, Sub(k)
                             SelectRow(k.keysZone, 0, 3)
                             k.changeKey.PerformClick()
                             EditCell(k.keysZone, 3, 0, "Сидоров")
                             ' Clicking another row during a change must neither move the current
                             ' row nor carry the edited text to that row.
                             SelectRow(k.keysZone, 1, 3)
                             Equal(0, k.keysZone.CurrentRow.Index, "the edited key stays current")
                             MouseDown(k.cancelEditKey)
                             Equal("Иванов 0123456789AB|Петров 0123456789CD", k.keysZone(3, 0).Value & " " & k.keysZone(5, 0).Value & "|" & k.keysZone(3, 1).Value & " " & k.keysZone(5, 1).Value, "each row keeps its own key")
                             k.changeKey.PerformClick()
                             EditCell(k.keysZone, 3, 0, "Сидоров")
                             SelectRow(k.keysZone, 1, 3)
                             ' OK is pressed while row 1 is clicked, yet the change must still be
                             ' stored on row 0.
                             MouseDown(k.okEditKey)
                         End Sub)
        Equal("Сидоров,Петров", Db("SELECT group_concat(ФИО) FROM Ключи"), "the change stored on the edited key alone")
    End Sub

    ' A key added by its portal code leaves the next change of an ordinary key to take hex letters.
    Public Sub TestOrdinaryKeyChangedAfterPortalKey()
        Dim main = StartOnDevice2()
        Dim zone = Db("SELECT КодЗоны FROM Зоны WHERE КодПрибора = 2 AND ПорядковыйНомер = 1")
        Db("INSERT INTO Ключи (НомерКлючаВСистеме, НомерКлючаВПриборе, ФИО, ИД_КЛЮЧА, КодЗоны) VALUES (1, 1, 'Иванов', '0123456789AB', " & zone & ")")
        KeysOfZone(main, Sub(k)
                             k.newKey.PerformClick()
                             ' The new key is entered by its portal code. The form derives the
                             ' stored portal value from that code, and the final check expects
                             ' that value.
                             k.inputCodePortal.PerformClick()
                             EditCell(k.keysZone, 5, k.keysZone.RowCount - 1, "12345")
                             MouseDown(k.okEditKey)
                             SelectRow(k.keysZone, 0, 3)
                             k.changeKey.PerformClick()
                             ' The hex letters must be accepted, so the portal entry mode does not
                             ' carry over to a change of an ordinary key.
                             EditCell(k.keysZone, 5, 0, "ABCDEF012345")
                             MouseDown(k.okEditKey)
                         End Sub)
        Equal("ABCDEF012345 0|12345 2143f5ffff01", Db("SELECT group_concat(ИД_КЛЮЧА || ' ' || ИД_КЛЮЧА_ПОРТАЛ, '|') FROM Ключи"), "the ordinary key changed as typed, the portal key kept")
    End Sub

    Public Sub TestShortKeyRefused()
        Dim main = StartOnDevice2()
        KeysOfZone(main, Sub(k)
                             k.newKey.PerformClick()
                             k.inputValueKey.PerformClick()
                             ' Four characters against the twelve required. okEditKey refuses them
                             ' with a single message, and cancel leaves no key stored.
                             EditCell(k.keysZone, 5, k.keysZone.RowCount - 1, "0123")
                             Answer(DialogResult.OK)
                             MouseDown(k.okEditKey)
                             MouseDown(k.cancelEditKey)
                         End Sub)
        Equal(0, Db("SELECT count(*) FROM Ключи"), "nothing stored")
        Check(Messages.Count = 1 AndAlso Messages(0).Contains("ровно 12 символов"), "refused with okEditKey's message")
    End Sub
End Module
