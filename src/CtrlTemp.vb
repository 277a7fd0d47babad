''' <summary>
''' Edits the temperature-control settings of the device selected in the main device grid. Load
''' reads a 13-element integer array for that device and spreads it over three min/max spinner
''' pairs, three zone boxes and the stabilization controls. Ok validates the pairs, rebuilds the
''' array in the same order and writes it back. endBttnPrsExtForm reports how the dialog closed: 1
''' for Cancel or any other close, and constEBttnPrsExtForm_Ok only after a save.
''' </summary>
Public Class CtrlTemp
    'Контроль температуры выбранного прибора: пределы зон 1-3 и термостабилизация
    Private codeDevice As UInteger
    Private dataIO_DB As workWithDB

    Private Function Zones() As NumericUpDown(,)
        ' Row i is zone i+1, with column 0 its minimum and column 1 its maximum, so both handlers
        ' index the spinners the same way.
        Return New NumericUpDown(,) {{tempMin1, tempMax1}, {tempMin2, tempMax2}, {tempMin3, tempMax3}}
    End Function

    Private Sub CtrlTemp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any close that is not a successful Ok reports 1, the Cancel code.
        PrjConstants.endBttnPrsExtForm = 1
        ' Needs a current row in the main grid, whose column 0 holds the device's database code.
        codeDevice = CUInt(mainFormVS.tableAllDevices.Item(0, mainFormVS.tableAllDevices.CurrentRow.Index).Value)
        dataIO_DB = New workWithDB(PrjConstants.connProviderConfig)
        ' 0..5 min and max of zones 1-3, 6 thermostabilization, 7 its zone, 8 heating, 9 thermostabilization on, 10..12 zones 1-3 on
        Dim t() As Integer = dataIO_DB.GetTempParamsOfDev(codeDevice)
        Dim enabled() As CheckBox = {chbZone1, chbZone2, chbZone3}
        Dim limits(,) As NumericUpDown = Zones()
        For i As Integer = 0 To 2
            ' For zone 2 (i = 1) this reads t(2) and t(3); a stored value outside the spinner's
            ' range raises an exception.
            limits(i, 0).Value = t(2 * i)
            limits(i, 1).Value = t(2 * i + 1)
            enabled(i).Checked = t(10 + i) <> 0
        Next
        tempStab.Value = t(6)
        ' A stored 0 shows as zone 1 and a stored 7 as zone 3.
        zoneStab.Value = Math.Max(1, Math.Min(3, t(7)))
        ' Both buttons come from the same value, so exactly one of them is checked: zero means
        ' cooling.
        rbHeat.Checked = t(8) <> 0
        rbCool.Checked = t(8) = 0
        chbTermStab.Checked = t(9) <> 0
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim t(12) As Integer
        Dim limits(,) As NumericUpDown = Zones()
        For i As Integer = 0 To 2
            ' The first zone with min above max aborts, and nothing is written; equal limits pass.
            If limits(i, 0).Value > limits(i, 1).Value Then
                MsgBox("Внимание! Минимальная температура зоны " & (i + 1) & " выше максимальной !", MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If
            t(2 * i) = limits(i, 0).Value
            t(2 * i + 1) = limits(i, 1).Value
        Next
        t(6) = tempStab.Value
        t(7) = zoneStab.Value
        t(8) = If(rbHeat.Checked, 1, 0)
        t(9) = If(chbTermStab.Checked, 1, 0)
        t(10) = If(chbZone1.Checked, 1, 0)
        t(11) = If(chbZone2.Checked, 1, 0)
        t(12) = If(chbZone3.Checked, 1, 0)
        dataIO_DB.UpdateTempParamsOfDev(codeDevice, t)
        ' Set only after the database write.
        PrjConstants.endBttnPrsExtForm = constEBttnPrsExtForm_Ok
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        PrjConstants.endBttnPrsExtForm = 1
        Me.Close()
    End Sub
End Class
