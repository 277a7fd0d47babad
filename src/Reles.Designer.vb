<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reles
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reles))
    Me.lbNumZone = New System.Windows.Forms.Label
    Me.lbNumZone1 = New System.Windows.Forms.Label
    Me.lbNumZone2 = New System.Windows.Forms.Label
    Me.lbNumZone3 = New System.Windows.Forms.Label
    Me.lbNumZone4 = New System.Windows.Forms.Label
    Me.lbNumZone5 = New System.Windows.Forms.Label
    Me.lbNumZone6 = New System.Windows.Forms.Label
    Me.lbNumZone7 = New System.Windows.Forms.Label
    Me.lbNumZone8 = New System.Windows.Forms.Label
    Me.lbTypeRele3 = New System.Windows.Forms.Label
    Me.lbTypeRele2 = New System.Windows.Forms.Label
    Me.lbTypeRele1 = New System.Windows.Forms.Label
    Me.lbTypeRele = New System.Windows.Forms.Label
    Me.lbTypeZone = New System.Windows.Forms.Label
    Me.lbTypeZone1 = New System.Windows.Forms.Label
    Me.lbTypeZone2 = New System.Windows.Forms.Label
    Me.lbTypeZone3 = New System.Windows.Forms.Label
    Me.lbTypeZone4 = New System.Windows.Forms.Label
    Me.lbTypeZone5 = New System.Windows.Forms.Label
    Me.lbTypeZone6 = New System.Windows.Forms.Label
    Me.lbTypeZone7 = New System.Windows.Forms.Label
    Me.lbTypeZone8 = New System.Windows.Forms.Label
    Me.btnDefaultRele1 = New System.Windows.Forms.Button
    Me.btnDefaultRele2 = New System.Windows.Forms.Button
    Me.btnDefaultRele3 = New System.Windows.Forms.Button
    Me.btnDefaultReleAll = New System.Windows.Forms.Button
    Me.cbZone2OnRele1 = New System.Windows.Forms.CheckBox
    Me.cbZone3OnRele1 = New System.Windows.Forms.CheckBox
    Me.cbZone4OnRele1 = New System.Windows.Forms.CheckBox
    Me.cbZone5OnRele1 = New System.Windows.Forms.CheckBox
    Me.cbZone6OnRele1 = New System.Windows.Forms.CheckBox
    Me.cbZone7OnRele1 = New System.Windows.Forms.CheckBox
    Me.cbZone8OnRele1 = New System.Windows.Forms.CheckBox
    Me.cbZone2OnRele2 = New System.Windows.Forms.CheckBox
    Me.cbZone3OnRele2 = New System.Windows.Forms.CheckBox
    Me.cbZone4OnRele2 = New System.Windows.Forms.CheckBox
    Me.cbZone5OnRele2 = New System.Windows.Forms.CheckBox
    Me.cbZone6OnRele2 = New System.Windows.Forms.CheckBox
    Me.cbZone7OnRele2 = New System.Windows.Forms.CheckBox
    Me.cbZone8OnRele2 = New System.Windows.Forms.CheckBox
    Me.cbZone2OnRele3 = New System.Windows.Forms.CheckBox
    Me.cbZone3OnRele3 = New System.Windows.Forms.CheckBox
    Me.cbZone4OnRele3 = New System.Windows.Forms.CheckBox
    Me.cbZone5OnRele3 = New System.Windows.Forms.CheckBox
    Me.cbZone6OnRele3 = New System.Windows.Forms.CheckBox
    Me.cbZone7OnRele3 = New System.Windows.Forms.CheckBox
    Me.cbZone8OnRele3 = New System.Windows.Forms.CheckBox
    Me.PanelWithChbZoneOnRele = New System.Windows.Forms.Panel
    Me.Label2 = New System.Windows.Forms.Label
    Me.panelCtrlEnabled = New System.Windows.Forms.Panel
    Me.columnZone3 = New System.Windows.Forms.Panel
    Me.columnZone4 = New System.Windows.Forms.Panel
    Me.columnZone5 = New System.Windows.Forms.Panel
    Me.columnZone6 = New System.Windows.Forms.Panel
    Me.columnZone7 = New System.Windows.Forms.Panel
    Me.columnZone8 = New System.Windows.Forms.Panel
    Me.columnZone2 = New System.Windows.Forms.Panel
    Me.columnZone1 = New System.Windows.Forms.Panel
    Me.cbZone1OnRele3 = New System.Windows.Forms.CheckBox
    Me.cbZone1OnRele1 = New System.Windows.Forms.CheckBox
    Me.cbZone1OnRele2 = New System.Windows.Forms.CheckBox
    Me.distCtrlRele2 = New System.Windows.Forms.CheckBox
    Me.distCtrlRele3 = New System.Windows.Forms.CheckBox
    Me.distCtrlRele1 = New System.Windows.Forms.CheckBox
    Me.lbDistCtrl = New System.Windows.Forms.Label
    Me.lbDistCtrl2 = New System.Windows.Forms.Label
    Me.btnOk = New System.Windows.Forms.Button
    Me.btnCancel = New System.Windows.Forms.Button
    Me.btnChange = New System.Windows.Forms.Button
    Me.panelCtrlDistEnabled = New System.Windows.Forms.Panel
    Me.panelDistCtrlRele3 = New System.Windows.Forms.Panel
    Me.panelDistCtrlRele2 = New System.Windows.Forms.Panel
    Me.Label5 = New System.Windows.Forms.Label
    Me.panelDistCtrlRele1 = New System.Windows.Forms.Panel
    Me.Label1 = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.lbTypeRele2_2TermStab = New System.Windows.Forms.Label
    Me.PanelWithChbZoneOnRele.SuspendLayout()
    Me.panelCtrlEnabled.SuspendLayout()
    Me.columnZone3.SuspendLayout()
    Me.columnZone4.SuspendLayout()
    Me.columnZone5.SuspendLayout()
    Me.columnZone6.SuspendLayout()
    Me.columnZone7.SuspendLayout()
    Me.columnZone8.SuspendLayout()
    Me.columnZone2.SuspendLayout()
    Me.columnZone1.SuspendLayout()
    Me.panelCtrlDistEnabled.SuspendLayout()
    Me.panelDistCtrlRele3.SuspendLayout()
    Me.panelDistCtrlRele2.SuspendLayout()
    Me.panelDistCtrlRele1.SuspendLayout()
    Me.SuspendLayout()
    '
    'lbNumZone
    '
    Me.lbNumZone.AutoSize = True
    Me.lbNumZone.Location = New System.Drawing.Point(3, 9)
    Me.lbNumZone.Name = "lbNumZone"
    Me.lbNumZone.Size = New System.Drawing.Size(41, 13)
    Me.lbNumZone.TabIndex = 1
    Me.lbNumZone.Text = "Номер"
    '
    'lbNumZone1
    '
    Me.lbNumZone1.AutoSize = True
    Me.lbNumZone1.Location = New System.Drawing.Point(42, 24)
    Me.lbNumZone1.Name = "lbNumZone1"
    Me.lbNumZone1.Size = New System.Drawing.Size(13, 13)
    Me.lbNumZone1.TabIndex = 2
    Me.lbNumZone1.Text = "1"
    '
    'lbNumZone2
    '
    Me.lbNumZone2.AutoSize = True
    Me.lbNumZone2.Location = New System.Drawing.Point(88, 24)
    Me.lbNumZone2.Name = "lbNumZone2"
    Me.lbNumZone2.Size = New System.Drawing.Size(13, 13)
    Me.lbNumZone2.TabIndex = 3
    Me.lbNumZone2.Text = "2"
    '
    'lbNumZone3
    '
    Me.lbNumZone3.AutoSize = True
    Me.lbNumZone3.Location = New System.Drawing.Point(135, 24)
    Me.lbNumZone3.Name = "lbNumZone3"
    Me.lbNumZone3.Size = New System.Drawing.Size(13, 13)
    Me.lbNumZone3.TabIndex = 4
    Me.lbNumZone3.Text = "3"
    '
    'lbNumZone4
    '
    Me.lbNumZone4.AutoSize = True
    Me.lbNumZone4.Location = New System.Drawing.Point(183, 24)
    Me.lbNumZone4.Name = "lbNumZone4"
    Me.lbNumZone4.Size = New System.Drawing.Size(13, 13)
    Me.lbNumZone4.TabIndex = 5
    Me.lbNumZone4.Text = "4"
    '
    'lbNumZone5
    '
    Me.lbNumZone5.AutoSize = True
    Me.lbNumZone5.Location = New System.Drawing.Point(229, 24)
    Me.lbNumZone5.Name = "lbNumZone5"
    Me.lbNumZone5.Size = New System.Drawing.Size(13, 13)
    Me.lbNumZone5.TabIndex = 6
    Me.lbNumZone5.Text = "5"
    '
    'lbNumZone6
    '
    Me.lbNumZone6.AutoSize = True
    Me.lbNumZone6.Location = New System.Drawing.Point(274, 24)
    Me.lbNumZone6.Name = "lbNumZone6"
    Me.lbNumZone6.Size = New System.Drawing.Size(13, 13)
    Me.lbNumZone6.TabIndex = 7
    Me.lbNumZone6.Text = "6"
    '
    'lbNumZone7
    '
    Me.lbNumZone7.AutoSize = True
    Me.lbNumZone7.Location = New System.Drawing.Point(320, 24)
    Me.lbNumZone7.Name = "lbNumZone7"
    Me.lbNumZone7.Size = New System.Drawing.Size(13, 13)
    Me.lbNumZone7.TabIndex = 8
    Me.lbNumZone7.Text = "7"
    '
    'lbNumZone8
    '
    Me.lbNumZone8.AutoSize = True
    Me.lbNumZone8.Location = New System.Drawing.Point(367, 24)
    Me.lbNumZone8.Name = "lbNumZone8"
    Me.lbNumZone8.Size = New System.Drawing.Size(13, 13)
    Me.lbNumZone8.TabIndex = 9
    Me.lbNumZone8.Text = "8"
    '
    'lbTypeRele3
    '
    Me.lbTypeRele3.AutoSize = True
    Me.lbTypeRele3.ForeColor = System.Drawing.Color.Purple
    Me.lbTypeRele3.Location = New System.Drawing.Point(3, 267)
    Me.lbTypeRele3.Name = "lbTypeRele3"
    Me.lbTypeRele3.Size = New System.Drawing.Size(86, 13)
    Me.lbTypeRele3.TabIndex = 21
    Me.lbTypeRele3.Text = "Неисправность"
    '
    'lbTypeRele2
    '
    Me.lbTypeRele2.AutoSize = True
    Me.lbTypeRele2.ForeColor = System.Drawing.Color.Green
    Me.lbTypeRele2.Location = New System.Drawing.Point(3, 198)
    Me.lbTypeRele2.Name = "lbTypeRele2"
    Me.lbTypeRele2.Size = New System.Drawing.Size(49, 13)
    Me.lbTypeRele2.TabIndex = 20
    Me.lbTypeRele2.Text = "Тревога"
    '
    'lbTypeRele1
    '
    Me.lbTypeRele1.AutoSize = True
    Me.lbTypeRele1.ForeColor = System.Drawing.Color.Red
    Me.lbTypeRele1.Location = New System.Drawing.Point(3, 125)
    Me.lbTypeRele1.Name = "lbTypeRele1"
    Me.lbTypeRele1.Size = New System.Drawing.Size(41, 13)
    Me.lbTypeRele1.TabIndex = 19
    Me.lbTypeRele1.Text = "Пожар"
    '
    'lbTypeRele
    '
    Me.lbTypeRele.AutoSize = True
    Me.lbTypeRele.Location = New System.Drawing.Point(3, 75)
    Me.lbTypeRele.Name = "lbTypeRele"
    Me.lbTypeRele.Size = New System.Drawing.Size(53, 13)
    Me.lbTypeRele.TabIndex = 18
    Me.lbTypeRele.Text = "Тип реле"
    '
    'lbTypeZone
    '
    Me.lbTypeZone.AutoSize = True
    Me.lbTypeZone.Location = New System.Drawing.Point(202, 30)
    Me.lbTypeZone.Name = "lbTypeZone"
    Me.lbTypeZone.Size = New System.Drawing.Size(33, 13)
    Me.lbTypeZone.TabIndex = 22
    Me.lbTypeZone.Text = "зоны"
    '
    'lbTypeZone1
    '
    Me.lbTypeZone1.AutoSize = True
    Me.lbTypeZone1.ForeColor = System.Drawing.Color.Green
    Me.lbTypeZone1.Location = New System.Drawing.Point(238, 24)
    Me.lbTypeZone1.Name = "lbTypeZone1"
    Me.lbTypeZone1.Size = New System.Drawing.Size(26, 13)
    Me.lbTypeZone1.TabIndex = 23
    Me.lbTypeZone1.Text = "Охр"
    '
    'lbTypeZone2
    '
    Me.lbTypeZone2.AutoSize = True
    Me.lbTypeZone2.ForeColor = System.Drawing.Color.Red
    Me.lbTypeZone2.Location = New System.Drawing.Point(284, 24)
    Me.lbTypeZone2.Name = "lbTypeZone2"
    Me.lbTypeZone2.Size = New System.Drawing.Size(29, 13)
    Me.lbTypeZone2.TabIndex = 24
    Me.lbTypeZone2.Text = "Пож"
    '
    'lbTypeZone3
    '
    Me.lbTypeZone3.AutoSize = True
    Me.lbTypeZone3.ForeColor = System.Drawing.Color.Red
    Me.lbTypeZone3.Location = New System.Drawing.Point(332, 24)
    Me.lbTypeZone3.Name = "lbTypeZone3"
    Me.lbTypeZone3.Size = New System.Drawing.Size(29, 13)
    Me.lbTypeZone3.TabIndex = 25
    Me.lbTypeZone3.Text = "Пож"
    '
    'lbTypeZone4
    '
    Me.lbTypeZone4.AutoSize = True
    Me.lbTypeZone4.ForeColor = System.Drawing.Color.Red
    Me.lbTypeZone4.Location = New System.Drawing.Point(380, 24)
    Me.lbTypeZone4.Name = "lbTypeZone4"
    Me.lbTypeZone4.Size = New System.Drawing.Size(29, 13)
    Me.lbTypeZone4.TabIndex = 26
    Me.lbTypeZone4.Text = "Пож"
    '
    'lbTypeZone5
    '
    Me.lbTypeZone5.AutoSize = True
    Me.lbTypeZone5.ForeColor = System.Drawing.Color.Red
    Me.lbTypeZone5.Location = New System.Drawing.Point(428, 24)
    Me.lbTypeZone5.Name = "lbTypeZone5"
    Me.lbTypeZone5.Size = New System.Drawing.Size(29, 13)
    Me.lbTypeZone5.TabIndex = 27
    Me.lbTypeZone5.Text = "Пож"
    '
    'lbTypeZone6
    '
    Me.lbTypeZone6.AutoSize = True
    Me.lbTypeZone6.ForeColor = System.Drawing.Color.Red
    Me.lbTypeZone6.Location = New System.Drawing.Point(474, 24)
    Me.lbTypeZone6.Name = "lbTypeZone6"
    Me.lbTypeZone6.Size = New System.Drawing.Size(29, 13)
    Me.lbTypeZone6.TabIndex = 28
    Me.lbTypeZone6.Text = "Пож"
    '
    'lbTypeZone7
    '
    Me.lbTypeZone7.AutoSize = True
    Me.lbTypeZone7.ForeColor = System.Drawing.Color.Red
    Me.lbTypeZone7.Location = New System.Drawing.Point(520, 24)
    Me.lbTypeZone7.Name = "lbTypeZone7"
    Me.lbTypeZone7.Size = New System.Drawing.Size(29, 13)
    Me.lbTypeZone7.TabIndex = 29
    Me.lbTypeZone7.Text = "Пож"
    '
    'lbTypeZone8
    '
    Me.lbTypeZone8.AutoSize = True
    Me.lbTypeZone8.ForeColor = System.Drawing.Color.Red
    Me.lbTypeZone8.Location = New System.Drawing.Point(568, 24)
    Me.lbTypeZone8.Name = "lbTypeZone8"
    Me.lbTypeZone8.Size = New System.Drawing.Size(29, 13)
    Me.lbTypeZone8.TabIndex = 30
    Me.lbTypeZone8.Text = "Пож"
    '
    'btnDefaultRele1
    '
    Me.btnDefaultRele1.Enabled = False
    Me.btnDefaultRele1.Location = New System.Drawing.Point(603, 113)
    Me.btnDefaultRele1.Name = "btnDefaultRele1"
    Me.btnDefaultRele1.Size = New System.Drawing.Size(83, 39)
    Me.btnDefaultRele1.TabIndex = 31
    Me.btnDefaultRele1.Text = "Реле1 по умолчанию"
    Me.btnDefaultRele1.UseVisualStyleBackColor = True
    '
    'btnDefaultRele2
    '
    Me.btnDefaultRele2.Enabled = False
    Me.btnDefaultRele2.Location = New System.Drawing.Point(603, 187)
    Me.btnDefaultRele2.Name = "btnDefaultRele2"
    Me.btnDefaultRele2.Size = New System.Drawing.Size(83, 39)
    Me.btnDefaultRele2.TabIndex = 32
    Me.btnDefaultRele2.Text = "Реле2 по умолчанию"
    Me.btnDefaultRele2.UseVisualStyleBackColor = True
    '
    'btnDefaultRele3
    '
    Me.btnDefaultRele3.Enabled = False
    Me.btnDefaultRele3.Location = New System.Drawing.Point(603, 255)
    Me.btnDefaultRele3.Name = "btnDefaultRele3"
    Me.btnDefaultRele3.Size = New System.Drawing.Size(83, 39)
    Me.btnDefaultRele3.TabIndex = 33
    Me.btnDefaultRele3.Text = "Реле3 по умолчанию"
    Me.btnDefaultRele3.UseVisualStyleBackColor = True
    '
    'btnDefaultReleAll
    '
    Me.btnDefaultReleAll.Enabled = False
    Me.btnDefaultReleAll.Location = New System.Drawing.Point(603, 353)
    Me.btnDefaultReleAll.Name = "btnDefaultReleAll"
    Me.btnDefaultReleAll.Size = New System.Drawing.Size(83, 36)
    Me.btnDefaultReleAll.TabIndex = 34
    Me.btnDefaultReleAll.Text = "Все реле по умолчанию"
    Me.btnDefaultReleAll.UseVisualStyleBackColor = True
    '
    'cbZone2OnRele1
    '
    Me.cbZone2OnRele1.AutoSize = True
    Me.cbZone2OnRele1.Location = New System.Drawing.Point(10, 16)
    Me.cbZone2OnRele1.Name = "cbZone2OnRele1"
    Me.cbZone2OnRele1.Size = New System.Drawing.Size(15, 14)
    Me.cbZone2OnRele1.TabIndex = 1
    Me.cbZone2OnRele1.UseVisualStyleBackColor = True
    '
    'cbZone3OnRele1
    '
    Me.cbZone3OnRele1.AutoSize = True
    Me.cbZone3OnRele1.Location = New System.Drawing.Point(12, 16)
    Me.cbZone3OnRele1.Name = "cbZone3OnRele1"
    Me.cbZone3OnRele1.Size = New System.Drawing.Size(15, 14)
    Me.cbZone3OnRele1.TabIndex = 2
    Me.cbZone3OnRele1.UseVisualStyleBackColor = True
    '
    'cbZone4OnRele1
    '
    Me.cbZone4OnRele1.AutoSize = True
    Me.cbZone4OnRele1.Location = New System.Drawing.Point(11, 16)
    Me.cbZone4OnRele1.Name = "cbZone4OnRele1"
    Me.cbZone4OnRele1.Size = New System.Drawing.Size(15, 14)
    Me.cbZone4OnRele1.TabIndex = 3
    Me.cbZone4OnRele1.UseVisualStyleBackColor = True
    '
    'cbZone5OnRele1
    '
    Me.cbZone5OnRele1.AutoSize = True
    Me.cbZone5OnRele1.Location = New System.Drawing.Point(12, 16)
    Me.cbZone5OnRele1.Name = "cbZone5OnRele1"
    Me.cbZone5OnRele1.Size = New System.Drawing.Size(15, 14)
    Me.cbZone5OnRele1.TabIndex = 4
    Me.cbZone5OnRele1.UseVisualStyleBackColor = True
    '
    'cbZone6OnRele1
    '
    Me.cbZone6OnRele1.AutoSize = True
    Me.cbZone6OnRele1.Location = New System.Drawing.Point(12, 16)
    Me.cbZone6OnRele1.Name = "cbZone6OnRele1"
    Me.cbZone6OnRele1.Size = New System.Drawing.Size(15, 14)
    Me.cbZone6OnRele1.TabIndex = 5
    Me.cbZone6OnRele1.UseVisualStyleBackColor = True
    '
    'cbZone7OnRele1
    '
    Me.cbZone7OnRele1.AutoSize = True
    Me.cbZone7OnRele1.Location = New System.Drawing.Point(14, 16)
    Me.cbZone7OnRele1.Name = "cbZone7OnRele1"
    Me.cbZone7OnRele1.Size = New System.Drawing.Size(15, 14)
    Me.cbZone7OnRele1.TabIndex = 6
    Me.cbZone7OnRele1.UseVisualStyleBackColor = True
    '
    'cbZone8OnRele1
    '
    Me.cbZone8OnRele1.AutoSize = True
    Me.cbZone8OnRele1.Location = New System.Drawing.Point(12, 16)
    Me.cbZone8OnRele1.Name = "cbZone8OnRele1"
    Me.cbZone8OnRele1.Size = New System.Drawing.Size(15, 14)
    Me.cbZone8OnRele1.TabIndex = 7
    Me.cbZone8OnRele1.UseVisualStyleBackColor = True
    '
    'cbZone2OnRele2
    '
    Me.cbZone2OnRele2.AutoSize = True
    Me.cbZone2OnRele2.Location = New System.Drawing.Point(10, 90)
    Me.cbZone2OnRele2.Name = "cbZone2OnRele2"
    Me.cbZone2OnRele2.Size = New System.Drawing.Size(15, 14)
    Me.cbZone2OnRele2.TabIndex = 9
    Me.cbZone2OnRele2.UseVisualStyleBackColor = True
    '
    'cbZone3OnRele2
    '
    Me.cbZone3OnRele2.AutoSize = True
    Me.cbZone3OnRele2.Location = New System.Drawing.Point(12, 90)
    Me.cbZone3OnRele2.Name = "cbZone3OnRele2"
    Me.cbZone3OnRele2.Size = New System.Drawing.Size(15, 14)
    Me.cbZone3OnRele2.TabIndex = 10
    Me.cbZone3OnRele2.UseVisualStyleBackColor = True
    '
    'cbZone4OnRele2
    '
    Me.cbZone4OnRele2.AutoSize = True
    Me.cbZone4OnRele2.Location = New System.Drawing.Point(11, 90)
    Me.cbZone4OnRele2.Name = "cbZone4OnRele2"
    Me.cbZone4OnRele2.Size = New System.Drawing.Size(15, 14)
    Me.cbZone4OnRele2.TabIndex = 11
    Me.cbZone4OnRele2.UseVisualStyleBackColor = True
    '
    'cbZone5OnRele2
    '
    Me.cbZone5OnRele2.AutoSize = True
    Me.cbZone5OnRele2.Location = New System.Drawing.Point(12, 90)
    Me.cbZone5OnRele2.Name = "cbZone5OnRele2"
    Me.cbZone5OnRele2.Size = New System.Drawing.Size(15, 14)
    Me.cbZone5OnRele2.TabIndex = 12
    Me.cbZone5OnRele2.UseVisualStyleBackColor = True
    '
    'cbZone6OnRele2
    '
    Me.cbZone6OnRele2.AutoSize = True
    Me.cbZone6OnRele2.Location = New System.Drawing.Point(12, 90)
    Me.cbZone6OnRele2.Name = "cbZone6OnRele2"
    Me.cbZone6OnRele2.Size = New System.Drawing.Size(15, 14)
    Me.cbZone6OnRele2.TabIndex = 13
    Me.cbZone6OnRele2.UseVisualStyleBackColor = True
    '
    'cbZone7OnRele2
    '
    Me.cbZone7OnRele2.AutoSize = True
    Me.cbZone7OnRele2.Location = New System.Drawing.Point(12, 90)
    Me.cbZone7OnRele2.Name = "cbZone7OnRele2"
    Me.cbZone7OnRele2.Size = New System.Drawing.Size(15, 14)
    Me.cbZone7OnRele2.TabIndex = 14
    Me.cbZone7OnRele2.UseVisualStyleBackColor = True
    '
    'cbZone8OnRele2
    '
    Me.cbZone8OnRele2.AutoSize = True
    Me.cbZone8OnRele2.Location = New System.Drawing.Point(12, 90)
    Me.cbZone8OnRele2.Name = "cbZone8OnRele2"
    Me.cbZone8OnRele2.Size = New System.Drawing.Size(15, 14)
    Me.cbZone8OnRele2.TabIndex = 15
    Me.cbZone8OnRele2.UseVisualStyleBackColor = True
    '
    'cbZone2OnRele3
    '
    Me.cbZone2OnRele3.AutoSize = True
    Me.cbZone2OnRele3.Location = New System.Drawing.Point(10, 158)
    Me.cbZone2OnRele3.Name = "cbZone2OnRele3"
    Me.cbZone2OnRele3.Size = New System.Drawing.Size(15, 14)
    Me.cbZone2OnRele3.TabIndex = 17
    Me.cbZone2OnRele3.UseVisualStyleBackColor = True
    '
    'cbZone3OnRele3
    '
    Me.cbZone3OnRele3.AutoSize = True
    Me.cbZone3OnRele3.Location = New System.Drawing.Point(12, 158)
    Me.cbZone3OnRele3.Name = "cbZone3OnRele3"
    Me.cbZone3OnRele3.Size = New System.Drawing.Size(15, 14)
    Me.cbZone3OnRele3.TabIndex = 18
    Me.cbZone3OnRele3.UseVisualStyleBackColor = True
    '
    'cbZone4OnRele3
    '
    Me.cbZone4OnRele3.AutoSize = True
    Me.cbZone4OnRele3.Location = New System.Drawing.Point(11, 158)
    Me.cbZone4OnRele3.Name = "cbZone4OnRele3"
    Me.cbZone4OnRele3.Size = New System.Drawing.Size(15, 14)
    Me.cbZone4OnRele3.TabIndex = 19
    Me.cbZone4OnRele3.UseVisualStyleBackColor = True
    '
    'cbZone5OnRele3
    '
    Me.cbZone5OnRele3.AutoSize = True
    Me.cbZone5OnRele3.Location = New System.Drawing.Point(12, 158)
    Me.cbZone5OnRele3.Name = "cbZone5OnRele3"
    Me.cbZone5OnRele3.Size = New System.Drawing.Size(15, 14)
    Me.cbZone5OnRele3.TabIndex = 20
    Me.cbZone5OnRele3.UseVisualStyleBackColor = True
    '
    'cbZone6OnRele3
    '
    Me.cbZone6OnRele3.AutoSize = True
    Me.cbZone6OnRele3.Location = New System.Drawing.Point(12, 158)
    Me.cbZone6OnRele3.Name = "cbZone6OnRele3"
    Me.cbZone6OnRele3.Size = New System.Drawing.Size(15, 14)
    Me.cbZone6OnRele3.TabIndex = 21
    Me.cbZone6OnRele3.UseVisualStyleBackColor = True
    '
    'cbZone7OnRele3
    '
    Me.cbZone7OnRele3.AutoSize = True
    Me.cbZone7OnRele3.Location = New System.Drawing.Point(12, 158)
    Me.cbZone7OnRele3.Name = "cbZone7OnRele3"
    Me.cbZone7OnRele3.Size = New System.Drawing.Size(15, 14)
    Me.cbZone7OnRele3.TabIndex = 22
    Me.cbZone7OnRele3.UseVisualStyleBackColor = True
    '
    'cbZone8OnRele3
    '
    Me.cbZone8OnRele3.AutoSize = True
    Me.cbZone8OnRele3.Location = New System.Drawing.Point(12, 158)
    Me.cbZone8OnRele3.Name = "cbZone8OnRele3"
    Me.cbZone8OnRele3.Size = New System.Drawing.Size(15, 14)
    Me.cbZone8OnRele3.TabIndex = 23
    Me.cbZone8OnRele3.UseVisualStyleBackColor = True
    '
    'PanelWithChbZoneOnRele
    '
    Me.PanelWithChbZoneOnRele.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.PanelWithChbZoneOnRele.Controls.Add(Me.Label2)
    Me.PanelWithChbZoneOnRele.Controls.Add(Me.panelCtrlEnabled)
    Me.PanelWithChbZoneOnRele.Controls.Add(Me.lbNumZone3)
    Me.PanelWithChbZoneOnRele.Controls.Add(Me.lbNumZone)
    Me.PanelWithChbZoneOnRele.Controls.Add(Me.lbNumZone1)
    Me.PanelWithChbZoneOnRele.Controls.Add(Me.lbNumZone2)
    Me.PanelWithChbZoneOnRele.Controls.Add(Me.lbNumZone4)
    Me.PanelWithChbZoneOnRele.Controls.Add(Me.lbNumZone5)
    Me.PanelWithChbZoneOnRele.Controls.Add(Me.lbNumZone6)
    Me.PanelWithChbZoneOnRele.Controls.Add(Me.lbNumZone7)
    Me.PanelWithChbZoneOnRele.Controls.Add(Me.lbNumZone8)
    Me.PanelWithChbZoneOnRele.Location = New System.Drawing.Point(199, 59)
    Me.PanelWithChbZoneOnRele.Name = "PanelWithChbZoneOnRele"
    Me.PanelWithChbZoneOnRele.Size = New System.Drawing.Size(398, 267)
    Me.PanelWithChbZoneOnRele.TabIndex = 0
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(4, 23)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(33, 13)
    Me.Label2.TabIndex = 196
    Me.Label2.Text = "зоны"
    '
    'panelCtrlEnabled
    '
    Me.panelCtrlEnabled.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.panelCtrlEnabled.Controls.Add(Me.columnZone3)
    Me.panelCtrlEnabled.Controls.Add(Me.columnZone4)
    Me.panelCtrlEnabled.Controls.Add(Me.columnZone5)
    Me.panelCtrlEnabled.Controls.Add(Me.columnZone6)
    Me.panelCtrlEnabled.Controls.Add(Me.columnZone7)
    Me.panelCtrlEnabled.Controls.Add(Me.columnZone8)
    Me.panelCtrlEnabled.Controls.Add(Me.columnZone2)
    Me.panelCtrlEnabled.Controls.Add(Me.columnZone1)
    Me.panelCtrlEnabled.Enabled = False
    Me.panelCtrlEnabled.Location = New System.Drawing.Point(19, 40)
    Me.panelCtrlEnabled.Name = "panelCtrlEnabled"
    Me.panelCtrlEnabled.Size = New System.Drawing.Size(371, 211)
    Me.panelCtrlEnabled.TabIndex = 193
    '
    'columnZone3
    '
    Me.columnZone3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.columnZone3.Controls.Add(Me.cbZone3OnRele3)
    Me.columnZone3.Controls.Add(Me.cbZone3OnRele2)
    Me.columnZone3.Controls.Add(Me.cbZone3OnRele1)
    Me.columnZone3.Location = New System.Drawing.Point(98, 9)
    Me.columnZone3.Margin = New System.Windows.Forms.Padding(1)
    Me.columnZone3.Name = "columnZone3"
    Me.columnZone3.Size = New System.Drawing.Size(39, 193)
    Me.columnZone3.TabIndex = 197
    '
    'columnZone4
    '
    Me.columnZone4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.columnZone4.Controls.Add(Me.cbZone4OnRele3)
    Me.columnZone4.Controls.Add(Me.cbZone4OnRele1)
    Me.columnZone4.Controls.Add(Me.cbZone4OnRele2)
    Me.columnZone4.Location = New System.Drawing.Point(145, 9)
    Me.columnZone4.Margin = New System.Windows.Forms.Padding(1)
    Me.columnZone4.Name = "columnZone4"
    Me.columnZone4.Size = New System.Drawing.Size(39, 193)
    Me.columnZone4.TabIndex = 197
    '
    'columnZone5
    '
    Me.columnZone5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.columnZone5.Controls.Add(Me.cbZone5OnRele3)
    Me.columnZone5.Controls.Add(Me.cbZone5OnRele2)
    Me.columnZone5.Controls.Add(Me.cbZone5OnRele1)
    Me.columnZone5.Location = New System.Drawing.Point(191, 9)
    Me.columnZone5.Margin = New System.Windows.Forms.Padding(1)
    Me.columnZone5.Name = "columnZone5"
    Me.columnZone5.Size = New System.Drawing.Size(39, 193)
    Me.columnZone5.TabIndex = 197
    '
    'columnZone6
    '
    Me.columnZone6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.columnZone6.Controls.Add(Me.cbZone6OnRele3)
    Me.columnZone6.Controls.Add(Me.cbZone6OnRele2)
    Me.columnZone6.Controls.Add(Me.cbZone6OnRele1)
    Me.columnZone6.Location = New System.Drawing.Point(237, 9)
    Me.columnZone6.Margin = New System.Windows.Forms.Padding(1)
    Me.columnZone6.Name = "columnZone6"
    Me.columnZone6.Size = New System.Drawing.Size(39, 193)
    Me.columnZone6.TabIndex = 197
    '
    'columnZone7
    '
    Me.columnZone7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.columnZone7.Controls.Add(Me.cbZone7OnRele3)
    Me.columnZone7.Controls.Add(Me.cbZone7OnRele1)
    Me.columnZone7.Controls.Add(Me.cbZone7OnRele2)
    Me.columnZone7.Location = New System.Drawing.Point(283, 9)
    Me.columnZone7.Margin = New System.Windows.Forms.Padding(1)
    Me.columnZone7.Name = "columnZone7"
    Me.columnZone7.Size = New System.Drawing.Size(39, 193)
    Me.columnZone7.TabIndex = 197
    '
    'columnZone8
    '
    Me.columnZone8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.columnZone8.Controls.Add(Me.cbZone8OnRele3)
    Me.columnZone8.Controls.Add(Me.cbZone8OnRele1)
    Me.columnZone8.Controls.Add(Me.cbZone8OnRele2)
    Me.columnZone8.Location = New System.Drawing.Point(329, 9)
    Me.columnZone8.Margin = New System.Windows.Forms.Padding(1)
    Me.columnZone8.Name = "columnZone8"
    Me.columnZone8.Size = New System.Drawing.Size(39, 193)
    Me.columnZone8.TabIndex = 197
    '
    'columnZone2
    '
    Me.columnZone2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.columnZone2.Controls.Add(Me.cbZone2OnRele3)
    Me.columnZone2.Controls.Add(Me.cbZone2OnRele2)
    Me.columnZone2.Controls.Add(Me.cbZone2OnRele1)
    Me.columnZone2.Location = New System.Drawing.Point(52, 9)
    Me.columnZone2.Margin = New System.Windows.Forms.Padding(1)
    Me.columnZone2.Name = "columnZone2"
    Me.columnZone2.Size = New System.Drawing.Size(39, 193)
    Me.columnZone2.TabIndex = 196
    '
    'columnZone1
    '
    Me.columnZone1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.columnZone1.Controls.Add(Me.cbZone1OnRele3)
    Me.columnZone1.Controls.Add(Me.cbZone1OnRele1)
    Me.columnZone1.Controls.Add(Me.cbZone1OnRele2)
    Me.columnZone1.Location = New System.Drawing.Point(6, 9)
    Me.columnZone1.Margin = New System.Windows.Forms.Padding(1)
    Me.columnZone1.Name = "columnZone1"
    Me.columnZone1.Size = New System.Drawing.Size(39, 193)
    Me.columnZone1.TabIndex = 195
    '
    'cbZone1OnRele3
    '
    Me.cbZone1OnRele3.AutoSize = True
    Me.cbZone1OnRele3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cbZone1OnRele3.Location = New System.Drawing.Point(12, 158)
    Me.cbZone1OnRele3.Name = "cbZone1OnRele3"
    Me.cbZone1OnRele3.Size = New System.Drawing.Size(15, 14)
    Me.cbZone1OnRele3.TabIndex = 20
    Me.cbZone1OnRele3.UseVisualStyleBackColor = True
    '
    'cbZone1OnRele1
    '
    Me.cbZone1OnRele1.AutoSize = True
    Me.cbZone1OnRele1.Location = New System.Drawing.Point(12, 16)
    Me.cbZone1OnRele1.Name = "cbZone1OnRele1"
    Me.cbZone1OnRele1.Size = New System.Drawing.Size(15, 14)
    Me.cbZone1OnRele1.TabIndex = 17
    Me.cbZone1OnRele1.UseVisualStyleBackColor = True
    '
    'cbZone1OnRele2
    '
    Me.cbZone1OnRele2.AutoSize = True
    Me.cbZone1OnRele2.Location = New System.Drawing.Point(14, 90)
    Me.cbZone1OnRele2.Name = "cbZone1OnRele2"
    Me.cbZone1OnRele2.Size = New System.Drawing.Size(15, 14)
    Me.cbZone1OnRele2.TabIndex = 18
    Me.cbZone1OnRele2.UseVisualStyleBackColor = True
    '
    'distCtrlRele2
    '
    Me.distCtrlRele2.AutoSize = True
    Me.distCtrlRele2.Location = New System.Drawing.Point(19, 20)
    Me.distCtrlRele2.Name = "distCtrlRele2"
    Me.distCtrlRele2.Size = New System.Drawing.Size(15, 14)
    Me.distCtrlRele2.TabIndex = 195
    Me.distCtrlRele2.UseVisualStyleBackColor = True
    '
    'distCtrlRele3
    '
    Me.distCtrlRele3.AutoSize = True
    Me.distCtrlRele3.Location = New System.Drawing.Point(19, 21)
    Me.distCtrlRele3.Name = "distCtrlRele3"
    Me.distCtrlRele3.Size = New System.Drawing.Size(15, 14)
    Me.distCtrlRele3.TabIndex = 200
    Me.distCtrlRele3.UseVisualStyleBackColor = True
    '
    'distCtrlRele1
    '
    Me.distCtrlRele1.AutoSize = True
    Me.distCtrlRele1.Location = New System.Drawing.Point(18, 16)
    Me.distCtrlRele1.Name = "distCtrlRele1"
    Me.distCtrlRele1.Size = New System.Drawing.Size(15, 14)
    Me.distCtrlRele1.TabIndex = 17
    Me.distCtrlRele1.UseVisualStyleBackColor = True
    '
    'lbDistCtrl
    '
    Me.lbDistCtrl.AutoSize = True
    Me.lbDistCtrl.Location = New System.Drawing.Point(4, 3)
    Me.lbDistCtrl.Name = "lbDistCtrl"
    Me.lbDistCtrl.Size = New System.Drawing.Size(63, 13)
    Me.lbDistCtrl.TabIndex = 188
    Me.lbDistCtrl.Text = " Дистанци-"
    '
    'lbDistCtrl2
    '
    Me.lbDistCtrl2.AutoSize = True
    Me.lbDistCtrl2.Location = New System.Drawing.Point(15, 15)
    Me.lbDistCtrl2.Name = "lbDistCtrl2"
    Me.lbDistCtrl2.Size = New System.Drawing.Size(37, 13)
    Me.lbDistCtrl2.TabIndex = 189
    Me.lbDistCtrl2.Text = "онное"
    '
    'btnOk
    '
    Me.btnOk.Enabled = False
    Me.btnOk.Location = New System.Drawing.Point(515, 353)
    Me.btnOk.Name = "btnOk"
    Me.btnOk.Size = New System.Drawing.Size(75, 36)
    Me.btnOk.TabIndex = 192
    Me.btnOk.Text = "Применить"
    Me.btnOk.UseVisualStyleBackColor = True
    '
    'btnCancel
    '
    Me.btnCancel.Enabled = False
    Me.btnCancel.Location = New System.Drawing.Point(219, 353)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(74, 36)
    Me.btnCancel.TabIndex = 191
    Me.btnCancel.Text = "Отменить"
    Me.btnCancel.UseVisualStyleBackColor = True
    '
    'btnChange
    '
    Me.btnChange.Location = New System.Drawing.Point(124, 353)
    Me.btnChange.Name = "btnChange"
    Me.btnChange.Size = New System.Drawing.Size(74, 36)
    Me.btnChange.TabIndex = 190
    Me.btnChange.Text = "Изменить (добавить)"
    Me.btnChange.UseVisualStyleBackColor = True
    '
    'panelCtrlDistEnabled
    '
    Me.panelCtrlDistEnabled.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.panelCtrlDistEnabled.Controls.Add(Me.panelDistCtrlRele3)
    Me.panelCtrlDistEnabled.Controls.Add(Me.panelDistCtrlRele2)
    Me.panelCtrlDistEnabled.Controls.Add(Me.Label5)
    Me.panelCtrlDistEnabled.Controls.Add(Me.panelDistCtrlRele1)
    Me.panelCtrlDistEnabled.Controls.Add(Me.lbDistCtrl2)
    Me.panelCtrlDistEnabled.Controls.Add(Me.lbDistCtrl)
    Me.panelCtrlDistEnabled.Enabled = False
    Me.panelCtrlDistEnabled.Location = New System.Drawing.Point(124, 59)
    Me.panelCtrlDistEnabled.Margin = New System.Windows.Forms.Padding(1)
    Me.panelCtrlDistEnabled.Name = "panelCtrlDistEnabled"
    Me.panelCtrlDistEnabled.Size = New System.Drawing.Size(74, 267)
    Me.panelCtrlDistEnabled.TabIndex = 194
    '
    'panelDistCtrlRele3
    '
    Me.panelDistCtrlRele3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.panelDistCtrlRele3.Controls.Add(Me.distCtrlRele3)
    Me.panelDistCtrlRele3.Location = New System.Drawing.Point(10, 187)
    Me.panelDistCtrlRele3.Margin = New System.Windows.Forms.Padding(1)
    Me.panelDistCtrlRele3.Name = "panelDistCtrlRele3"
    Me.panelDistCtrlRele3.Size = New System.Drawing.Size(50, 55)
    Me.panelDistCtrlRele3.TabIndex = 196
    '
    'panelDistCtrlRele2
    '
    Me.panelDistCtrlRele2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.panelDistCtrlRele2.Controls.Add(Me.distCtrlRele2)
    Me.panelDistCtrlRele2.Location = New System.Drawing.Point(10, 118)
    Me.panelDistCtrlRele2.Margin = New System.Windows.Forms.Padding(1)
    Me.panelDistCtrlRele2.Name = "panelDistCtrlRele2"
    Me.panelDistCtrlRele2.Size = New System.Drawing.Size(50, 55)
    Me.panelDistCtrlRele2.TabIndex = 200
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(6, 29)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(66, 13)
    Me.Label5.TabIndex = 198
    Me.Label5.Text = "управление"
    '
    'panelDistCtrlRele1
    '
    Me.panelDistCtrlRele1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.panelDistCtrlRele1.Controls.Add(Me.distCtrlRele1)
    Me.panelDistCtrlRele1.Location = New System.Drawing.Point(10, 49)
    Me.panelDistCtrlRele1.Margin = New System.Windows.Forms.Padding(1)
    Me.panelDistCtrlRele1.Name = "panelDistCtrlRele1"
    Me.panelDistCtrlRele1.Size = New System.Drawing.Size(50, 55)
    Me.panelDistCtrlRele1.TabIndex = 197
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(202, 18)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(26, 13)
    Me.Label1.TabIndex = 195
    Me.Label1.Text = "Тип"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label3.Location = New System.Drawing.Point(133, 330)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(455, 13)
    Me.Label3.TabIndex = 203
    Me.Label3.Text = "( Примечание: назначения для реле доступны, если не выбрана тактика «Дубль реле» " & _
        ")"
    '
    'lbTypeRele2_2TermStab
    '
    Me.lbTypeRele2_2TermStab.AutoSize = True
    Me.lbTypeRele2_2TermStab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.lbTypeRele2_2TermStab.Location = New System.Drawing.Point(3, 200)
    Me.lbTypeRele2_2TermStab.Name = "lbTypeRele2_2TermStab"
    Me.lbTypeRele2_2TermStab.Size = New System.Drawing.Size(111, 13)
    Me.lbTypeRele2_2TermStab.TabIndex = 204
    Me.lbTypeRele2_2TermStab.Text = "Термостабилизация"
    Me.lbTypeRele2_2TermStab.Visible = False
    '
    'Reles
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(690, 403)
    Me.Controls.Add(Me.lbTypeRele2_2TermStab)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.panelCtrlDistEnabled)
    Me.Controls.Add(Me.btnOk)
    Me.Controls.Add(Me.btnCancel)
    Me.Controls.Add(Me.btnChange)
    Me.Controls.Add(Me.btnDefaultReleAll)
    Me.Controls.Add(Me.btnDefaultRele3)
    Me.Controls.Add(Me.btnDefaultRele2)
    Me.Controls.Add(Me.btnDefaultRele1)
    Me.Controls.Add(Me.lbTypeZone8)
    Me.Controls.Add(Me.lbTypeZone7)
    Me.Controls.Add(Me.lbTypeZone6)
    Me.Controls.Add(Me.lbTypeZone5)
    Me.Controls.Add(Me.lbTypeZone4)
    Me.Controls.Add(Me.lbTypeZone3)
    Me.Controls.Add(Me.lbTypeZone2)
    Me.Controls.Add(Me.lbTypeZone1)
    Me.Controls.Add(Me.lbTypeZone)
    Me.Controls.Add(Me.lbTypeRele3)
    Me.Controls.Add(Me.lbTypeRele2)
    Me.Controls.Add(Me.lbTypeRele1)
    Me.Controls.Add(Me.lbTypeRele)
    Me.Controls.Add(Me.PanelWithChbZoneOnRele)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "Reles"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Реле"
    Me.PanelWithChbZoneOnRele.ResumeLayout(False)
    Me.PanelWithChbZoneOnRele.PerformLayout()
    Me.panelCtrlEnabled.ResumeLayout(False)
    Me.columnZone3.ResumeLayout(False)
    Me.columnZone3.PerformLayout()
    Me.columnZone4.ResumeLayout(False)
    Me.columnZone4.PerformLayout()
    Me.columnZone5.ResumeLayout(False)
    Me.columnZone5.PerformLayout()
    Me.columnZone6.ResumeLayout(False)
    Me.columnZone6.PerformLayout()
    Me.columnZone7.ResumeLayout(False)
    Me.columnZone7.PerformLayout()
    Me.columnZone8.ResumeLayout(False)
    Me.columnZone8.PerformLayout()
    Me.columnZone2.ResumeLayout(False)
    Me.columnZone2.PerformLayout()
    Me.columnZone1.ResumeLayout(False)
    Me.columnZone1.PerformLayout()
    Me.panelCtrlDistEnabled.ResumeLayout(False)
    Me.panelCtrlDistEnabled.PerformLayout()
    Me.panelDistCtrlRele3.ResumeLayout(False)
    Me.panelDistCtrlRele3.PerformLayout()
    Me.panelDistCtrlRele2.ResumeLayout(False)
    Me.panelDistCtrlRele2.PerformLayout()
    Me.panelDistCtrlRele1.ResumeLayout(False)
    Me.panelDistCtrlRele1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents lbNumZone As System.Windows.Forms.Label
  Friend WithEvents lbNumZone1 As System.Windows.Forms.Label
  Friend WithEvents lbNumZone2 As System.Windows.Forms.Label
  Friend WithEvents lbNumZone3 As System.Windows.Forms.Label
  Friend WithEvents lbNumZone4 As System.Windows.Forms.Label
  Friend WithEvents lbNumZone5 As System.Windows.Forms.Label
  Friend WithEvents lbNumZone6 As System.Windows.Forms.Label
  Friend WithEvents lbNumZone7 As System.Windows.Forms.Label
  Friend WithEvents lbNumZone8 As System.Windows.Forms.Label
  Friend WithEvents lbTypeRele3 As System.Windows.Forms.Label
  Friend WithEvents lbTypeRele2 As System.Windows.Forms.Label
  Friend WithEvents lbTypeRele1 As System.Windows.Forms.Label
  Friend WithEvents lbTypeRele As System.Windows.Forms.Label
  Friend WithEvents lbTypeZone As System.Windows.Forms.Label
  Friend WithEvents lbTypeZone1 As System.Windows.Forms.Label
  Friend WithEvents lbTypeZone2 As System.Windows.Forms.Label
  Friend WithEvents lbTypeZone3 As System.Windows.Forms.Label
  Friend WithEvents lbTypeZone4 As System.Windows.Forms.Label
  Friend WithEvents lbTypeZone5 As System.Windows.Forms.Label
  Friend WithEvents lbTypeZone6 As System.Windows.Forms.Label
  Friend WithEvents lbTypeZone7 As System.Windows.Forms.Label
  Friend WithEvents lbTypeZone8 As System.Windows.Forms.Label
  Friend WithEvents btnDefaultRele1 As System.Windows.Forms.Button
  Friend WithEvents btnDefaultRele2 As System.Windows.Forms.Button
  Friend WithEvents btnDefaultRele3 As System.Windows.Forms.Button
  Friend WithEvents btnDefaultReleAll As System.Windows.Forms.Button
  Friend WithEvents cbZone2OnRele1 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone3OnRele1 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone4OnRele1 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone5OnRele1 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone6OnRele1 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone7OnRele1 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone8OnRele1 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone2OnRele2 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone3OnRele2 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone4OnRele2 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone5OnRele2 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone6OnRele2 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone7OnRele2 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone8OnRele2 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone2OnRele3 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone3OnRele3 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone4OnRele3 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone5OnRele3 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone6OnRele3 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone7OnRele3 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone8OnRele3 As System.Windows.Forms.CheckBox
  Friend WithEvents PanelWithChbZoneOnRele As System.Windows.Forms.Panel
  Friend WithEvents cbZone1OnRele2 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone1OnRele1 As System.Windows.Forms.CheckBox
  Friend WithEvents cbZone1OnRele3 As System.Windows.Forms.CheckBox
  Friend WithEvents distCtrlRele1 As System.Windows.Forms.CheckBox
  Friend WithEvents lbDistCtrl As System.Windows.Forms.Label
  Friend WithEvents lbDistCtrl2 As System.Windows.Forms.Label
  Friend WithEvents btnOk As System.Windows.Forms.Button
  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents btnChange As System.Windows.Forms.Button
  Friend WithEvents panelCtrlEnabled As System.Windows.Forms.Panel
  Friend WithEvents distCtrlRele2 As System.Windows.Forms.CheckBox
  Friend WithEvents distCtrlRele3 As System.Windows.Forms.CheckBox
  Friend WithEvents panelCtrlDistEnabled As System.Windows.Forms.Panel
  Friend WithEvents columnZone1 As System.Windows.Forms.Panel
  Friend WithEvents columnZone2 As System.Windows.Forms.Panel
  Friend WithEvents columnZone7 As System.Windows.Forms.Panel
  Friend WithEvents columnZone8 As System.Windows.Forms.Panel
  Friend WithEvents columnZone3 As System.Windows.Forms.Panel
  Friend WithEvents columnZone4 As System.Windows.Forms.Panel
  Friend WithEvents columnZone5 As System.Windows.Forms.Panel
  Friend WithEvents columnZone6 As System.Windows.Forms.Panel
  Friend WithEvents panelDistCtrlRele1 As System.Windows.Forms.Panel
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents panelDistCtrlRele3 As System.Windows.Forms.Panel
  Friend WithEvents panelDistCtrlRele2 As System.Windows.Forms.Panel
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents lbTypeRele2_2TermStab As System.Windows.Forms.Label
End Class
