<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Keys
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Keys))
        Me.readValueKey = New System.Windows.Forms.Button
        Me.inputValueKey = New System.Windows.Forms.Button
        Me.okEditKey = New System.Windows.Forms.Button
        Me.cancelEditKey = New System.Windows.Forms.Button
        Me.keysZone = New System.Windows.Forms.DataGridView
        Me.grpTypeKey = New System.Windows.Forms.GroupBox
        Me.typeKey_PointAccess = New System.Windows.Forms.RadioButton
        Me.typeKey_Control = New System.Windows.Forms.RadioButton
        Me.btnDelKey = New System.Windows.Forms.Button
        Me.newKey = New System.Windows.Forms.Button
        Me.changeKey = New System.Windows.Forms.Button
        Me.inputCodePortal = New System.Windows.Forms.Button
        Me.idKeyCodePortal = New System.Windows.Forms.TextBox
        Me.lbIdKeyCodePortal = New System.Windows.Forms.Label
        Me.codeKey = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DeviceType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NameDevice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.comment = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.valueKey = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.valueKeyPortal = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.keysZone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTypeKey.SuspendLayout()
        Me.SuspendLayout()
        '
        'readValueKey
        '
        Me.readValueKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.readValueKey.Location = New System.Drawing.Point(212, 303)
        Me.readValueKey.Name = "readValueKey"
        Me.readValueKey.Size = New System.Drawing.Size(80, 36)
        Me.readValueKey.TabIndex = 155
        Me.readValueKey.Text = "Прочитать"
        Me.readValueKey.UseVisualStyleBackColor = True
        Me.readValueKey.Visible = False
        '
        'inputValueKey
        '
        Me.inputValueKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.inputValueKey.Location = New System.Drawing.Point(20, 303)
        Me.inputValueKey.Name = "inputValueKey"
        Me.inputValueKey.Size = New System.Drawing.Size(74, 36)
        Me.inputValueKey.TabIndex = 154
        Me.inputValueKey.Text = "Ввести"
        Me.inputValueKey.UseVisualStyleBackColor = True
        Me.inputValueKey.Visible = False
        '
        'okEditKey
        '
        Me.okEditKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.okEditKey.Enabled = False
        Me.okEditKey.Location = New System.Drawing.Point(437, 354)
        Me.okEditKey.Name = "okEditKey"
        Me.okEditKey.Size = New System.Drawing.Size(72, 36)
        Me.okEditKey.TabIndex = 152
        Me.okEditKey.Text = "Применить"
        Me.okEditKey.UseVisualStyleBackColor = True
        '
        'cancelEditKey
        '
        Me.cancelEditKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cancelEditKey.Enabled = False
        Me.cancelEditKey.Location = New System.Drawing.Point(356, 354)
        Me.cancelEditKey.Name = "cancelEditKey"
        Me.cancelEditKey.Size = New System.Drawing.Size(74, 36)
        Me.cancelEditKey.TabIndex = 151
        Me.cancelEditKey.Text = "Отменить"
        Me.cancelEditKey.UseVisualStyleBackColor = True
        '
        'keysZone
        '
        Me.keysZone.AllowUserToAddRows = False
        Me.keysZone.AllowUserToResizeRows = False
        Me.keysZone.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.keysZone.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.keysZone.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.keysZone.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.keysZone.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.keysZone.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codeKey, Me.DataGridViewTextBoxColumn1, Me.DeviceType, Me.NameDevice, Me.comment, Me.valueKey, Me.valueKeyPortal})
        Me.keysZone.Location = New System.Drawing.Point(20, 20)
        Me.keysZone.MultiSelect = False
        Me.keysZone.Name = "keysZone"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.keysZone.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.keysZone.RowHeadersVisible = False
        Me.keysZone.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.keysZone.Size = New System.Drawing.Size(569, 207)
        Me.keysZone.TabIndex = 149
        '
        'grpTypeKey
        '
        Me.grpTypeKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpTypeKey.Controls.Add(Me.typeKey_PointAccess)
        Me.grpTypeKey.Controls.Add(Me.typeKey_Control)
        Me.grpTypeKey.Location = New System.Drawing.Point(20, 236)
        Me.grpTypeKey.Name = "grpTypeKey"
        Me.grpTypeKey.Size = New System.Drawing.Size(296, 55)
        Me.grpTypeKey.TabIndex = 157
        Me.grpTypeKey.TabStop = False
        Me.grpTypeKey.Text = "Выберите тип ключа"
        Me.grpTypeKey.Visible = False
        '
        'typeKey_PointAccess
        '
        Me.typeKey_PointAccess.AutoSize = True
        Me.typeKey_PointAccess.Location = New System.Drawing.Point(154, 22)
        Me.typeKey_PointAccess.Name = "typeKey_PointAccess"
        Me.typeKey_PointAccess.Size = New System.Drawing.Size(93, 17)
        Me.typeKey_PointAccess.TabIndex = 1
        Me.typeKey_PointAccess.Text = "ключ доступа"
        Me.typeKey_PointAccess.UseVisualStyleBackColor = True
        '
        'typeKey_Control
        '
        Me.typeKey_Control.AutoSize = True
        Me.typeKey_Control.Checked = True
        Me.typeKey_Control.Location = New System.Drawing.Point(11, 22)
        Me.typeKey_Control.Name = "typeKey_Control"
        Me.typeKey_Control.Size = New System.Drawing.Size(112, 17)
        Me.typeKey_Control.TabIndex = 0
        Me.typeKey_Control.TabStop = True
        Me.typeKey_Control.Text = "ключ управления"
        Me.typeKey_Control.UseVisualStyleBackColor = True
        '
        'btnDelKey
        '
        Me.btnDelKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelKey.Location = New System.Drawing.Point(515, 354)
        Me.btnDelKey.Name = "btnDelKey"
        Me.btnDelKey.Size = New System.Drawing.Size(74, 36)
        Me.btnDelKey.TabIndex = 158
        Me.btnDelKey.Text = "Удалить ключ"
        Me.btnDelKey.UseVisualStyleBackColor = True
        '
        'newKey
        '
        Me.newKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.newKey.Location = New System.Drawing.Point(20, 353)
        Me.newKey.Name = "newKey"
        Me.newKey.Size = New System.Drawing.Size(74, 37)
        Me.newKey.TabIndex = 159
        Me.newKey.Text = "Новый"
        Me.newKey.UseVisualStyleBackColor = True
        '
        'changeKey
        '
        Me.changeKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.changeKey.Location = New System.Drawing.Point(100, 353)
        Me.changeKey.Name = "changeKey"
        Me.changeKey.Size = New System.Drawing.Size(80, 37)
        Me.changeKey.TabIndex = 160
        Me.changeKey.Text = "Изменить"
        Me.changeKey.UseVisualStyleBackColor = True
        '
        'inputCodePortal
        '
        Me.inputCodePortal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.inputCodePortal.Location = New System.Drawing.Point(100, 303)
        Me.inputCodePortal.Name = "inputCodePortal"
        Me.inputCodePortal.Size = New System.Drawing.Size(80, 36)
        Me.inputCodePortal.TabIndex = 162
        Me.inputCodePortal.Text = "Ввести (код-портал)"
        Me.inputCodePortal.UseVisualStyleBackColor = True
        Me.inputCodePortal.Visible = False
        '
        'idKeyCodePortal
        '
        Me.idKeyCodePortal.Location = New System.Drawing.Point(459, 265)
        Me.idKeyCodePortal.Name = "idKeyCodePortal"
        Me.idKeyCodePortal.ReadOnly = True
        Me.idKeyCodePortal.Size = New System.Drawing.Size(111, 20)
        Me.idKeyCodePortal.TabIndex = 164
        Me.idKeyCodePortal.Visible = False
        '
        'lbIdKeyCodePortal
        '
        Me.lbIdKeyCodePortal.AutoSize = True
        Me.lbIdKeyCodePortal.Location = New System.Drawing.Point(458, 244)
        Me.lbIdKeyCodePortal.Name = "lbIdKeyCodePortal"
        Me.lbIdKeyCodePortal.Size = New System.Drawing.Size(114, 13)
        Me.lbIdKeyCodePortal.TabIndex = 165
        Me.lbIdKeyCodePortal.Text = "Текущий код-портал:"
        Me.lbIdKeyCodePortal.Visible = False
        '
        'codeKey
        '
        Me.codeKey.Frozen = True
        Me.codeKey.HeaderText = "Код Ключа"
        Me.codeKey.MinimumWidth = 50
        Me.codeKey.Name = "codeKey"
        Me.codeKey.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn1.HeaderText = "№"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 50
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.ToolTipText = "номер ключа в приборе"
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DeviceType
        '
        Me.DeviceType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DeviceType.DefaultCellStyle = DataGridViewCellStyle3
        Me.DeviceType.FillWeight = 60.0!
        Me.DeviceType.Frozen = True
        Me.DeviceType.HeaderText = "Номер ключа в приборе"
        Me.DeviceType.MinimumWidth = 80
        Me.DeviceType.Name = "DeviceType"
        Me.DeviceType.ReadOnly = True
        Me.DeviceType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DeviceType.ToolTipText = "номер ключа в приборе"
        '
        'NameDevice
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.NameDevice.DefaultCellStyle = DataGridViewCellStyle4
        Me.NameDevice.HeaderText = "Собственник"
        Me.NameDevice.MaxInputLength = 50
        Me.NameDevice.MinimumWidth = 150
        Me.NameDevice.Name = "NameDevice"
        Me.NameDevice.ReadOnly = True
        Me.NameDevice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NameDevice.ToolTipText = "Владелец ключа"
        '
        'comment
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.comment.DefaultCellStyle = DataGridViewCellStyle7
        Me.comment.HeaderText = "Тип ключа"
        Me.comment.MinimumWidth = 100
        Me.comment.Name = "comment"
        Me.comment.ReadOnly = True
        Me.comment.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.comment.ToolTipText = "Тип ключа: ключ управления или доступа"
        '
        'valueKey
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.valueKey.DefaultCellStyle = DataGridViewCellStyle8
        Me.valueKey.HeaderText = "Код ключа"
        Me.valueKey.MaxInputLength = 12
        Me.valueKey.MinimumWidth = 70
        Me.valueKey.Name = "valueKey"
        Me.valueKey.ReadOnly = True
        Me.valueKey.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.valueKey.ToolTipText = "Код идентифицирующий ключ и хранящийся в нём"
        '
        'valueKeyPortal
        '
        Me.valueKeyPortal.HeaderText = "Код ключа (код-портал)"
        Me.valueKeyPortal.Name = "valueKeyPortal"
        Me.valueKeyPortal.ReadOnly = True
        Me.valueKeyPortal.Visible = False
        '
        'Keys
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(610, 409)
        Me.Controls.Add(Me.idKeyCodePortal)
        Me.Controls.Add(Me.lbIdKeyCodePortal)
        Me.Controls.Add(Me.inputCodePortal)
        Me.Controls.Add(Me.changeKey)
        Me.Controls.Add(Me.readValueKey)
        Me.Controls.Add(Me.newKey)
        Me.Controls.Add(Me.btnDelKey)
        Me.Controls.Add(Me.grpTypeKey)
        Me.Controls.Add(Me.inputValueKey)
        Me.Controls.Add(Me.okEditKey)
        Me.Controls.Add(Me.cancelEditKey)
        Me.Controls.Add(Me.keysZone)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Keys"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ключи"
        CType(Me.keysZone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTypeKey.ResumeLayout(False)
        Me.grpTypeKey.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents readValueKey As System.Windows.Forms.Button
    Friend WithEvents inputValueKey As System.Windows.Forms.Button
    Friend WithEvents okEditKey As System.Windows.Forms.Button
    Friend WithEvents cancelEditKey As System.Windows.Forms.Button
    Friend WithEvents keysZone As System.Windows.Forms.DataGridView
    Friend WithEvents grpTypeKey As System.Windows.Forms.GroupBox
    Friend WithEvents typeKey_PointAccess As System.Windows.Forms.RadioButton
    Friend WithEvents typeKey_Control As System.Windows.Forms.RadioButton
    Friend WithEvents btnDelKey As System.Windows.Forms.Button
    Friend WithEvents newKey As System.Windows.Forms.Button
    Friend WithEvents changeKey As System.Windows.Forms.Button
    Friend WithEvents inputCodePortal As System.Windows.Forms.Button
    Friend WithEvents idKeyCodePortal As System.Windows.Forms.TextBox
    Friend WithEvents lbIdKeyCodePortal As System.Windows.Forms.Label
    Friend WithEvents codeKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviceType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameDevice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valueKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valueKeyPortal As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
