Partial Class mainFormVS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainFormVS))
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tableAllDevices = New System.Windows.Forms.DataGridView()
        Me.codeDevice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeviceType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.NameDevice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numTelDevice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ВыходToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.КопияБДToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ВыборТактикиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.УправлениетепломToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.МинимальнаяВСПК2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ДачаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ДляДомаИОфисаВариант1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ДляДомаИОфисаВариант2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ОхранаОтПожараToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.НадежнаяОхранаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.НастройкаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuImagePro = New System.Windows.Forms.ToolStripMenuItem()
        Me.УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.КонфигурацияToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЧтениеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЗаписьКонфигурацииToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.КонтрольТемпературыToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЖурналСобытийToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ОПрограммеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.typeZone = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.numberZone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codeZone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnExtraZone = New System.Windows.Forms.Button()
        Me.commentTableZones = New System.Windows.Forms.Label()
        Me.nameZone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Parametr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Division = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sms = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KeysZone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ВидПрограммыToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ЗаписьПараметровToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЧтениеПараметровToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton4 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolTipNum1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnOkZone = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ВыходToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.КопияБДToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.btnNewChgDivsn = New System.Windows.Forms.Button()
        Me.btnCancelDivsn = New System.Windows.Forms.Button()
        Me.Group2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.commentDivisions = New System.Windows.Forms.Label()
        Me.Group3 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.btnOkDevice = New System.Windows.Forms.Button()
        Me.Group4 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.number = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnChgDevice = New System.Windows.Forms.Button()
        Me.numberTel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Group5 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Group1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.btnDelAllDevice = New System.Windows.Forms.Button()
        Me.Group6 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.newDevice = New System.Windows.Forms.Button()
        Me.ProlongationTelCall = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.btnExtraDevices = New System.Windows.Forms.Button()
        Me.Group7 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.lbDevices = New System.Windows.Forms.Label()
        Me.Group8 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.codeTelCall = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnDelDevice = New System.Windows.Forms.Button()
        Me.tableTel_GrpEvents = New System.Windows.Forms.DataGridView()
        Me.numZone = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.abonent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.onPult = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SplitHztDevZone = New System.Windows.Forms.SplitContainer()
        Me.SplitVtlDevice = New System.Windows.Forms.SplitContainer()
        Me.btnCancelDev = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.commentTypeRing = New System.Windows.Forms.Label()
        Me.comntValueGroupRing = New System.Windows.Forms.Label()
        Me.panelChangeTelCall = New System.Windows.Forms.Panel()
        Me.btnDelAllTelDev = New System.Windows.Forms.Button()
        Me.btnOkTelDev = New System.Windows.Forms.Button()
        Me.btnCancelTelDev = New System.Windows.Forms.Button()
        Me.btnChgTelDev = New System.Windows.Forms.Button()
        Me.btnExtraDev = New System.Windows.Forms.Button()
        Me.btnDelTelDev = New System.Windows.Forms.Button()
        Me.panelMoveTelCall = New System.Windows.Forms.Panel()
        Me.moveRecTelCall = New System.Windows.Forms.Button()
        Me.cancelMoveRecTelCall = New System.Windows.Forms.Button()
        Me.okMoveRecTelCall = New System.Windows.Forms.Button()
        Me.downRecTel = New System.Windows.Forms.Button()
        Me.upRecTel = New System.Windows.Forms.Button()
        Me.lbMainParamDev = New System.Windows.Forms.Label()
        Me.SplitVtlDivisionZones = New System.Windows.Forms.SplitContainer()
        Me.btnDelDivsn = New System.Windows.Forms.Button()
        Me.tableDivisions = New System.Windows.Forms.DataGridView()
        Me.codeDivis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numberDivision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeDivision = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.NameDivision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.keyDivision = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbDivisions = New System.Windows.Forms.Label()
        Me.btnOkDivsn = New System.Windows.Forms.Button()
        Me.btnKeysZone = New System.Windows.Forms.Button()
        Me.btnCancelZone = New System.Windows.Forms.Button()
        Me.btnNewChgZone = New System.Windows.Forms.Button()
        Me.lbZones = New System.Windows.Forms.Label()
        Me.tableZones = New System.Windows.Forms.DataGridView()
        CType(Me.tableAllDevices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.tableTel_GrpEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitHztDevZone.Panel1.SuspendLayout()
        Me.SplitHztDevZone.Panel2.SuspendLayout()
        Me.SplitHztDevZone.SuspendLayout()
        Me.SplitVtlDevice.Panel1.SuspendLayout()
        Me.SplitVtlDevice.Panel2.SuspendLayout()
        Me.SplitVtlDevice.SuspendLayout()
        Me.panelChangeTelCall.SuspendLayout()
        Me.panelMoveTelCall.SuspendLayout()
        Me.SplitVtlDivisionZones.Panel1.SuspendLayout()
        Me.SplitVtlDivisionZones.Panel2.SuspendLayout()
        Me.SplitVtlDivisionZones.SuspendLayout()
        CType(Me.tableDivisions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tableZones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tableAllDevices
        '
        Me.tableAllDevices.AllowUserToAddRows = False
        Me.tableAllDevices.AllowUserToOrderColumns = True
        Me.tableAllDevices.AllowUserToResizeRows = False
        Me.tableAllDevices.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tableAllDevices.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.tableAllDevices.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.tableAllDevices.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tableAllDevices.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.tableAllDevices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tableAllDevices.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codeDevice, Me.DataGridViewTextBoxColumn1, Me.DeviceType, Me.NameDevice, Me.numTelDevice, Me.comment})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tableAllDevices.DefaultCellStyle = DataGridViewCellStyle2
        Me.tableAllDevices.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.tableAllDevices.Location = New System.Drawing.Point(10, 33)
        Me.tableAllDevices.MultiSelect = False
        Me.tableAllDevices.Name = "tableAllDevices"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tableAllDevices.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.tableAllDevices.RowHeadersVisible = False
        Me.tableAllDevices.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.tableAllDevices.Size = New System.Drawing.Size(679, 141)
        Me.tableAllDevices.TabIndex = 24
        '
        'codeDevice
        '
        Me.codeDevice.Frozen = True
        Me.codeDevice.HeaderText = "кодПрибора"
        Me.codeDevice.Name = "codeDevice"
        Me.codeDevice.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn1.Frozen = True
        Me.DataGridViewTextBoxColumn1.HeaderText = "№"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 20
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.ToolTipText = "Порядковый номер"
        Me.DataGridViewTextBoxColumn1.Width = 20
        '
        'DeviceType
        '
        Me.DeviceType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DeviceType.DefaultCellStyle = DataGridViewCellStyle5
        Me.DeviceType.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.DeviceType.HeaderText = "Тип прибора"
        Me.DeviceType.Items.AddRange(New Object() {"MIRAVIO – ДОМ  GSM – В2", "MIRAVIO – ДОМ  GSM – В4", "MIRAVIO – ДОМ  GSM – В8"})
        Me.DeviceType.MinimumWidth = 120
        Me.DeviceType.Name = "DeviceType"
        Me.DeviceType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DeviceType.ToolTipText = "Тип прибора"
        Me.DeviceType.Width = 165
        '
        'NameDevice
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.NameDevice.DefaultCellStyle = DataGridViewCellStyle6
        Me.NameDevice.HeaderText = "Номер прибора"
        Me.NameDevice.MaxInputLength = 2
        Me.NameDevice.MinimumWidth = 120
        Me.NameDevice.Name = "NameDevice"
        Me.NameDevice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NameDevice.ToolTipText = "Наименование прибора, его номер, так как он будет произноситься при дозвоне на т" & _
            "елефон."
        '
        'numTelDevice
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.numTelDevice.DefaultCellStyle = DataGridViewCellStyle7
        Me.numTelDevice.HeaderText = "№ телефона прибора"
        Me.numTelDevice.MaxInputLength = 20
        Me.numTelDevice.MinimumWidth = 120
        Me.numTelDevice.Name = "numTelDevice"
        Me.numTelDevice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.numTelDevice.ToolTipText = "Номер телефона с префиксом"
        '
        'comment
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.comment.DefaultCellStyle = DataGridViewCellStyle8
        Me.comment.HeaderText = "Примечание"
        Me.comment.MaxInputLength = 250
        Me.comment.MinimumWidth = 120
        Me.comment.Name = "comment"
        Me.comment.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.comment.ToolTipText = "Пояснения к прибору"
        '
        'ВыходToolStripMenuItem
        '
        Me.ВыходToolStripMenuItem.BackColor = System.Drawing.Color.SkyBlue
        Me.ВыходToolStripMenuItem.Name = "ВыходToolStripMenuItem"
        Me.ВыходToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ВыходToolStripMenuItem.Text = "Выход"
        '
        'КопияБДToolStripMenuItem
        '
        Me.КопияБДToolStripMenuItem.BackColor = System.Drawing.Color.SkyBlue
        Me.КопияБДToolStripMenuItem.Name = "КопияБДToolStripMenuItem"
        Me.КопияБДToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.КопияБДToolStripMenuItem.Text = "Копия (резервирование) БД"
        Me.КопияБДToolStripMenuItem.Visible = False
        '
        'ФайлToolStripMenuItem
        '
        Me.ФайлToolStripMenuItem.BackColor = System.Drawing.Color.PowderBlue
        Me.ФайлToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.КопияБДToolStripMenuItem, Me.ВыходToolStripMenuItem})
        Me.ФайлToolStripMenuItem.Name = "ФайлToolStripMenuItem"
        Me.ФайлToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ФайлToolStripMenuItem.Text = "Файл"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.LightBlue
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ФайлToolStripMenuItem, Me.ВыборТактикиToolStripMenuItem, Me.НастройкаToolStripMenuItem, Me.КонфигурацияToolStripMenuItem, Me.КонтрольТемпературыToolStripMenuItem1, Me.ЖурналСобытийToolStripMenuItem, Me.ОПрограммеToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 25)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1282, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ВыборТактикиToolStripMenuItem
        '
        Me.ВыборТактикиToolStripMenuItem.BackColor = System.Drawing.Color.LightBlue
        Me.ВыборТактикиToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.УправлениетепломToolStripMenuItem, Me.МинимальнаяВСПК2ToolStripMenuItem, Me.ДачаToolStripMenuItem, Me.ДляДомаИОфисаВариант1ToolStripMenuItem, Me.ДляДомаИОфисаВариант2ToolStripMenuItem, Me.ОхранаОтПожараToolStripMenuItem, Me.НадежнаяОхранаToolStripMenuItem})
        Me.ВыборТактикиToolStripMenuItem.Name = "ВыборТактикиToolStripMenuItem"
        Me.ВыборТактикиToolStripMenuItem.Size = New System.Drawing.Size(101, 20)
        Me.ВыборТактикиToolStripMenuItem.Text = "Конфигурации"
        '
        'УправлениетепломToolStripMenuItem
        '
        Me.УправлениетепломToolStripMenuItem.BackColor = System.Drawing.Color.SkyBlue
        Me.УправлениетепломToolStripMenuItem.Name = "УправлениетепломToolStripMenuItem"
        Me.УправлениетепломToolStripMenuItem.Size = New System.Drawing.Size(437, 22)
        Me.УправлениетепломToolStripMenuItem.Text = "1) Управление теплом, контроль протечки"
        '
        'МинимальнаяВСПК2ToolStripMenuItem
        '
        Me.МинимальнаяВСПК2ToolStripMenuItem.BackColor = System.Drawing.Color.SkyBlue
        Me.МинимальнаяВСПК2ToolStripMenuItem.Name = "МинимальнаяВСПК2ToolStripMenuItem"
        Me.МинимальнаяВСПК2ToolStripMenuItem.Size = New System.Drawing.Size(437, 22)
        Me.МинимальнаяВСПК2ToolStripMenuItem.Text = "2) Минимальная. (MIRAVIO–ДОМ  GSM–В2)"
        '
        'ДачаToolStripMenuItem
        '
        Me.ДачаToolStripMenuItem.BackColor = System.Drawing.Color.SkyBlue
        Me.ДачаToolStripMenuItem.Name = "ДачаToolStripMenuItem"
        Me.ДачаToolStripMenuItem.Size = New System.Drawing.Size(437, 22)
        Me.ДачаToolStripMenuItem.Text = "3) Дача (MIRAVIO-ДОМ GSM–В4)"
        '
        'ДляДомаИОфисаВариант1ToolStripMenuItem
        '
        Me.ДляДомаИОфисаВариант1ToolStripMenuItem.BackColor = System.Drawing.Color.SkyBlue
        Me.ДляДомаИОфисаВариант1ToolStripMenuItem.Name = "ДляДомаИОфисаВариант1ToolStripMenuItem"
        Me.ДляДомаИОфисаВариант1ToolStripMenuItem.Size = New System.Drawing.Size(437, 22)
        Me.ДляДомаИОфисаВариант1ToolStripMenuItem.Text = "4) Для дома и офиса. Вариант 1"
        '
        'ДляДомаИОфисаВариант2ToolStripMenuItem
        '
        Me.ДляДомаИОфисаВариант2ToolStripMenuItem.BackColor = System.Drawing.Color.SkyBlue
        Me.ДляДомаИОфисаВариант2ToolStripMenuItem.Name = "ДляДомаИОфисаВариант2ToolStripMenuItem"
        Me.ДляДомаИОфисаВариант2ToolStripMenuItem.Size = New System.Drawing.Size(437, 22)
        Me.ДляДомаИОфисаВариант2ToolStripMenuItem.Text = "5) Для дома и офиса. Вариант 2. ( Кроме – MIRAVIO–ДОМ  GSM–В2)"
        '
        'ОхранаОтПожараToolStripMenuItem
        '
        Me.ОхранаОтПожараToolStripMenuItem.BackColor = System.Drawing.Color.SkyBlue
        Me.ОхранаОтПожараToolStripMenuItem.Name = "ОхранаОтПожараToolStripMenuItem"
        Me.ОхранаОтПожараToolStripMenuItem.Size = New System.Drawing.Size(437, 22)
        Me.ОхранаОтПожараToolStripMenuItem.Text = "6) Охрана от пожара"
        '
        'НадежнаяОхранаToolStripMenuItem
        '
        Me.НадежнаяОхранаToolStripMenuItem.BackColor = System.Drawing.Color.SkyBlue
        Me.НадежнаяОхранаToolStripMenuItem.Name = "НадежнаяОхранаToolStripMenuItem"
        Me.НадежнаяОхранаToolStripMenuItem.Size = New System.Drawing.Size(437, 22)
        Me.НадежнаяОхранаToolStripMenuItem.Text = "7) Надежная охрана"
        '
        'НастройкаToolStripMenuItem
        '
        Me.НастройкаToolStripMenuItem.BackColor = System.Drawing.Color.PowderBlue
        Me.НастройкаToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuImagePro, Me.УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem})
        Me.НастройкаToolStripMenuItem.Name = "НастройкаToolStripMenuItem"
        Me.НастройкаToolStripMenuItem.Size = New System.Drawing.Size(78, 20)
        Me.НастройкаToolStripMenuItem.Text = "Настройка"
        '
        'menuImagePro
        '
        Me.menuImagePro.BackColor = System.Drawing.Color.SkyBlue
        Me.menuImagePro.Name = "menuImagePro"
        Me.menuImagePro.Size = New System.Drawing.Size(328, 22)
        Me.menuImagePro.Text = "Вид программы"
        '
        'УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem
        '
        Me.УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem.BackColor = System.Drawing.Color.SkyBlue
        Me.УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem.Name = "УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem"
        Me.УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem.Size = New System.Drawing.Size(328, 22)
        Me.УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem.Text = "Установка часов реального времени прибора"
        '
        'КонфигурацияToolStripMenuItem
        '
        Me.КонфигурацияToolStripMenuItem.BackColor = System.Drawing.Color.LightBlue
        Me.КонфигурацияToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ЧтениеToolStripMenuItem, Me.ЗаписьКонфигурацииToolStripMenuItem})
        Me.КонфигурацияToolStripMenuItem.Name = "КонфигурацияToolStripMenuItem"
        Me.КонфигурацияToolStripMenuItem.Size = New System.Drawing.Size(134, 20)
        Me.КонфигурацияToolStripMenuItem.Text = "Параметры прибора"
        '
        'ЧтениеToolStripMenuItem
        '
        Me.ЧтениеToolStripMenuItem.BackColor = System.Drawing.Color.SkyBlue
        Me.ЧтениеToolStripMenuItem.Name = "ЧтениеToolStripMenuItem"
        Me.ЧтениеToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ЧтениеToolStripMenuItem.Text = "Чтение параметров"
        '
        'ЗаписьКонфигурацииToolStripMenuItem
        '
        Me.ЗаписьКонфигурацииToolStripMenuItem.BackColor = System.Drawing.Color.SkyBlue
        Me.ЗаписьКонфигурацииToolStripMenuItem.Name = "ЗаписьКонфигурацииToolStripMenuItem"
        Me.ЗаписьКонфигурацииToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ЗаписьКонфигурацииToolStripMenuItem.Text = "Запись параметров"
        '
        'КонтрольТемпературыToolStripMenuItem1
        '
        Me.КонтрольТемпературыToolStripMenuItem1.BackColor = System.Drawing.Color.PowderBlue
        Me.КонтрольТемпературыToolStripMenuItem1.Name = "КонтрольТемпературыToolStripMenuItem1"
        Me.КонтрольТемпературыToolStripMenuItem1.Size = New System.Drawing.Size(148, 20)
        Me.КонтрольТемпературыToolStripMenuItem1.Text = "Контроль температуры"
        '
        'ЖурналСобытийToolStripMenuItem
        '
        Me.ЖурналСобытийToolStripMenuItem.Name = "ЖурналСобытийToolStripMenuItem"
        Me.ЖурналСобытийToolStripMenuItem.Size = New System.Drawing.Size(114, 20)
        Me.ЖурналСобытийToolStripMenuItem.Text = "Журнал событий"
        '
        'ОПрограммеToolStripMenuItem
        '
        Me.ОПрограммеToolStripMenuItem.BackColor = System.Drawing.Color.LightBlue
        Me.ОПрограммеToolStripMenuItem.Name = "ОПрограммеToolStripMenuItem"
        Me.ОПрограммеToolStripMenuItem.Size = New System.Drawing.Size(94, 20)
        Me.ОПрограммеToolStripMenuItem.Text = "О программе"
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn6.HeaderText = "Примечание"
        Me.DataGridViewTextBoxColumn6.MinimumWidth = 120
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.ToolTipText = "Пояснения к прибору"
        Me.DataGridViewTextBoxColumn6.Width = 120
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn5.HeaderText = "№ телефона прибора"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 120
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.ToolTipText = "Номер телефона с префиксом"
        Me.DataGridViewTextBoxColumn5.Width = 120
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn4.HeaderText = "Наименование"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 120
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.ToolTipText = "Наименование прибора"
        Me.DataGridViewTextBoxColumn4.Width = 120
        '
        'typeZone
        '
        Me.typeZone.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.typeZone.DefaultCellStyle = DataGridViewCellStyle12
        Me.typeZone.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.typeZone.HeaderText = "Тип"
        Me.typeZone.MinimumWidth = 120
        Me.typeZone.Name = "typeZone"
        Me.typeZone.ReadOnly = True
        Me.typeZone.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.typeZone.ToolTipText = "Тип зоны"
        Me.typeZone.Width = 120
        '
        'numberZone
        '
        Me.numberZone.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.numberZone.DefaultCellStyle = DataGridViewCellStyle13
        Me.numberZone.HeaderText = "№"
        Me.numberZone.MinimumWidth = 20
        Me.numberZone.Name = "numberZone"
        Me.numberZone.ReadOnly = True
        Me.numberZone.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.numberZone.ToolTipText = "Порядковый номер"
        Me.numberZone.Width = 20
        '
        'codeZone
        '
        Me.codeZone.HeaderText = "Код зоны"
        Me.codeZone.Name = "codeZone"
        Me.codeZone.ReadOnly = True
        Me.codeZone.Visible = False
        '
        'btnExtraZone
        '
        Me.btnExtraZone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExtraZone.Location = New System.Drawing.Point(333, 357)
        Me.btnExtraZone.Name = "btnExtraZone"
        Me.btnExtraZone.Size = New System.Drawing.Size(101, 36)
        Me.btnExtraZone.TabIndex = 71
        Me.btnExtraZone.Text = "Дополнительно"
        Me.btnExtraZone.UseVisualStyleBackColor = True
        '
        'commentTableZones
        '
        Me.commentTableZones.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.commentTableZones.AutoSize = True
        Me.commentTableZones.Location = New System.Drawing.Point(7, 338)
        Me.commentTableZones.Name = "commentTableZones"
        Me.commentTableZones.Size = New System.Drawing.Size(358, 13)
        Me.commentTableZones.TabIndex = 38
        Me.commentTableZones.Text = "Типы зон: Охранная, Пожарная, Технологическая, Неиспользуемая "
        '
        'nameZone
        '
        Me.nameZone.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.nameZone.DefaultCellStyle = DataGridViewCellStyle14
        Me.nameZone.HeaderText = "Наименование "
        Me.nameZone.MaxInputLength = 100
        Me.nameZone.MinimumWidth = 120
        Me.nameZone.Name = "nameZone"
        Me.nameZone.ReadOnly = True
        Me.nameZone.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nameZone.ToolTipText = "Наименование зоны"
        Me.nameZone.Visible = False
        Me.nameZone.Width = 120
        '
        'Parametr
        '
        Me.Parametr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Parametr.DefaultCellStyle = DataGridViewCellStyle15
        Me.Parametr.HeaderText = "Параметры"
        Me.Parametr.MinimumWidth = 100
        Me.Parametr.Name = "Parametr"
        Me.Parametr.ReadOnly = True
        Me.Parametr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Parametr.ToolTipText = "Дополнительные параметры зоны - отображение только установленных тактик, значение" & _
            " текста СМС сообщение и значение реле"
        Me.Parametr.Visible = False
        '
        'Division
        '
        Me.Division.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Division.DefaultCellStyle = DataGridViewCellStyle16
        Me.Division.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.Division.HeaderText = "Раздел"
        Me.Division.MinimumWidth = 45
        Me.Division.Name = "Division"
        Me.Division.ReadOnly = True
        Me.Division.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Division.ToolTipText = "Номер раздела, в который входит зона (список номеров в один из которых может вой" & _
            "ти зона)"
        Me.Division.Width = 45
        '
        'DataGridViewComboBoxColumn1
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewComboBoxColumn1.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewComboBoxColumn1.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.DataGridViewComboBoxColumn1.HeaderText = "Прибор"
        Me.DataGridViewComboBoxColumn1.Items.AddRange(New Object() {"ВС-ПК2 GSM", "ВС-ПК4 GSM", "ВС-ПК8 GSM"})
        Me.DataGridViewComboBoxColumn1.MinimumWidth = 120
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn1.ToolTipText = "Тип прибора"
        Me.DataGridViewComboBoxColumn1.Width = 120
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn3.Frozen = True
        Me.DataGridViewTextBoxColumn3.HeaderText = "№"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 35
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.ToolTipText = "Порядковый номер"
        Me.DataGridViewTextBoxColumn3.Width = 35
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.Frozen = True
        Me.DataGridViewTextBoxColumn2.HeaderText = "кодПрибора"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Visible = False
        '
        'sms
        '
        Me.sms.HeaderText = "Текст SMS"
        Me.sms.MaxInputLength = 15
        Me.sms.Name = "sms"
        Me.sms.ReadOnly = True
        '
        'KeysZone
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.KeysZone.DefaultCellStyle = DataGridViewCellStyle19
        Me.KeysZone.HeaderText = "Ключи"
        Me.KeysZone.MinimumWidth = 35
        Me.KeysZone.Name = "KeysZone"
        Me.KeysZone.ReadOnly = True
        Me.KeysZone.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.KeysZone.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.KeysZone.ToolTipText = "Ключи зоны (номера ключей в приборе)"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.BackColor = System.Drawing.Color.SkyBlue
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(445, 22)
        Me.ToolStripMenuItem6.Text = "6) Охрана от пожара"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.BackColor = System.Drawing.Color.SkyBlue
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(445, 22)
        Me.ToolStripMenuItem5.Text = "5) Для дома и офиса. Вариант 2. ( Кроме -" & vbTab & "MIRAVIO – ДОМ  GSM – В2)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.BackColor = System.Drawing.Color.SkyBlue
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(445, 22)
        Me.ToolStripMenuItem4.Text = "4) Для дома и офиса. Вариант 1"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.BackColor = System.Drawing.Color.SkyBlue
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(445, 22)
        Me.ToolStripMenuItem3.Text = "3) Дача (MIRAVIO - ДОМ GSM - В4)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.BackColor = System.Drawing.Color.SkyBlue
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(445, 22)
        Me.ToolStripMenuItem2.Text = "2) Минимальная. (MIRAVIO – ДОМ  GSM – В2)"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.BackColor = System.Drawing.Color.SkyBlue
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(445, 22)
        Me.ToolStripMenuItem7.Text = "7) Надежная охрана"
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.BackColor = System.Drawing.SystemColors.HighlightText
        Me.ToolStripDropDownButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ВидПрограммыToolStripMenuItem, Me.УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem1})
        Me.ToolStripDropDownButton3.Image = CType(resources.GetObject("ToolStripDropDownButton3.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton3.Text = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.ToolTipText = "Настройка"
        '
        'ВидПрограммыToolStripMenuItem
        '
        Me.ВидПрограммыToolStripMenuItem.Name = "ВидПрограммыToolStripMenuItem"
        Me.ВидПрограммыToolStripMenuItem.Size = New System.Drawing.Size(328, 22)
        Me.ВидПрограммыToolStripMenuItem.Text = "Вид программы"
        '
        'УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem1
        '
        Me.УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem1.Name = "УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem1"
        Me.УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem1.Size = New System.Drawing.Size(328, 22)
        Me.УстановкаЧасовРеальногоВремениПрибораToolStripMenuItem1.Text = "Установка часов реального времени прибора"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.BackColor = System.Drawing.SystemColors.HighlightText
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.Text = "ToolStripButton5"
        Me.ToolStripButton5.ToolTipText = "Контроль температуры"
        '
        'ЗаписьПараметровToolStripMenuItem
        '
        Me.ЗаписьПараметровToolStripMenuItem.Name = "ЗаписьПараметровToolStripMenuItem"
        Me.ЗаписьПараметровToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ЗаписьПараметровToolStripMenuItem.Text = "Запись параметров"
        '
        'ЧтениеПараметровToolStripMenuItem
        '
        Me.ЧтениеПараметровToolStripMenuItem.Name = "ЧтениеПараметровToolStripMenuItem"
        Me.ЧтениеПараметровToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ЧтениеПараметровToolStripMenuItem.Text = "Чтение параметров"
        '
        'ToolStripDropDownButton4
        '
        Me.ToolStripDropDownButton4.BackColor = System.Drawing.SystemColors.HighlightText
        Me.ToolStripDropDownButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ЧтениеПараметровToolStripMenuItem, Me.ЗаписьПараметровToolStripMenuItem})
        Me.ToolStripDropDownButton4.Image = CType(resources.GetObject("ToolStripDropDownButton4.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton4.Name = "ToolStripDropDownButton4"
        Me.ToolStripDropDownButton4.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton4.Text = "ToolStripDropDownButton4"
        Me.ToolStripDropDownButton4.ToolTipText = "Параметры прибора"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.BackColor = System.Drawing.Color.SkyBlue
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(445, 22)
        Me.ToolStripMenuItem1.Text = "1) Управление теплом, контроль протечки"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.BackColor = System.Drawing.SystemColors.HighlightText
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton2.Text = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.ToolTipText = "Конфигурации"
        '
        'ToolTipNum1
        '
        Me.ToolTipNum1.ShowAlways = True
        Me.ToolTipNum1.UseFading = False
        '
        'btnOkZone
        '
        Me.btnOkZone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOkZone.Enabled = False
        Me.btnOkZone.Location = New System.Drawing.Point(166, 357)
        Me.btnOkZone.Name = "btnOkZone"
        Me.btnOkZone.Size = New System.Drawing.Size(75, 36)
        Me.btnOkZone.TabIndex = 69
        Me.btnOkZone.Text = "Применить"
        Me.ToolTipNum1.SetToolTip(Me.btnOkZone, "При смене охранного типа зоны на другой, сведения о ключах стираются!")
        Me.btnOkZone.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ВыходToolStripMenuItem1
        '
        Me.ВыходToolStripMenuItem1.Name = "ВыходToolStripMenuItem1"
        Me.ВыходToolStripMenuItem1.Size = New System.Drawing.Size(227, 22)
        Me.ВыходToolStripMenuItem1.Text = "Выход"
        '
        'КопияБДToolStripMenuItem1
        '
        Me.КопияБДToolStripMenuItem1.Name = "КопияБДToolStripMenuItem1"
        Me.КопияБДToolStripMenuItem1.Size = New System.Drawing.Size(227, 22)
        Me.КопияБДToolStripMenuItem1.Text = "Копия (резервирование) БД"
        Me.КопияБДToolStripMenuItem1.Visible = False
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.BackColor = System.Drawing.SystemColors.HighlightText
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.КопияБДToolStripMenuItem1, Me.ВыходToolStripMenuItem1})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton1.Text = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.ToolTipText = "Файл"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripDropDownButton2, Me.ToolStripDropDownButton3, Me.ToolStripDropDownButton4, Me.ToolStripButton5, Me.ToolStripButton6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1282, 25)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.BackColor = System.Drawing.SystemColors.HighlightText
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.Text = "ToolStripButton6"
        Me.ToolStripButton6.ToolTipText = "О программе"
        '
        'btnNewChgDivsn
        '
        Me.btnNewChgDivsn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNewChgDivsn.Location = New System.Drawing.Point(6, 197)
        Me.btnNewChgDivsn.Name = "btnNewChgDivsn"
        Me.btnNewChgDivsn.Size = New System.Drawing.Size(74, 36)
        Me.btnNewChgDivsn.TabIndex = 107
        Me.btnNewChgDivsn.Text = "Изменить (добавить)"
        Me.btnNewChgDivsn.UseVisualStyleBackColor = True
        '
        'btnCancelDivsn
        '
        Me.btnCancelDivsn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancelDivsn.Enabled = False
        Me.btnCancelDivsn.Location = New System.Drawing.Point(86, 197)
        Me.btnCancelDivsn.Name = "btnCancelDivsn"
        Me.btnCancelDivsn.Size = New System.Drawing.Size(74, 36)
        Me.btnCancelDivsn.TabIndex = 108
        Me.btnCancelDivsn.Text = "Отменить"
        Me.btnCancelDivsn.UseVisualStyleBackColor = True
        '
        'Group2
        '
        Me.Group2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Group2.DefaultCellStyle = DataGridViewCellStyle20
        Me.Group2.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.Group2.Frozen = True
        Me.Group2.HeaderText = "Гр.2"
        Me.Group2.Items.AddRange(New Object() {"S", "V", "W", "-"})
        Me.Group2.MinimumWidth = 39
        Me.Group2.Name = "Group2"
        Me.Group2.ReadOnly = True
        Me.Group2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Group2.ToolTipText = "Группа - «Тревожная»"
        Me.Group2.Width = 39
        '
        'commentDivisions
        '
        Me.commentDivisions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.commentDivisions.AutoSize = True
        Me.commentDivisions.Location = New System.Drawing.Point(5, 178)
        Me.commentDivisions.Name = "commentDivisions"
        Me.commentDivisions.Size = New System.Drawing.Size(435, 13)
        Me.commentDivisions.TabIndex = 106
        Me.commentDivisions.Text = "Типы разделов: Охранный, Охранный - Точка доступа, Пожарный, Технологический"
        '
        'Group3
        '
        Me.Group3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Group3.DefaultCellStyle = DataGridViewCellStyle21
        Me.Group3.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.Group3.Frozen = True
        Me.Group3.HeaderText = "Гр.3"
        Me.Group3.Items.AddRange(New Object() {"S", "V", "W", "-"})
        Me.Group3.MinimumWidth = 39
        Me.Group3.Name = "Group3"
        Me.Group3.ReadOnly = True
        Me.Group3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Group3.ToolTipText = "Группа - «Пожарная 1 »"
        Me.Group3.Width = 39
        '
        'btnOkDevice
        '
        Me.btnOkDevice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOkDevice.Enabled = False
        Me.btnOkDevice.Location = New System.Drawing.Point(244, 198)
        Me.btnOkDevice.Name = "btnOkDevice"
        Me.btnOkDevice.Size = New System.Drawing.Size(75, 35)
        Me.btnOkDevice.TabIndex = 28
        Me.btnOkDevice.Text = "Применить"
        Me.btnOkDevice.UseVisualStyleBackColor = True
        '
        'Group4
        '
        Me.Group4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Group4.DefaultCellStyle = DataGridViewCellStyle22
        Me.Group4.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.Group4.Frozen = True
        Me.Group4.HeaderText = "Гр.4"
        Me.Group4.Items.AddRange(New Object() {"S", "V", "W", "-"})
        Me.Group4.MinimumWidth = 39
        Me.Group4.Name = "Group4"
        Me.Group4.ReadOnly = True
        Me.Group4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Group4.ToolTipText = "Группа - «Пожарная 2 »"
        Me.Group4.Width = 39
        '
        'number
        '
        Me.number.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.number.DefaultCellStyle = DataGridViewCellStyle23
        Me.number.Frozen = True
        Me.number.HeaderText = "№"
        Me.number.MinimumWidth = 20
        Me.number.Name = "number"
        Me.number.ReadOnly = True
        Me.number.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.number.ToolTipText = "Порядковый номер"
        Me.number.Width = 20
        '
        'btnChgDevice
        '
        Me.btnChgDevice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnChgDevice.Location = New System.Drawing.Point(10, 197)
        Me.btnChgDevice.Name = "btnChgDevice"
        Me.btnChgDevice.Size = New System.Drawing.Size(74, 36)
        Me.btnChgDevice.TabIndex = 26
        Me.btnChgDevice.Text = "Изменить"
        Me.btnChgDevice.UseVisualStyleBackColor = True
        '
        'numberTel
        '
        Me.numberTel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.NullValue = Nothing
        Me.numberTel.DefaultCellStyle = DataGridViewCellStyle24
        Me.numberTel.Frozen = True
        Me.numberTel.HeaderText = "Номер телефона"
        Me.numberTel.MaxInputLength = 20
        Me.numberTel.MinimumWidth = 100
        Me.numberTel.Name = "numberTel"
        Me.numberTel.ReadOnly = True
        Me.numberTel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.numberTel.ToolTipText = "Номер телефона с префиксом "
        '
        'Group5
        '
        Me.Group5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Group5.DefaultCellStyle = DataGridViewCellStyle25
        Me.Group5.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.Group5.Frozen = True
        Me.Group5.HeaderText = "Гр.5"
        Me.Group5.Items.AddRange(New Object() {"S", "V", "W", "-"})
        Me.Group5.MinimumWidth = 39
        Me.Group5.Name = "Group5"
        Me.Group5.ReadOnly = True
        Me.Group5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Group5.ToolTipText = "Группа - «Техническая »"
        Me.Group5.Width = 39
        '
        'Group1
        '
        Me.Group1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Group1.DefaultCellStyle = DataGridViewCellStyle26
        Me.Group1.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.Group1.Frozen = True
        Me.Group1.HeaderText = "Гр.1"
        Me.Group1.Items.AddRange(New Object() {"S", "V", "W", "-"})
        Me.Group1.MinimumWidth = 39
        Me.Group1.Name = "Group1"
        Me.Group1.ReadOnly = True
        Me.Group1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Group1.ToolTipText = "Группа - «Постановка на охрану, снятие с охраны»"
        Me.Group1.Width = 40
        '
        'btnDelAllDevice
        '
        Me.btnDelAllDevice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelAllDevice.Location = New System.Drawing.Point(599, 197)
        Me.btnDelAllDevice.Name = "btnDelAllDevice"
        Me.btnDelAllDevice.Size = New System.Drawing.Size(83, 36)
        Me.btnDelAllDevice.TabIndex = 155
        Me.btnDelAllDevice.Text = "Удалить все приборы"
        Me.btnDelAllDevice.UseVisualStyleBackColor = True
        '
        'Group6
        '
        Me.Group6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Group6.DefaultCellStyle = DataGridViewCellStyle27
        Me.Group6.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.Group6.Frozen = True
        Me.Group6.HeaderText = "Гр.6"
        Me.Group6.Items.AddRange(New Object() {"S", "V", "W", "-"})
        Me.Group6.MinimumWidth = 39
        Me.Group6.Name = "Group6"
        Me.Group6.ReadOnly = True
        Me.Group6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Group6.ToolTipText = "Группа - «Состояние сети питания »"
        Me.Group6.Width = 39
        '
        'newDevice
        '
        Me.newDevice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.newDevice.Location = New System.Drawing.Point(88, 198)
        Me.newDevice.Name = "newDevice"
        Me.newDevice.Size = New System.Drawing.Size(74, 35)
        Me.newDevice.TabIndex = 154
        Me.newDevice.Text = "Новый"
        Me.newDevice.UseVisualStyleBackColor = True
        '
        'ProlongationTelCall
        '
        Me.ProlongationTelCall.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ProlongationTelCall.Frozen = True
        Me.ProlongationTelCall.HeaderText = "Обяз. доставка"
        Me.ProlongationTelCall.MinimumWidth = 95
        Me.ProlongationTelCall.Name = "ProlongationTelCall"
        Me.ProlongationTelCall.ReadOnly = True
        Me.ProlongationTelCall.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ProlongationTelCall.ToolTipText = "Продолжать или нет дозвон"
        '
        'btnExtraDevices
        '
        Me.btnExtraDevices.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExtraDevices.Location = New System.Drawing.Point(378, 197)
        Me.btnExtraDevices.Name = "btnExtraDevices"
        Me.btnExtraDevices.Size = New System.Drawing.Size(96, 36)
        Me.btnExtraDevices.TabIndex = 30
        Me.btnExtraDevices.Text = "Дополнительно"
        Me.btnExtraDevices.UseVisualStyleBackColor = True
        '
        'Group7
        '
        Me.Group7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Group7.DefaultCellStyle = DataGridViewCellStyle28
        Me.Group7.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.Group7.Frozen = True
        Me.Group7.HeaderText = "Гр.7"
        Me.Group7.Items.AddRange(New Object() {"S", "V", "W", "-"})
        Me.Group7.MinimumWidth = 39
        Me.Group7.Name = "Group7"
        Me.Group7.ReadOnly = True
        Me.Group7.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Group7.ToolTipText = "Группа - «Состояние аккумулятора »"
        Me.Group7.Width = 39
        '
        'lbDevices
        '
        Me.lbDevices.AutoSize = True
        Me.lbDevices.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbDevices.Location = New System.Drawing.Point(7, 3)
        Me.lbDevices.Name = "lbDevices"
        Me.lbDevices.Size = New System.Drawing.Size(74, 16)
        Me.lbDevices.TabIndex = 25
        Me.lbDevices.Text = "Приборы"
        '
        'Group8
        '
        Me.Group8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Group8.DefaultCellStyle = DataGridViewCellStyle29
        Me.Group8.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.Group8.Frozen = True
        Me.Group8.HeaderText = "Гр.8"
        Me.Group8.Items.AddRange(New Object() {"S", "-"})
        Me.Group8.MinimumWidth = 35
        Me.Group8.Name = "Group8"
        Me.Group8.ReadOnly = True
        Me.Group8.ToolTipText = "Группа - «Ответы на запросы »"
        Me.Group8.Width = 35
        '
        'codeTelCall
        '
        Me.codeTelCall.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.codeTelCall.Frozen = True
        Me.codeTelCall.HeaderText = "КодТелефонаДозвона"
        Me.codeTelCall.Name = "codeTelCall"
        Me.codeTelCall.ReadOnly = True
        Me.codeTelCall.Visible = False
        '
        'btnDelDevice
        '
        Me.btnDelDevice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelDevice.Location = New System.Drawing.Point(496, 197)
        Me.btnDelDevice.Name = "btnDelDevice"
        Me.btnDelDevice.Size = New System.Drawing.Size(83, 36)
        Me.btnDelDevice.TabIndex = 29
        Me.btnDelDevice.Text = "Удалить прибор"
        Me.btnDelDevice.UseVisualStyleBackColor = True
        '
        'tableTel_GrpEvents
        '
        Me.tableTel_GrpEvents.AllowUserToAddRows = False
        Me.tableTel_GrpEvents.AllowUserToOrderColumns = True
        Me.tableTel_GrpEvents.AllowUserToResizeRows = False
        Me.tableTel_GrpEvents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tableTel_GrpEvents.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.tableTel_GrpEvents.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.tableTel_GrpEvents.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tableTel_GrpEvents.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.tableTel_GrpEvents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tableTel_GrpEvents.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codeTelCall, Me.number, Me.numberTel, Me.Group1, Me.Group2, Me.Group3, Me.Group4, Me.Group5, Me.Group6, Me.Group7, Me.Group8, Me.ProlongationTelCall, Me.numZone, Me.abonent, Me.onPult})
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tableTel_GrpEvents.DefaultCellStyle = DataGridViewCellStyle31
        Me.tableTel_GrpEvents.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.tableTel_GrpEvents.Location = New System.Drawing.Point(7, 26)
        Me.tableTel_GrpEvents.MultiSelect = False
        Me.tableTel_GrpEvents.Name = "tableTel_GrpEvents"
        Me.tableTel_GrpEvents.ReadOnly = True
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tableTel_GrpEvents.RowHeadersDefaultCellStyle = DataGridViewCellStyle32
        Me.tableTel_GrpEvents.RowHeadersVisible = False
        Me.tableTel_GrpEvents.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.tableTel_GrpEvents.Size = New System.Drawing.Size(680, 219)
        Me.tableTel_GrpEvents.TabIndex = 105
        '
        'numZone
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.numZone.DefaultCellStyle = DataGridViewCellStyle33
        Me.numZone.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.numZone.HeaderText = "№зоны"
        Me.numZone.Items.AddRange(New Object() {"-", "1", "2", "3", "4", "5", "6", "7", "8"})
        Me.numZone.Name = "numZone"
        Me.numZone.ReadOnly = True
        Me.numZone.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.numZone.ToolTipText = "№зоны - зона срабатывание на которой события, приведет к звонку на указанный тел" & _
            "ефон."
        '
        'abonent
        '
        Me.abonent.HeaderText = "Абонент"
        Me.abonent.MaxInputLength = 100
        Me.abonent.MinimumWidth = 40
        Me.abonent.Name = "abonent"
        Me.abonent.ReadOnly = True
        Me.abonent.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.abonent.ToolTipText = "'Кому' или 'куда' звонить"
        '
        'onPult
        '
        Me.onPult.HeaderText = "На пульт"
        Me.onPult.Name = "onPult"
        Me.onPult.ReadOnly = True
        Me.onPult.Visible = False
        '
        'SplitHztDevZone
        '
        Me.SplitHztDevZone.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitHztDevZone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitHztDevZone.Location = New System.Drawing.Point(0, 49)
        Me.SplitHztDevZone.Margin = New System.Windows.Forms.Padding(5)
        Me.SplitHztDevZone.Name = "SplitHztDevZone"
        '
        'SplitHztDevZone.Panel1
        '
        Me.SplitHztDevZone.Panel1.Controls.Add(Me.SplitVtlDevice)
        '
        'SplitHztDevZone.Panel2
        '
        Me.SplitHztDevZone.Panel2.Controls.Add(Me.SplitVtlDivisionZones)
        Me.SplitHztDevZone.Size = New System.Drawing.Size(1282, 653)
        Me.SplitHztDevZone.SplitterDistance = 697
        Me.SplitHztDevZone.TabIndex = 3
        '
        'SplitVtlDevice
        '
        Me.SplitVtlDevice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitVtlDevice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitVtlDevice.Location = New System.Drawing.Point(0, 0)
        Me.SplitVtlDevice.Name = "SplitVtlDevice"
        Me.SplitVtlDevice.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitVtlDevice.Panel1
        '
        Me.SplitVtlDevice.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.SplitVtlDevice.Panel1.Controls.Add(Me.btnDelAllDevice)
        Me.SplitVtlDevice.Panel1.Controls.Add(Me.newDevice)
        Me.SplitVtlDevice.Panel1.Controls.Add(Me.btnExtraDevices)
        Me.SplitVtlDevice.Panel1.Controls.Add(Me.lbDevices)
        Me.SplitVtlDevice.Panel1.Controls.Add(Me.btnDelDevice)
        Me.SplitVtlDevice.Panel1.Controls.Add(Me.tableAllDevices)
        Me.SplitVtlDevice.Panel1.Controls.Add(Me.btnOkDevice)
        Me.SplitVtlDevice.Panel1.Controls.Add(Me.btnChgDevice)
        Me.SplitVtlDevice.Panel1.Controls.Add(Me.btnCancelDev)
        Me.SplitVtlDevice.Panel1MinSize = 122
        '
        'SplitVtlDevice.Panel2
        '
        Me.SplitVtlDevice.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.SplitVtlDevice.Panel2.Controls.Add(Me.Label3)
        Me.SplitVtlDevice.Panel2.Controls.Add(Me.Label2)
        Me.SplitVtlDevice.Panel2.Controls.Add(Me.tableTel_GrpEvents)
        Me.SplitVtlDevice.Panel2.Controls.Add(Me.commentTypeRing)
        Me.SplitVtlDevice.Panel2.Controls.Add(Me.comntValueGroupRing)
        Me.SplitVtlDevice.Panel2.Controls.Add(Me.panelChangeTelCall)
        Me.SplitVtlDevice.Panel2.Controls.Add(Me.panelMoveTelCall)
        Me.SplitVtlDevice.Panel2.Controls.Add(Me.lbMainParamDev)
        Me.SplitVtlDevice.Panel2MinSize = 150
        Me.SplitVtlDevice.Size = New System.Drawing.Size(697, 653)
        Me.SplitVtlDevice.SplitterDistance = 241
        Me.SplitVtlDevice.SplitterIncrement = 22
        Me.SplitVtlDevice.TabIndex = 0
        '
        'btnCancelDev
        '
        Me.btnCancelDev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancelDev.Enabled = False
        Me.btnCancelDev.Location = New System.Drawing.Point(166, 198)
        Me.btnCancelDev.Name = "btnCancelDev"
        Me.btnCancelDev.Size = New System.Drawing.Size(74, 35)
        Me.btnCancelDev.TabIndex = 27
        Me.btnCancelDev.Text = "Отменить"
        Me.btnCancelDev.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 329)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(350, 13)
        Me.Label3.TabIndex = 122
        Me.Label3.Text = "Номер сотового телефона вводится с префиксом. Для России: +7;"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 342)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(306, 13)
        Me.Label2.TabIndex = 121
        Me.Label2.Text = "Например: +7912-345-6789. Разделители в номере: "" "", ""-""."
        '
        'commentTypeRing
        '
        Me.commentTypeRing.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.commentTypeRing.AutoSize = True
        Me.commentTypeRing.Location = New System.Drawing.Point(5, 302)
        Me.commentTypeRing.Name = "commentTypeRing"
        Me.commentTypeRing.Size = New System.Drawing.Size(515, 13)
        Me.commentTypeRing.TabIndex = 119
        Me.commentTypeRing.Text = "S - SMS;   V - Речевое сообщение;   W - SMS и Речевое сообщение; "" - "" - сообщени" & _
            "я не передаются"
        '
        'comntValueGroupRing
        '
        Me.comntValueGroupRing.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comntValueGroupRing.AutoSize = True
        Me.comntValueGroupRing.Location = New System.Drawing.Point(5, 315)
        Me.comntValueGroupRing.Name = "comntValueGroupRing"
        Me.comntValueGroupRing.Size = New System.Drawing.Size(375, 13)
        Me.comntValueGroupRing.TabIndex = 118
        Me.comntValueGroupRing.Text = "События групп { Гр.1, Гр.2 ... Гр.8 } смотри во всплывающих подсказках"
        '
        'panelChangeTelCall
        '
        Me.panelChangeTelCall.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelChangeTelCall.Controls.Add(Me.btnDelAllTelDev)
        Me.panelChangeTelCall.Controls.Add(Me.btnOkTelDev)
        Me.panelChangeTelCall.Controls.Add(Me.btnCancelTelDev)
        Me.panelChangeTelCall.Controls.Add(Me.btnChgTelDev)
        Me.panelChangeTelCall.Controls.Add(Me.btnExtraDev)
        Me.panelChangeTelCall.Controls.Add(Me.btnDelTelDev)
        Me.panelChangeTelCall.Location = New System.Drawing.Point(4, 357)
        Me.panelChangeTelCall.Name = "panelChangeTelCall"
        Me.panelChangeTelCall.Size = New System.Drawing.Size(679, 42)
        Me.panelChangeTelCall.TabIndex = 72
        '
        'btnDelAllTelDev
        '
        Me.btnDelAllTelDev.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelAllTelDev.Location = New System.Drawing.Point(579, 3)
        Me.btnDelAllTelDev.Name = "btnDelAllTelDev"
        Me.btnDelAllTelDev.Size = New System.Drawing.Size(96, 36)
        Me.btnDelAllTelDev.TabIndex = 103
        Me.btnDelAllTelDev.Text = "Удалить все телефоны"
        Me.btnDelAllTelDev.UseVisualStyleBackColor = True
        '
        'btnOkTelDev
        '
        Me.btnOkTelDev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOkTelDev.Enabled = False
        Me.btnOkTelDev.Location = New System.Drawing.Point(158, 2)
        Me.btnOkTelDev.Name = "btnOkTelDev"
        Me.btnOkTelDev.Size = New System.Drawing.Size(75, 36)
        Me.btnOkTelDev.TabIndex = 100
        Me.btnOkTelDev.Text = "Применить"
        Me.btnOkTelDev.UseVisualStyleBackColor = True
        '
        'btnCancelTelDev
        '
        Me.btnCancelTelDev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancelTelDev.Enabled = False
        Me.btnCancelTelDev.Location = New System.Drawing.Point(80, 2)
        Me.btnCancelTelDev.Name = "btnCancelTelDev"
        Me.btnCancelTelDev.Size = New System.Drawing.Size(74, 36)
        Me.btnCancelTelDev.TabIndex = 99
        Me.btnCancelTelDev.Text = "Отменить"
        Me.btnCancelTelDev.UseVisualStyleBackColor = True
        '
        'btnChgTelDev
        '
        Me.btnChgTelDev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnChgTelDev.Location = New System.Drawing.Point(0, 2)
        Me.btnChgTelDev.Name = "btnChgTelDev"
        Me.btnChgTelDev.Size = New System.Drawing.Size(74, 36)
        Me.btnChgTelDev.TabIndex = 98
        Me.btnChgTelDev.Text = "Изменить (добавить)"
        Me.btnChgTelDev.UseVisualStyleBackColor = True
        '
        'btnExtraDev
        '
        Me.btnExtraDev.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExtraDev.Location = New System.Drawing.Point(373, 3)
        Me.btnExtraDev.Name = "btnExtraDev"
        Me.btnExtraDev.Size = New System.Drawing.Size(96, 36)
        Me.btnExtraDev.TabIndex = 102
        Me.btnExtraDev.Text = "Дополнительно"
        Me.btnExtraDev.UseVisualStyleBackColor = True
        '
        'btnDelTelDev
        '
        Me.btnDelTelDev.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelTelDev.Location = New System.Drawing.Point(476, 2)
        Me.btnDelTelDev.Name = "btnDelTelDev"
        Me.btnDelTelDev.Size = New System.Drawing.Size(96, 36)
        Me.btnDelTelDev.TabIndex = 101
        Me.btnDelTelDev.Text = "Удалить телефон"
        Me.btnDelTelDev.UseVisualStyleBackColor = True
        '
        'panelMoveTelCall
        '
        Me.panelMoveTelCall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelMoveTelCall.Controls.Add(Me.moveRecTelCall)
        Me.panelMoveTelCall.Controls.Add(Me.cancelMoveRecTelCall)
        Me.panelMoveTelCall.Controls.Add(Me.okMoveRecTelCall)
        Me.panelMoveTelCall.Controls.Add(Me.downRecTel)
        Me.panelMoveTelCall.Controls.Add(Me.upRecTel)
        Me.panelMoveTelCall.Location = New System.Drawing.Point(372, 326)
        Me.panelMoveTelCall.Name = "panelMoveTelCall"
        Me.panelMoveTelCall.Size = New System.Drawing.Size(299, 36)
        Me.panelMoveTelCall.TabIndex = 117
        '
        'moveRecTelCall
        '
        Me.moveRecTelCall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.moveRecTelCall.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.moveRecTelCall.Location = New System.Drawing.Point(6, 6)
        Me.moveRecTelCall.Name = "moveRecTelCall"
        Me.moveRecTelCall.Size = New System.Drawing.Size(74, 22)
        Me.moveRecTelCall.TabIndex = 121
        Me.moveRecTelCall.Text = "Переместить"
        Me.moveRecTelCall.UseVisualStyleBackColor = True
        '
        'cancelMoveRecTelCall
        '
        Me.cancelMoveRecTelCall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cancelMoveRecTelCall.Enabled = False
        Me.cancelMoveRecTelCall.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cancelMoveRecTelCall.Location = New System.Drawing.Point(87, 6)
        Me.cancelMoveRecTelCall.Name = "cancelMoveRecTelCall"
        Me.cancelMoveRecTelCall.Size = New System.Drawing.Size(56, 22)
        Me.cancelMoveRecTelCall.TabIndex = 119
        Me.cancelMoveRecTelCall.Text = "Отменить"
        Me.cancelMoveRecTelCall.UseVisualStyleBackColor = True
        '
        'okMoveRecTelCall
        '
        Me.okMoveRecTelCall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.okMoveRecTelCall.Enabled = False
        Me.okMoveRecTelCall.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.okMoveRecTelCall.Location = New System.Drawing.Point(149, 6)
        Me.okMoveRecTelCall.Name = "okMoveRecTelCall"
        Me.okMoveRecTelCall.Size = New System.Drawing.Size(63, 22)
        Me.okMoveRecTelCall.TabIndex = 120
        Me.okMoveRecTelCall.Text = "Применить"
        Me.okMoveRecTelCall.UseVisualStyleBackColor = True
        '
        'downRecTel
        '
        Me.downRecTel.Enabled = False
        Me.downRecTel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.downRecTel.Image = CType(resources.GetObject("downRecTel.Image"), System.Drawing.Image)
        Me.downRecTel.Location = New System.Drawing.Point(257, 5)
        Me.downRecTel.Name = "downRecTel"
        Me.downRecTel.Size = New System.Drawing.Size(34, 22)
        Me.downRecTel.TabIndex = 118
        '
        'upRecTel
        '
        Me.upRecTel.Enabled = False
        Me.upRecTel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.upRecTel.Image = CType(resources.GetObject("upRecTel.Image"), System.Drawing.Image)
        Me.upRecTel.Location = New System.Drawing.Point(218, 5)
        Me.upRecTel.Name = "upRecTel"
        Me.upRecTel.Size = New System.Drawing.Size(33, 22)
        Me.upRecTel.TabIndex = 117
        '
        'lbMainParamDev
        '
        Me.lbMainParamDev.AutoSize = True
        Me.lbMainParamDev.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbMainParamDev.Location = New System.Drawing.Point(7, 6)
        Me.lbMainParamDev.Name = "lbMainParamDev"
        Me.lbMainParamDev.Size = New System.Drawing.Size(159, 16)
        Me.lbMainParamDev.TabIndex = 104
        Me.lbMainParamDev.Text = "Параметры дозвона"
        '
        'SplitVtlDivisionZones
        '
        Me.SplitVtlDivisionZones.BackColor = System.Drawing.SystemColors.Control
        Me.SplitVtlDivisionZones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitVtlDivisionZones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitVtlDivisionZones.Location = New System.Drawing.Point(0, 0)
        Me.SplitVtlDivisionZones.Name = "SplitVtlDivisionZones"
        Me.SplitVtlDivisionZones.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitVtlDivisionZones.Panel1
        '
        Me.SplitVtlDivisionZones.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.SplitVtlDivisionZones.Panel1.Controls.Add(Me.btnDelDivsn)
        Me.SplitVtlDivisionZones.Panel1.Controls.Add(Me.tableDivisions)
        Me.SplitVtlDivisionZones.Panel1.Controls.Add(Me.lbDivisions)
        Me.SplitVtlDivisionZones.Panel1.Controls.Add(Me.btnOkDivsn)
        Me.SplitVtlDivisionZones.Panel1.Controls.Add(Me.commentDivisions)
        Me.SplitVtlDivisionZones.Panel1.Controls.Add(Me.btnCancelDivsn)
        Me.SplitVtlDivisionZones.Panel1.Controls.Add(Me.btnNewChgDivsn)
        Me.SplitVtlDivisionZones.Panel1MinSize = 200
        '
        'SplitVtlDivisionZones.Panel2
        '
        Me.SplitVtlDivisionZones.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.SplitVtlDivisionZones.Panel2.Controls.Add(Me.btnExtraZone)
        Me.SplitVtlDivisionZones.Panel2.Controls.Add(Me.commentTableZones)
        Me.SplitVtlDivisionZones.Panel2.Controls.Add(Me.btnKeysZone)
        Me.SplitVtlDivisionZones.Panel2.Controls.Add(Me.btnOkZone)
        Me.SplitVtlDivisionZones.Panel2.Controls.Add(Me.btnCancelZone)
        Me.SplitVtlDivisionZones.Panel2.Controls.Add(Me.btnNewChgZone)
        Me.SplitVtlDivisionZones.Panel2.Controls.Add(Me.lbZones)
        Me.SplitVtlDivisionZones.Panel2.Controls.Add(Me.tableZones)
        Me.SplitVtlDivisionZones.Panel2MinSize = 150
        Me.SplitVtlDivisionZones.Size = New System.Drawing.Size(581, 653)
        Me.SplitVtlDivisionZones.SplitterDistance = 241
        Me.SplitVtlDivisionZones.SplitterIncrement = 22
        Me.SplitVtlDivisionZones.TabIndex = 0
        '
        'btnDelDivsn
        '
        Me.btnDelDivsn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelDivsn.Location = New System.Drawing.Point(460, 197)
        Me.btnDelDivsn.Name = "btnDelDivsn"
        Me.btnDelDivsn.Size = New System.Drawing.Size(97, 36)
        Me.btnDelDivsn.TabIndex = 111
        Me.btnDelDivsn.Text = "Удалить раздел"
        Me.btnDelDivsn.UseVisualStyleBackColor = True
        '
        'tableDivisions
        '
        Me.tableDivisions.AllowUserToAddRows = False
        Me.tableDivisions.AllowUserToOrderColumns = True
        Me.tableDivisions.AllowUserToResizeRows = False
        Me.tableDivisions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tableDivisions.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.tableDivisions.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.tableDivisions.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.ButtonHighlight
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tableDivisions.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle34
        Me.tableDivisions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tableDivisions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codeDivis, Me.numberDivision, Me.TypeDivision, Me.NameDivision, Me.keyDivision})
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.MenuHighlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tableDivisions.DefaultCellStyle = DataGridViewCellStyle35
        Me.tableDivisions.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.tableDivisions.Location = New System.Drawing.Point(6, 33)
        Me.tableDivisions.MultiSelect = False
        Me.tableDivisions.Name = "tableDivisions"
        Me.tableDivisions.ReadOnly = True
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tableDivisions.RowHeadersDefaultCellStyle = DataGridViewCellStyle36
        Me.tableDivisions.RowHeadersVisible = False
        Me.tableDivisions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.tableDivisions.Size = New System.Drawing.Size(569, 141)
        Me.tableDivisions.TabIndex = 104
        '
        'codeDivis
        '
        Me.codeDivis.Frozen = True
        Me.codeDivis.HeaderText = "Код Раздела"
        Me.codeDivis.Name = "codeDivis"
        Me.codeDivis.ReadOnly = True
        Me.codeDivis.Visible = False
        '
        'numberDivision
        '
        Me.numberDivision.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.numberDivision.DefaultCellStyle = DataGridViewCellStyle37
        Me.numberDivision.Frozen = True
        Me.numberDivision.HeaderText = "№"
        Me.numberDivision.MinimumWidth = 20
        Me.numberDivision.Name = "numberDivision"
        Me.numberDivision.ReadOnly = True
        Me.numberDivision.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.numberDivision.ToolTipText = "Порядковый номер"
        Me.numberDivision.Width = 20
        '
        'TypeDivision
        '
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle38.NullValue = "-"
        Me.TypeDivision.DefaultCellStyle = DataGridViewCellStyle38
        Me.TypeDivision.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.TypeDivision.HeaderText = "Тип"
        Me.TypeDivision.Items.AddRange(New Object() {"Охранный", "Пожарный", "Технологический", "Неиспользуемый"})
        Me.TypeDivision.MinimumWidth = 120
        Me.TypeDivision.Name = "TypeDivision"
        Me.TypeDivision.ReadOnly = True
        Me.TypeDivision.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TypeDivision.ToolTipText = "Тип раздела"
        '
        'NameDivision
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.NameDivision.DefaultCellStyle = DataGridViewCellStyle39
        Me.NameDivision.HeaderText = "Наименование"
        Me.NameDivision.MaxInputLength = 100
        Me.NameDivision.MinimumWidth = 150
        Me.NameDivision.Name = "NameDivision"
        Me.NameDivision.ReadOnly = True
        Me.NameDivision.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NameDivision.ToolTipText = "Наименование раздела"
        '
        'keyDivision
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.keyDivision.DefaultCellStyle = DataGridViewCellStyle40
        Me.keyDivision.HeaderText = "Ключи"
        Me.keyDivision.MinimumWidth = 184
        Me.keyDivision.Name = "keyDivision"
        Me.keyDivision.ReadOnly = True
        Me.keyDivision.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.keyDivision.ToolTipText = "Ключи раздела (номера ключей - всех зон входящих в раздел)"
        '
        'lbDivisions
        '
        Me.lbDivisions.AutoSize = True
        Me.lbDivisions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbDivisions.Location = New System.Drawing.Point(3, 3)
        Me.lbDivisions.Name = "lbDivisions"
        Me.lbDivisions.Size = New System.Drawing.Size(73, 16)
        Me.lbDivisions.TabIndex = 105
        Me.lbDivisions.Text = "Разделы"
        '
        'btnOkDivsn
        '
        Me.btnOkDivsn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOkDivsn.Enabled = False
        Me.btnOkDivsn.Location = New System.Drawing.Point(166, 197)
        Me.btnOkDivsn.Name = "btnOkDivsn"
        Me.btnOkDivsn.Size = New System.Drawing.Size(75, 36)
        Me.btnOkDivsn.TabIndex = 109
        Me.btnOkDivsn.Text = "Применить"
        Me.btnOkDivsn.UseVisualStyleBackColor = True
        '
        'btnKeysZone
        '
        Me.btnKeysZone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnKeysZone.Location = New System.Drawing.Point(460, 357)
        Me.btnKeysZone.Name = "btnKeysZone"
        Me.btnKeysZone.Size = New System.Drawing.Size(97, 36)
        Me.btnKeysZone.TabIndex = 70
        Me.btnKeysZone.Text = "Ключи"
        Me.btnKeysZone.UseVisualStyleBackColor = True
        '
        'btnCancelZone
        '
        Me.btnCancelZone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancelZone.Enabled = False
        Me.btnCancelZone.Location = New System.Drawing.Point(88, 357)
        Me.btnCancelZone.Name = "btnCancelZone"
        Me.btnCancelZone.Size = New System.Drawing.Size(74, 36)
        Me.btnCancelZone.TabIndex = 68
        Me.btnCancelZone.Text = "Отменить"
        Me.btnCancelZone.UseVisualStyleBackColor = True
        '
        'btnNewChgZone
        '
        Me.btnNewChgZone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNewChgZone.Location = New System.Drawing.Point(8, 357)
        Me.btnNewChgZone.Name = "btnNewChgZone"
        Me.btnNewChgZone.Size = New System.Drawing.Size(73, 36)
        Me.btnNewChgZone.TabIndex = 67
        Me.btnNewChgZone.Text = "Изменить (добавить)"
        Me.btnNewChgZone.UseVisualStyleBackColor = True
        '
        'lbZones
        '
        Me.lbZones.AutoSize = True
        Me.lbZones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbZones.Location = New System.Drawing.Point(5, 7)
        Me.lbZones.Name = "lbZones"
        Me.lbZones.Size = New System.Drawing.Size(46, 16)
        Me.lbZones.TabIndex = 66
        Me.lbZones.Text = "Зоны"
        '
        'tableZones
        '
        Me.tableZones.AllowUserToAddRows = False
        Me.tableZones.AllowUserToOrderColumns = True
        Me.tableZones.AllowUserToResizeRows = False
        Me.tableZones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tableZones.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.tableZones.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.tableZones.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tableZones.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.tableZones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tableZones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.codeZone, Me.numberZone, Me.typeZone, Me.nameZone, Me.Parametr, Me.Division, Me.KeysZone, Me.sms})
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tableZones.DefaultCellStyle = DataGridViewCellStyle42
        Me.tableZones.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.tableZones.Location = New System.Drawing.Point(6, 26)
        Me.tableZones.MultiSelect = False
        Me.tableZones.Name = "tableZones"
        Me.tableZones.ReadOnly = True
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle43.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle43.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tableZones.RowHeadersDefaultCellStyle = DataGridViewCellStyle43
        Me.tableZones.RowHeadersVisible = False
        Me.tableZones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.tableZones.Size = New System.Drawing.Size(565, 158)
        Me.tableZones.TabIndex = 65
        '
        'mainFormVS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(1282, 702)
        Me.Controls.Add(Me.SplitHztDevZone)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "mainFormVS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "КОНФИГУРАТОР программа конфигурирования прибора «MIRAVIO – ДОМ» "
        CType(Me.tableAllDevices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.tableTel_GrpEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitHztDevZone.Panel1.ResumeLayout(False)
        Me.SplitHztDevZone.Panel2.ResumeLayout(False)
        Me.SplitHztDevZone.ResumeLayout(False)
        Me.SplitVtlDevice.Panel1.ResumeLayout(False)
        Me.SplitVtlDevice.Panel1.PerformLayout()
        Me.SplitVtlDevice.Panel2.ResumeLayout(False)
        Me.SplitVtlDevice.Panel2.PerformLayout()
        Me.SplitVtlDevice.ResumeLayout(False)
        Me.panelChangeTelCall.ResumeLayout(False)
        Me.panelMoveTelCall.ResumeLayout(False)
        Me.SplitVtlDivisionZones.Panel1.ResumeLayout(False)
        Me.SplitVtlDivisionZones.Panel1.PerformLayout()
        Me.SplitVtlDivisionZones.Panel2.ResumeLayout(False)
        Me.SplitVtlDivisionZones.Panel2.PerformLayout()
        Me.SplitVtlDivisionZones.ResumeLayout(False)
        CType(Me.tableDivisions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tableZones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
