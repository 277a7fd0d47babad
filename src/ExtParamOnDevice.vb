Public Class ExtParamOnDevice
    'Дополнительные параметры прибора

    Private Sub ExtParamOnDevice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Codes: 1 Cancel, 2 Apply; closing the window otherwise counts as Cancel.
        PrjConstants.endBttnPrsExtForm = 1
        modePointAccess.Checked = PrjConstants.checkPointAccess
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        PrjConstants.endBttnPrsExtForm = 2
        If grpPointAccess.Enabled And modePointAccess.Enabled Then PrjConstants.checkPointAccess = modePointAccess.Checked
        PrjConstants.isAltLogicRele = altLogicRele.Checked
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        PrjConstants.endBttnPrsExtForm = 1
        Me.Close()
    End Sub

    ' Двойные реле и альтернативная логика реле исключают друг друга.
    Private Sub doubleRele_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles doubleRele.CheckedChanged
        If doubleRele.Checked Then altLogicRele.Checked = False
        altLogicRele.Enabled = Not doubleRele.Checked
    End Sub

    'Реле прибора
    Private Sub btnReles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReles.Click
        Dim childReles As New Reles
        childReles.ShowDialog(Me)
        PrjConstants.endBttnPrsExtForm = 1
    End Sub
End Class
