<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class extParmFireZon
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(extParmFireZon))
        Me.btnDefault = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnChange = New System.Windows.Forms.Button
        Me.line = New System.Windows.Forms.Label
        Me.lbRele = New System.Windows.Forms.Label
        Me.numbersRele = New System.Windows.Forms.Label
        Me.chbRele2 = New System.Windows.Forms.CheckBox
        Me.chbRele3 = New System.Windows.Forms.CheckBox
        Me.chbRele1 = New System.Windows.Forms.CheckBox
        Me.valueSMS = New System.Windows.Forms.TextBox
        Me.chb24hour = New System.Windows.Forms.CheckBox
        Me.chbAutoset = New System.Windows.Forms.CheckBox
        Me.tailBigJobPower = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbTailBigJobPower = New System.Windows.Forms.Label
        Me.lbChb24hour = New System.Windows.Forms.Label
        Me.lbChbAutoset = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.panelCtrlEnabled = New System.Windows.Forms.Panel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lbSMS = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.panelCtrlEnabled.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDefault
        '
        Me.btnDefault.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.btnDefault.Location = New System.Drawing.Point(311, 299)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(97, 36)
        Me.btnDefault.TabIndex = 110
        Me.btnDefault.Text = "Исходные значения"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.btnOk.Enabled = False
        Me.btnOk.Location = New System.Drawing.Point(184, 299)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 36)
        Me.btnOk.TabIndex = 109
        Me.btnOk.Text = "Применить"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.btnCancel.Enabled = False
        Me.btnCancel.Location = New System.Drawing.Point(102, 299)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(74, 36)
        Me.btnCancel.TabIndex = 108
        Me.btnCancel.Text = "Отменить"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnChange
        '
        Me.btnChange.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.btnChange.Location = New System.Drawing.Point(19, 299)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(74, 36)
        Me.btnChange.TabIndex = 107
        Me.btnChange.Text = "Изменить (добавить)"
        Me.btnChange.UseVisualStyleBackColor = True
        '
        'line
        '
        Me.line.AutoSize = True
        Me.line.Location = New System.Drawing.Point(13, 178)
        Me.line.Name = "line"
        Me.line.Size = New System.Drawing.Size(259, 13)
        Me.line.TabIndex = 156
        Me.line.Text = "__________________________________________"
        '
        'lbRele
        '
        Me.lbRele.AutoSize = True
        Me.lbRele.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lbRele.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbRele.Location = New System.Drawing.Point(22, 259)
        Me.lbRele.Name = "lbRele"
        Me.lbRele.Size = New System.Drawing.Size(183, 13)
        Me.lbRele.TabIndex = 150
        Me.lbRele.Text = "Назначение на реле ( Реле 1, 2, 3 )"
        '
        'numbersRele
        '
        Me.numbersRele.AutoSize = True
        Me.numbersRele.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.numbersRele.Location = New System.Drawing.Point(302, 245)
        Me.numbersRele.Name = "numbersRele"
        Me.numbersRele.Size = New System.Drawing.Size(100, 13)
        Me.numbersRele.TabIndex = 191
        Me.numbersRele.Text = "1             2           3 "
        '
        'chbRele2
        '
        Me.chbRele2.AutoSize = True
        Me.chbRele2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.chbRele2.Enabled = False
        Me.chbRele2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chbRele2.Location = New System.Drawing.Point(344, 260)
        Me.chbRele2.Name = "chbRele2"
        Me.chbRele2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbRele2.Size = New System.Drawing.Size(15, 14)
        Me.chbRele2.TabIndex = 190
        Me.chbRele2.UseVisualStyleBackColor = False
        '
        'chbRele3
        '
        Me.chbRele3.AutoSize = True
        Me.chbRele3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.chbRele3.Enabled = False
        Me.chbRele3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chbRele3.Location = New System.Drawing.Point(385, 260)
        Me.chbRele3.Name = "chbRele3"
        Me.chbRele3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbRele3.Size = New System.Drawing.Size(15, 14)
        Me.chbRele3.TabIndex = 189
        Me.chbRele3.UseVisualStyleBackColor = False
        '
        'chbRele1
        '
        Me.chbRele1.AutoSize = True
        Me.chbRele1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.chbRele1.Enabled = False
        Me.chbRele1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chbRele1.Location = New System.Drawing.Point(300, 260)
        Me.chbRele1.Name = "chbRele1"
        Me.chbRele1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbRele1.Size = New System.Drawing.Size(15, 14)
        Me.chbRele1.TabIndex = 188
        Me.chbRele1.UseVisualStyleBackColor = False
        '
        'valueSMS
        '
        Me.valueSMS.BackColor = System.Drawing.SystemColors.Control
        Me.valueSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.valueSMS.Location = New System.Drawing.Point(10, 199)
        Me.valueSMS.MaxLength = 15
        Me.valueSMS.Name = "valueSMS"
        Me.valueSMS.Size = New System.Drawing.Size(100, 20)
        Me.valueSMS.TabIndex = 153
        '
        'chb24hour
        '
        Me.chb24hour.AutoSize = True
        Me.chb24hour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chb24hour.Location = New System.Drawing.Point(47, 22)
        Me.chb24hour.Name = "chb24hour"
        Me.chb24hour.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chb24hour.Size = New System.Drawing.Size(15, 14)
        Me.chb24hour.TabIndex = 146
        Me.chb24hour.UseVisualStyleBackColor = True
        '
        'chbAutoset
        '
        Me.chbAutoset.AutoSize = True
        Me.chbAutoset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chbAutoset.Location = New System.Drawing.Point(47, 75)
        Me.chbAutoset.Name = "chbAutoset"
        Me.chbAutoset.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbAutoset.Size = New System.Drawing.Size(15, 14)
        Me.chbAutoset.TabIndex = 145
        Me.chbAutoset.UseVisualStyleBackColor = True
        '
        'tailBigJobPower
        '
        Me.tailBigJobPower.AutoSize = True
        Me.tailBigJobPower.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tailBigJobPower.Location = New System.Drawing.Point(47, 136)
        Me.tailBigJobPower.Name = "tailBigJobPower"
        Me.tailBigJobPower.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tailBigJobPower.Size = New System.Drawing.Size(15, 14)
        Me.tailBigJobPower.TabIndex = 147
        Me.tailBigJobPower.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 169)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 192
        Me.Label1.Text = "_________________"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox1.Controls.Add(Me.lbTailBigJobPower)
        Me.GroupBox1.Controls.Add(Me.lbChb24hour)
        Me.GroupBox1.Controls.Add(Me.lbChbAutoset)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(257, 158)
        Me.GroupBox1.TabIndex = 162
        Me.GroupBox1.TabStop = False
        '
        'lbTailBigJobPower
        '
        Me.lbTailBigJobPower.AutoSize = True
        Me.lbTailBigJobPower.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbTailBigJobPower.Location = New System.Drawing.Point(11, 137)
        Me.lbTailBigJobPower.Name = "lbTailBigJobPower"
        Me.lbTailBigJobPower.Size = New System.Drawing.Size(94, 13)
        Me.lbTailBigJobPower.TabIndex = 165
        Me.lbTailBigJobPower.Text = "Тактика ""ШПНС"""
        '
        'lbChb24hour
        '
        Me.lbChb24hour.AutoSize = True
        Me.lbChb24hour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbChb24hour.Location = New System.Drawing.Point(10, 23)
        Me.lbChb24hour.Name = "lbChb24hour"
        Me.lbChb24hour.Size = New System.Drawing.Size(143, 13)
        Me.lbChb24hour.TabIndex = 164
        Me.lbChb24hour.Text = "Тактика ""круглосуточный"""
        '
        'lbChbAutoset
        '
        Me.lbChbAutoset.AutoSize = True
        Me.lbChbAutoset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbChbAutoset.Location = New System.Drawing.Point(11, 76)
        Me.lbChbAutoset.Name = "lbChbAutoset"
        Me.lbChbAutoset.Size = New System.Drawing.Size(120, 13)
        Me.lbChbAutoset.TabIndex = 163
        Me.lbChbAutoset.Text = "Тактика ""автовзятие"""
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GroupBox2.Controls.Add(Me.chbAutoset)
        Me.GroupBox2.Controls.Add(Me.tailBigJobPower)
        Me.GroupBox2.Controls.Add(Me.chb24hour)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(105, 158)
        Me.GroupBox2.TabIndex = 163
        Me.GroupBox2.TabStop = False
        '
        'panelCtrlEnabled
        '
        Me.panelCtrlEnabled.Controls.Add(Me.GroupBox2)
        Me.panelCtrlEnabled.Controls.Add(Me.valueSMS)
        Me.panelCtrlEnabled.Controls.Add(Me.Label1)
        Me.panelCtrlEnabled.Enabled = False
        Me.panelCtrlEnabled.Location = New System.Drawing.Point(290, 9)
        Me.panelCtrlEnabled.Name = "panelCtrlEnabled"
        Me.panelCtrlEnabled.Size = New System.Drawing.Size(138, 233)
        Me.panelCtrlEnabled.TabIndex = 193
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.lbSMS)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 202)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(257, 28)
        Me.GroupBox3.TabIndex = 194
        Me.GroupBox3.TabStop = False
        '
        'lbSMS
        '
        Me.lbSMS.AutoSize = True
        Me.lbSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbSMS.Location = New System.Drawing.Point(13, 10)
        Me.lbSMS.Name = "lbSMS"
        Me.lbSMS.Size = New System.Drawing.Size(36, 13)
        Me.lbSMS.TabIndex = 150
        Me.lbSMS.Text = "SMS :"
        '
        'extParmFireZon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(432, 357)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.panelCtrlEnabled)
        Me.Controls.Add(Me.numbersRele)
        Me.Controls.Add(Me.chbRele2)
        Me.Controls.Add(Me.chbRele3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chbRele1)
        Me.Controls.Add(Me.line)
        Me.Controls.Add(Me.lbRele)
        Me.Controls.Add(Me.btnDefault)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnChange)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "extParmFireZon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Дополнительные параметры пожарной зоны:"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.panelCtrlEnabled.ResumeLayout(False)
        Me.panelCtrlEnabled.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents line As System.Windows.Forms.Label
    Friend WithEvents lbRele As System.Windows.Forms.Label
    Friend WithEvents valueSMS As System.Windows.Forms.TextBox
    Friend WithEvents chb24hour As System.Windows.Forms.CheckBox
    Friend WithEvents chbAutoset As System.Windows.Forms.CheckBox
    Friend WithEvents tailBigJobPower As System.Windows.Forms.CheckBox
    Friend WithEvents numbersRele As System.Windows.Forms.Label
    Friend WithEvents chbRele2 As System.Windows.Forms.CheckBox
    Friend WithEvents chbRele3 As System.Windows.Forms.CheckBox
    Friend WithEvents chbRele1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbTailBigJobPower As System.Windows.Forms.Label
    Friend WithEvents lbChb24hour As System.Windows.Forms.Label
    Friend WithEvents lbChbAutoset As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents panelCtrlEnabled As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lbSMS As System.Windows.Forms.Label
End Class
