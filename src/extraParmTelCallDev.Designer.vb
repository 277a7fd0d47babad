<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class extraParmTelCallDev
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
        Me.yesInputRing = New System.Windows.Forms.CheckBox
        Me.lbRepeatRings = New System.Windows.Forms.Label
        Me.valueRepeatRings = New System.Windows.Forms.TextBox
        Me.lbPassword = New System.Windows.Forms.Label
        Me.valuePassword = New System.Windows.Forms.TextBox
        Me.lbRepeatPasswd = New System.Windows.Forms.Label
        Me.valueRepeatPasswd = New System.Windows.Forms.TextBox
        Me.lbUSSD = New System.Windows.Forms.Label
        Me.uSSD = New System.Windows.Forms.TextBox
        Me.grpTransmission2 = New System.Windows.Forms.GroupBox
        Me.lbTransMints = New System.Windows.Forms.Label
        Me.valueTransMints = New System.Windows.Forms.NumericUpDown
        Me.messageWarning = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lbTelForPult1 = New System.Windows.Forms.Label
        Me.telForPult1 = New System.Windows.Forms.TextBox
        Me.lbTelForPult2 = New System.Windows.Forms.Label
        Me.telForPult2 = New System.Windows.Forms.TextBox
        Me.isMitavik50GSM = New System.Windows.Forms.CheckBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.grpTransmission2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'yesInputRing
        '
        Me.yesInputRing.Location = New System.Drawing.Point(12, 12)
        Me.yesInputRing.Name = "yesInputRing"
        Me.yesInputRing.Size = New System.Drawing.Size(420, 20)
        Me.yesInputRing.TabIndex = 0
        Me.yesInputRing.Text = "Входящий звонок на прибор"
        '
        'lbRepeatRings
        '
        Me.lbRepeatRings.Location = New System.Drawing.Point(12, 40)
        Me.lbRepeatRings.Name = "lbRepeatRings"
        Me.lbRepeatRings.Size = New System.Drawing.Size(290, 20)
        Me.lbRepeatRings.TabIndex = 1
        Me.lbRepeatRings.Text = "Количество повторов дозвона"
        '
        'valueRepeatRings
        '
        Me.valueRepeatRings.Location = New System.Drawing.Point(310, 37)
        Me.valueRepeatRings.Name = "valueRepeatRings"
        Me.valueRepeatRings.Size = New System.Drawing.Size(120, 20)
        Me.valueRepeatRings.TabIndex = 2
        '
        'lbPassword
        '
        Me.lbPassword.Location = New System.Drawing.Point(12, 66)
        Me.lbPassword.Name = "lbPassword"
        Me.lbPassword.Size = New System.Drawing.Size(290, 20)
        Me.lbPassword.TabIndex = 3
        Me.lbPassword.Text = "Пароль"
        '
        'valuePassword
        '
        Me.valuePassword.Location = New System.Drawing.Point(310, 63)
        Me.valuePassword.Name = "valuePassword"
        Me.valuePassword.Size = New System.Drawing.Size(120, 20)
        Me.valuePassword.TabIndex = 4
        Me.valuePassword.UseSystemPasswordChar = True
        '
        'lbRepeatPasswd
        '
        Me.lbRepeatPasswd.Location = New System.Drawing.Point(12, 92)
        Me.lbRepeatPasswd.Name = "lbRepeatPasswd"
        Me.lbRepeatPasswd.Size = New System.Drawing.Size(290, 20)
        Me.lbRepeatPasswd.TabIndex = 5
        Me.lbRepeatPasswd.Text = "Повтор пароля"
        '
        'valueRepeatPasswd
        '
        Me.valueRepeatPasswd.Location = New System.Drawing.Point(310, 89)
        Me.valueRepeatPasswd.Name = "valueRepeatPasswd"
        Me.valueRepeatPasswd.Size = New System.Drawing.Size(120, 20)
        Me.valueRepeatPasswd.TabIndex = 6
        Me.valueRepeatPasswd.UseSystemPasswordChar = True
        '
        'lbUSSD
        '
        Me.lbUSSD.Location = New System.Drawing.Point(12, 118)
        Me.lbUSSD.Name = "lbUSSD"
        Me.lbUSSD.Size = New System.Drawing.Size(290, 20)
        Me.lbUSSD.TabIndex = 7
        Me.lbUSSD.Text = "USSD запрос баланса"
        '
        'uSSD
        '
        Me.uSSD.Location = New System.Drawing.Point(310, 115)
        Me.uSSD.Name = "uSSD"
        Me.uSSD.Size = New System.Drawing.Size(120, 20)
        Me.uSSD.TabIndex = 8
        '
        'grpTransmission2
        '
        Me.grpTransmission2.Controls.Add(Me.lbTransMints)
        Me.grpTransmission2.Controls.Add(Me.valueTransMints)
        Me.grpTransmission2.Location = New System.Drawing.Point(12, 144)
        Me.grpTransmission2.Name = "grpTransmission2"
        Me.grpTransmission2.Size = New System.Drawing.Size(420, 50)
        Me.grpTransmission2.TabIndex = 9
        Me.grpTransmission2.Text = "Передача"
        '
        'lbTransMints
        '
        Me.lbTransMints.Location = New System.Drawing.Point(8, 20)
        Me.lbTransMints.Name = "lbTransMints"
        Me.lbTransMints.Size = New System.Drawing.Size(290, 20)
        Me.lbTransMints.TabIndex = 10
        Me.lbTransMints.Text = "Период передачи, мин"
        '
        'valueTransMints
        '
        Me.valueTransMints.Location = New System.Drawing.Point(298, 18)
        Me.valueTransMints.Name = "valueTransMints"
        Me.valueTransMints.Size = New System.Drawing.Size(110, 20)
        Me.valueTransMints.TabIndex = 11
        Me.valueTransMints.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'messageWarning
        '
        Me.messageWarning.Location = New System.Drawing.Point(12, 200)
        Me.messageWarning.Name = "messageWarning"
        Me.messageWarning.Size = New System.Drawing.Size(420, 34)
        Me.messageWarning.TabIndex = 12
        Me.messageWarning.Text = "Номера пульта занимают свободные строки таблицы телефонов дозвона."
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbTelForPult1)
        Me.Panel1.Controls.Add(Me.telForPult1)
        Me.Panel1.Controls.Add(Me.lbTelForPult2)
        Me.Panel1.Controls.Add(Me.telForPult2)
        Me.Panel1.Controls.Add(Me.isMitavik50GSM)
        Me.Panel1.Location = New System.Drawing.Point(12, 236)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 84)
        Me.Panel1.TabIndex = 13
        '
        'lbTelForPult1
        '
        Me.lbTelForPult1.Location = New System.Drawing.Point(0, 4)
        Me.lbTelForPult1.Name = "lbTelForPult1"
        Me.lbTelForPult1.Size = New System.Drawing.Size(290, 20)
        Me.lbTelForPult1.TabIndex = 14
        Me.lbTelForPult1.Text = "Телефон пульта 1"
        '
        'telForPult1
        '
        Me.telForPult1.Location = New System.Drawing.Point(298, 1)
        Me.telForPult1.Name = "telForPult1"
        Me.telForPult1.Size = New System.Drawing.Size(120, 20)
        Me.telForPult1.TabIndex = 15
        '
        'lbTelForPult2
        '
        Me.lbTelForPult2.Location = New System.Drawing.Point(0, 30)
        Me.lbTelForPult2.Name = "lbTelForPult2"
        Me.lbTelForPult2.Size = New System.Drawing.Size(290, 20)
        Me.lbTelForPult2.TabIndex = 16
        Me.lbTelForPult2.Text = "Телефон пульта 2"
        '
        'telForPult2
        '
        Me.telForPult2.Location = New System.Drawing.Point(298, 27)
        Me.telForPult2.Name = "telForPult2"
        Me.telForPult2.Size = New System.Drawing.Size(120, 20)
        Me.telForPult2.TabIndex = 17
        '
        'isMitavik50GSM
        '
        Me.isMitavik50GSM.Location = New System.Drawing.Point(0, 56)
        Me.isMitavik50GSM.Name = "isMitavik50GSM"
        Me.isMitavik50GSM.Size = New System.Drawing.Size(418, 20)
        Me.isMitavik50GSM.TabIndex = 18
        Me.isMitavik50GSM.Text = "Пульт подключен по GSM"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(226, 330)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(97, 36)
        Me.btnOk.TabIndex = 19
        Me.btnOk.Text = "Записать"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(335, 330)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(97, 36)
        Me.btnCancel.TabIndex = 20
        Me.btnCancel.Text = "Отменить"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'extraParmTelCallDev
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 378)
        Me.Controls.Add(Me.yesInputRing)
        Me.Controls.Add(Me.lbRepeatRings)
        Me.Controls.Add(Me.valueRepeatRings)
        Me.Controls.Add(Me.lbPassword)
        Me.Controls.Add(Me.valuePassword)
        Me.Controls.Add(Me.lbRepeatPasswd)
        Me.Controls.Add(Me.valueRepeatPasswd)
        Me.Controls.Add(Me.lbUSSD)
        Me.Controls.Add(Me.uSSD)
        Me.Controls.Add(Me.grpTransmission2)
        Me.Controls.Add(Me.messageWarning)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "extraParmTelCallDev"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Дополнительные параметры прибора"
        Me.grpTransmission2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents yesInputRing As System.Windows.Forms.CheckBox
    Friend WithEvents lbRepeatRings As System.Windows.Forms.Label
    Friend WithEvents valueRepeatRings As System.Windows.Forms.TextBox
    Friend WithEvents lbPassword As System.Windows.Forms.Label
    Friend WithEvents valuePassword As System.Windows.Forms.TextBox
    Friend WithEvents lbRepeatPasswd As System.Windows.Forms.Label
    Friend WithEvents valueRepeatPasswd As System.Windows.Forms.TextBox
    Friend WithEvents lbUSSD As System.Windows.Forms.Label
    Friend WithEvents uSSD As System.Windows.Forms.TextBox
    Friend WithEvents grpTransmission2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbTransMints As System.Windows.Forms.Label
    Friend WithEvents valueTransMints As System.Windows.Forms.NumericUpDown
    Friend WithEvents messageWarning As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbTelForPult1 As System.Windows.Forms.Label
    Friend WithEvents telForPult1 As System.Windows.Forms.TextBox
    Friend WithEvents lbTelForPult2 As System.Windows.Forms.Label
    Friend WithEvents telForPult2 As System.Windows.Forms.TextBox
    Friend WithEvents isMitavik50GSM As System.Windows.Forms.CheckBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
