Public Class extParmFireZon
    'Закладка "Дополнительные параметры пожарной зоны"
    Dim pauseSetGuardS As Integer
    ''' <summary>
    ''' Snapshot used by Cancel. It holds only defaults until SaveParamBeforeEdit runs, and Cancel
    ''' stays disabled until Change or Defaults has saved.
    ''' </summary>
    Dim chb24hourS As Boolean
    Dim chbAutosetS As Boolean
    Dim tailBigJobPowerS As Boolean
    Dim valueSMS_S As String
    Dim chbRele1S As Boolean
    Dim chbRele2S As Boolean
    Dim chbRele3S As Boolean
    'Сохранить параметры до изменений
    Private Sub SaveParamBeforeEdit()
        chb24hourS = chb24hour.Checked
        chbAutosetS = chbAutoset.Checked
        tailBigJobPowerS = tailBigJobPower.Checked
        valueSMS_S = valueSMS.Text
        chbRele1S = chbRele1.Checked
        chbRele2S = chbRele2.Checked
        chbRele3S = chbRele3.Checked
    End Sub
    'Восстановить параметры после изменений
    Private Sub RestoreParamBeforeEdit()
        chb24hour.Checked = chb24hourS
        chbAutoset.Checked = chbAutosetS
        tailBigJobPower.Checked = tailBigJobPowerS
        valueSMS.Text = valueSMS_S
        chbRele1.Checked = chbRele1S
        chbRele2.Checked = chbRele2S
        chbRele3.Checked = chbRele3S
    End Sub
    'Проверка наличия запрещённого символа в введённом тексте
    Private Function CheckDateSimAndLen(ByVal text As String, ByVal nameField As String, _
                                   ByVal sim() As String) As Boolean
        Dim i As Integer
        'Проверка наличия спец. символа в тесте
        For i = 0 To sim.Length - 1
            ' InStr returns a 1-based position, or 0 if not found. The first forbidden symbol
            ' found is reported and stops the check. Empty text or an empty list passes.
            If InStr(text, sim(i)) <> 0 Then
                MsgBox("ВНИМАНИЕ! В тексте поля " & nameField & " присутствует недопустимый символ" & " (" & _
                      sim(i) & ") !", MsgBoxStyle.Information)
                Return False
            End If
        Next i
        'При всех правильных вводных, возвращаем истину
        Return True
    End Function
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Upper bound 0 gives one element.
        Dim simPhone(0) As String
        ' Codes: 0 Change, 1 Cancel, 2 Apply, 3 Defaults. Code 2 and view mode are set only after
        ' the SMS text passes, so a refused text can be corrected or cancelled.
        'недопустимые символы
        simPhone(0) = "'"
        'Проверка поля "SMS"
        If CheckDateSimAndLen(valueSMS.Text, "SMS", simPhone) = False Then
            Exit Sub
        End If
        PrjConstants.endBttnPrsExtForm = constEBttnPrsExtForm_Ok
        panelCtrlEnabled.Enabled = False
        btnChange.Enabled = True
        btnCancel.Enabled = False
        btnOk.Enabled = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        PrjConstants.endBttnPrsExtForm = 1
        'Восстановить контролы
        RestoreParamBeforeEdit()
        panelCtrlEnabled.Enabled = False
        btnChange.Enabled = True
        btnCancel.Enabled = False
        btnOk.Enabled = False
    End Sub

    'Изменить значения доп. устройств
    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        PrjConstants.endBttnPrsExtForm = constEBttnPrsExtForm_Ch
        SaveParamBeforeEdit()
        btnChange.Enabled = False
        btnCancel.Enabled = True
        btnOk.Enabled = True
        panelCtrlEnabled.Enabled = True
        valueSMS.Focus()
        valueSMS.SelectAll()
    End Sub

    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        PrjConstants.endBttnPrsExtForm = 3
        ' Snapshot before clearing, so Cancel brings back the values from before Defaults.
        SaveParamBeforeEdit()
        panelCtrlEnabled.Enabled = True
        btnChange.Enabled = False
        btnCancel.Enabled = True
        btnOk.Enabled = True
        'Стандартное назначение
        chb24hour.Checked = 0
        chbAutoset.Checked = 0
        tailBigJobPower.Checked = 0
        valueSMS.Text = ""
        chbRele1.Checked = 0
        chbRele2.Checked = 0
        chbRele3.Checked = 0
    End Sub
End Class
