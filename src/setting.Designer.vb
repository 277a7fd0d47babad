<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class setting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(setting))
        Me.lbIsColumnParametrs = New System.Windows.Forms.Label
        Me.chbIsColmnParmtrs = New System.Windows.Forms.CheckBox
        Me.btnOkSetting = New System.Windows.Forms.Button
        Me.cbAllTablesAlwaysVisible = New System.Windows.Forms.CheckBox
        Me.lbAllTablesAlwaysVisible = New System.Windows.Forms.Label
        Me.cbAllTablesAlwaysVisibleHz = New System.Windows.Forms.CheckBox
        Me.lbAllTablesAlwaysVisibleHz = New System.Windows.Forms.Label
        Me.lbResetZoneToRele = New System.Windows.Forms.Label
        Me.cbResetZoneToRele = New System.Windows.Forms.CheckBox
        Me.btnSetWatch = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.chbIsColmnNames = New System.Windows.Forms.CheckBox
        Me.lbIsColumnNames = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbIsColumnParametrs
        '
        Me.lbIsColumnParametrs.AutoSize = True
        Me.lbIsColumnParametrs.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lbIsColumnParametrs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbIsColumnParametrs.Location = New System.Drawing.Point(12, 25)
        Me.lbIsColumnParametrs.Name = "lbIsColumnParametrs"
        Me.lbIsColumnParametrs.Size = New System.Drawing.Size(256, 13)
        Me.lbIsColumnParametrs.TabIndex = 153
        Me.lbIsColumnParametrs.Text = "Выводить столбец ""Параметры"" в таблице Зоны"
        '
        'chbIsColmnParmtrs
        '
        Me.chbIsColmnParmtrs.AutoSize = True
        Me.chbIsColmnParmtrs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chbIsColmnParmtrs.Location = New System.Drawing.Point(407, 25)
        Me.chbIsColmnParmtrs.Name = "chbIsColmnParmtrs"
        Me.chbIsColmnParmtrs.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbIsColmnParmtrs.Size = New System.Drawing.Size(15, 14)
        Me.chbIsColmnParmtrs.TabIndex = 193
        Me.chbIsColmnParmtrs.UseVisualStyleBackColor = True
        '
        'btnOkSetting
        '
        Me.btnOkSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOkSetting.Location = New System.Drawing.Point(347, 352)
        Me.btnOkSetting.Name = "btnOkSetting"
        Me.btnOkSetting.Size = New System.Drawing.Size(75, 36)
        Me.btnOkSetting.TabIndex = 194
        Me.btnOkSetting.Text = "Применить"
        Me.btnOkSetting.UseVisualStyleBackColor = True
        '
        'cbAllTablesAlwaysVisible
        '
        Me.cbAllTablesAlwaysVisible.AutoSize = True
        Me.cbAllTablesAlwaysVisible.Checked = True
        Me.cbAllTablesAlwaysVisible.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbAllTablesAlwaysVisible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cbAllTablesAlwaysVisible.Location = New System.Drawing.Point(407, 62)
        Me.cbAllTablesAlwaysVisible.Name = "cbAllTablesAlwaysVisible"
        Me.cbAllTablesAlwaysVisible.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cbAllTablesAlwaysVisible.Size = New System.Drawing.Size(15, 14)
        Me.cbAllTablesAlwaysVisible.TabIndex = 196
        Me.cbAllTablesAlwaysVisible.UseVisualStyleBackColor = True
        '
        'lbAllTablesAlwaysVisible
        '
        Me.lbAllTablesAlwaysVisible.AutoSize = True
        Me.lbAllTablesAlwaysVisible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbAllTablesAlwaysVisible.Location = New System.Drawing.Point(12, 62)
        Me.lbAllTablesAlwaysVisible.Name = "lbAllTablesAlwaysVisible"
        Me.lbAllTablesAlwaysVisible.Size = New System.Drawing.Size(238, 13)
        Me.lbAllTablesAlwaysVisible.TabIndex = 195
        Me.lbAllTablesAlwaysVisible.Text = "Таблицы всегда видны (по высоте) на форме"
        '
        'cbAllTablesAlwaysVisibleHz
        '
        Me.cbAllTablesAlwaysVisibleHz.AutoSize = True
        Me.cbAllTablesAlwaysVisibleHz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cbAllTablesAlwaysVisibleHz.Location = New System.Drawing.Point(407, 107)
        Me.cbAllTablesAlwaysVisibleHz.Name = "cbAllTablesAlwaysVisibleHz"
        Me.cbAllTablesAlwaysVisibleHz.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cbAllTablesAlwaysVisibleHz.Size = New System.Drawing.Size(15, 14)
        Me.cbAllTablesAlwaysVisibleHz.TabIndex = 198
        Me.cbAllTablesAlwaysVisibleHz.UseVisualStyleBackColor = True
        '
        'lbAllTablesAlwaysVisibleHz
        '
        Me.lbAllTablesAlwaysVisibleHz.AutoSize = True
        Me.lbAllTablesAlwaysVisibleHz.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lbAllTablesAlwaysVisibleHz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbAllTablesAlwaysVisibleHz.Location = New System.Drawing.Point(12, 108)
        Me.lbAllTablesAlwaysVisibleHz.Name = "lbAllTablesAlwaysVisibleHz"
        Me.lbAllTablesAlwaysVisibleHz.Size = New System.Drawing.Size(239, 13)
        Me.lbAllTablesAlwaysVisibleHz.TabIndex = 197
        Me.lbAllTablesAlwaysVisibleHz.Text = "Таблицы всегда видны (по ширине) на форме"
        '
        'lbResetZoneToRele
        '
        Me.lbResetZoneToRele.AutoSize = True
        Me.lbResetZoneToRele.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbResetZoneToRele.Location = New System.Drawing.Point(12, 155)
        Me.lbResetZoneToRele.Name = "lbResetZoneToRele"
        Me.lbResetZoneToRele.Size = New System.Drawing.Size(376, 13)
        Me.lbResetZoneToRele.TabIndex = 199
        Me.lbResetZoneToRele.Text = "Сбрасывать привязку зон к реле, при смене типа зоны (для дубль реле)"
        '
        'cbResetZoneToRele
        '
        Me.cbResetZoneToRele.AutoSize = True
        Me.cbResetZoneToRele.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cbResetZoneToRele.Location = New System.Drawing.Point(407, 155)
        Me.cbResetZoneToRele.Name = "cbResetZoneToRele"
        Me.cbResetZoneToRele.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cbResetZoneToRele.Size = New System.Drawing.Size(15, 14)
        Me.cbResetZoneToRele.TabIndex = 200
        Me.cbResetZoneToRele.UseVisualStyleBackColor = True
        '
        'btnSetWatch
        '
        Me.btnSetWatch.Location = New System.Drawing.Point(15, 352)
        Me.btnSetWatch.Name = "btnSetWatch"
        Me.btnSetWatch.Size = New System.Drawing.Size(134, 36)
        Me.btnSetWatch.TabIndex = 201
        Me.btnSetWatch.Text = "Установка времени"
        Me.btnSetWatch.UseVisualStyleBackColor = True
        Me.btnSetWatch.Visible = False
        '
        'chbIsColmnNames
        '
        Me.chbIsColmnNames.AutoSize = True
        Me.chbIsColmnNames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chbIsColmnNames.Location = New System.Drawing.Point(408, 193)
        Me.chbIsColmnNames.Name = "chbIsColmnNames"
        Me.chbIsColmnNames.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chbIsColmnNames.Size = New System.Drawing.Size(15, 14)
        Me.chbIsColmnNames.TabIndex = 203
        Me.chbIsColmnNames.UseVisualStyleBackColor = True
        '
        'lbIsColumnNames
        '
        Me.lbIsColumnNames.AutoSize = True
        Me.lbIsColumnNames.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lbIsColumnNames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbIsColumnNames.Location = New System.Drawing.Point(13, 193)
        Me.lbIsColumnNames.Name = "lbIsColumnNames"
        Me.lbIsColumnNames.Size = New System.Drawing.Size(273, 13)
        Me.lbIsColumnNames.TabIndex = 202
        Me.lbIsColumnNames.Text = "Выводить столбец ""Наименование"" в таблице Зоны"
        '
        'setting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(436, 400)
        Me.Controls.Add(Me.chbIsColmnNames)
        Me.Controls.Add(Me.lbIsColumnNames)
        Me.Controls.Add(Me.btnSetWatch)
        Me.Controls.Add(Me.cbResetZoneToRele)
        Me.Controls.Add(Me.lbResetZoneToRele)
        Me.Controls.Add(Me.cbAllTablesAlwaysVisibleHz)
        Me.Controls.Add(Me.lbAllTablesAlwaysVisibleHz)
        Me.Controls.Add(Me.cbAllTablesAlwaysVisible)
        Me.Controls.Add(Me.lbAllTablesAlwaysVisible)
        Me.Controls.Add(Me.btnOkSetting)
        Me.Controls.Add(Me.chbIsColmnParmtrs)
        Me.Controls.Add(Me.lbIsColumnParametrs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "setting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Настройка программы"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbIsColumnParametrs As System.Windows.Forms.Label
    Friend WithEvents chbIsColmnParmtrs As System.Windows.Forms.CheckBox
    Friend WithEvents btnOkSetting As System.Windows.Forms.Button
    Friend WithEvents cbAllTablesAlwaysVisible As System.Windows.Forms.CheckBox
    Friend WithEvents lbAllTablesAlwaysVisible As System.Windows.Forms.Label
    Friend WithEvents cbAllTablesAlwaysVisibleHz As System.Windows.Forms.CheckBox
    Friend WithEvents lbAllTablesAlwaysVisibleHz As System.Windows.Forms.Label
    Friend WithEvents lbResetZoneToRele As System.Windows.Forms.Label
    Friend WithEvents cbResetZoneToRele As System.Windows.Forms.CheckBox
    Friend WithEvents btnSetWatch As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents chbIsColmnNames As System.Windows.Forms.CheckBox
    Friend WithEvents lbIsColumnNames As System.Windows.Forms.Label
End Class
