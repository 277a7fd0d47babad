<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class extParamAlarmZon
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
        Me.panelCtrlEnabled = New System.Windows.Forms.Panel
        Me.licenseDelayInOut = New System.Windows.Forms.CheckBox
        Me.openDoor = New System.Windows.Forms.RadioButton
        Me.pauseOnExit = New System.Windows.Forms.RadioButton
        Me.alarmButton = New System.Windows.Forms.CheckBox
        Me.lbAlarmButton = New System.Windows.Forms.Label
        Me.lowAlarm = New System.Windows.Forms.CheckBox
        Me.controlTailOff = New System.Windows.Forms.CheckBox
        Me.lbControlTailOff = New System.Windows.Forms.Label
        Me.autoset = New System.Windows.Forms.CheckBox
        Me.panelForEnabledT24h = New System.Windows.Forms.Panel
        Me.chb24hour = New System.Windows.Forms.CheckBox
        Me.lbChb24hour = New System.Windows.Forms.Label
        Me.lbSMS = New System.Windows.Forms.Label
        Me.valueSMS = New System.Windows.Forms.TextBox
        Me.numbersRele = New System.Windows.Forms.Label
        Me.chbRele1 = New System.Windows.Forms.CheckBox
        Me.chbRele2 = New System.Windows.Forms.CheckBox
        Me.chbRele3 = New System.Windows.Forms.CheckBox
        Me.btnChange = New System.Windows.Forms.Button
        Me.btnDefault = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.panelCtrlEnabled.SuspendLayout()
        Me.panelForEnabledT24h.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelCtrlEnabled
        '
        Me.panelCtrlEnabled.Controls.Add(Me.licenseDelayInOut)
        Me.panelCtrlEnabled.Controls.Add(Me.openDoor)
        Me.panelCtrlEnabled.Controls.Add(Me.pauseOnExit)
        Me.panelCtrlEnabled.Controls.Add(Me.alarmButton)
        Me.panelCtrlEnabled.Controls.Add(Me.lbAlarmButton)
        Me.panelCtrlEnabled.Controls.Add(Me.lowAlarm)
        Me.panelCtrlEnabled.Controls.Add(Me.controlTailOff)
        Me.panelCtrlEnabled.Controls.Add(Me.lbControlTailOff)
        Me.panelCtrlEnabled.Controls.Add(Me.autoset)
        Me.panelCtrlEnabled.Controls.Add(Me.panelForEnabledT24h)
        Me.panelCtrlEnabled.Controls.Add(Me.lbSMS)
        Me.panelCtrlEnabled.Controls.Add(Me.valueSMS)
        Me.panelCtrlEnabled.Controls.Add(Me.numbersRele)
        Me.panelCtrlEnabled.Controls.Add(Me.chbRele1)
        Me.panelCtrlEnabled.Controls.Add(Me.chbRele2)
        Me.panelCtrlEnabled.Controls.Add(Me.chbRele3)
        Me.panelCtrlEnabled.Location = New System.Drawing.Point(12, 12)
        Me.panelCtrlEnabled.Name = "panelCtrlEnabled"
        Me.panelCtrlEnabled.Size = New System.Drawing.Size(420, 290)
        Me.panelCtrlEnabled.TabIndex = 0
        Me.panelCtrlEnabled.Enabled = False
        '
        'licenseDelayInOut
        '
        Me.licenseDelayInOut.Location = New System.Drawing.Point(8, 8)
        Me.licenseDelayInOut.Name = "licenseDelayInOut"
        Me.licenseDelayInOut.Size = New System.Drawing.Size(400, 20)
        Me.licenseDelayInOut.TabIndex = 1
        Me.licenseDelayInOut.Text = "Задержка на вход/выход"
        '
        'openDoor
        '
        Me.openDoor.Location = New System.Drawing.Point(24, 30)
        Me.openDoor.Name = "openDoor"
        Me.openDoor.Size = New System.Drawing.Size(380, 20)
        Me.openDoor.TabIndex = 2
        Me.openDoor.Text = "Открытая дверь (зона нарушена при выходе)"
        '
        'pauseOnExit
        '
        Me.pauseOnExit.Location = New System.Drawing.Point(24, 52)
        Me.pauseOnExit.Name = "pauseOnExit"
        Me.pauseOnExit.Size = New System.Drawing.Size(380, 20)
        Me.pauseOnExit.TabIndex = 3
        Me.pauseOnExit.Text = "Пауза на выход"
        '
        'alarmButton
        '
        Me.alarmButton.Location = New System.Drawing.Point(8, 74)
        Me.alarmButton.Name = "alarmButton"
        Me.alarmButton.Size = New System.Drawing.Size(20, 20)
        Me.alarmButton.TabIndex = 4
        '
        'lbAlarmButton
        '
        Me.lbAlarmButton.Location = New System.Drawing.Point(30, 76)
        Me.lbAlarmButton.Name = "lbAlarmButton"
        Me.lbAlarmButton.Size = New System.Drawing.Size(370, 20)
        Me.lbAlarmButton.TabIndex = 5
        Me.lbAlarmButton.Text = "Тревожная кнопка"
        '
        'lowAlarm
        '
        Me.lowAlarm.Location = New System.Drawing.Point(8, 96)
        Me.lowAlarm.Name = "lowAlarm"
        Me.lowAlarm.Size = New System.Drawing.Size(400, 20)
        Me.lowAlarm.TabIndex = 6
        Me.lowAlarm.Text = "Тихая тревога"
        '
        'controlTailOff
        '
        Me.controlTailOff.Location = New System.Drawing.Point(8, 118)
        Me.controlTailOff.Name = "controlTailOff"
        Me.controlTailOff.Size = New System.Drawing.Size(20, 20)
        Me.controlTailOff.TabIndex = 7
        '
        'lbControlTailOff
        '
        Me.lbControlTailOff.Location = New System.Drawing.Point(30, 120)
        Me.lbControlTailOff.Name = "lbControlTailOff"
        Me.lbControlTailOff.Size = New System.Drawing.Size(370, 20)
        Me.lbControlTailOff.TabIndex = 8
        Me.lbControlTailOff.Text = "Контроль обрыва шлейфа"
        '
        'autoset
        '
        Me.autoset.Location = New System.Drawing.Point(8, 140)
        Me.autoset.Name = "autoset"
        Me.autoset.Size = New System.Drawing.Size(400, 20)
        Me.autoset.TabIndex = 9
        Me.autoset.Text = "Автовзвод"
        '
        'panelForEnabledT24h
        '
        Me.panelForEnabledT24h.Controls.Add(Me.chb24hour)
        Me.panelForEnabledT24h.Controls.Add(Me.lbChb24hour)
        Me.panelForEnabledT24h.Location = New System.Drawing.Point(0, 160)
        Me.panelForEnabledT24h.Name = "panelForEnabledT24h"
        Me.panelForEnabledT24h.Size = New System.Drawing.Size(410, 24)
        Me.panelForEnabledT24h.TabIndex = 10
        '
        'chb24hour
        '
        Me.chb24hour.Location = New System.Drawing.Point(8, 2)
        Me.chb24hour.Name = "chb24hour"
        Me.chb24hour.Size = New System.Drawing.Size(20, 20)
        Me.chb24hour.TabIndex = 11
        '
        'lbChb24hour
        '
        Me.lbChb24hour.Location = New System.Drawing.Point(30, 4)
        Me.lbChb24hour.Name = "lbChb24hour"
        Me.lbChb24hour.Size = New System.Drawing.Size(370, 20)
        Me.lbChb24hour.TabIndex = 12
        Me.lbChb24hour.Text = "Круглосуточная зона"
        '
        'lbSMS
        '
        Me.lbSMS.Location = New System.Drawing.Point(8, 194)
        Me.lbSMS.Name = "lbSMS"
        Me.lbSMS.Size = New System.Drawing.Size(120, 20)
        Me.lbSMS.TabIndex = 13
        Me.lbSMS.Text = "Текст SMS"
        '
        'valueSMS
        '
        Me.valueSMS.Location = New System.Drawing.Point(130, 191)
        Me.valueSMS.Name = "valueSMS"
        Me.valueSMS.Size = New System.Drawing.Size(270, 20)
        Me.valueSMS.TabIndex = 14
        Me.valueSMS.MaxLength = 15
        '
        'numbersRele
        '
        Me.numbersRele.Location = New System.Drawing.Point(8, 224)
        Me.numbersRele.Name = "numbersRele"
        Me.numbersRele.Size = New System.Drawing.Size(120, 20)
        Me.numbersRele.TabIndex = 15
        Me.numbersRele.Text = "Реле"
        '
        'chbRele1
        '
        Me.chbRele1.Location = New System.Drawing.Point(130, 222)
        Me.chbRele1.Name = "chbRele1"
        Me.chbRele1.Size = New System.Drawing.Size(60, 20)
        Me.chbRele1.TabIndex = 16
        Me.chbRele1.Text = "1"
        '
        'chbRele2
        '
        Me.chbRele2.Location = New System.Drawing.Point(200, 222)
        Me.chbRele2.Name = "chbRele2"
        Me.chbRele2.Size = New System.Drawing.Size(60, 20)
        Me.chbRele2.TabIndex = 17
        Me.chbRele2.Text = "2"
        '
        'chbRele3
        '
        Me.chbRele3.Location = New System.Drawing.Point(270, 222)
        Me.chbRele3.Name = "chbRele3"
        Me.chbRele3.Size = New System.Drawing.Size(60, 20)
        Me.chbRele3.TabIndex = 18
        Me.chbRele3.Text = "3"
        '
        'btnChange
        '
        Me.btnChange.Location = New System.Drawing.Point(12, 310)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(97, 36)
        Me.btnChange.TabIndex = 19
        Me.btnChange.Text = "Изменить"
        Me.btnChange.UseVisualStyleBackColor = True
        '
        'btnDefault
        '
        Me.btnDefault.Location = New System.Drawing.Point(115, 310)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(97, 36)
        Me.btnDefault.TabIndex = 20
        Me.btnDefault.Text = "Исходные значения"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(218, 310)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(97, 36)
        Me.btnOk.TabIndex = 21
        Me.btnOk.Text = "Применить"
        Me.btnOk.Enabled = False
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(321, 310)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(97, 36)
        Me.btnCancel.TabIndex = 22
        Me.btnCancel.Text = "Отменить"
        Me.btnCancel.Enabled = False
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'extParamAlarmZon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 358)
        Me.Controls.Add(Me.panelCtrlEnabled)
        Me.Controls.Add(Me.btnChange)
        Me.Controls.Add(Me.btnDefault)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "extParamAlarmZon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Дополнительные параметры охранной зоны"
        Me.panelCtrlEnabled.ResumeLayout(False)
        Me.panelForEnabledT24h.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panelCtrlEnabled As System.Windows.Forms.Panel
    Friend WithEvents licenseDelayInOut As System.Windows.Forms.CheckBox
    Friend WithEvents openDoor As System.Windows.Forms.RadioButton
    Friend WithEvents pauseOnExit As System.Windows.Forms.RadioButton
    Friend WithEvents alarmButton As System.Windows.Forms.CheckBox
    Friend WithEvents lbAlarmButton As System.Windows.Forms.Label
    Friend WithEvents lowAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents controlTailOff As System.Windows.Forms.CheckBox
    Friend WithEvents lbControlTailOff As System.Windows.Forms.Label
    Friend WithEvents autoset As System.Windows.Forms.CheckBox
    Friend WithEvents panelForEnabledT24h As System.Windows.Forms.Panel
    Friend WithEvents chb24hour As System.Windows.Forms.CheckBox
    Friend WithEvents lbChb24hour As System.Windows.Forms.Label
    Friend WithEvents lbSMS As System.Windows.Forms.Label
    Friend WithEvents valueSMS As System.Windows.Forms.TextBox
    Friend WithEvents numbersRele As System.Windows.Forms.Label
    Friend WithEvents chbRele1 As System.Windows.Forms.CheckBox
    Friend WithEvents chbRele2 As System.Windows.Forms.CheckBox
    Friend WithEvents chbRele3 As System.Windows.Forms.CheckBox
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
