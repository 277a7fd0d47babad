''' <summary>
''' Dialog for extra device options that communicates through PrjConstants. Load shows
''' checkPointAccess, and Ok stores checkPointAccess and isAltLogicRele and reports the Ok code. The
''' double-relay box and alternative relay logic exclude each other. The relays button opens Reles
''' modally, then reloads from the database which of relays 1-3 are remote.
''' </summary>
Public Class ExtParamOnDevice
    'Дополнительные параметры прибора

    Private Sub ExtParamOnDevice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Codes: 1 Cancel, 2 Apply; closing the window otherwise counts as Cancel.
        PrjConstants.endBttnPrsExtForm = 1
        modePointAccess.Checked = PrjConstants.checkPointAccess
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        PrjConstants.endBttnPrsExtForm = constEBttnPrsExtForm_Ok
        ' While either the group or the box is disabled, the stored access-point mode stays
        ' unchanged; And evaluates both operands.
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
        ' Checking the box clears alternative logic and locks it, and unchecking only unlocks it,
        ' leaving it off.
        If doubleRele.Checked Then altLogicRele.Checked = False
        altLogicRele.Enabled = Not doubleRele.Checked
    End Sub

    'Реле прибора
    Private Sub btnReles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReles.Click
        Dim childReles As New Reles
        childReles.ShowDialog(Me)
        ' реле дистанционного управления - как их записали в Reles
        Dim db As New workWithDB(PrjConstants.connProviderConfig)
        ' This read runs after Reles has closed, so the boxes show what it saved; elements 0..2
        ' are relays 1..3.
        Dim rele() As UInteger = db.GetRele(CUInt(mainFormVS.tableAllDevices.CurrentRow.Cells(0).Value))
        db.Close()
        chbRele1.Checked = rele(0) = PrjConstants.constTRele_DIST
        chbRele2.Checked = rele(1) = PrjConstants.constTRele_DIST
        chbRele3.Checked = rele(2) = PrjConstants.constTRele_DIST
        ' The code is reset to Cancel whatever Reles left in it, so visiting Reles alone never
        ' counts as Apply.
        PrjConstants.endBttnPrsExtForm = 1
    End Sub
End Class
