<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class extParmTechnZon
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(extParmTechnZon))
        Me.btnDefault = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnChange = New System.Windows.Forms.Button()
        Me.lbRele = New System.Windows.Forms.Label()
        Me.lbSMS = New System.Windows.Forms.Label()
        Me.lbChb24hour = New System.Windows.Forms.Label()
        Me.lbChbFailVTS = New System.Windows.Forms.Label()
        Me.panelCtrlEnabled = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chb24hour = New System.Windows.Forms.CheckBox()
        Me.fixActiv = New System.Windows.Forms.CheckBox()
        Me.chbFailVTS = New System.Windows.Forms.CheckBox()
        Me.valueSMS = New System.Windows.Forms.TextBox()
        Me.numbersRele = New System.Windows.Forms.Label()
        Me.chbRele1 = New System.Windows.Forms.CheckBox()
        Me.chbRele2 = New System.Windows.Forms.CheckBox()
        Me.chbRele3 = New System.Windows.Forms.CheckBox()
        Me.lbFixActiv = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.panelCtrlEnabled.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDefault
        '
        Me.btnDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDefault.Location = New System.Drawing.Point(273, 279)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(97, 36)
        Me.btnDefault.TabIndex = 129
        Me.btnDefault.Text = "Исходные значения"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Enabled = False
        Me.btnOk.Location = New System.Drawing.Point(173, 279)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 36)
        Me.btnOk.TabIndex = 128
        Me.btnOk.Text = "Применить"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Enabled = False
        Me.btnCancel.Location = New System.Drawing.Point(93, 279)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(74, 36)
        Me.btnCancel.TabIndex = 127
        Me.btnCancel.Text = "Отменить"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnChange
        '
        Me.btnChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnChange.Location = New System.Drawing.Point(14, 279)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(74, 36)
        Me.btnChange.TabIndex = 126
        Me.btnChange.Text = "Изменить (добавить)"
        Me.btnChange.UseVisualStyleBackColor = True
        '
        'lbRele
        '
        Me.lbRele.AutoSize = True
        Me.lbRele.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lbRele.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbRele.Location = New System.Drawing.Point(26, 229)
        Me.lbRele.Name = "lbRele"
        Me.lbRele.Size = New System.Drawing.Size(183, 13)
        Me.lbRele.TabIndex = 195
        Me.lbRele.Text = "Назначение на реле ( Реле 1, 2, 3 )"
        '
        'lbSMS
        '
        Me.lbSMS.AutoSize = True
        Me.lbSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbSMS.Location = New System.Drawing.Point(26, 181)
        Me.lbSMS.Name = "lbSMS"
        Me.lbSMS.Size = New System.Drawing.Size(36, 13)
        Me.lbSMS.TabIndex = 194
        Me.lbSMS.Text = "SMS :"
        '
        'lbChb24hour
        '
        Me.lbChb24hour.AutoSize = True
        Me.lbChb24hour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbChb24hour.Location = New System.Drawing.Point(14, 18)
        Me.lbChb24hour.Name = "lbChb24hour"
        Me.lbChb24hour.Size = New System.Drawing.Size(144, 13)
        Me.lbChb24hour.TabIndex = 204
        Me.lbChb24hour.Text = "Тактика ""Круглосуточный"""
        '
        'lbChbFailVTS
        '
        Me.lbChbFailVTS.AutoSize = True
        Me.lbChbFailVTS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbChbFailVTS.Location = New System.Drawing.Point(14, 63)
        Me.lbChbFailVTS.Name = "lbChbFailVTS"
        Me.lbChbFailVTS.Size = New System.Drawing.Size(168, 13)
        Me.lbChbFailVTS.TabIndex = 205
        Me.lbChbFailVTS.Text = "Тактика  ""Неисправность ВТС"""
        '
        'panelCtrlEnabled
        '
        Me.panelCtrlEnabled.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.panelCtrlEnabled.Controls.Add(Me.Label1)
        Me.panelCtrlEnabled.Controls.Add(Me.GroupBox2)
        Me.panelCtrlEnabled.Controls.Add(Me.valueSMS)
        Me.panelCtrlEnabled.Enabled = False
        Me.panelCtrlEnabled.Location = New System.Drawing.Point(256, 7)
        Me.panelCtrlEnabled.Name = "panelCtrlEnabled"
        Me.panelCtrlEnabled.Size = New System.Drawing.Size(124, 196)
        Me.panelCtrlEnabled.TabIndex = 206
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 141)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 13)
        Me.Label1.TabIndex = 204
        Me.Label1.Text = "________________"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox2.Controls.Add(Me.chb24hour)
        Me.GroupBox2.Controls.Add(Me.fixActiv)
        Me.GroupBox2.Controls.Add(Me.chbFailVTS)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(99, 134)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'chb24hour
        '
        Me.chb24hour.AutoSize = True
        Me.chb24hour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chb24hour.Location = New System.Drawing.Point(43, 17)
        Me.chb24hour.Name = "chb24hour"
        Me.chb24hour.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chb24hour.Size = New System.Drawing.Size(15, 14)
        Me.chb24hour.TabIndex = 192
        Me.chb24hour.UseVisualStyleBackColor = True
        '
        'fixActiv
        '
        Me.fixActiv.AutoSize = True
        Me.fixActiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.fixActiv.Location = New System.Drawing.Point(43, 107)
        Me.fixActiv.Name = "fixActiv"
        Me.fixActiv.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.fixActiv.Size = New System.Drawing.Size(15, 14)
        Me.fixActiv.TabIndex = 203
        Me.fixActiv.UseVisualStyleBackColor = True
        '
        'chbFailVTS
        '
        Me.chbFailVTS.AutoSize = True
        Me.chbFailVTS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chbFailVTS.Location = New System.Drawing.Point(43, 62)
        Me.chbFailVTS.Name = "chbFailVTS"
        Me.chbFailVTS.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbFailVTS.Size = New System.Drawing.Size(15, 14)
        Me.chbFailVTS.TabIndex = 193
        Me.chbFailVTS.UseVisualStyleBackColor = True
        '
        'valueSMS
        '
        Me.valueSMS.BackColor = System.Drawing.SystemColors.Menu
        Me.valueSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.valueSMS.Location = New System.Drawing.Point(15, 171)
        Me.valueSMS.MaxLength = 15
        Me.valueSMS.Name = "valueSMS"
        Me.valueSMS.Size = New System.Drawing.Size(97, 20)
        Me.valueSMS.TabIndex = 196
        '
        'numbersRele
        '
        Me.numbersRele.AutoSize = True
        Me.numbersRele.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.numbersRele.Location = New System.Drawing.Point(274, 213)
        Me.numbersRele.Name = "numbersRele"
        Me.numbersRele.Size = New System.Drawing.Size(100, 13)
        Me.numbersRele.TabIndex = 202
        Me.numbersRele.Text = "1             2           3 "
        '
        'chbRele1
        '
        Me.chbRele1.AutoSize = True
        Me.chbRele1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.chbRele1.Enabled = False
        Me.chbRele1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chbRele1.Location = New System.Drawing.Point(274, 229)
        Me.chbRele1.Name = "chbRele1"
        Me.chbRele1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbRele1.Size = New System.Drawing.Size(15, 14)
        Me.chbRele1.TabIndex = 199
        Me.chbRele1.UseVisualStyleBackColor = False
        '
        'chbRele2
        '
        Me.chbRele2.AutoSize = True
        Me.chbRele2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.chbRele2.Enabled = False
        Me.chbRele2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chbRele2.Location = New System.Drawing.Point(318, 229)
        Me.chbRele2.Name = "chbRele2"
        Me.chbRele2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbRele2.Size = New System.Drawing.Size(15, 14)
        Me.chbRele2.TabIndex = 201
        Me.chbRele2.UseVisualStyleBackColor = False
        '
        'chbRele3
        '
        Me.chbRele3.AutoSize = True
        Me.chbRele3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.chbRele3.Enabled = False
        Me.chbRele3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chbRele3.Location = New System.Drawing.Point(359, 229)
        Me.chbRele3.Name = "chbRele3"
        Me.chbRele3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbRele3.Size = New System.Drawing.Size(15, 14)
        Me.chbRele3.TabIndex = 200
        Me.chbRele3.UseVisualStyleBackColor = False
        '
        'lbFixActiv
        '
        Me.lbFixActiv.AutoSize = True
        Me.lbFixActiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbFixActiv.Location = New System.Drawing.Point(14, 109)
        Me.lbFixActiv.Name = "lbFixActiv"
        Me.lbFixActiv.Size = New System.Drawing.Size(191, 13)
        Me.lbFixActiv.TabIndex = 208
        Me.lbFixActiv.Text = "Тактика ""Фиксация срабатывания"""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 148)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(223, 13)
        Me.Label2.TabIndex = 209
        Me.Label2.Text = "____________________________________"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox1.Controls.Add(Me.lbChb24hour)
        Me.GroupBox1.Controls.Add(Me.lbFixActiv)
        Me.GroupBox1.Controls.Add(Me.lbChbFailVTS)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(236, 134)
        Me.GroupBox1.TabIndex = 210
        Me.GroupBox1.TabStop = False
        '
        'extParmTechnZon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(385, 327)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbSMS)
        Me.Controls.Add(Me.panelCtrlEnabled)
        Me.Controls.Add(Me.numbersRele)
        Me.Controls.Add(Me.btnDefault)
        Me.Controls.Add(Me.chbRele1)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.chbRele2)
        Me.Controls.Add(Me.lbRele)
        Me.Controls.Add(Me.chbRele3)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnChange)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "extParmTechnZon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Дополнительные параметры технологической зоны:"
        Me.panelCtrlEnabled.ResumeLayout(False)
        Me.panelCtrlEnabled.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents lbRele As System.Windows.Forms.Label
    Friend WithEvents lbSMS As System.Windows.Forms.Label
    Friend WithEvents lbChb24hour As System.Windows.Forms.Label
    Friend WithEvents lbChbFailVTS As System.Windows.Forms.Label
    Friend WithEvents panelCtrlEnabled As System.Windows.Forms.Panel
    Friend WithEvents valueSMS As System.Windows.Forms.TextBox
    Friend WithEvents numbersRele As System.Windows.Forms.Label
    Friend WithEvents chbRele1 As System.Windows.Forms.CheckBox
    Friend WithEvents chbRele2 As System.Windows.Forms.CheckBox
    Friend WithEvents chbRele3 As System.Windows.Forms.CheckBox
    Friend WithEvents chbFailVTS As System.Windows.Forms.CheckBox
    Friend WithEvents chb24hour As System.Windows.Forms.CheckBox
    Friend WithEvents lbFixActiv As System.Windows.Forms.Label
    Friend WithEvents fixActiv As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
