Public Class extParmTechnZon
    ''' <summary>
    ''' These six fields snapshot the editable controls when editing begins, so that Cancel can put
    ''' the values back.
    ''' </summary>
    Dim chb24hourS As Boolean
    Dim chbFailVTS_S As Boolean
    Dim valueSMS_S As String
    Dim chbRele1S As Boolean
    Dim chbRele2S As Boolean
    Dim chbRele3S As Boolean

    ''' <summary>
    ''' Called by Change and by Default before any control is altered, so the copy always reflects
    ''' the values before the current edit.
    ''' </summary>
    Private Sub SaveParamBeforeEdit()
        chb24hourS = chb24hour.Checked
        chbFailVTS_S = chbFailVTS.Checked
        valueSMS_S = valueSMS.Text
        chbRele1S = chbRele1.Checked
        chbRele2S = chbRele2.Checked
        chbRele3S = chbRele3.Checked

    End Sub

    Private Sub RestoreParamBeforeEdit()
        chb24hour.Checked = chb24hourS
        chbFailVTS.Checked = chbFailVTS_S
        valueSMS.Text = valueSMS_S
        chbRele1.Checked = chbRele1S
        chbRele2.Checked = chbRele2S
        chbRele3.Checked = chbRele3S

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        endBttnPrsExtForm = 1
        ' The restore comes before the panel is disabled, so the controls show the values from
        ' when editing began.
        RestoreParamBeforeEdit()
        panelCtrlEnabled.Enabled = False
        btnChange.Enabled = True
        btnCancel.Enabled = False
        btnOk.Enabled = False

    End Sub

    ''' <summary>
    ''' Checks each forbidden string in turn and stops at the first one found, so only one message
    ''' is shown; an empty sim array returns True. For example, text "it's" with sim {"'"} makes
    ''' InStr return 3, which shows the warning and returns False.
    ''' </summary>
    Private Function CheckDateSimAndLen(ByVal text As String, ByVal nameField As String, _
                                        ByVal sim() As String) As Boolean
        Dim i As Integer
        For i = 0 To sim.Length - 1
            If InStr(text, sim(i)) <> 0 Then
                MsgBox("ВНИМАНИЕ! В тексте поля " + nameField + " присутствует недопустимый сим" & _
                    "вол (" + sim(i) + ") !", MsgBoxStyle.Information)
                Return False
            End If
        Next
        Return True
    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' A one-element array holding the apostrophe, the only character rejected in the SMS text.
        Dim sim1(0) As String

        sim1(0) = "'"

        ' делаем проверку установленных параметров
        ' Code 2 is set only after the check, so a rejected text stays open for correction.
        If CheckDateSimAndLen(valueSMS.Text, "SMS", sim1) = False Then Exit Sub

        endBttnPrsExtForm = constEBttnPrsExtForm_Ok
      
        ' Returns to the view state that Cancel also sets, but keeps the edited values.
        panelCtrlEnabled.Enabled = False
        btnChange.Enabled = True
        btnCancel.Enabled = False
        btnOk.Enabled = False

    End Sub

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        endBttnPrsExtForm = constEBttnPrsExtForm_Ch

        SaveParamBeforeEdit()

        btnChange.Enabled = False
        btnCancel.Enabled = True
        btnOk.Enabled = True
        panelCtrlEnabled.Enabled = True
        ' Selecting the whole text lets the first keystroke replace it.
        valueSMS.SelectAll()
        valueSMS.Focus()

    End Sub

    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        ' The defaults below are only shown in the controls; Cancel still restores the snapshot
        ' taken on the next line.
        endBttnPrsExtForm = 3
        SaveParamBeforeEdit()
        ' приводим к исходным значениям
        panelCtrlEnabled.Enabled = True

        btnChange.Enabled = False
        btnCancel.Enabled = True
        btnOk.Enabled = True
        chb24hour.Checked = False
        chbFailVTS.Checked = False
        valueSMS.Text = ""
        chbRele1.Checked = False
        chbRele2.Checked = False
        chbRele3.Checked = False

    End Sub

End Class
