''' <summary>
''' A settings dialog: OK closes it with DialogResult.OK so the caller can tell a confirmation from
''' other closes, while btnSetWatch calls mainFormVS.SetWatchDevice and leaves the dialog open.
''' </summary>
Public Class setting

    Private Sub btnOkSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkSetting.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub


    Private Sub btnSetWatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetWatch.Click
        mainFormVS.SetWatchDevice()
    End Sub

End Class
