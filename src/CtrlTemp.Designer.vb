<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtrlTemp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbMin = New System.Windows.Forms.Label
        Me.lbMax = New System.Windows.Forms.Label
        Me.chbZone1 = New System.Windows.Forms.CheckBox
        Me.tempMin1 = New System.Windows.Forms.NumericUpDown
        Me.tempMax1 = New System.Windows.Forms.NumericUpDown
        Me.chbZone2 = New System.Windows.Forms.CheckBox
        Me.tempMin2 = New System.Windows.Forms.NumericUpDown
        Me.tempMax2 = New System.Windows.Forms.NumericUpDown
        Me.chbZone3 = New System.Windows.Forms.CheckBox
        Me.tempMin3 = New System.Windows.Forms.NumericUpDown
        Me.tempMax3 = New System.Windows.Forms.NumericUpDown
        Me.grpTermStab = New System.Windows.Forms.GroupBox
        Me.chbTermStab = New System.Windows.Forms.CheckBox
        Me.lbTempStab = New System.Windows.Forms.Label
        Me.tempStab = New System.Windows.Forms.NumericUpDown
        Me.lbZoneStab = New System.Windows.Forms.Label
        Me.zoneStab = New System.Windows.Forms.NumericUpDown
        Me.rbHeat = New System.Windows.Forms.RadioButton
        Me.rbCool = New System.Windows.Forms.RadioButton
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.grpTermStab.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbMin
        '
        Me.lbMin.Location = New System.Drawing.Point(130, 12)
        Me.lbMin.Name = "lbMin"
        Me.lbMin.Size = New System.Drawing.Size(90, 20)
        Me.lbMin.TabIndex = 0
        Me.lbMin.Text = "Минимум, °C"
        '
        'lbMax
        '
        Me.lbMax.Location = New System.Drawing.Point(230, 12)
        Me.lbMax.Name = "lbMax"
        Me.lbMax.Size = New System.Drawing.Size(90, 20)
        Me.lbMax.TabIndex = 1
        Me.lbMax.Text = "Максимум, °C"
        '
        'chbZone1
        '
        Me.chbZone1.Location = New System.Drawing.Point(12, 40)
        Me.chbZone1.Name = "chbZone1"
        Me.chbZone1.Size = New System.Drawing.Size(110, 20)
        Me.chbZone1.TabIndex = 2
        Me.chbZone1.Text = "Зона 1"
        '
        'tempMin1
        '
        Me.tempMin1.Location = New System.Drawing.Point(130, 40)
        Me.tempMin1.Name = "tempMin1"
        Me.tempMin1.Size = New System.Drawing.Size(80, 20)
        Me.tempMin1.TabIndex = 3
        Me.tempMin1.Minimum = New Decimal(New Integer() {55, 0, 0, -2147483648})
        Me.tempMin1.Maximum = New Decimal(New Integer() {125, 0, 0, 0})
        '
        'tempMax1
        '
        Me.tempMax1.Location = New System.Drawing.Point(230, 40)
        Me.tempMax1.Name = "tempMax1"
        Me.tempMax1.Size = New System.Drawing.Size(80, 20)
        Me.tempMax1.TabIndex = 4
        Me.tempMax1.Minimum = New Decimal(New Integer() {55, 0, 0, -2147483648})
        Me.tempMax1.Maximum = New Decimal(New Integer() {125, 0, 0, 0})
        '
        'chbZone2
        '
        Me.chbZone2.Location = New System.Drawing.Point(12, 68)
        Me.chbZone2.Name = "chbZone2"
        Me.chbZone2.Size = New System.Drawing.Size(110, 20)
        Me.chbZone2.TabIndex = 5
        Me.chbZone2.Text = "Зона 2"
        '
        'tempMin2
        '
        Me.tempMin2.Location = New System.Drawing.Point(130, 68)
        Me.tempMin2.Name = "tempMin2"
        Me.tempMin2.Size = New System.Drawing.Size(80, 20)
        Me.tempMin2.TabIndex = 6
        Me.tempMin2.Minimum = New Decimal(New Integer() {55, 0, 0, -2147483648})
        Me.tempMin2.Maximum = New Decimal(New Integer() {125, 0, 0, 0})
        '
        'tempMax2
        '
        Me.tempMax2.Location = New System.Drawing.Point(230, 68)
        Me.tempMax2.Name = "tempMax2"
        Me.tempMax2.Size = New System.Drawing.Size(80, 20)
        Me.tempMax2.TabIndex = 7
        Me.tempMax2.Minimum = New Decimal(New Integer() {55, 0, 0, -2147483648})
        Me.tempMax2.Maximum = New Decimal(New Integer() {125, 0, 0, 0})
        '
        'chbZone3
        '
        Me.chbZone3.Location = New System.Drawing.Point(12, 96)
        Me.chbZone3.Name = "chbZone3"
        Me.chbZone3.Size = New System.Drawing.Size(110, 20)
        Me.chbZone3.TabIndex = 8
        Me.chbZone3.Text = "Зона 3"
        '
        'tempMin3
        '
        Me.tempMin3.Location = New System.Drawing.Point(130, 96)
        Me.tempMin3.Name = "tempMin3"
        Me.tempMin3.Size = New System.Drawing.Size(80, 20)
        Me.tempMin3.TabIndex = 9
        Me.tempMin3.Minimum = New Decimal(New Integer() {55, 0, 0, -2147483648})
        Me.tempMin3.Maximum = New Decimal(New Integer() {125, 0, 0, 0})
        '
        'tempMax3
        '
        Me.tempMax3.Location = New System.Drawing.Point(230, 96)
        Me.tempMax3.Name = "tempMax3"
        Me.tempMax3.Size = New System.Drawing.Size(80, 20)
        Me.tempMax3.TabIndex = 10
        Me.tempMax3.Minimum = New Decimal(New Integer() {55, 0, 0, -2147483648})
        Me.tempMax3.Maximum = New Decimal(New Integer() {125, 0, 0, 0})
        '
        'grpTermStab
        '
        Me.grpTermStab.Controls.Add(Me.chbTermStab)
        Me.grpTermStab.Controls.Add(Me.lbTempStab)
        Me.grpTermStab.Controls.Add(Me.tempStab)
        Me.grpTermStab.Controls.Add(Me.lbZoneStab)
        Me.grpTermStab.Controls.Add(Me.zoneStab)
        Me.grpTermStab.Controls.Add(Me.rbHeat)
        Me.grpTermStab.Controls.Add(Me.rbCool)
        Me.grpTermStab.Location = New System.Drawing.Point(12, 130)
        Me.grpTermStab.Name = "grpTermStab"
        Me.grpTermStab.Size = New System.Drawing.Size(320, 110)
        Me.grpTermStab.TabIndex = 11
        Me.grpTermStab.Text = "Термостабилизация"
        '
        'chbTermStab
        '
        Me.chbTermStab.Location = New System.Drawing.Point(8, 20)
        Me.chbTermStab.Name = "chbTermStab"
        Me.chbTermStab.Size = New System.Drawing.Size(300, 20)
        Me.chbTermStab.TabIndex = 12
        Me.chbTermStab.Text = "Термостабилизация включена"
        '
        'lbTempStab
        '
        Me.lbTempStab.Location = New System.Drawing.Point(8, 48)
        Me.lbTempStab.Name = "lbTempStab"
        Me.lbTempStab.Size = New System.Drawing.Size(150, 20)
        Me.lbTempStab.TabIndex = 13
        Me.lbTempStab.Text = "Температура, °C"
        '
        'tempStab
        '
        Me.tempStab.Location = New System.Drawing.Point(210, 46)
        Me.tempStab.Name = "tempStab"
        Me.tempStab.Size = New System.Drawing.Size(90, 20)
        Me.tempStab.TabIndex = 14
        Me.tempStab.Minimum = New Decimal(New Integer() {55, 0, 0, -2147483648})
        Me.tempStab.Maximum = New Decimal(New Integer() {125, 0, 0, 0})
        '
        'lbZoneStab
        '
        Me.lbZoneStab.Location = New System.Drawing.Point(8, 76)
        Me.lbZoneStab.Name = "lbZoneStab"
        Me.lbZoneStab.Size = New System.Drawing.Size(100, 20)
        Me.lbZoneStab.TabIndex = 15
        Me.lbZoneStab.Text = "Зона"
        '
        'zoneStab
        '
        Me.zoneStab.Location = New System.Drawing.Point(110, 74)
        Me.zoneStab.Name = "zoneStab"
        Me.zoneStab.Size = New System.Drawing.Size(50, 20)
        Me.zoneStab.TabIndex = 16
        Me.zoneStab.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.zoneStab.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.zoneStab.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'rbHeat
        '
        Me.rbHeat.Location = New System.Drawing.Point(170, 64)
        Me.rbHeat.Name = "rbHeat"
        Me.rbHeat.Size = New System.Drawing.Size(130, 20)
        Me.rbHeat.TabIndex = 17
        Me.rbHeat.Text = "Нагрев"
        Me.rbHeat.Checked = True
        '
        'rbCool
        '
        Me.rbCool.Location = New System.Drawing.Point(170, 84)
        Me.rbCool.Name = "rbCool"
        Me.rbCool.Size = New System.Drawing.Size(130, 20)
        Me.rbCool.TabIndex = 18
        Me.rbCool.Text = "Охлаждение"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(126, 250)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(97, 36)
        Me.btnOk.TabIndex = 19
        Me.btnOk.Text = "Записать"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(235, 250)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(97, 36)
        Me.btnCancel.TabIndex = 20
        Me.btnCancel.Text = "Отменить"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'CtrlTemp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 298)
        Me.Controls.Add(Me.lbMin)
        Me.Controls.Add(Me.lbMax)
        Me.Controls.Add(Me.chbZone1)
        Me.Controls.Add(Me.tempMin1)
        Me.Controls.Add(Me.tempMax1)
        Me.Controls.Add(Me.chbZone2)
        Me.Controls.Add(Me.tempMin2)
        Me.Controls.Add(Me.tempMax2)
        Me.Controls.Add(Me.chbZone3)
        Me.Controls.Add(Me.tempMin3)
        Me.Controls.Add(Me.tempMax3)
        Me.Controls.Add(Me.grpTermStab)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CtrlTemp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Контроль температуры"
        Me.grpTermStab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbMin As System.Windows.Forms.Label
    Friend WithEvents lbMax As System.Windows.Forms.Label
    Friend WithEvents chbZone1 As System.Windows.Forms.CheckBox
    Friend WithEvents tempMin1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents tempMax1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chbZone2 As System.Windows.Forms.CheckBox
    Friend WithEvents tempMin2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents tempMax2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chbZone3 As System.Windows.Forms.CheckBox
    Friend WithEvents tempMin3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents tempMax3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpTermStab As System.Windows.Forms.GroupBox
    Friend WithEvents chbTermStab As System.Windows.Forms.CheckBox
    Friend WithEvents lbTempStab As System.Windows.Forms.Label
    Friend WithEvents tempStab As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbZoneStab As System.Windows.Forms.Label
    Friend WithEvents zoneStab As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbHeat As System.Windows.Forms.RadioButton
    Friend WithEvents rbCool As System.Windows.Forms.RadioButton
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
