Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_selectGroupActions
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl_selectGroup = New System.Windows.Forms.LinkLabel()
        Me.chk_changeGroup = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.panel_changePrice = New System.Windows.Forms.Panel()
        Me.r_countPriceFrom = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.panel_priceCountFrom = New System.Windows.Forms.Panel()
        Me.cmo_countPrceFrom = New System.Windows.Forms.ComboBox()
        Me.num_priceRoundCoef = New System.Windows.Forms.NumericUpDown()
        Me.cmo_priceCountRule = New System.Windows.Forms.ComboBox()
        Me.chk_roundPrice = New System.Windows.Forms.CheckBox()
        Me.txt_priceCountFrom = New System.Windows.Forms.TextBox()
        Me.txt_priceSumm = New System.Windows.Forms.TextBox()
        Me.r_setPriceSumm = New System.Windows.Forms.RadioButton()
        Me.chk_changePrice = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmd_save = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.panel_changeExtPrice = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.r_countExtPriceFrom = New System.Windows.Forms.RadioButton()
        Me.cmo_extPriceToChange = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.panel_extPriceCountFrom = New System.Windows.Forms.Panel()
        Me.cmo_countExtPriceFrom = New System.Windows.Forms.ComboBox()
        Me.num_roundExtPriceCoef = New System.Windows.Forms.NumericUpDown()
        Me.cmo_countExtPriceRule = New System.Windows.Forms.ComboBox()
        Me.chk_roundExtPrice = New System.Windows.Forms.CheckBox()
        Me.txt_extPriceCountFrom = New System.Windows.Forms.TextBox()
        Me.txt_extPriceSum = New System.Windows.Forms.TextBox()
        Me.r_setExtPriceSum = New System.Windows.Forms.RadioButton()
        Me.chk_changeExtPrice = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_setRandomBarcode = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chk_setMinimumStock = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_minStock = New System.Windows.Forms.TextBox()
        Me.panel_minStock = New System.Windows.Forms.Panel()
        Me.GroupBox3.SuspendLayout()
        Me.panel_changePrice.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.panel_priceCountFrom.SuspendLayout()
        CType(Me.num_priceRoundCoef, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.panel_changeExtPrice.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.panel_extPriceCountFrom.SuspendLayout()
        CType(Me.num_roundExtPriceCoef, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.panel_minStock.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_selectGroup
        '
        Me.lbl_selectGroup.AutoSize = True
        Me.lbl_selectGroup.Location = New System.Drawing.Point(175, 20)
        Me.lbl_selectGroup.Name = "lbl_selectGroup"
        Me.lbl_selectGroup.Size = New System.Drawing.Size(50, 13)
        Me.lbl_selectGroup.TabIndex = 1
        Me.lbl_selectGroup.TabStop = True
        Me.lbl_selectGroup.Text = "выбрать"
        '
        'chk_changeGroup
        '
        Me.chk_changeGroup.AutoSize = True
        Me.chk_changeGroup.Location = New System.Drawing.Point(6, 19)
        Me.chk_changeGroup.Name = "chk_changeGroup"
        Me.chk_changeGroup.Size = New System.Drawing.Size(160, 17)
        Me.chk_changeGroup.TabIndex = 0
        Me.chk_changeGroup.Text = "Переместить в категорию"
        Me.chk_changeGroup.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.panel_changePrice)
        Me.GroupBox3.Controls.Add(Me.chk_changePrice)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 89)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(444, 145)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox1"
        '
        'panel_changePrice
        '
        Me.panel_changePrice.Controls.Add(Me.r_countPriceFrom)
        Me.panel_changePrice.Controls.Add(Me.GroupBox2)
        Me.panel_changePrice.Controls.Add(Me.txt_priceSumm)
        Me.panel_changePrice.Controls.Add(Me.r_setPriceSumm)
        Me.panel_changePrice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_changePrice.Location = New System.Drawing.Point(3, 16)
        Me.panel_changePrice.Name = "panel_changePrice"
        Me.panel_changePrice.Size = New System.Drawing.Size(438, 126)
        Me.panel_changePrice.TabIndex = 1
        '
        'r_countPriceFrom
        '
        Me.r_countPriceFrom.AutoSize = True
        Me.r_countPriceFrom.Location = New System.Drawing.Point(13, 30)
        Me.r_countPriceFrom.Name = "r_countPriceFrom"
        Me.r_countPriceFrom.Size = New System.Drawing.Size(93, 17)
        Me.r_countPriceFrom.TabIndex = 1
        Me.r_countPriceFrom.TabStop = True
        Me.r_countPriceFrom.Text = "Посчитать из"
        Me.r_countPriceFrom.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.panel_priceCountFrom)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 35)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(420, 82)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'panel_priceCountFrom
        '
        Me.panel_priceCountFrom.AutoSize = True
        Me.panel_priceCountFrom.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_priceCountFrom.Controls.Add(Me.cmo_countPrceFrom)
        Me.panel_priceCountFrom.Controls.Add(Me.num_priceRoundCoef)
        Me.panel_priceCountFrom.Controls.Add(Me.cmo_priceCountRule)
        Me.panel_priceCountFrom.Controls.Add(Me.chk_roundPrice)
        Me.panel_priceCountFrom.Controls.Add(Me.txt_priceCountFrom)
        Me.panel_priceCountFrom.Location = New System.Drawing.Point(6, 16)
        Me.panel_priceCountFrom.Name = "panel_priceCountFrom"
        Me.panel_priceCountFrom.Size = New System.Drawing.Size(407, 52)
        Me.panel_priceCountFrom.TabIndex = 4
        '
        'cmo_countPrceFrom
        '
        Me.cmo_countPrceFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_countPrceFrom.FormattingEnabled = True
        Me.cmo_countPrceFrom.Items.AddRange(New Object() {"Текущая розничная цена", "Последняя цена закупки", "Цена в валюте"})
        Me.cmo_countPrceFrom.Location = New System.Drawing.Point(3, 2)
        Me.cmo_countPrceFrom.Name = "cmo_countPrceFrom"
        Me.cmo_countPrceFrom.Size = New System.Drawing.Size(163, 21)
        Me.cmo_countPrceFrom.TabIndex = 2
        '
        'num_priceRoundCoef
        '
        Me.num_priceRoundCoef.DecimalPlaces = 1
        Me.num_priceRoundCoef.Location = New System.Drawing.Point(104, 29)
        Me.num_priceRoundCoef.Name = "num_priceRoundCoef"
        Me.num_priceRoundCoef.Size = New System.Drawing.Size(56, 20)
        Me.num_priceRoundCoef.TabIndex = 3
        '
        'cmo_priceCountRule
        '
        Me.cmo_priceCountRule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_priceCountRule.FormattingEnabled = True
        Me.cmo_priceCountRule.Items.AddRange(New Object() {"прибавить сумму", "умножить на"})
        Me.cmo_priceCountRule.Location = New System.Drawing.Point(172, 2)
        Me.cmo_priceCountRule.Name = "cmo_priceCountRule"
        Me.cmo_priceCountRule.Size = New System.Drawing.Size(129, 21)
        Me.cmo_priceCountRule.TabIndex = 2
        '
        'chk_roundPrice
        '
        Me.chk_roundPrice.AutoSize = True
        Me.chk_roundPrice.Location = New System.Drawing.Point(4, 30)
        Me.chk_roundPrice.Name = "chk_roundPrice"
        Me.chk_roundPrice.Size = New System.Drawing.Size(94, 17)
        Me.chk_roundPrice.TabIndex = 4
        Me.chk_roundPrice.Text = "Округлять до"
        Me.chk_roundPrice.UseVisualStyleBackColor = True
        '
        'txt_priceCountFrom
        '
        Me.txt_priceCountFrom.Location = New System.Drawing.Point(307, 2)
        Me.txt_priceCountFrom.Name = "txt_priceCountFrom"
        Me.txt_priceCountFrom.Size = New System.Drawing.Size(97, 20)
        Me.txt_priceCountFrom.TabIndex = 3
        '
        'txt_priceSumm
        '
        Me.txt_priceSumm.Location = New System.Drawing.Point(184, 7)
        Me.txt_priceSumm.Name = "txt_priceSumm"
        Me.txt_priceSumm.Size = New System.Drawing.Size(100, 20)
        Me.txt_priceSumm.TabIndex = 3
        '
        'r_setPriceSumm
        '
        Me.r_setPriceSumm.AutoSize = True
        Me.r_setPriceSumm.Location = New System.Drawing.Point(13, 8)
        Me.r_setPriceSumm.Name = "r_setPriceSumm"
        Me.r_setPriceSumm.Size = New System.Drawing.Size(150, 17)
        Me.r_setPriceSumm.TabIndex = 0
        Me.r_setPriceSumm.TabStop = True
        Me.r_setPriceSumm.Text = "Установить цену равной"
        Me.r_setPriceSumm.UseVisualStyleBackColor = True
        '
        'chk_changePrice
        '
        Me.chk_changePrice.AutoSize = True
        Me.chk_changePrice.Location = New System.Drawing.Point(6, 0)
        Me.chk_changePrice.Name = "chk_changePrice"
        Me.chk_changePrice.Size = New System.Drawing.Size(160, 17)
        Me.chk_changePrice.TabIndex = 0
        Me.chk_changePrice.Text = "Изменить розничную цену"
        Me.chk_changePrice.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel4.Controls.Add(Me.cmd_save)
        Me.Panel4.Controls.Add(Me.cmd_cancel)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 331)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(485, 100)
        Me.Panel4.TabIndex = 54
        '
        'cmd_save
        '
        Me.cmd_save.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_save.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_save.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_save.ForeColor = System.Drawing.Color.White
        Me.cmd_save.Location = New System.Drawing.Point(40, 16)
        Me.cmd_save.Name = "cmd_save"
        Me.cmd_save.Size = New System.Drawing.Size(170, 70)
        Me.cmd_save.TabIndex = 26
        Me.cmd_save.Text = "Выполнить"
        Me.cmd_save.UseVisualStyleBackColor = False
        '
        'cmd_cancel
        '
        Me.cmd_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_cancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_cancel.ForeColor = System.Drawing.Color.White
        Me.cmd_cancel.Location = New System.Drawing.Point(359, 43)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 40)
        Me.cmd_cancel.TabIndex = 34
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.AutoScroll = True
        Me.Panel6.Controls.Add(Me.GroupBox6)
        Me.Panel6.Controls.Add(Me.GroupBox4)
        Me.Panel6.Controls.Add(Me.GroupBox1)
        Me.Panel6.Controls.Add(Me.GroupBox3)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(485, 331)
        Me.Panel6.TabIndex = 55
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.panel_changeExtPrice)
        Me.GroupBox4.Controls.Add(Me.chk_changeExtPrice)
        Me.GroupBox4.Location = New System.Drawing.Point(15, 237)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(444, 165)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox1"
        '
        'panel_changeExtPrice
        '
        Me.panel_changeExtPrice.Controls.Add(Me.Label1)
        Me.panel_changeExtPrice.Controls.Add(Me.r_countExtPriceFrom)
        Me.panel_changeExtPrice.Controls.Add(Me.cmo_extPriceToChange)
        Me.panel_changeExtPrice.Controls.Add(Me.GroupBox5)
        Me.panel_changeExtPrice.Controls.Add(Me.txt_extPriceSum)
        Me.panel_changeExtPrice.Controls.Add(Me.r_setExtPriceSum)
        Me.panel_changeExtPrice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_changeExtPrice.Location = New System.Drawing.Point(3, 16)
        Me.panel_changeExtPrice.Name = "panel_changeExtPrice"
        Me.panel_changeExtPrice.Size = New System.Drawing.Size(438, 146)
        Me.panel_changeExtPrice.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Изменить цену"
        '
        'r_countExtPriceFrom
        '
        Me.r_countExtPriceFrom.AutoSize = True
        Me.r_countExtPriceFrom.Location = New System.Drawing.Point(10, 57)
        Me.r_countExtPriceFrom.Name = "r_countExtPriceFrom"
        Me.r_countExtPriceFrom.Size = New System.Drawing.Size(93, 17)
        Me.r_countExtPriceFrom.TabIndex = 1
        Me.r_countExtPriceFrom.TabStop = True
        Me.r_countExtPriceFrom.Text = "Посчитать из"
        Me.r_countExtPriceFrom.UseVisualStyleBackColor = True
        '
        'cmo_extPriceToChange
        '
        Me.cmo_extPriceToChange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_extPriceToChange.FormattingEnabled = True
        Me.cmo_extPriceToChange.Items.AddRange(New Object() {"Доп. цена 1", "Доп. цена 2", "Доп. цена 3", "Доп. цена 4", "Доп. цена 5"})
        Me.cmo_extPriceToChange.Location = New System.Drawing.Point(122, 7)
        Me.cmo_extPriceToChange.Name = "cmo_extPriceToChange"
        Me.cmo_extPriceToChange.Size = New System.Drawing.Size(129, 21)
        Me.cmo_extPriceToChange.TabIndex = 2
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.panel_extPriceCountFrom)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 62)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(420, 82)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        '
        'panel_extPriceCountFrom
        '
        Me.panel_extPriceCountFrom.AutoSize = True
        Me.panel_extPriceCountFrom.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_extPriceCountFrom.Controls.Add(Me.cmo_countExtPriceFrom)
        Me.panel_extPriceCountFrom.Controls.Add(Me.num_roundExtPriceCoef)
        Me.panel_extPriceCountFrom.Controls.Add(Me.cmo_countExtPriceRule)
        Me.panel_extPriceCountFrom.Controls.Add(Me.chk_roundExtPrice)
        Me.panel_extPriceCountFrom.Controls.Add(Me.txt_extPriceCountFrom)
        Me.panel_extPriceCountFrom.Location = New System.Drawing.Point(6, 16)
        Me.panel_extPriceCountFrom.Name = "panel_extPriceCountFrom"
        Me.panel_extPriceCountFrom.Size = New System.Drawing.Size(407, 52)
        Me.panel_extPriceCountFrom.TabIndex = 4
        '
        'cmo_countExtPriceFrom
        '
        Me.cmo_countExtPriceFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_countExtPriceFrom.FormattingEnabled = True
        Me.cmo_countExtPriceFrom.Items.AddRange(New Object() {"Текущая розничная цена", "Текущая доп. цена", "Последняя цена закупки", "Цена в валюте"})
        Me.cmo_countExtPriceFrom.Location = New System.Drawing.Point(3, 2)
        Me.cmo_countExtPriceFrom.Name = "cmo_countExtPriceFrom"
        Me.cmo_countExtPriceFrom.Size = New System.Drawing.Size(163, 21)
        Me.cmo_countExtPriceFrom.TabIndex = 2
        '
        'num_roundExtPriceCoef
        '
        Me.num_roundExtPriceCoef.DecimalPlaces = 1
        Me.num_roundExtPriceCoef.Location = New System.Drawing.Point(104, 29)
        Me.num_roundExtPriceCoef.Name = "num_roundExtPriceCoef"
        Me.num_roundExtPriceCoef.Size = New System.Drawing.Size(56, 20)
        Me.num_roundExtPriceCoef.TabIndex = 3
        '
        'cmo_countExtPriceRule
        '
        Me.cmo_countExtPriceRule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_countExtPriceRule.FormattingEnabled = True
        Me.cmo_countExtPriceRule.Items.AddRange(New Object() {"прибавить сумму", "умножить на"})
        Me.cmo_countExtPriceRule.Location = New System.Drawing.Point(172, 2)
        Me.cmo_countExtPriceRule.Name = "cmo_countExtPriceRule"
        Me.cmo_countExtPriceRule.Size = New System.Drawing.Size(129, 21)
        Me.cmo_countExtPriceRule.TabIndex = 2
        '
        'chk_roundExtPrice
        '
        Me.chk_roundExtPrice.AutoSize = True
        Me.chk_roundExtPrice.Location = New System.Drawing.Point(4, 30)
        Me.chk_roundExtPrice.Name = "chk_roundExtPrice"
        Me.chk_roundExtPrice.Size = New System.Drawing.Size(94, 17)
        Me.chk_roundExtPrice.TabIndex = 4
        Me.chk_roundExtPrice.Text = "Округлять до"
        Me.chk_roundExtPrice.UseVisualStyleBackColor = True
        '
        'txt_extPriceCountFrom
        '
        Me.txt_extPriceCountFrom.Location = New System.Drawing.Point(307, 2)
        Me.txt_extPriceCountFrom.Name = "txt_extPriceCountFrom"
        Me.txt_extPriceCountFrom.Size = New System.Drawing.Size(97, 20)
        Me.txt_extPriceCountFrom.TabIndex = 3
        '
        'txt_extPriceSum
        '
        Me.txt_extPriceSum.Location = New System.Drawing.Point(181, 34)
        Me.txt_extPriceSum.Name = "txt_extPriceSum"
        Me.txt_extPriceSum.Size = New System.Drawing.Size(100, 20)
        Me.txt_extPriceSum.TabIndex = 3
        '
        'r_setExtPriceSum
        '
        Me.r_setExtPriceSum.AutoSize = True
        Me.r_setExtPriceSum.Location = New System.Drawing.Point(10, 35)
        Me.r_setExtPriceSum.Name = "r_setExtPriceSum"
        Me.r_setExtPriceSum.Size = New System.Drawing.Size(150, 17)
        Me.r_setExtPriceSum.TabIndex = 0
        Me.r_setExtPriceSum.TabStop = True
        Me.r_setExtPriceSum.Text = "Установить цену равной"
        Me.r_setExtPriceSum.UseVisualStyleBackColor = True
        '
        'chk_changeExtPrice
        '
        Me.chk_changeExtPrice.AutoSize = True
        Me.chk_changeExtPrice.Location = New System.Drawing.Point(6, 0)
        Me.chk_changeExtPrice.Name = "chk_changeExtPrice"
        Me.chk_changeExtPrice.Size = New System.Drawing.Size(190, 17)
        Me.chk_changeExtPrice.TabIndex = 0
        Me.chk_changeExtPrice.Text = "Изменить дополнительную цену"
        Me.chk_changeExtPrice.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chk_changeGroup)
        Me.GroupBox1.Controls.Add(Me.chk_setRandomBarcode)
        Me.GroupBox1.Controls.Add(Me.lbl_selectGroup)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(444, 71)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'chk_setRandomBarcode
        '
        Me.chk_setRandomBarcode.AutoSize = True
        Me.chk_setRandomBarcode.Location = New System.Drawing.Point(6, 42)
        Me.chk_setRandomBarcode.Name = "chk_setRandomBarcode"
        Me.chk_setRandomBarcode.Size = New System.Drawing.Size(192, 17)
        Me.chk_setRandomBarcode.TabIndex = 2
        Me.chk_setRandomBarcode.Text = "Присвоить случайный штрих-код"
        Me.chk_setRandomBarcode.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.panel_minStock)
        Me.GroupBox6.Controls.Add(Me.chk_setMinimumStock)
        Me.GroupBox6.Location = New System.Drawing.Point(18, 408)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(441, 50)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        '
        'chk_setMinimumStock
        '
        Me.chk_setMinimumStock.AutoSize = True
        Me.chk_setMinimumStock.Location = New System.Drawing.Point(3, 0)
        Me.chk_setMinimumStock.Name = "chk_setMinimumStock"
        Me.chk_setMinimumStock.Size = New System.Drawing.Size(195, 17)
        Me.chk_setMinimumStock.TabIndex = 0
        Me.chk_setMinimumStock.Text = "Изменить минимальный остаток"
        Me.chk_setMinimumStock.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Установить равным"
        '
        'txt_minStock
        '
        Me.txt_minStock.Location = New System.Drawing.Point(178, 3)
        Me.txt_minStock.Name = "txt_minStock"
        Me.txt_minStock.Size = New System.Drawing.Size(100, 20)
        Me.txt_minStock.TabIndex = 3
        '
        'panel_minStock
        '
        Me.panel_minStock.Controls.Add(Me.txt_minStock)
        Me.panel_minStock.Controls.Add(Me.Label2)
        Me.panel_minStock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_minStock.Location = New System.Drawing.Point(3, 16)
        Me.panel_minStock.Name = "panel_minStock"
        Me.panel_minStock.Size = New System.Drawing.Size(435, 31)
        Me.panel_minStock.TabIndex = 4
        '
        'frm_selectGroupActions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(485, 431)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_selectGroupActions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Выберите действия"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.panel_changePrice.ResumeLayout(False)
        Me.panel_changePrice.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.panel_priceCountFrom.ResumeLayout(False)
        Me.panel_priceCountFrom.PerformLayout()
        CType(Me.num_priceRoundCoef, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.panel_changeExtPrice.ResumeLayout(False)
        Me.panel_changeExtPrice.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.panel_extPriceCountFrom.ResumeLayout(False)
        Me.panel_extPriceCountFrom.PerformLayout()
        CType(Me.num_roundExtPriceCoef, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.panel_minStock.ResumeLayout(False)
        Me.panel_minStock.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_selectGroup As System.Windows.Forms.LinkLabel
    Friend WithEvents chk_changeGroup As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents panel_changePrice As System.Windows.Forms.Panel
    Friend WithEvents chk_roundPrice As System.Windows.Forms.CheckBox
    Friend WithEvents txt_priceCountFrom As System.Windows.Forms.TextBox
    Friend WithEvents txt_priceSumm As System.Windows.Forms.TextBox
    Friend WithEvents cmo_priceCountRule As System.Windows.Forms.ComboBox
    Friend WithEvents cmo_countPrceFrom As System.Windows.Forms.ComboBox
    Friend WithEvents r_countPriceFrom As System.Windows.Forms.RadioButton
    Friend WithEvents r_setPriceSumm As System.Windows.Forms.RadioButton
    Friend WithEvents chk_changePrice As System.Windows.Forms.CheckBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmd_save As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents chk_setRandomBarcode As System.Windows.Forms.CheckBox
    Friend WithEvents panel_priceCountFrom As System.Windows.Forms.Panel
    Friend WithEvents num_priceRoundCoef As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents panel_changeExtPrice As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents r_countExtPriceFrom As System.Windows.Forms.RadioButton
    Friend WithEvents cmo_extPriceToChange As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents panel_extPriceCountFrom As System.Windows.Forms.Panel
    Friend WithEvents cmo_countExtPriceFrom As System.Windows.Forms.ComboBox
    Friend WithEvents num_roundExtPriceCoef As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmo_countExtPriceRule As System.Windows.Forms.ComboBox
    Friend WithEvents chk_roundExtPrice As System.Windows.Forms.CheckBox
    Friend WithEvents txt_extPriceCountFrom As System.Windows.Forms.TextBox
    Friend WithEvents txt_extPriceSum As System.Windows.Forms.TextBox
    Friend WithEvents r_setExtPriceSum As System.Windows.Forms.RadioButton
    Friend WithEvents chk_changeExtPrice As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents panel_minStock As System.Windows.Forms.Panel
    Friend WithEvents txt_minStock As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chk_setMinimumStock As System.Windows.Forms.CheckBox
End Class
End Namespace
