<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExtParamOnDevice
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
        Me.grpTimes = New System.Windows.Forms.GroupBox
        Me.lbPauseSetGuard = New System.Windows.Forms.Label
        Me.pauseSetGuard = New System.Windows.Forms.ComboBox
        Me.lbPauseAlarmZone = New System.Windows.Forms.Label
        Me.pauseAlarmZone = New System.Windows.Forms.ComboBox
        Me.lbPausChkFireZonVerifn = New System.Windows.Forms.Label
        Me.pausChkFireZonVerifn = New System.Windows.Forms.ComboBox
        Me.lbTimeReactnZonOnSensor = New System.Windows.Forms.Label
        Me.timeReactnZonOnSensor = New System.Windows.Forms.ComboBox
        Me.grpPointAccess = New System.Windows.Forms.GroupBox
        Me.modePointAccess = New System.Windows.Forms.CheckBox
        Me.lbTimeFreeAccess = New System.Windows.Forms.Label
        Me.timeFreeAccess = New System.Windows.Forms.ComboBox
        Me.grpOutputs = New System.Windows.Forms.GroupBox
        Me.chkExtChainsOpovshl = New System.Windows.Forms.CheckBox
        Me.ctrlExtRPS = New System.Windows.Forms.CheckBox
        Me.chbRele1 = New System.Windows.Forms.CheckBox
        Me.chbRele2 = New System.Windows.Forms.CheckBox
        Me.chbRele3 = New System.Windows.Forms.CheckBox
        Me.doubleRele = New System.Windows.Forms.CheckBox
        Me.altLogicRele = New System.Windows.Forms.CheckBox
        Me.btnReles = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.grpTimes.SuspendLayout()
        Me.grpPointAccess.SuspendLayout()
        Me.grpOutputs.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpTimes
        '
        Me.grpTimes.Controls.Add(Me.lbPauseSetGuard)
        Me.grpTimes.Controls.Add(Me.pauseSetGuard)
        Me.grpTimes.Controls.Add(Me.lbPauseAlarmZone)
        Me.grpTimes.Controls.Add(Me.pauseAlarmZone)
        Me.grpTimes.Controls.Add(Me.lbPausChkFireZonVerifn)
        Me.grpTimes.Controls.Add(Me.pausChkFireZonVerifn)
        Me.grpTimes.Controls.Add(Me.lbTimeReactnZonOnSensor)
        Me.grpTimes.Controls.Add(Me.timeReactnZonOnSensor)
        Me.grpTimes.Location = New System.Drawing.Point(12, 12)
        Me.grpTimes.Name = "grpTimes"
        Me.grpTimes.Size = New System.Drawing.Size(420, 140)
        Me.grpTimes.TabIndex = 0
        Me.grpTimes.TabStop = False
        Me.grpTimes.Text = "Времена"
        '
        'lbPauseSetGuard
        '
        Me.lbPauseSetGuard.Location = New System.Drawing.Point(8, 22)
        Me.lbPauseSetGuard.Name = "lbPauseSetGuard"
        Me.lbPauseSetGuard.Size = New System.Drawing.Size(290, 20)
        Me.lbPauseSetGuard.Text = "Пауза перед постановкой под охрану"
        '
        'pauseSetGuard
        '
        Me.pauseSetGuard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pauseSetGuard.Items.AddRange(New Object() {"60 с", "30 с", "15 с", "Нет"})
        Me.pauseSetGuard.Location = New System.Drawing.Point(304, 19)
        Me.pauseSetGuard.Name = "pauseSetGuard"
        Me.pauseSetGuard.Size = New System.Drawing.Size(100, 21)
        Me.pauseSetGuard.TabIndex = 1
        '
        'lbPauseAlarmZone
        '
        Me.lbPauseAlarmZone.Location = New System.Drawing.Point(8, 50)
        Me.lbPauseAlarmZone.Name = "lbPauseAlarmZone"
        Me.lbPauseAlarmZone.Size = New System.Drawing.Size(290, 20)
        Me.lbPauseAlarmZone.Text = "Пауза перед взятием под охрану технологической зоны"
        '
        'pauseAlarmZone
        '
        Me.pauseAlarmZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pauseAlarmZone.Items.AddRange(New Object() {"60 с", "30 с", "15 с", "Нет"})
        Me.pauseAlarmZone.Location = New System.Drawing.Point(304, 47)
        Me.pauseAlarmZone.Name = "pauseAlarmZone"
        Me.pauseAlarmZone.Size = New System.Drawing.Size(100, 21)
        Me.pauseAlarmZone.TabIndex = 2
        '
        'lbPausChkFireZonVerifn
        '
        Me.lbPausChkFireZonVerifn.Location = New System.Drawing.Point(8, 78)
        Me.lbPausChkFireZonVerifn.Name = "lbPausChkFireZonVerifn"
        Me.lbPausChkFireZonVerifn.Size = New System.Drawing.Size(290, 20)
        Me.lbPausChkFireZonVerifn.Text = "Пауза перед проверкой пожарной зоны (верификация)"
        '
        'pausChkFireZonVerifn
        '
        Me.pausChkFireZonVerifn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pausChkFireZonVerifn.Items.AddRange(New Object() {"60 с", "30 с", "15 с", "Нет проверки"})
        Me.pausChkFireZonVerifn.Location = New System.Drawing.Point(304, 75)
        Me.pausChkFireZonVerifn.Name = "pausChkFireZonVerifn"
        Me.pausChkFireZonVerifn.Size = New System.Drawing.Size(100, 21)
        Me.pausChkFireZonVerifn.TabIndex = 3
        '
        'lbTimeReactnZonOnSensor
        '
        Me.lbTimeReactnZonOnSensor.Location = New System.Drawing.Point(8, 106)
        Me.lbTimeReactnZonOnSensor.Name = "lbTimeReactnZonOnSensor"
        Me.lbTimeReactnZonOnSensor.Size = New System.Drawing.Size(290, 20)
        Me.lbTimeReactnZonOnSensor.Text = "Время реакции зоны на датчик"
        '
        'timeReactnZonOnSensor
        '
        Me.timeReactnZonOnSensor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.timeReactnZonOnSensor.Items.AddRange(New Object() {"300 мс", "70 мс", "10 мс"})
        Me.timeReactnZonOnSensor.Location = New System.Drawing.Point(304, 103)
        Me.timeReactnZonOnSensor.Name = "timeReactnZonOnSensor"
        Me.timeReactnZonOnSensor.Size = New System.Drawing.Size(100, 21)
        Me.timeReactnZonOnSensor.TabIndex = 4
        '
        'grpPointAccess
        '
        Me.grpPointAccess.Controls.Add(Me.modePointAccess)
        Me.grpPointAccess.Controls.Add(Me.lbTimeFreeAccess)
        Me.grpPointAccess.Controls.Add(Me.timeFreeAccess)
        Me.grpPointAccess.Location = New System.Drawing.Point(12, 158)
        Me.grpPointAccess.Name = "grpPointAccess"
        Me.grpPointAccess.Size = New System.Drawing.Size(420, 75)
        Me.grpPointAccess.TabIndex = 5
        Me.grpPointAccess.TabStop = False
        Me.grpPointAccess.Text = "Точка доступа"
        '
        'modePointAccess
        '
        Me.modePointAccess.Location = New System.Drawing.Point(8, 20)
        Me.modePointAccess.Name = "modePointAccess"
        Me.modePointAccess.Size = New System.Drawing.Size(396, 20)
        Me.modePointAccess.TabIndex = 6
        Me.modePointAccess.Text = "Зона 1 - точка доступа"
        '
        'lbTimeFreeAccess
        '
        Me.lbTimeFreeAccess.Location = New System.Drawing.Point(8, 47)
        Me.lbTimeFreeAccess.Name = "lbTimeFreeAccess"
        Me.lbTimeFreeAccess.Size = New System.Drawing.Size(290, 20)
        Me.lbTimeFreeAccess.Text = "Время свободного доступа"
        '
        'timeFreeAccess
        '
        Me.timeFreeAccess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.timeFreeAccess.Items.AddRange(New Object() {"30 с", "20 с", "10 с", "5 с"})
        Me.timeFreeAccess.Location = New System.Drawing.Point(304, 44)
        Me.timeFreeAccess.Name = "timeFreeAccess"
        Me.timeFreeAccess.Size = New System.Drawing.Size(100, 21)
        Me.timeFreeAccess.TabIndex = 7
        '
        'grpOutputs
        '
        Me.grpOutputs.Controls.Add(Me.chkExtChainsOpovshl)
        Me.grpOutputs.Controls.Add(Me.ctrlExtRPS)
        Me.grpOutputs.Controls.Add(Me.chbRele1)
        Me.grpOutputs.Controls.Add(Me.chbRele2)
        Me.grpOutputs.Controls.Add(Me.chbRele3)
        Me.grpOutputs.Controls.Add(Me.doubleRele)
        Me.grpOutputs.Controls.Add(Me.altLogicRele)
        Me.grpOutputs.Controls.Add(Me.btnReles)
        Me.grpOutputs.Location = New System.Drawing.Point(12, 239)
        Me.grpOutputs.Name = "grpOutputs"
        Me.grpOutputs.Size = New System.Drawing.Size(420, 200)
        Me.grpOutputs.TabIndex = 8
        Me.grpOutputs.TabStop = False
        Me.grpOutputs.Text = "Выходы и реле"
        '
        'chkExtChainsOpovshl
        '
        Me.chkExtChainsOpovshl.Location = New System.Drawing.Point(8, 20)
        Me.chkExtChainsOpovshl.Name = "chkExtChainsOpovshl"
        Me.chkExtChainsOpovshl.Size = New System.Drawing.Size(396, 20)
        Me.chkExtChainsOpovshl.TabIndex = 9
        Me.chkExtChainsOpovshl.Text = "Управление внешней цепью оповещения"
        '
        'ctrlExtRPS
        '
        Me.ctrlExtRPS.Location = New System.Drawing.Point(8, 42)
        Me.ctrlExtRPS.Name = "ctrlExtRPS"
        Me.ctrlExtRPS.Size = New System.Drawing.Size(396, 20)
        Me.ctrlExtRPS.TabIndex = 10
        Me.ctrlExtRPS.Text = "Управление внешним источником питания"
        '
        'chbRele1
        '
        Me.chbRele1.Location = New System.Drawing.Point(8, 64)
        Me.chbRele1.Name = "chbRele1"
        Me.chbRele1.Size = New System.Drawing.Size(396, 20)
        Me.chbRele1.TabIndex = 11
        Me.chbRele1.Text = "Реле 1 - дистанционное управление"
        '
        'chbRele2
        '
        Me.chbRele2.Location = New System.Drawing.Point(8, 86)
        Me.chbRele2.Name = "chbRele2"
        Me.chbRele2.Size = New System.Drawing.Size(396, 20)
        Me.chbRele2.TabIndex = 12
        Me.chbRele2.Text = "Реле 2 - дистанционное управление"
        '
        'chbRele3
        '
        Me.chbRele3.Location = New System.Drawing.Point(8, 108)
        Me.chbRele3.Name = "chbRele3"
        Me.chbRele3.Size = New System.Drawing.Size(396, 20)
        Me.chbRele3.TabIndex = 13
        Me.chbRele3.Text = "Реле 3 - дистанционное управление"
        '
        'doubleRele
        '
        Me.doubleRele.Location = New System.Drawing.Point(8, 130)
        Me.doubleRele.Name = "doubleRele"
        Me.doubleRele.Size = New System.Drawing.Size(396, 20)
        Me.doubleRele.TabIndex = 14
        Me.doubleRele.Text = "Двойные реле"
        '
        'altLogicRele
        '
        Me.altLogicRele.Location = New System.Drawing.Point(8, 152)
        Me.altLogicRele.Name = "altLogicRele"
        Me.altLogicRele.Size = New System.Drawing.Size(250, 20)
        Me.altLogicRele.TabIndex = 15
        Me.altLogicRele.Text = "Альтернативная логика реле"
        '
        'btnReles
        '
        Me.btnReles.Location = New System.Drawing.Point(304, 150)
        Me.btnReles.Name = "btnReles"
        Me.btnReles.Size = New System.Drawing.Size(100, 36)
        Me.btnReles.TabIndex = 16
        Me.btnReles.Text = "Реле..."
        Me.btnReles.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(226, 449)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(97, 36)
        Me.btnOk.TabIndex = 17
        Me.btnOk.Text = "Записать"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(335, 449)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(97, 36)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "Отменить"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ExtParamOnDevice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 497)
        Me.Controls.Add(Me.grpTimes)
        Me.Controls.Add(Me.grpPointAccess)
        Me.Controls.Add(Me.grpOutputs)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExtParamOnDevice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Дополнительные параметры прибора"
        Me.grpTimes.ResumeLayout(False)
        Me.grpPointAccess.ResumeLayout(False)
        Me.grpOutputs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpTimes As System.Windows.Forms.GroupBox
    Friend WithEvents lbPauseSetGuard As System.Windows.Forms.Label
    Friend WithEvents pauseSetGuard As System.Windows.Forms.ComboBox
    Friend WithEvents lbPauseAlarmZone As System.Windows.Forms.Label
    Friend WithEvents pauseAlarmZone As System.Windows.Forms.ComboBox
    Friend WithEvents lbPausChkFireZonVerifn As System.Windows.Forms.Label
    Friend WithEvents pausChkFireZonVerifn As System.Windows.Forms.ComboBox
    Friend WithEvents lbTimeReactnZonOnSensor As System.Windows.Forms.Label
    Friend WithEvents timeReactnZonOnSensor As System.Windows.Forms.ComboBox
    Friend WithEvents grpPointAccess As System.Windows.Forms.GroupBox
    Friend WithEvents modePointAccess As System.Windows.Forms.CheckBox
    Friend WithEvents lbTimeFreeAccess As System.Windows.Forms.Label
    Friend WithEvents timeFreeAccess As System.Windows.Forms.ComboBox
    Friend WithEvents grpOutputs As System.Windows.Forms.GroupBox
    Friend WithEvents chkExtChainsOpovshl As System.Windows.Forms.CheckBox
    Friend WithEvents ctrlExtRPS As System.Windows.Forms.CheckBox
    Friend WithEvents chbRele1 As System.Windows.Forms.CheckBox
    Friend WithEvents chbRele2 As System.Windows.Forms.CheckBox
    Friend WithEvents chbRele3 As System.Windows.Forms.CheckBox
    Friend WithEvents doubleRele As System.Windows.Forms.CheckBox
    Friend WithEvents altLogicRele As System.Windows.Forms.CheckBox
    Friend WithEvents btnReles As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
