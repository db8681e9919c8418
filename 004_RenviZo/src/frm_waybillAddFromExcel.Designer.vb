Namespace RenviZo
Partial Class frm_waybillAddFromExcel
    Inherits System.Windows.Forms.Form

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.r_groupAddToBaseIfNew = New System.Windows.Forms.RadioButton()
        Me.lbl_groupSetIfNew = New System.Windows.Forms.LinkLabel()
        Me.lbl_groupSet = New System.Windows.Forms.LinkLabel()
        Me.r_groupFromCollumn = New System.Windows.Forms.RadioButton()
        Me.lbl_groupCollumn = New System.Windows.Forms.Label()
        Me.g_groupIfNew = New System.Windows.Forms.GroupBox()
        Me.r_groupSetIfNew = New System.Windows.Forms.RadioButton()
        Me.r_groupSet = New System.Windows.Forms.RadioButton()
        Me.cmd_save = New System.Windows.Forms.Button()
        Me.g_groupIfEmty = New System.Windows.Forms.GroupBox()
        Me.r_groupNextIfEmpty = New System.Windows.Forms.RadioButton()
        Me.lbl_groupSetIfEmpty = New System.Windows.Forms.LinkLabel()
        Me.r_groupSetIfEmpty = New System.Windows.Forms.RadioButton()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmo_dataSheet = New System.Windows.Forms.ComboBox()
        Me.r_activeSheet = New System.Windows.Forms.RadioButton()
        Me.r_selectedSheet = New System.Windows.Forms.RadioButton()
        Me.g_sheetWithData = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.r_barcodeSetEmptyIfEmpty = New System.Windows.Forms.RadioButton()
        Me.r_barcodeNextIfEmpty = New System.Windows.Forms.RadioButton()
        Me.r_barcodeAutoGenerate = New System.Windows.Forms.RadioButton()
        Me.lbl_barcodeCollumn = New System.Windows.Forms.Label()
        Me.g_barcodeIfEmpty = New System.Windows.Forms.GroupBox()
        Me.lbl_countCollumn = New System.Windows.Forms.Label()
        Me.lbl_inPriceCollumn = New System.Windows.Forms.Label()
        Me.lbl_nameCollumn = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.num_group = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.num_barcode = New System.Windows.Forms.NumericUpDown()
        Me.chk_countNextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.chk_inPriceNextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.num_count = New System.Windows.Forms.NumericUpDown()
        Me.cmd_open = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_pathToExcelFile = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_forOldGoodsUseOldPrice = New System.Windows.Forms.CheckBox()
        Me.num_roundPriceTo = New System.Windows.Forms.NumericUpDown()
        Me.chk_roundPrice = New System.Windows.Forms.CheckBox()
        Me.num_priceCoef = New System.Windows.Forms.NumericUpDown()
        Me.num_price = New System.Windows.Forms.NumericUpDown()
        Me.chk_PriceNextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.r_priceFromInPrice = New System.Windows.Forms.RadioButton()
        Me.r_priceFromColumn = New System.Windows.Forms.RadioButton()
        Me.lbl_priceCollumn = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.cmo_template = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.g_parametrs = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.num_inPrice = New System.Windows.Forms.NumericUpDown()
        Me.g_oldGoods = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmo_match3 = New System.Windows.Forms.ComboBox()
        Me.cmo_match2 = New System.Windows.Forms.ComboBox()
        Me.lbl_match3column = New System.Windows.Forms.Label()
        Me.cmo_match1 = New System.Windows.Forms.ComboBox()
        Me.lbl_match2column = New System.Windows.Forms.Label()
        Me.num_match3 = New System.Windows.Forms.NumericUpDown()
        Me.lbl_match1column = New System.Windows.Forms.Label()
        Me.num_match2 = New System.Windows.Forms.NumericUpDown()
        Me.num_match1 = New System.Windows.Forms.NumericUpDown()
        Me.g_collumns = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbl_price1 = New System.Windows.Forms.Label()
        Me.lbl_commentCollumn = New System.Windows.Forms.Label()
        Me.NumericUpDown7 = New System.Windows.Forms.NumericUpDown()
        Me.lbl_price3 = New System.Windows.Forms.Label()
        Me.lbl_priceCCollumn = New System.Windows.Forms.Label()
        Me.lbl_priceC = New System.Windows.Forms.Label()
        Me.lbl_price3Collumn = New System.Windows.Forms.Label()
        Me.num_price3 = New System.Windows.Forms.NumericUpDown()
        Me.num_priceC = New System.Windows.Forms.NumericUpDown()
        Me.num_price1 = New System.Windows.Forms.NumericUpDown()
        Me.lbl_price2 = New System.Windows.Forms.Label()
        Me.lbl_price1Collumn = New System.Windows.Forms.Label()
        Me.num_price2 = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chk_price2NextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.chk_price3NextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.num_comment = New System.Windows.Forms.NumericUpDown()
        Me.chk_priceCNextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.chk_commentNextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.chk_price1NextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.lbl_price2Collumn = New System.Windows.Forms.Label()
        Me.lbl_ext3Collumn = New System.Windows.Forms.Label()
        Me.lbl_ext4Collumn = New System.Windows.Forms.Label()
        Me.lbl_ext1Collumn = New System.Windows.Forms.Label()
        Me.lbl_ext5Collumn = New System.Windows.Forms.Label()
        Me.num_name = New System.Windows.Forms.NumericUpDown()
        Me.lbl_ext2Collumn = New System.Windows.Forms.Label()
        Me.lbl_ext1 = New System.Windows.Forms.Label()
        Me.chk_ext5NextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.lbl_ext4 = New System.Windows.Forms.Label()
        Me.chk_ext1NextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.num_ext1 = New System.Windows.Forms.NumericUpDown()
        Me.chk_ext4NextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.lbl_ext3 = New System.Windows.Forms.Label()
        Me.chk_ext3NextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.num_ext2 = New System.Windows.Forms.NumericUpDown()
        Me.chk_ext2NextIfEmpty = New System.Windows.Forms.CheckBox()
        Me.lbl_ext2 = New System.Windows.Forms.Label()
        Me.num_ext3 = New System.Windows.Forms.NumericUpDown()
        Me.num_ext5 = New System.Windows.Forms.NumericUpDown()
        Me.lbl_ext5 = New System.Windows.Forms.Label()
        Me.num_ext4 = New System.Windows.Forms.NumericUpDown()
        Me.num_match4 = New System.Windows.Forms.NumericUpDown()
        Me.lbl_match4column = New System.Windows.Forms.Label()
        Me.cmo_match4 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.g_groupIfNew.SuspendLayout()
        Me.g_groupIfEmty.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.g_sheetWithData.SuspendLayout()
        Me.g_barcodeIfEmpty.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.num_group, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.num_barcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_count, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.num_roundPriceTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_priceCoef, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_price, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.g_parametrs.SuspendLayout()
        CType(Me.num_inPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.g_oldGoods.SuspendLayout()
        CType(Me.num_match3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_match2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_match1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.g_collumns.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_price3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_priceC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_price1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_price2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_comment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_name, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_ext1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_ext2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_ext3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_ext5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_ext4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_match4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'r_groupAddToBaseIfNew
        '
        Me.r_groupAddToBaseIfNew.AutoSize = True
        Me.r_groupAddToBaseIfNew.Location = New System.Drawing.Point(6, 19)
        Me.r_groupAddToBaseIfNew.Name = "r_groupAddToBaseIfNew"
        Me.r_groupAddToBaseIfNew.Size = New System.Drawing.Size(167, 17)
        Me.r_groupAddToBaseIfNew.TabIndex = 5
        Me.r_groupAddToBaseIfNew.TabStop = True
        Me.r_groupAddToBaseIfNew.Text = "Добавить категорию в базу"
        Me.r_groupAddToBaseIfNew.UseVisualStyleBackColor = True
        '
        'lbl_groupSetIfNew
        '
        Me.lbl_groupSetIfNew.AutoSize = True
        Me.lbl_groupSetIfNew.Location = New System.Drawing.Point(149, 44)
        Me.lbl_groupSetIfNew.Name = "lbl_groupSetIfNew"
        Me.lbl_groupSetIfNew.Size = New System.Drawing.Size(51, 13)
        Me.lbl_groupSetIfNew.TabIndex = 6
        Me.lbl_groupSetIfNew.TabStop = True
        Me.lbl_groupSetIfNew.Text = "Выбрать"
        '
        'lbl_groupSet
        '
        Me.lbl_groupSet.AutoSize = True
        Me.lbl_groupSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_groupSet.Location = New System.Drawing.Point(160, 25)
        Me.lbl_groupSet.Name = "lbl_groupSet"
        Me.lbl_groupSet.Size = New System.Drawing.Size(51, 13)
        Me.lbl_groupSet.TabIndex = 6
        Me.lbl_groupSet.TabStop = True
        Me.lbl_groupSet.Text = "Выбрать"
        '
        'r_groupFromCollumn
        '
        Me.r_groupFromCollumn.AutoSize = True
        Me.r_groupFromCollumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.r_groupFromCollumn.Location = New System.Drawing.Point(16, 46)
        Me.r_groupFromCollumn.Name = "r_groupFromCollumn"
        Me.r_groupFromCollumn.Size = New System.Drawing.Size(67, 17)
        Me.r_groupFromCollumn.TabIndex = 5
        Me.r_groupFromCollumn.TabStop = True
        Me.r_groupFromCollumn.Text = "Столбец"
        Me.r_groupFromCollumn.UseVisualStyleBackColor = True
        '
        'lbl_groupCollumn
        '
        Me.lbl_groupCollumn.AutoSize = True
        Me.lbl_groupCollumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_groupCollumn.Location = New System.Drawing.Point(175, 48)
        Me.lbl_groupCollumn.Name = "lbl_groupCollumn"
        Me.lbl_groupCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_groupCollumn.TabIndex = 6
        Me.lbl_groupCollumn.Text = "ABC"
        '
        'g_groupIfNew
        '
        Me.g_groupIfNew.Controls.Add(Me.r_groupAddToBaseIfNew)
        Me.g_groupIfNew.Controls.Add(Me.lbl_groupSetIfNew)
        Me.g_groupIfNew.Controls.Add(Me.r_groupSetIfNew)
        Me.g_groupIfNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.g_groupIfNew.Location = New System.Drawing.Point(11, 145)
        Me.g_groupIfNew.Name = "g_groupIfNew"
        Me.g_groupIfNew.Size = New System.Drawing.Size(367, 70)
        Me.g_groupIfNew.TabIndex = 9
        Me.g_groupIfNew.TabStop = False
        Me.g_groupIfNew.Text = "Если такой категории в базе нет, то"
        '
        'r_groupSetIfNew
        '
        Me.r_groupSetIfNew.AutoSize = True
        Me.r_groupSetIfNew.Location = New System.Drawing.Point(6, 42)
        Me.r_groupSetIfNew.Name = "r_groupSetIfNew"
        Me.r_groupSetIfNew.Size = New System.Drawing.Size(137, 17)
        Me.r_groupSetIfNew.TabIndex = 5
        Me.r_groupSetIfNew.TabStop = True
        Me.r_groupSetIfNew.Text = "Присвоить категорию"
        Me.r_groupSetIfNew.UseVisualStyleBackColor = True
        '
        'r_groupSet
        '
        Me.r_groupSet.AutoSize = True
        Me.r_groupSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.r_groupSet.Location = New System.Drawing.Point(16, 23)
        Me.r_groupSet.Name = "r_groupSet"
        Me.r_groupSet.Size = New System.Drawing.Size(137, 17)
        Me.r_groupSet.TabIndex = 5
        Me.r_groupSet.TabStop = True
        Me.r_groupSet.Text = "Присвоить категорию"
        Me.r_groupSet.UseVisualStyleBackColor = True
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
        Me.cmd_save.Text = "Загрузить"
        Me.cmd_save.UseVisualStyleBackColor = False
        '
        'g_groupIfEmty
        '
        Me.g_groupIfEmty.Controls.Add(Me.r_groupNextIfEmpty)
        Me.g_groupIfEmty.Controls.Add(Me.lbl_groupSetIfEmpty)
        Me.g_groupIfEmty.Controls.Add(Me.r_groupSetIfEmpty)
        Me.g_groupIfEmty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.g_groupIfEmty.Location = New System.Drawing.Point(11, 70)
        Me.g_groupIfEmty.Name = "g_groupIfEmty"
        Me.g_groupIfEmty.Size = New System.Drawing.Size(367, 69)
        Me.g_groupIfEmty.TabIndex = 9
        Me.g_groupIfEmty.TabStop = False
        Me.g_groupIfEmty.Text = "Если пусто, то"
        '
        'r_groupNextIfEmpty
        '
        Me.r_groupNextIfEmpty.AutoSize = True
        Me.r_groupNextIfEmpty.Location = New System.Drawing.Point(6, 19)
        Me.r_groupNextIfEmpty.Name = "r_groupNextIfEmpty"
        Me.r_groupNextIfEmpty.Size = New System.Drawing.Size(121, 17)
        Me.r_groupNextIfEmpty.TabIndex = 5
        Me.r_groupNextIfEmpty.TabStop = True
        Me.r_groupNextIfEmpty.Text = "Пропустить строку"
        Me.r_groupNextIfEmpty.UseVisualStyleBackColor = True
        '
        'lbl_groupSetIfEmpty
        '
        Me.lbl_groupSetIfEmpty.AutoSize = True
        Me.lbl_groupSetIfEmpty.Location = New System.Drawing.Point(149, 44)
        Me.lbl_groupSetIfEmpty.Name = "lbl_groupSetIfEmpty"
        Me.lbl_groupSetIfEmpty.Size = New System.Drawing.Size(51, 13)
        Me.lbl_groupSetIfEmpty.TabIndex = 6
        Me.lbl_groupSetIfEmpty.TabStop = True
        Me.lbl_groupSetIfEmpty.Text = "Выбрать"
        '
        'r_groupSetIfEmpty
        '
        Me.r_groupSetIfEmpty.AutoSize = True
        Me.r_groupSetIfEmpty.Location = New System.Drawing.Point(6, 42)
        Me.r_groupSetIfEmpty.Name = "r_groupSetIfEmpty"
        Me.r_groupSetIfEmpty.Size = New System.Drawing.Size(137, 17)
        Me.r_groupSetIfEmpty.TabIndex = 5
        Me.r_groupSetIfEmpty.TabStop = True
        Me.r_groupSetIfEmpty.Text = "Присвоить категорию"
        Me.r_groupSetIfEmpty.UseVisualStyleBackColor = True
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
        Me.cmd_cancel.Location = New System.Drawing.Point(316, 43)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 40)
        Me.cmd_cancel.TabIndex = 34
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel4.Controls.Add(Me.cmd_save)
        Me.Panel4.Controls.Add(Me.cmd_cancel)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 490)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(442, 100)
        Me.Panel4.TabIndex = 52
        '
        'cmo_dataSheet
        '
        Me.cmo_dataSheet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_dataSheet.FormattingEnabled = True
        Me.cmo_dataSheet.Location = New System.Drawing.Point(78, 38)
        Me.cmo_dataSheet.Name = "cmo_dataSheet"
        Me.cmo_dataSheet.Size = New System.Drawing.Size(121, 21)
        Me.cmo_dataSheet.TabIndex = 7
        '
        'r_activeSheet
        '
        Me.r_activeSheet.AutoSize = True
        Me.r_activeSheet.Location = New System.Drawing.Point(7, 19)
        Me.r_activeSheet.Name = "r_activeSheet"
        Me.r_activeSheet.Size = New System.Drawing.Size(101, 17)
        Me.r_activeSheet.TabIndex = 5
        Me.r_activeSheet.TabStop = True
        Me.r_activeSheet.Text = "Активный лист"
        Me.r_activeSheet.UseVisualStyleBackColor = True
        '
        'r_selectedSheet
        '
        Me.r_selectedSheet.AutoSize = True
        Me.r_selectedSheet.Location = New System.Drawing.Point(7, 42)
        Me.r_selectedSheet.Name = "r_selectedSheet"
        Me.r_selectedSheet.Size = New System.Drawing.Size(50, 17)
        Me.r_selectedSheet.TabIndex = 5
        Me.r_selectedSheet.TabStop = True
        Me.r_selectedSheet.Text = "Лист"
        Me.r_selectedSheet.UseVisualStyleBackColor = True
        '
        'g_sheetWithData
        '
        Me.g_sheetWithData.Controls.Add(Me.cmo_dataSheet)
        Me.g_sheetWithData.Controls.Add(Me.r_activeSheet)
        Me.g_sheetWithData.Controls.Add(Me.r_selectedSheet)
        Me.g_sheetWithData.Location = New System.Drawing.Point(14, 87)
        Me.g_sheetWithData.Name = "g_sheetWithData"
        Me.g_sheetWithData.Size = New System.Drawing.Size(397, 64)
        Me.g_sheetWithData.TabIndex = 6
        Me.g_sheetWithData.TabStop = False
        Me.g_sheetWithData.Text = "Лист с данными"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(19, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Столбец"
        '
        'r_barcodeSetEmptyIfEmpty
        '
        Me.r_barcodeSetEmptyIfEmpty.AutoSize = True
        Me.r_barcodeSetEmptyIfEmpty.Location = New System.Drawing.Point(5, 19)
        Me.r_barcodeSetEmptyIfEmpty.Name = "r_barcodeSetEmptyIfEmpty"
        Me.r_barcodeSetEmptyIfEmpty.Size = New System.Drawing.Size(114, 17)
        Me.r_barcodeSetEmptyIfEmpty.TabIndex = 5
        Me.r_barcodeSetEmptyIfEmpty.TabStop = True
        Me.r_barcodeSetEmptyIfEmpty.Text = "Оставить пустым"
        Me.r_barcodeSetEmptyIfEmpty.UseVisualStyleBackColor = True
        '
        'r_barcodeNextIfEmpty
        '
        Me.r_barcodeNextIfEmpty.AutoSize = True
        Me.r_barcodeNextIfEmpty.Location = New System.Drawing.Point(6, 65)
        Me.r_barcodeNextIfEmpty.Name = "r_barcodeNextIfEmpty"
        Me.r_barcodeNextIfEmpty.Size = New System.Drawing.Size(121, 17)
        Me.r_barcodeNextIfEmpty.TabIndex = 5
        Me.r_barcodeNextIfEmpty.TabStop = True
        Me.r_barcodeNextIfEmpty.Text = "Пропустить строку"
        Me.r_barcodeNextIfEmpty.UseVisualStyleBackColor = True
        '
        'r_barcodeAutoGenerate
        '
        Me.r_barcodeAutoGenerate.AutoSize = True
        Me.r_barcodeAutoGenerate.Location = New System.Drawing.Point(5, 42)
        Me.r_barcodeAutoGenerate.Name = "r_barcodeAutoGenerate"
        Me.r_barcodeAutoGenerate.Size = New System.Drawing.Size(230, 17)
        Me.r_barcodeAutoGenerate.TabIndex = 5
        Me.r_barcodeAutoGenerate.TabStop = True
        Me.r_barcodeAutoGenerate.Text = "Генерировать штрих-код автоматически"
        Me.r_barcodeAutoGenerate.UseVisualStyleBackColor = True
        '
        'lbl_barcodeCollumn
        '
        Me.lbl_barcodeCollumn.AutoSize = True
        Me.lbl_barcodeCollumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_barcodeCollumn.Location = New System.Drawing.Point(164, 21)
        Me.lbl_barcodeCollumn.Name = "lbl_barcodeCollumn"
        Me.lbl_barcodeCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_barcodeCollumn.TabIndex = 6
        Me.lbl_barcodeCollumn.Text = "ABC"
        '
        'g_barcodeIfEmpty
        '
        Me.g_barcodeIfEmpty.Controls.Add(Me.r_barcodeSetEmptyIfEmpty)
        Me.g_barcodeIfEmpty.Controls.Add(Me.r_barcodeNextIfEmpty)
        Me.g_barcodeIfEmpty.Controls.Add(Me.r_barcodeAutoGenerate)
        Me.g_barcodeIfEmpty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.g_barcodeIfEmpty.Location = New System.Drawing.Point(11, 45)
        Me.g_barcodeIfEmpty.Name = "g_barcodeIfEmpty"
        Me.g_barcodeIfEmpty.Size = New System.Drawing.Size(367, 86)
        Me.g_barcodeIfEmpty.TabIndex = 9
        Me.g_barcodeIfEmpty.TabStop = False
        Me.g_barcodeIfEmpty.Text = "Если пусто, то"
        '
        'lbl_countCollumn
        '
        Me.lbl_countCollumn.AutoSize = True
        Me.lbl_countCollumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_countCollumn.Location = New System.Drawing.Point(185, 42)
        Me.lbl_countCollumn.Name = "lbl_countCollumn"
        Me.lbl_countCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_countCollumn.TabIndex = 6
        Me.lbl_countCollumn.Text = "ABC"
        '
        'lbl_inPriceCollumn
        '
        Me.lbl_inPriceCollumn.AutoSize = True
        Me.lbl_inPriceCollumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_inPriceCollumn.Location = New System.Drawing.Point(185, 16)
        Me.lbl_inPriceCollumn.Name = "lbl_inPriceCollumn"
        Me.lbl_inPriceCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_inPriceCollumn.TabIndex = 6
        Me.lbl_inPriceCollumn.Text = "ABC"
        '
        'lbl_nameCollumn
        '
        Me.lbl_nameCollumn.AutoSize = True
        Me.lbl_nameCollumn.Location = New System.Drawing.Point(171, 21)
        Me.lbl_nameCollumn.Name = "lbl_nameCollumn"
        Me.lbl_nameCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_nameCollumn.TabIndex = 6
        Me.lbl_nameCollumn.Text = "ABC"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.r_groupSet)
        Me.GroupBox3.Controls.Add(Me.lbl_groupSet)
        Me.GroupBox3.Controls.Add(Me.r_groupFromCollumn)
        Me.GroupBox3.Controls.Add(Me.lbl_groupCollumn)
        Me.GroupBox3.Controls.Add(Me.g_groupIfNew)
        Me.GroupBox3.Controls.Add(Me.g_groupIfEmty)
        Me.GroupBox3.Controls.Add(Me.num_group)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(7, 189)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(384, 221)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Категория товара"
        '
        'num_group
        '
        Me.num_group.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.num_group.Location = New System.Drawing.Point(120, 46)
        Me.num_group.Name = "num_group"
        Me.num_group.Size = New System.Drawing.Size(49, 20)
        Me.num_group.TabIndex = 4
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbl_barcodeCollumn)
        Me.GroupBox2.Controls.Add(Me.g_barcodeIfEmpty)
        Me.GroupBox2.Controls.Add(Me.num_barcode)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 45)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(384, 138)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Штрих-код"
        '
        'num_barcode
        '
        Me.num_barcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.num_barcode.Location = New System.Drawing.Point(109, 19)
        Me.num_barcode.Name = "num_barcode"
        Me.num_barcode.Size = New System.Drawing.Size(49, 20)
        Me.num_barcode.TabIndex = 4
        '
        'chk_countNextIfEmpty
        '
        Me.chk_countNextIfEmpty.AutoSize = True
        Me.chk_countNextIfEmpty.Location = New System.Drawing.Point(226, 41)
        Me.chk_countNextIfEmpty.Name = "chk_countNextIfEmpty"
        Me.chk_countNextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_countNextIfEmpty.TabIndex = 6
        Me.chk_countNextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_countNextIfEmpty.UseVisualStyleBackColor = True
        '
        'chk_inPriceNextIfEmpty
        '
        Me.chk_inPriceNextIfEmpty.AutoSize = True
        Me.chk_inPriceNextIfEmpty.Location = New System.Drawing.Point(226, 15)
        Me.chk_inPriceNextIfEmpty.Name = "chk_inPriceNextIfEmpty"
        Me.chk_inPriceNextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_inPriceNextIfEmpty.TabIndex = 6
        Me.chk_inPriceNextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_inPriceNextIfEmpty.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Наименование"
        '
        'num_count
        '
        Me.num_count.Location = New System.Drawing.Point(130, 40)
        Me.num_count.Name = "num_count"
        Me.num_count.Size = New System.Drawing.Size(49, 20)
        Me.num_count.TabIndex = 4
        '
        'cmd_open
        '
        Me.cmd_open.Location = New System.Drawing.Point(338, 5)
        Me.cmd_open.Name = "cmd_open"
        Me.cmd_open.Size = New System.Drawing.Size(49, 23)
        Me.cmd_open.TabIndex = 2
        Me.cmd_open.Text = "Обзор"
        Me.cmd_open.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Закупочная цена"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Путь к файлу"
        '
        'txt_pathToExcelFile
        '
        Me.txt_pathToExcelFile.Location = New System.Drawing.Point(121, 7)
        Me.txt_pathToExcelFile.Name = "txt_pathToExcelFile"
        Me.txt_pathToExcelFile.ReadOnly = True
        Me.txt_pathToExcelFile.Size = New System.Drawing.Size(211, 20)
        Me.txt_pathToExcelFile.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.LinkLabel2)
        Me.Panel1.Controls.Add(Me.LinkLabel5)
        Me.Panel1.Controls.Add(Me.cmo_template)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.g_parametrs)
        Me.Panel1.Controls.Add(Me.g_oldGoods)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.g_sheetWithData)
        Me.Panel1.Controls.Add(Me.txt_pathToExcelFile)
        Me.Panel1.Controls.Add(Me.g_collumns)
        Me.Panel1.Controls.Add(Me.cmd_open)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(439, 481)
        Me.Panel1.TabIndex = 51
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chk_forOldGoodsUseOldPrice)
        Me.GroupBox1.Controls.Add(Me.num_roundPriceTo)
        Me.GroupBox1.Controls.Add(Me.chk_roundPrice)
        Me.GroupBox1.Controls.Add(Me.num_priceCoef)
        Me.GroupBox1.Controls.Add(Me.num_price)
        Me.GroupBox1.Controls.Add(Me.chk_PriceNextIfEmpty)
        Me.GroupBox1.Controls.Add(Me.r_priceFromInPrice)
        Me.GroupBox1.Controls.Add(Me.r_priceFromColumn)
        Me.GroupBox1.Controls.Add(Me.lbl_priceCollumn)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 930)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 117)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Розничная цена"
        '
        'chk_forOldGoodsUseOldPrice
        '
        Me.chk_forOldGoodsUseOldPrice.AutoSize = True
        Me.chk_forOldGoodsUseOldPrice.Location = New System.Drawing.Point(6, 71)
        Me.chk_forOldGoodsUseOldPrice.Name = "chk_forOldGoodsUseOldPrice"
        Me.chk_forOldGoodsUseOldPrice.Size = New System.Drawing.Size(333, 30)
        Me.chk_forOldGoodsUseOldPrice.TabIndex = 9
        Me.chk_forOldGoodsUseOldPrice.Text = "Не изменять розничную цену товаров, для которых найдено" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " совпадение в каталоге"
        Me.chk_forOldGoodsUseOldPrice.UseVisualStyleBackColor = True
        '
        'num_roundPriceTo
        '
        Me.num_roundPriceTo.DecimalPlaces = 2
        Me.num_roundPriceTo.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.num_roundPriceTo.Location = New System.Drawing.Point(294, 45)
        Me.num_roundPriceTo.Name = "num_roundPriceTo"
        Me.num_roundPriceTo.Size = New System.Drawing.Size(55, 20)
        Me.num_roundPriceTo.TabIndex = 8
        '
        'chk_roundPrice
        '
        Me.chk_roundPrice.AutoSize = True
        Me.chk_roundPrice.Location = New System.Drawing.Point(188, 46)
        Me.chk_roundPrice.Name = "chk_roundPrice"
        Me.chk_roundPrice.Size = New System.Drawing.Size(94, 17)
        Me.chk_roundPrice.TabIndex = 7
        Me.chk_roundPrice.Text = "Округлять до"
        Me.chk_roundPrice.UseVisualStyleBackColor = True
        '
        'num_priceCoef
        '
        Me.num_priceCoef.DecimalPlaces = 2
        Me.num_priceCoef.Location = New System.Drawing.Point(130, 45)
        Me.num_priceCoef.Name = "num_priceCoef"
        Me.num_priceCoef.Size = New System.Drawing.Size(49, 20)
        Me.num_priceCoef.TabIndex = 4
        Me.num_priceCoef.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'num_price
        '
        Me.num_price.Location = New System.Drawing.Point(130, 19)
        Me.num_price.Name = "num_price"
        Me.num_price.Size = New System.Drawing.Size(49, 20)
        Me.num_price.TabIndex = 4
        '
        'chk_PriceNextIfEmpty
        '
        Me.chk_PriceNextIfEmpty.AutoSize = True
        Me.chk_PriceNextIfEmpty.Location = New System.Drawing.Point(226, 20)
        Me.chk_PriceNextIfEmpty.Name = "chk_PriceNextIfEmpty"
        Me.chk_PriceNextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_PriceNextIfEmpty.TabIndex = 6
        Me.chk_PriceNextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_PriceNextIfEmpty.UseVisualStyleBackColor = True
        '
        'r_priceFromInPrice
        '
        Me.r_priceFromInPrice.AutoSize = True
        Me.r_priceFromInPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.r_priceFromInPrice.Location = New System.Drawing.Point(9, 45)
        Me.r_priceFromInPrice.Name = "r_priceFromInPrice"
        Me.r_priceFromInPrice.Size = New System.Drawing.Size(104, 17)
        Me.r_priceFromInPrice.TabIndex = 5
        Me.r_priceFromInPrice.TabStop = True
        Me.r_priceFromInPrice.Text = "Закупочная     х"
        Me.r_priceFromInPrice.UseVisualStyleBackColor = True
        '
        'r_priceFromColumn
        '
        Me.r_priceFromColumn.AutoSize = True
        Me.r_priceFromColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.r_priceFromColumn.Location = New System.Drawing.Point(9, 19)
        Me.r_priceFromColumn.Name = "r_priceFromColumn"
        Me.r_priceFromColumn.Size = New System.Drawing.Size(67, 17)
        Me.r_priceFromColumn.TabIndex = 5
        Me.r_priceFromColumn.TabStop = True
        Me.r_priceFromColumn.Text = "Столбец"
        Me.r_priceFromColumn.UseVisualStyleBackColor = True
        '
        'lbl_priceCollumn
        '
        Me.lbl_priceCollumn.AutoSize = True
        Me.lbl_priceCollumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_priceCollumn.Location = New System.Drawing.Point(185, 21)
        Me.lbl_priceCollumn.Name = "lbl_priceCollumn"
        Me.lbl_priceCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_priceCollumn.TabIndex = 6
        Me.lbl_priceCollumn.Text = "ABC"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(282, 57)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(50, 13)
        Me.LinkLabel1.TabIndex = 14
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Удалить"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(118, 57)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(64, 13)
        Me.LinkLabel2.TabIndex = 15
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Применить"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(196, 57)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(60, 13)
        Me.LinkLabel5.TabIndex = 16
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Сохранить"
        '
        'cmo_template
        '
        Me.cmo_template.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_template.FormattingEnabled = True
        Me.cmo_template.Location = New System.Drawing.Point(121, 33)
        Me.cmo_template.Name = "cmo_template"
        Me.cmo_template.Size = New System.Drawing.Size(211, 21)
        Me.cmo_template.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Шаблон настроек"
        '
        'g_parametrs
        '
        Me.g_parametrs.Controls.Add(Me.Label5)
        Me.g_parametrs.Controls.Add(Me.lbl_countCollumn)
        Me.g_parametrs.Controls.Add(Me.Label9)
        Me.g_parametrs.Controls.Add(Me.num_inPrice)
        Me.g_parametrs.Controls.Add(Me.lbl_inPriceCollumn)
        Me.g_parametrs.Controls.Add(Me.num_count)
        Me.g_parametrs.Controls.Add(Me.chk_inPriceNextIfEmpty)
        Me.g_parametrs.Controls.Add(Me.chk_countNextIfEmpty)
        Me.g_parametrs.Location = New System.Drawing.Point(13, 854)
        Me.g_parametrs.Name = "g_parametrs"
        Me.g_parametrs.Size = New System.Drawing.Size(394, 70)
        Me.g_parametrs.TabIndex = 11
        Me.g_parametrs.TabStop = False
        Me.g_parametrs.Text = "Параметры"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 42)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Количество"
        '
        'num_inPrice
        '
        Me.num_inPrice.Location = New System.Drawing.Point(130, 14)
        Me.num_inPrice.Name = "num_inPrice"
        Me.num_inPrice.Size = New System.Drawing.Size(49, 20)
        Me.num_inPrice.TabIndex = 4
        '
        'g_oldGoods
        '
        Me.g_oldGoods.Controls.Add(Me.Label10)
        Me.g_oldGoods.Controls.Add(Me.Label11)
        Me.g_oldGoods.Controls.Add(Me.Label8)
        Me.g_oldGoods.Controls.Add(Me.Label4)
        Me.g_oldGoods.Controls.Add(Me.cmo_match4)
        Me.g_oldGoods.Controls.Add(Me.cmo_match3)
        Me.g_oldGoods.Controls.Add(Me.cmo_match2)
        Me.g_oldGoods.Controls.Add(Me.lbl_match4column)
        Me.g_oldGoods.Controls.Add(Me.lbl_match3column)
        Me.g_oldGoods.Controls.Add(Me.cmo_match1)
        Me.g_oldGoods.Controls.Add(Me.lbl_match2column)
        Me.g_oldGoods.Controls.Add(Me.num_match4)
        Me.g_oldGoods.Controls.Add(Me.num_match3)
        Me.g_oldGoods.Controls.Add(Me.lbl_match1column)
        Me.g_oldGoods.Controls.Add(Me.num_match2)
        Me.g_oldGoods.Controls.Add(Me.num_match1)
        Me.g_oldGoods.Location = New System.Drawing.Point(14, 159)
        Me.g_oldGoods.Name = "g_oldGoods"
        Me.g_oldGoods.Size = New System.Drawing.Size(394, 130)
        Me.g_oldGoods.TabIndex = 10
        Me.g_oldGoods.TabStop = False
        Me.g_oldGoods.Text = "Этот товар уже есть в каталоге, если "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(179, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "="
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(179, 49)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "="
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(179, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "="
        '
        'cmo_match3
        '
        Me.cmo_match3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_match3.FormattingEnabled = True
        Me.cmo_match3.Location = New System.Drawing.Point(6, 73)
        Me.cmo_match3.Name = "cmo_match3"
        Me.cmo_match3.Size = New System.Drawing.Size(166, 21)
        Me.cmo_match3.TabIndex = 1
        '
        'cmo_match2
        '
        Me.cmo_match2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_match2.FormattingEnabled = True
        Me.cmo_match2.Location = New System.Drawing.Point(6, 46)
        Me.cmo_match2.Name = "cmo_match2"
        Me.cmo_match2.Size = New System.Drawing.Size(166, 21)
        Me.cmo_match2.TabIndex = 1
        '
        'lbl_match3column
        '
        Me.lbl_match3column.AutoSize = True
        Me.lbl_match3column.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_match3column.Location = New System.Drawing.Point(253, 76)
        Me.lbl_match3column.Name = "lbl_match3column"
        Me.lbl_match3column.Size = New System.Drawing.Size(28, 13)
        Me.lbl_match3column.TabIndex = 6
        Me.lbl_match3column.Text = "ABC"
        '
        'cmo_match1
        '
        Me.cmo_match1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_match1.FormattingEnabled = True
        Me.cmo_match1.Location = New System.Drawing.Point(6, 19)
        Me.cmo_match1.Name = "cmo_match1"
        Me.cmo_match1.Size = New System.Drawing.Size(166, 21)
        Me.cmo_match1.TabIndex = 1
        '
        'lbl_match2column
        '
        Me.lbl_match2column.AutoSize = True
        Me.lbl_match2column.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_match2column.Location = New System.Drawing.Point(253, 49)
        Me.lbl_match2column.Name = "lbl_match2column"
        Me.lbl_match2column.Size = New System.Drawing.Size(28, 13)
        Me.lbl_match2column.TabIndex = 6
        Me.lbl_match2column.Text = "ABC"
        '
        'num_match3
        '
        Me.num_match3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.num_match3.Location = New System.Drawing.Point(198, 74)
        Me.num_match3.Name = "num_match3"
        Me.num_match3.Size = New System.Drawing.Size(49, 20)
        Me.num_match3.TabIndex = 4
        '
        'lbl_match1column
        '
        Me.lbl_match1column.AutoSize = True
        Me.lbl_match1column.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_match1column.Location = New System.Drawing.Point(253, 22)
        Me.lbl_match1column.Name = "lbl_match1column"
        Me.lbl_match1column.Size = New System.Drawing.Size(28, 13)
        Me.lbl_match1column.TabIndex = 6
        Me.lbl_match1column.Text = "ABC"
        '
        'num_match2
        '
        Me.num_match2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.num_match2.Location = New System.Drawing.Point(198, 47)
        Me.num_match2.Name = "num_match2"
        Me.num_match2.Size = New System.Drawing.Size(49, 20)
        Me.num_match2.TabIndex = 4
        '
        'num_match1
        '
        Me.num_match1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.num_match1.Location = New System.Drawing.Point(198, 20)
        Me.num_match1.Name = "num_match1"
        Me.num_match1.Size = New System.Drawing.Size(49, 20)
        Me.num_match1.TabIndex = 4
        '
        'g_collumns
        '
        Me.g_collumns.Controls.Add(Me.Panel2)
        Me.g_collumns.Controls.Add(Me.lbl_nameCollumn)
        Me.g_collumns.Controls.Add(Me.lbl_ext3Collumn)
        Me.g_collumns.Controls.Add(Me.GroupBox3)
        Me.g_collumns.Controls.Add(Me.lbl_ext4Collumn)
        Me.g_collumns.Controls.Add(Me.GroupBox2)
        Me.g_collumns.Controls.Add(Me.lbl_ext1Collumn)
        Me.g_collumns.Controls.Add(Me.Label2)
        Me.g_collumns.Controls.Add(Me.lbl_ext5Collumn)
        Me.g_collumns.Controls.Add(Me.num_name)
        Me.g_collumns.Controls.Add(Me.lbl_ext2Collumn)
        Me.g_collumns.Controls.Add(Me.lbl_ext1)
        Me.g_collumns.Controls.Add(Me.chk_ext5NextIfEmpty)
        Me.g_collumns.Controls.Add(Me.lbl_ext4)
        Me.g_collumns.Controls.Add(Me.chk_ext1NextIfEmpty)
        Me.g_collumns.Controls.Add(Me.num_ext1)
        Me.g_collumns.Controls.Add(Me.chk_ext4NextIfEmpty)
        Me.g_collumns.Controls.Add(Me.lbl_ext3)
        Me.g_collumns.Controls.Add(Me.chk_ext3NextIfEmpty)
        Me.g_collumns.Controls.Add(Me.num_ext2)
        Me.g_collumns.Controls.Add(Me.chk_ext2NextIfEmpty)
        Me.g_collumns.Controls.Add(Me.lbl_ext2)
        Me.g_collumns.Controls.Add(Me.num_ext3)
        Me.g_collumns.Controls.Add(Me.num_ext5)
        Me.g_collumns.Controls.Add(Me.lbl_ext5)
        Me.g_collumns.Controls.Add(Me.num_ext4)
        Me.g_collumns.Location = New System.Drawing.Point(14, 295)
        Me.g_collumns.Name = "g_collumns"
        Me.g_collumns.Size = New System.Drawing.Size(397, 553)
        Me.g_collumns.TabIndex = 5
        Me.g_collumns.TabStop = False
        Me.g_collumns.Text = "Новые товары"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lbl_price1)
        Me.Panel2.Controls.Add(Me.lbl_commentCollumn)
        Me.Panel2.Controls.Add(Me.NumericUpDown7)
        Me.Panel2.Controls.Add(Me.lbl_price3)
        Me.Panel2.Controls.Add(Me.lbl_priceCCollumn)
        Me.Panel2.Controls.Add(Me.lbl_priceC)
        Me.Panel2.Controls.Add(Me.lbl_price3Collumn)
        Me.Panel2.Controls.Add(Me.num_price3)
        Me.Panel2.Controls.Add(Me.num_priceC)
        Me.Panel2.Controls.Add(Me.num_price1)
        Me.Panel2.Controls.Add(Me.lbl_price2)
        Me.Panel2.Controls.Add(Me.lbl_price1Collumn)
        Me.Panel2.Controls.Add(Me.num_price2)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.chk_price2NextIfEmpty)
        Me.Panel2.Controls.Add(Me.chk_price3NextIfEmpty)
        Me.Panel2.Controls.Add(Me.num_comment)
        Me.Panel2.Controls.Add(Me.chk_priceCNextIfEmpty)
        Me.Panel2.Controls.Add(Me.chk_commentNextIfEmpty)
        Me.Panel2.Controls.Add(Me.chk_price1NextIfEmpty)
        Me.Panel2.Controls.Add(Me.lbl_price2Collumn)
        Me.Panel2.Location = New System.Drawing.Point(9, 550)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(366, 100)
        Me.Panel2.TabIndex = 48
        Me.Panel2.Visible = False
        '
        'lbl_price1
        '
        Me.lbl_price1.AutoSize = True
        Me.lbl_price1.Enabled = False
        Me.lbl_price1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_price1.Location = New System.Drawing.Point(6, 11)
        Me.lbl_price1.Name = "lbl_price1"
        Me.lbl_price1.Size = New System.Drawing.Size(42, 13)
        Me.lbl_price1.TabIndex = 10
        Me.lbl_price1.Text = "Цена 1"
        '
        'lbl_commentCollumn
        '
        Me.lbl_commentCollumn.AutoSize = True
        Me.lbl_commentCollumn.Enabled = False
        Me.lbl_commentCollumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_commentCollumn.Location = New System.Drawing.Point(185, 115)
        Me.lbl_commentCollumn.Name = "lbl_commentCollumn"
        Me.lbl_commentCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_commentCollumn.TabIndex = 47
        Me.lbl_commentCollumn.Text = "ABC"
        '
        'NumericUpDown7
        '
        Me.NumericUpDown7.Enabled = False
        Me.NumericUpDown7.Location = New System.Drawing.Point(130, 35)
        Me.NumericUpDown7.Name = "NumericUpDown7"
        Me.NumericUpDown7.Size = New System.Drawing.Size(49, 20)
        Me.NumericUpDown7.TabIndex = 27
        '
        'lbl_price3
        '
        Me.lbl_price3.AutoSize = True
        Me.lbl_price3.Enabled = False
        Me.lbl_price3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_price3.Location = New System.Drawing.Point(6, 63)
        Me.lbl_price3.Name = "lbl_price3"
        Me.lbl_price3.Size = New System.Drawing.Size(42, 13)
        Me.lbl_price3.TabIndex = 8
        Me.lbl_price3.Text = "Цена 3"
        '
        'lbl_priceCCollumn
        '
        Me.lbl_priceCCollumn.AutoSize = True
        Me.lbl_priceCCollumn.Enabled = False
        Me.lbl_priceCCollumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_priceCCollumn.Location = New System.Drawing.Point(185, 89)
        Me.lbl_priceCCollumn.Name = "lbl_priceCCollumn"
        Me.lbl_priceCCollumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_priceCCollumn.TabIndex = 31
        Me.lbl_priceCCollumn.Text = "ABC"
        '
        'lbl_priceC
        '
        Me.lbl_priceC.AutoSize = True
        Me.lbl_priceC.Enabled = False
        Me.lbl_priceC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_priceC.Location = New System.Drawing.Point(6, 89)
        Me.lbl_priceC.Name = "lbl_priceC"
        Me.lbl_priceC.Size = New System.Drawing.Size(82, 13)
        Me.lbl_priceC.TabIndex = 9
        Me.lbl_priceC.Text = "Цена в валюте"
        '
        'lbl_price3Collumn
        '
        Me.lbl_price3Collumn.AutoSize = True
        Me.lbl_price3Collumn.Enabled = False
        Me.lbl_price3Collumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_price3Collumn.Location = New System.Drawing.Point(185, 63)
        Me.lbl_price3Collumn.Name = "lbl_price3Collumn"
        Me.lbl_price3Collumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_price3Collumn.TabIndex = 32
        Me.lbl_price3Collumn.Text = "ABC"
        '
        'num_price3
        '
        Me.num_price3.Enabled = False
        Me.num_price3.Location = New System.Drawing.Point(130, 61)
        Me.num_price3.Name = "num_price3"
        Me.num_price3.Size = New System.Drawing.Size(49, 20)
        Me.num_price3.TabIndex = 24
        '
        'num_priceC
        '
        Me.num_priceC.Enabled = False
        Me.num_priceC.Location = New System.Drawing.Point(130, 87)
        Me.num_priceC.Name = "num_priceC"
        Me.num_priceC.Size = New System.Drawing.Size(49, 20)
        Me.num_priceC.TabIndex = 23
        '
        'num_price1
        '
        Me.num_price1.Enabled = False
        Me.num_price1.Location = New System.Drawing.Point(130, 9)
        Me.num_price1.Name = "num_price1"
        Me.num_price1.Size = New System.Drawing.Size(49, 20)
        Me.num_price1.TabIndex = 22
        '
        'lbl_price2
        '
        Me.lbl_price2.AutoSize = True
        Me.lbl_price2.Enabled = False
        Me.lbl_price2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_price2.Location = New System.Drawing.Point(6, 37)
        Me.lbl_price2.Name = "lbl_price2"
        Me.lbl_price2.Size = New System.Drawing.Size(42, 13)
        Me.lbl_price2.TabIndex = 15
        Me.lbl_price2.Text = "Цена 2"
        '
        'lbl_price1Collumn
        '
        Me.lbl_price1Collumn.AutoSize = True
        Me.lbl_price1Collumn.Enabled = False
        Me.lbl_price1Collumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_price1Collumn.Location = New System.Drawing.Point(185, 11)
        Me.lbl_price1Collumn.Name = "lbl_price1Collumn"
        Me.lbl_price1Collumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_price1Collumn.TabIndex = 36
        Me.lbl_price1Collumn.Text = "ABC"
        '
        'num_price2
        '
        Me.num_price2.Enabled = False
        Me.num_price2.Location = New System.Drawing.Point(130, 35)
        Me.num_price2.Name = "num_price2"
        Me.num_price2.Size = New System.Drawing.Size(49, 20)
        Me.num_price2.TabIndex = 26
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Enabled = False
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.Location = New System.Drawing.Point(6, 113)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Комментарий"
        '
        'chk_price2NextIfEmpty
        '
        Me.chk_price2NextIfEmpty.AutoSize = True
        Me.chk_price2NextIfEmpty.Enabled = False
        Me.chk_price2NextIfEmpty.Location = New System.Drawing.Point(226, 36)
        Me.chk_price2NextIfEmpty.Name = "chk_price2NextIfEmpty"
        Me.chk_price2NextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_price2NextIfEmpty.TabIndex = 37
        Me.chk_price2NextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_price2NextIfEmpty.UseVisualStyleBackColor = True
        '
        'chk_price3NextIfEmpty
        '
        Me.chk_price3NextIfEmpty.AutoSize = True
        Me.chk_price3NextIfEmpty.Enabled = False
        Me.chk_price3NextIfEmpty.Location = New System.Drawing.Point(226, 62)
        Me.chk_price3NextIfEmpty.Name = "chk_price3NextIfEmpty"
        Me.chk_price3NextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_price3NextIfEmpty.TabIndex = 29
        Me.chk_price3NextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_price3NextIfEmpty.UseVisualStyleBackColor = True
        '
        'num_comment
        '
        Me.num_comment.Enabled = False
        Me.num_comment.Location = New System.Drawing.Point(130, 113)
        Me.num_comment.Name = "num_comment"
        Me.num_comment.Size = New System.Drawing.Size(49, 20)
        Me.num_comment.TabIndex = 20
        '
        'chk_priceCNextIfEmpty
        '
        Me.chk_priceCNextIfEmpty.AutoSize = True
        Me.chk_priceCNextIfEmpty.Enabled = False
        Me.chk_priceCNextIfEmpty.Location = New System.Drawing.Point(226, 88)
        Me.chk_priceCNextIfEmpty.Name = "chk_priceCNextIfEmpty"
        Me.chk_priceCNextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_priceCNextIfEmpty.TabIndex = 45
        Me.chk_priceCNextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_priceCNextIfEmpty.UseVisualStyleBackColor = True
        '
        'chk_commentNextIfEmpty
        '
        Me.chk_commentNextIfEmpty.AutoSize = True
        Me.chk_commentNextIfEmpty.Enabled = False
        Me.chk_commentNextIfEmpty.Location = New System.Drawing.Point(226, 114)
        Me.chk_commentNextIfEmpty.Name = "chk_commentNextIfEmpty"
        Me.chk_commentNextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_commentNextIfEmpty.TabIndex = 46
        Me.chk_commentNextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_commentNextIfEmpty.UseVisualStyleBackColor = True
        '
        'chk_price1NextIfEmpty
        '
        Me.chk_price1NextIfEmpty.AutoSize = True
        Me.chk_price1NextIfEmpty.Enabled = False
        Me.chk_price1NextIfEmpty.Location = New System.Drawing.Point(226, 10)
        Me.chk_price1NextIfEmpty.Name = "chk_price1NextIfEmpty"
        Me.chk_price1NextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_price1NextIfEmpty.TabIndex = 42
        Me.chk_price1NextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_price1NextIfEmpty.UseVisualStyleBackColor = True
        '
        'lbl_price2Collumn
        '
        Me.lbl_price2Collumn.AutoSize = True
        Me.lbl_price2Collumn.Enabled = False
        Me.lbl_price2Collumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_price2Collumn.Location = New System.Drawing.Point(185, 37)
        Me.lbl_price2Collumn.Name = "lbl_price2Collumn"
        Me.lbl_price2Collumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_price2Collumn.TabIndex = 39
        Me.lbl_price2Collumn.Text = "ABC"
        '
        'lbl_ext3Collumn
        '
        Me.lbl_ext3Collumn.AutoSize = True
        Me.lbl_ext3Collumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext3Collumn.Location = New System.Drawing.Point(192, 476)
        Me.lbl_ext3Collumn.Name = "lbl_ext3Collumn"
        Me.lbl_ext3Collumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_ext3Collumn.TabIndex = 30
        Me.lbl_ext3Collumn.Text = "ABC"
        '
        'lbl_ext4Collumn
        '
        Me.lbl_ext4Collumn.AutoSize = True
        Me.lbl_ext4Collumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext4Collumn.Location = New System.Drawing.Point(192, 502)
        Me.lbl_ext4Collumn.Name = "lbl_ext4Collumn"
        Me.lbl_ext4Collumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_ext4Collumn.TabIndex = 33
        Me.lbl_ext4Collumn.Text = "ABC"
        '
        'lbl_ext1Collumn
        '
        Me.lbl_ext1Collumn.AutoSize = True
        Me.lbl_ext1Collumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext1Collumn.Location = New System.Drawing.Point(192, 424)
        Me.lbl_ext1Collumn.Name = "lbl_ext1Collumn"
        Me.lbl_ext1Collumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_ext1Collumn.TabIndex = 34
        Me.lbl_ext1Collumn.Text = "ABC"
        '
        'lbl_ext5Collumn
        '
        Me.lbl_ext5Collumn.AutoSize = True
        Me.lbl_ext5Collumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext5Collumn.Location = New System.Drawing.Point(192, 528)
        Me.lbl_ext5Collumn.Name = "lbl_ext5Collumn"
        Me.lbl_ext5Collumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_ext5Collumn.TabIndex = 35
        Me.lbl_ext5Collumn.Text = "ABC"
        '
        'num_name
        '
        Me.num_name.Location = New System.Drawing.Point(116, 19)
        Me.num_name.Name = "num_name"
        Me.num_name.Size = New System.Drawing.Size(49, 20)
        Me.num_name.TabIndex = 4
        '
        'lbl_ext2Collumn
        '
        Me.lbl_ext2Collumn.AutoSize = True
        Me.lbl_ext2Collumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext2Collumn.Location = New System.Drawing.Point(192, 450)
        Me.lbl_ext2Collumn.Name = "lbl_ext2Collumn"
        Me.lbl_ext2Collumn.Size = New System.Drawing.Size(28, 13)
        Me.lbl_ext2Collumn.TabIndex = 38
        Me.lbl_ext2Collumn.Text = "ABC"
        '
        'lbl_ext1
        '
        Me.lbl_ext1.AutoSize = True
        Me.lbl_ext1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext1.Location = New System.Drawing.Point(13, 422)
        Me.lbl_ext1.Name = "lbl_ext1"
        Me.lbl_ext1.Size = New System.Drawing.Size(67, 13)
        Me.lbl_ext1.TabIndex = 14
        Me.lbl_ext1.Text = "Доп. поле 1"
        '
        'chk_ext5NextIfEmpty
        '
        Me.chk_ext5NextIfEmpty.AutoSize = True
        Me.chk_ext5NextIfEmpty.Location = New System.Drawing.Point(233, 527)
        Me.chk_ext5NextIfEmpty.Name = "chk_ext5NextIfEmpty"
        Me.chk_ext5NextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_ext5NextIfEmpty.TabIndex = 40
        Me.chk_ext5NextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_ext5NextIfEmpty.UseVisualStyleBackColor = True
        '
        'lbl_ext4
        '
        Me.lbl_ext4.AutoSize = True
        Me.lbl_ext4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext4.Location = New System.Drawing.Point(13, 500)
        Me.lbl_ext4.Name = "lbl_ext4"
        Me.lbl_ext4.Size = New System.Drawing.Size(67, 13)
        Me.lbl_ext4.TabIndex = 7
        Me.lbl_ext4.Text = "Доп. поле 4"
        '
        'chk_ext1NextIfEmpty
        '
        Me.chk_ext1NextIfEmpty.AutoSize = True
        Me.chk_ext1NextIfEmpty.Location = New System.Drawing.Point(233, 423)
        Me.chk_ext1NextIfEmpty.Name = "chk_ext1NextIfEmpty"
        Me.chk_ext1NextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_ext1NextIfEmpty.TabIndex = 41
        Me.chk_ext1NextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_ext1NextIfEmpty.UseVisualStyleBackColor = True
        '
        'num_ext1
        '
        Me.num_ext1.Location = New System.Drawing.Point(137, 422)
        Me.num_ext1.Name = "num_ext1"
        Me.num_ext1.Size = New System.Drawing.Size(49, 20)
        Me.num_ext1.TabIndex = 25
        '
        'chk_ext4NextIfEmpty
        '
        Me.chk_ext4NextIfEmpty.AutoSize = True
        Me.chk_ext4NextIfEmpty.Location = New System.Drawing.Point(233, 501)
        Me.chk_ext4NextIfEmpty.Name = "chk_ext4NextIfEmpty"
        Me.chk_ext4NextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_ext4NextIfEmpty.TabIndex = 43
        Me.chk_ext4NextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_ext4NextIfEmpty.UseVisualStyleBackColor = True
        '
        'lbl_ext3
        '
        Me.lbl_ext3.AutoSize = True
        Me.lbl_ext3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext3.Location = New System.Drawing.Point(13, 474)
        Me.lbl_ext3.Name = "lbl_ext3"
        Me.lbl_ext3.Size = New System.Drawing.Size(67, 13)
        Me.lbl_ext3.TabIndex = 11
        Me.lbl_ext3.Text = "Доп. поле 3"
        '
        'chk_ext3NextIfEmpty
        '
        Me.chk_ext3NextIfEmpty.AutoSize = True
        Me.chk_ext3NextIfEmpty.Location = New System.Drawing.Point(233, 475)
        Me.chk_ext3NextIfEmpty.Name = "chk_ext3NextIfEmpty"
        Me.chk_ext3NextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_ext3NextIfEmpty.TabIndex = 44
        Me.chk_ext3NextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_ext3NextIfEmpty.UseVisualStyleBackColor = True
        '
        'num_ext2
        '
        Me.num_ext2.Location = New System.Drawing.Point(137, 448)
        Me.num_ext2.Name = "num_ext2"
        Me.num_ext2.Size = New System.Drawing.Size(49, 20)
        Me.num_ext2.TabIndex = 21
        '
        'chk_ext2NextIfEmpty
        '
        Me.chk_ext2NextIfEmpty.AutoSize = True
        Me.chk_ext2NextIfEmpty.Location = New System.Drawing.Point(233, 449)
        Me.chk_ext2NextIfEmpty.Name = "chk_ext2NextIfEmpty"
        Me.chk_ext2NextIfEmpty.Size = New System.Drawing.Size(147, 17)
        Me.chk_ext2NextIfEmpty.TabIndex = 28
        Me.chk_ext2NextIfEmpty.Text = "Пропускать, если пусто"
        Me.chk_ext2NextIfEmpty.UseVisualStyleBackColor = True
        '
        'lbl_ext2
        '
        Me.lbl_ext2.AutoSize = True
        Me.lbl_ext2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext2.Location = New System.Drawing.Point(13, 448)
        Me.lbl_ext2.Name = "lbl_ext2"
        Me.lbl_ext2.Size = New System.Drawing.Size(67, 13)
        Me.lbl_ext2.TabIndex = 16
        Me.lbl_ext2.Text = "Доп. поле 2"
        '
        'num_ext3
        '
        Me.num_ext3.Location = New System.Drawing.Point(137, 474)
        Me.num_ext3.Name = "num_ext3"
        Me.num_ext3.Size = New System.Drawing.Size(49, 20)
        Me.num_ext3.TabIndex = 19
        '
        'num_ext5
        '
        Me.num_ext5.Location = New System.Drawing.Point(137, 526)
        Me.num_ext5.Name = "num_ext5"
        Me.num_ext5.Size = New System.Drawing.Size(49, 20)
        Me.num_ext5.TabIndex = 17
        '
        'lbl_ext5
        '
        Me.lbl_ext5.AutoSize = True
        Me.lbl_ext5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_ext5.Location = New System.Drawing.Point(13, 526)
        Me.lbl_ext5.Name = "lbl_ext5"
        Me.lbl_ext5.Size = New System.Drawing.Size(67, 13)
        Me.lbl_ext5.TabIndex = 12
        Me.lbl_ext5.Text = "Доп. поле 5"
        '
        'num_ext4
        '
        Me.num_ext4.Location = New System.Drawing.Point(137, 500)
        Me.num_ext4.Name = "num_ext4"
        Me.num_ext4.Size = New System.Drawing.Size(49, 20)
        Me.num_ext4.TabIndex = 18
        '
        'num_match4
        '
        Me.num_match4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.num_match4.Location = New System.Drawing.Point(198, 101)
        Me.num_match4.Name = "num_match4"
        Me.num_match4.Size = New System.Drawing.Size(49, 20)
        Me.num_match4.TabIndex = 4
        '
        'lbl_match4column
        '
        Me.lbl_match4column.AutoSize = True
        Me.lbl_match4column.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_match4column.Location = New System.Drawing.Point(253, 103)
        Me.lbl_match4column.Name = "lbl_match4column"
        Me.lbl_match4column.Size = New System.Drawing.Size(28, 13)
        Me.lbl_match4column.TabIndex = 6
        Me.lbl_match4column.Text = "ABC"
        '
        'cmo_match4
        '
        Me.cmo_match4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_match4.FormattingEnabled = True
        Me.cmo_match4.Location = New System.Drawing.Point(6, 100)
        Me.cmo_match4.Name = "cmo_match4"
        Me.cmo_match4.Size = New System.Drawing.Size(166, 21)
        Me.cmo_match4.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(179, 103)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "="
        '
        'frm_waybillAddFromExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 590)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_waybillAddFromExcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Загрузка накладной из Excel"
        Me.g_groupIfNew.ResumeLayout(False)
        Me.g_groupIfNew.PerformLayout()
        Me.g_groupIfEmty.ResumeLayout(False)
        Me.g_groupIfEmty.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.g_sheetWithData.ResumeLayout(False)
        Me.g_sheetWithData.PerformLayout()
        Me.g_barcodeIfEmpty.ResumeLayout(False)
        Me.g_barcodeIfEmpty.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.num_group, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.num_barcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_count, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.num_roundPriceTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_priceCoef, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_price, System.ComponentModel.ISupportInitialize).EndInit()
        Me.g_parametrs.ResumeLayout(False)
        Me.g_parametrs.PerformLayout()
        CType(Me.num_inPrice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.g_oldGoods.ResumeLayout(False)
        Me.g_oldGoods.PerformLayout()
        CType(Me.num_match3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_match2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_match1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.g_collumns.ResumeLayout(False)
        Me.g_collumns.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_price3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_priceC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_price1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_price2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_comment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_name, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_ext1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_ext2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_ext3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_ext5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_ext4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_match4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
