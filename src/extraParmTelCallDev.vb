''' <summary>
''' Dialog for dial-out, password, USSD and station-number settings. Load picks a warning from
''' mainFormVS.typeMessage. Ok accepts only a numeric repeat count and a matching password
''' confirmation before reporting the Ok code and closing. Cancel reports 1, and nothing is saved in
''' this class.
''' </summary>
Public Class extraParmTelCallDev
    'Дополнительные параметры прибора: дозвон, пароль, USSD, номера пульта

    Private Sub extraParmTelCallDev_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' mainFormVS.typeMessage: 1 - only one station number can be linked, 2 - none.
        Select Case mainFormVS.typeMessage
            ' Any other value leaves messageWarning as it was.
            Case 1
                messageWarning.Text = "Свободна только одна строка таблицы телефонов дозвона: можно задать один номер пульта."
            Case 2
                messageWarning.Text = "Все строки таблицы телефонов дозвона заняты: номер пульта задать нельзя."
        End Select
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' IsNumeric also accepts text such as "1.5" or "-2"; only non-numeric text is refused.
        If Not IsNumeric(valueRepeatRings.Text) Then
            MsgBox("Внимание! Количество повторов дозвона должно быть числом !", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        ' Two empty fields are equal and pass this check.
        If valuePassword.Text <> valueRepeatPasswd.Text Then
            MsgBox("Внимание! Пароль и его повтор не совпадают !", MsgBoxStyle.OkOnly, "")
            Exit Sub
        End If
        PrjConstants.endBttnPrsExtForm = constEBttnPrsExtForm_Ok
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        PrjConstants.endBttnPrsExtForm = 1
        Me.Close()
    End Sub
End Class
