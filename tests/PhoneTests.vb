' The dial-out phones of the selected device.
Public Module PhoneTests

    ''' <summary>
    ''' Row is the grid's 0-based index, so ПорядковыйНомер is row + 1. Группа1 and Группа2 are
    ''' joined with no separator, so "SV" means S in one and V in the other.
    ''' </summary>
    Private Function Phone(ByVal row As Integer) As String
        Return CStr(Db("SELECT Телефон || '|' || Группа1 || Группа2 || '|' || ПродолжатьДозвон || '|' || Абонент || '|' || НомерЗоны FROM ТелефоныДозвона WHERE КодПрибора = 1 AND ПорядковыйНомер = " & (row + 1)))
    End Function

    ' Change, then the row edited as the user edits it.
    Private Sub EditPhone(ByVal main As mainFormVS, ByVal row As Integer, ByVal number As String, ByVal abonent As String)
        ' The row is selected in column 2 before Change is pressed, so the change applies to that
        ' row.
        SelectRow(main.tableTel_GrpEvents, row, 2)
        Click(main.btnChgTelDev)
        EditCell(main.tableTel_GrpEvents, 2, row, number)
        ' Columns 3 and 4 give the two groups ("SV"). Column 11 is the check box, stored as
        ' ПродолжатьДозвон 1. Column 12 is the zone "2", and column 13 is the subscriber.
        EditCell(main.tableTel_GrpEvents, 3, row, "S")
        EditCell(main.tableTel_GrpEvents, 4, row, "V")
        EditCell(main.tableTel_GrpEvents, 11, row, True)
        EditCell(main.tableTel_GrpEvents, 12, row, "2")
        EditCell(main.tableTel_GrpEvents, 13, row, abonent)
    End Sub

    Public Sub TestEditPhoneByMouseAndKeyboardAndCancel()
        FreshDb(TwoDevices)
        Dim main = StartMain()
        EditPhone(main, 1, "+7 900 555-66-77", "Мама")
        MouseDown(main.btnOkTelDev)
        Click(main.btnOkTelDev)
        Equal("+7 900 555-66-77|SV|1|Мама|2", Phone(1), "stored by mouse")
        Equal("+7 900 555-66-77", main.tableTel_GrpEvents(2, 1).Value, "the row shows it")
        Check(main.btnChgTelDev.Enabled And Not main.btnOkTelDev.Enabled, "edit mode left")
        ' Switching to device 2 and back reloads the phones from the database, so the check box
        ' shows the stored value, not the edited one.
        SelectRow(main.tableAllDevices, 1) : SelectRow(main.tableAllDevices, 0)
        Check(main.tableTel_GrpEvents(11, 1).FormattedValue.Equals(True), "read back, its delivery box shows checked")
        ' The second edit goes through Click alone, with no MouseDown before it.
        EditPhone(main, 2, "8 800 100", "Папа")
        Click(main.btnOkTelDev)
        Equal("8 800 100|SV|1|Папа|2", Phone(2), "stored by keyboard")
        EditPhone(main, 3, "8 800 200", "Никто")
        Click(main.btnCancelTelDev)
        ' Row 3 was never stored, so cancel must bring back the seeded "-".
        Equal("-", main.tableTel_GrpEvents(2, 3).Value, "cancel restores the row")
        ' The seeded values are "-" for the phone and both groups, 0 for both flags, and an empty
        ' subscriber.
        Equal("-|--|0||0", Phone(3), "cancel stores nothing")
    End Sub

    Public Sub TestPhoneWithLetterRefused()
        FreshDb(TwoDevices)
        Dim main = StartMain()
        ' The middle character of "1О0" is a letter, not a digit, so the check refuses it.
        EditPhone(main, 1, "8 800 1О0", "Мама")
        Answer(DialogResult.OK)
        MouseDown(main.btnOkTelDev)
        Equal("-|--|0||0", Phone(1), "nothing stored")
        Check(Messages.Count = 1 AndAlso Messages(0).Contains("только цифры"), "refused with a message")
        ' After the refusal OK stays enabled, so the row can be fixed and stored without pressing
        ' Change again.
        Check(main.btnOkTelDev.Enabled, "still editing")
        EditCell(main.tableTel_GrpEvents, 2, 1, "8 800 100")
        ' Enter is sent as a key-down message through the button's preprocessing, the same route a
        ' keypress takes from the message loop.
        PressKey(main.btnOkTelDev, System.Windows.Forms.Keys.Enter)
        Equal("8 800 100|SV|1|Мама|2", Phone(1), "then Enter on OK stores it")
    End Sub

    Public Sub TestDeleteOneAndAllPhones()
        ' Phones 2 and 3 of device 1 are given values, so both deletes have something to empty.
        FreshDb(TwoDevices & "UPDATE ТелефоныДозвона SET Телефон = '+7 111', Группа1 = 'S', Абонент = 'Кто' WHERE КодПрибора = 1 AND ПорядковыйНомер IN (2, 3);")
        Dim main = StartMain()
        ' Grid row 1 is ПорядковыйНомер 2.
        SelectRow(main.tableTel_GrpEvents, 1, 2)
        Answer(DialogResult.OK)
        Click(main.btnDelTelDev)
        ' The emptied row is expected with a single space as subscriber, unlike the empty
        ' subscriber of an untouched seeded row.
        Equal("-|--|0| |0", Phone(1), "one phone emptied")
        Equal("-", main.tableTel_GrpEvents(2, 1).Value, "its row emptied")
        Answer(DialogResult.OK)
        Click(main.btnDelAllTelDev)
        ' No phone of device 1 may keep a number or a first group other than "-".
        Equal(0, Db("SELECT count(*) FROM ТелефоныДозвона WHERE КодПрибора = 1 AND (Телефон <> '-' OR Группа1 <> '-')"), "every phone emptied")
        Equal("-", main.tableTel_GrpEvents(2, 0).Value, "the first row emptied")
        Equal("+7 900 002", Db("SELECT Телефон FROM ТелефоныДозвона WHERE КодПрибора = 2 AND ПорядковыйНомер = 1"), "the other device keeps its phones")
    End Sub

    Public Sub TestMovePhoneAndCancel()
        FreshDb(TwoDevices)
        Dim main = StartMain()
        Click(main.moveRecTelCall)
        SelectRow(main.tableTel_GrpEvents, 0, 2)
        ' Row 0 ("+7 900 001") is moved down, so it shows in row 1 and is stored as
        ' ПорядковыйНомер 2 after OK.
        Click(main.downRecTel)
        Equal("+7 900 001", main.tableTel_GrpEvents(2, 1).Value, "moved down")
        Click(main.okMoveRecTelCall)
        Equal(2, Db("SELECT ПорядковыйНомер FROM ТелефоныДозвона WHERE Телефон = '+7 900 001'"), "new order stored")
        Click(main.moveRecTelCall)
        ' The moved phone is still current in row 1, so Up brings it back to row 0. Cancel must
        ' undo that move.
        Click(main.upRecTel)
        Equal("+7 900 001", main.tableTel_GrpEvents(2, 0).Value, "moved up")
        Click(main.cancelMoveRecTelCall)
        Equal("+7 900 001", main.tableTel_GrpEvents(2, 1).Value, "cancel restores the order")
        Equal(2, Db("SELECT ПорядковыйНомер FROM ТелефоныДозвона WHERE Телефон = '+7 900 001'"), "cancel stores nothing")
    End Sub

    Public Sub TestPhoneExtraParametersStoredAndReopened()
        ' ВходящийЗвонок is set to NULL for device 2, so the dialog starts from an unset value.
        FreshDb(TwoDevices & "UPDATE Приборы SET ВходящийЗвонок = NULL WHERE КодПрибора = 2;")
        Dim main = StartMain()
        SelectRow(main.tableAllDevices, 1)
        ' The lambda fills the fields and presses the dialog's own OK. It returns None, so the
        ' timer does not set DialogResult on the window itself.
        Answer(Function(f)
                   Dim d = DirectCast(f, extraParmTelCallDev)
                   d.yesInputRing.Checked = True
                   d.valueRepeatRings.Text = "5"
                   d.valuePassword.Text = "1234"
                   d.valueRepeatPasswd.Text = "1234"
                   d.uSSD.Text = "*100#"
                   d.valueTransMints.Value = 15
                   d.btnOk.PerformClick()
                   Return DialogResult.None
               End Function)
        Click(main.btnExtraDev)
        ' Expected order: incoming call, repeat count, password, minutes, USSD.
        Equal("1|5|1234|15|*100#", Db("SELECT ВходящийЗвонок || '|' || ПовторДозвона || '|' || Пароль || '|' || ПередачаМинут || '|' || USSD FROM Приборы WHERE КодПрибора = 2"), "stored")
        Dim shown As String = ""
        Answer(Function(f)
                   Dim d = DirectCast(f, extraParmTelCallDev)
                   shown = d.yesInputRing.Checked & "|" & d.valueRepeatRings.Text & "|" & d.valuePassword.Text & "|" & d.valueTransMints.Value & "|" & d.uSSD.Text
                   d.uSSD.Text = "*102#"
                   d.btnCancel.PerformClick()
                   Return DialogResult.None
               End Function)
        Click(main.btnExtraDev)
        Equal("True|5|1234|15|*100#", shown, "reopened")
        Equal("*100#", Db("SELECT USSD FROM Приборы WHERE КодПрибора = 2"), "cancel stores nothing")
    End Sub
End Module
