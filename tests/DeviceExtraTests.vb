' The device's extra parameters, its relays and temperature control.
Public Module DeviceExtraTests

    ' A click on a check box of a dialog, as the user gives it.
    Private Sub Tick(ByVal box As CheckBox)
        ' CheckBox.OnClick flips Checked when AutoCheck is on and raises Click, so handlers wired
        ' to Click run. Setting Checked directly, as the other tests do, would run only
        ' CheckedChanged handlers.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
    End Sub

    Public Sub TestExtraParametersStoredAndReopened()
        ' Every test here selects grid row 1 and then checks the Приборы row with КодПрибора = 2,
        ' so that row is the device under test.
        FreshDb(TwoDevices)
        Dim main = StartMain()
        SelectRow(main.tableAllDevices, 1)
        ' Answer is given this handler before the click that opens the dialog, so it receives the
        ' ExtParamOnDevice form and sets its controls there.
        Answer(Function(f)
                   Dim d = DirectCast(f, ExtParamOnDevice)
                   d.pauseSetGuard.SelectedIndex = 1
                   d.timeReactnZonOnSensor.SelectedIndex = 2
                   d.ctrlExtRPS.Checked = True
                   d.chbRele3.Checked = True
                   d.altLogicRele.Checked = True
                   d.btnOk.PerformClick()
                   Return DialogResult.None
               End Function)
        Click(main.btnExtraDevices)
        ' The stored codes are not the list indices. pauseSetGuard index 1 is stored as
        ' ПаузаПостановки 2, and timeReactnZonOnSensor index 2 is stored as ВремяРеакцииЗоны 0. A
        ' checked chbRele3 becomes ТипРеле3 20, and Double stays 0.
        Equal("2|0|1|20|0|1", Db("SELECT ПаузаПостановки || '|' || ВремяРеакцииЗоны || '|' || УправлениеИП || '|' || ТипРеле3 || '|' || Double || '|' || AlternLogicRele FROM Приборы WHERE КодПрибора = 2"), "stored")
        Dim shown As String = ""
        Answer(Function(f)
                   Dim d = DirectCast(f, ExtParamOnDevice)
                   ' The controls are read before ctrlExtRPS is unchecked, so shown holds what the
                   ' dialog loaded. "1|2" shows that loading maps the stored codes 2 and 0 back to
                   ' indices 1 and 2.
                   shown = d.pauseSetGuard.SelectedIndex & "|" & d.timeReactnZonOnSensor.SelectedIndex & "|" & d.ctrlExtRPS.Checked & "|" & d.chbRele3.Checked & "|" & d.altLogicRele.Checked
                   d.ctrlExtRPS.Checked = False
                   Return DialogResult.Cancel
               End Function)
        Click(main.btnExtraDevices)
        Equal("1|2|True|True|True", shown, "reopened")
        ' ctrlExtRPS was unchecked in the dialog, but Cancel leaves УправлениеИП at the 1 stored
        ' by the first OK.
        Equal(1, Db("SELECT УправлениеИП || '' FROM Приборы WHERE КодПрибора = 2"), "cancel stores nothing")
    End Sub

    Public Sub TestRelayChangeStoredThroughReles()
        FreshDb(TwoDevices)
        Dim main = StartMain()
        SelectRow(main.tableAllDevices, 1)
        Dim relay2 As String = ""
        Answer(Function(f)
                   Dim d = DirectCast(f, ExtParamOnDevice)
                   ' This inner Answer is set up before btnReles is clicked, so it handles the
                   ' Reles form that click opens. The outer form's OK runs only after Reles has
                   ' closed.
                   Answer(Function(r)
                              Dim reles = DirectCast(r, Reles)
                              reles.btnChange.PerformClick()
                              Tick(reles.cbZone2OnRele2)
                              Tick(reles.distCtrlRele1)
                              reles.btnOk.PerformClick()
                              relay2 = reles.lbTypeRele2.Text
                              Return DialogResult.OK
                          End Function)
                   d.btnReles.PerformClick()
                   d.btnOk.PerformClick()
                   Return DialogResult.None
               End Function)
        Click(main.btnExtraDevices)
        ' The expected "2|1|20" means: Реле2 holds zone 2, ТипРеле2 becomes 1 because that zone is
        ' a fire zone, and the remote-control tick gives ТипРеле1 20. These values must survive
        ' the outer dialog's OK.
        Equal("2|1|20", Db("SELECT Реле2 || '|' || ТипРеле2 || '|' || ТипРеле1 FROM Приборы WHERE КодПрибора = 2"), "zone 2 (fire) on relay 2, which becomes a fire relay, and relay 1 remote, kept by Записать")
        Dim shown As Boolean
        Answer(Function(f)
                   Answer(Function(r)
                              shown = DirectCast(r, Reles).cbZone2OnRele2.Checked
                              Return DialogResult.OK
                          End Function)
                   DirectCast(f, ExtParamOnDevice).btnReles.PerformClick()
                   Return DialogResult.Cancel
               End Function)
        Click(main.btnExtraDevices)
        Check(shown, "Reles shows the stored relay")
    End Sub

    ' Reles under alternative logic and with zone 1 an access point: Cancel gives back the zones it
    ' narrowed, resetting all leaves the locked relays, and the access point's relay keeps its type.
    Public Sub TestRelesKeepsWhatItLocks()
        ' The fixture puts zone 1 on relay 2 and gives zone 1 ТипЗоны 1, the access point named in
        ' the comment above.
        FreshDb(TwoDevices & "UPDATE Приборы SET Реле2 = 1 WHERE КодПрибора = 2; UPDATE Зоны SET ТипЗоны = 1 WHERE КодПрибора = 2 AND ПорядковыйНомер = 1;")
        Dim main = StartMain()
        SelectRow(main.tableAllDevices, 1)
        Answer(Function(f)
                   DirectCast(f, ExtParamOnDevice).altLogicRele.Checked = True
                   DirectCast(f, ExtParamOnDevice).btnOk.PerformClick()
                   Return DialogResult.None
               End Function)
        Click(main.btnExtraDevices)
        Dim afterCancel As Boolean
        Answer(Function(f)
                   Answer(Function(r)
                              Dim reles = DirectCast(r, Reles)
                              reles.btnChange.PerformClick()
                              ' Ticking zone 2 onto relay 1 narrows the zones that may join relay
                              ' 1. afterCancel then checks, after Cancel and a fresh Change, that
                              ' zone 1 is enabled on relay 1 again.
                              Tick(reles.cbZone2OnRele1)
                              reles.btnCancel.PerformClick()
                              reles.btnChange.PerformClick()
                              afterCancel = reles.cbZone1OnRele1.Enabled
                              reles.btnDefaultReleAll.PerformClick()
                              reles.btnOk.PerformClick()
                              Return DialogResult.OK
                          End Function)
                   DirectCast(f, ExtParamOnDevice).btnReles.PerformClick()
                   Return DialogResult.Cancel
               End Function)
        Click(main.btnExtraDevices)
        Check(afterCancel, "zone 1 may join relay 1 again after Cancel")
        Equal("1|10", Db("SELECT Реле2 || '|' || ТипРеле3 FROM Приборы WHERE КодПрибора = 2"), "relay 2 keeps zone 1, relay 3 its type")
    End Sub

    Public Sub TestTemperatureControlFromMenuAndToolbar()
        FreshDb(TwoDevices)
        Dim main = StartMain()
        ' The menu item starts disabled. It becomes enabled only after the newer-type device in
        ' row 1 is selected.
        Check(Not main.КонтрольТемпературыToolStripMenuItem1.Enabled, "not for the older type")
        SelectRow(main.tableAllDevices, 1)
        Check(main.КонтрольТемпературыToolStripMenuItem1.Enabled, "for the newer type")
        Answer(Function(f)
                   Dim t = DirectCast(f, CtrlTemp)
                   t.chbZone2.Checked = True
                   t.tempMin2.Value = -10
                   t.tempMax2.Value = 40
                   t.chbTermStab.Checked = True
                   t.tempStab.Value = 22
                   t.zoneStab.Value = 2
                   t.rbCool.Checked = True
                   t.btnOk.PerformClick()
                   Return DialogResult.None
               End Function)
        Click(main.КонтрольТемпературыToolStripMenuItem1)
        ' Checking chbZone2 gives ДоступВыборТермЗона2 1, and the unticked zone 1 gives
        ' ДоступВыборТермЗона1 0. chbTermStab gives ДоступВыборТермостблзр 1, and rbCool is stored
        ' as НагревОхлажд 0.
        Equal("-10|40|22|2|0|1|0|1", Db("SELECT ТемперМинЗона2 || '|' || ТемперМаксЗона2 || '|' || ТемперТермстаблзатра || '|' || ПривязкаТермстаблзКЗоне || '|' || НагревОхлажд || '|' || ДоступВыборТермостблзр || '|' || ДоступВыборТермЗона1 || '|' || ДоступВыборТермЗона2 FROM Приборы WHERE КодПрибора = 2"), "stored")
        Dim shown As String = ""
        Answer(Function(f)
                   Dim t = DirectCast(f, CtrlTemp)
                   shown = t.tempMin2.Value & "|" & t.tempMax2.Value & "|" & t.rbCool.Checked
                   t.tempMin1.Value = 50
                   t.tempMax1.Value = 10
                   ' A minimum of 50 above a maximum of 10 makes btnOk show a message box. This
                   ' queued OK answers that box, and Messages records its text.
                   Answer(DialogResult.OK)
                   t.btnOk.PerformClick()
                   Return DialogResult.Cancel
               End Function)
        Click(main.ToolStripButton5)
        Equal("-10|40|True", shown, "the toolbar opens it with the stored values")
        Check(Messages.Count = 1 AndAlso Messages(0).Contains("выше максимальной"), "a minimum above its maximum refused")
        ' The field still reads 5 and not the 50 typed, so the refused OK wrote nothing. The
        ' handler then returns Cancel, which closes the form.
        Equal(5, Db("SELECT ТемперМинЗона1 FROM Приборы WHERE КодПрибора = 2"), "nothing stored")
    End Sub
End Module
