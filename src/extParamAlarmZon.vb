''' <summary>
''' Panel of extra alarm-zone options, edited in place with Change, Defaults, Ok and Cancel, which
''' report 0, 3, 2 and 1 through PrjConstants.endBttnPrsExtForm. Change and Defaults first copy the
''' controls into the S fields and unlock panelCtrlEnabled. Cancel copies the fields back and
''' relocks the panel. Ok only checks the SMS text and relocks, so accepted values remain on the
''' controls. pauseOnExit has no field of its own and is always restored as the opposite of
''' openDoor.
''' </summary>
Public Class extParamAlarmZon
    'Закладка "Дополнительные параметры охранной зоны"
    Dim licenseDelayInOutS As Boolean
    Dim openDoorS As Boolean
    Dim alarmButtonS As Boolean
    Dim lowAlarmS As Boolean
    Dim controlTailOffS As Boolean
    Dim autosetS As Boolean
    Dim chb24hourS As Boolean
    Dim valueSMS_S As String
    Dim chbRele1S As Boolean
    Dim chbRele2S As Boolean
    Dim chbRele3S As Boolean
    'Сохранить параметры до изменений
    Private Sub SaveParamBeforeEdit()
        licenseDelayInOutS = licenseDelayInOut.Checked
        openDoorS = openDoor.Checked
        alarmButtonS = alarmButton.Checked
        lowAlarmS = lowAlarm.Checked
        controlTailOffS = controlTailOff.Checked
        autosetS = autoset.Checked
        chb24hourS = chb24hour.Checked
        valueSMS_S = valueSMS.Text
        chbRele1S = chbRele1.Checked
        chbRele2S = chbRele2.Checked
        chbRele3S = chbRele3.Checked
    End Sub
    'Восстановить параметры после изменений
    Private Sub RestoreParamBeforeEdit()
        licenseDelayInOut.Checked = licenseDelayInOutS
        openDoor.Checked = openDoorS
        ' It is derived from openDoor, matching the Defaults pair of openDoor False and
        ' pauseOnExit True.
        pauseOnExit.Checked = Not openDoorS
        alarmButton.Checked = alarmButtonS
        lowAlarm.Checked = lowAlarmS
        controlTailOff.Checked = controlTailOffS
        autoset.Checked = autosetS
        chb24hour.Checked = chb24hourS
        valueSMS.Text = valueSMS_S
        chbRele1.Checked = chbRele1S
        chbRele2.Checked = chbRele2S
        chbRele3.Checked = chbRele3S
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Codes: 0 Change, 1 Cancel, 2 Apply, 3 Defaults.
        If InStr(valueSMS.Text, "'") <> 0 Then
            MsgBox("ВНИМАНИЕ! В тексте поля SMS присутствует недопустимый символ (') !", MsgBoxStyle.Information)
            Exit Sub
        End If
        PrjConstants.endBttnPrsExtForm = constEBttnPrsExtForm_Ok
        ' Nothing is restored or written here, so the edited values stay on the controls.
        panelCtrlEnabled.Enabled = False
        btnChange.Enabled = True
        btnCancel.Enabled = False
        btnOk.Enabled = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        PrjConstants.endBttnPrsExtForm = 1
        ' Puts back the values saved by the latest Change or Defaults press.
        RestoreParamBeforeEdit()
        panelCtrlEnabled.Enabled = False
        btnChange.Enabled = True
        btnCancel.Enabled = False
        btnOk.Enabled = False
    End Sub

    'Изменить значения
    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        PrjConstants.endBttnPrsExtForm = constEBttnPrsExtForm_Ch
        ' The snapshot is taken before the panel unlocks, so Cancel can undo every edit made after
        ' it.
        SaveParamBeforeEdit()
        btnChange.Enabled = False
        btnCancel.Enabled = True
        btnOk.Enabled = True
        panelCtrlEnabled.Enabled = True
    End Sub

    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        ' 3 marks Defaults; a later Ok replaces it with 2 and a later Cancel with 1.
        PrjConstants.endBttnPrsExtForm = 3
        ' Saved before the defaults below overwrite the controls, so Cancel returns to what was
        ' shown before Defaults.
        SaveParamBeforeEdit()
        panelCtrlEnabled.Enabled = True
        btnChange.Enabled = False
        btnCancel.Enabled = True
        btnOk.Enabled = True
        'Стандартное назначение
        licenseDelayInOut.Checked = False
        openDoor.Checked = False
        pauseOnExit.Checked = True
        alarmButton.Checked = False
        lowAlarm.Checked = False
        controlTailOff.Checked = False
        autoset.Checked = False
        chb24hour.Checked = False
        valueSMS.Text = ""
        chbRele1.Checked = False
        chbRele2.Checked = False
        chbRele3.Checked = False
    End Sub
End Class
