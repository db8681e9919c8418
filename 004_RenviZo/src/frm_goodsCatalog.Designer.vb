Namespace RenviZo
Partial Class frm_goodsCatalog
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg_goodsList = New System.Windows.Forms.DataGridView()
        Me.cGoodId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodPrice1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodPrice2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodPrice3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodPriceC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodInPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodPrice4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodPrice5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodImage = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cGoodMinStock = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.menu_goods = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Действие1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Действие2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmo_dubles = New System.Windows.Forms.ComboBox()
        Me.cmd_supplier = New System.Windows.Forms.Button()
        Me.chk_downOfMinimum = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_cost = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmo_summOptions = New System.Windows.Forms.ComboBox()
        Me.txt_count = New System.Windows.Forms.TextBox()
        Me.cmo_countOption = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.r_usualSearch = New System.Windows.Forms.RadioButton()
        Me.r_fullSearch = New System.Windows.Forms.RadioButton()
        Me.chk_nameWithErrors = New System.Windows.Forms.CheckBox()
        Me.group_searchIn = New System.Windows.Forms.GroupBox()
        Me.chk_ext5 = New System.Windows.Forms.CheckBox()
        Me.chk_ext4 = New System.Windows.Forms.CheckBox()
        Me.chk_ext3 = New System.Windows.Forms.CheckBox()
        Me.chk_ext2 = New System.Windows.Forms.CheckBox()
        Me.chk_ext1 = New System.Windows.Forms.CheckBox()
        Me.chk_searchInName = New System.Windows.Forms.CheckBox()
        Me.chk_searchInId = New System.Windows.Forms.CheckBox()
        Me.chk_searchInBarcode = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.lbl_wait = New System.Windows.Forms.Label()
        Me.cmd_clearSearch = New System.Windows.Forms.Button()
        Me.cmd_goodsGroups = New System.Windows.Forms.Button()
        Me.txt_searchQuery = New System.Windows.Forms.TextBox()
        Me.cmd_search = New System.Windows.Forms.Button()
        Me.cmd_menu = New System.Windows.Forms.Button()
        Me.cmd_delete = New System.Windows.Forms.Button()
        Me.cmd_edit = New System.Windows.Forms.Button()
        Me.cmd_add = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЗагрузитьИзExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.СохранитьВToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПечатьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.miToLabelScale = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_names = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_count = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_summText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_summ = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_inPriceSummText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_inPriceSumm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_more = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.lbl_progressStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmd_copy = New System.Windows.Forms.Button()
        CType(Me.dg_goodsList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menu_goods.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.group_searchIn.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg_goodsList
        '
        Me.dg_goodsList.AllowUserToAddRows = False
        Me.dg_goodsList.AllowUserToDeleteRows = False
        Me.dg_goodsList.AllowUserToOrderColumns = True
        Me.dg_goodsList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_goodsList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg_goodsList.BackgroundColor = System.Drawing.Color.White
        Me.dg_goodsList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_goodsList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg_goodsList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_goodsList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cGoodId, Me.cGoodBarcode, Me.cGoodCategory, Me.cGoodName, Me.cGoodExt1, Me.cGoodExt2, Me.cGoodExt3, Me.cGoodExt4, Me.cGoodExt5, Me.cGoodCount, Me.cGoodCost, Me.cGoodPrice1, Me.cGoodPrice2, Me.cGoodPrice3, Me.cGoodPriceC, Me.cGoodInPrice, Me.cGoodComment, Me.cGoodPrice4, Me.cGoodPrice5, Me.cGoodImage, Me.cGoodMinStock})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_goodsList.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg_goodsList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_goodsList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_goodsList.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_goodsList.Location = New System.Drawing.Point(0, 0)
        Me.dg_goodsList.Name = "dg_goodsList"
        Me.dg_goodsList.ReadOnly = True
        Me.dg_goodsList.RowHeadersVisible = False
        Me.dg_goodsList.RowHeadersWidth = 20
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(2)
        Me.dg_goodsList.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dg_goodsList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_goodsList.ShowCellErrors = False
        Me.dg_goodsList.ShowRowErrors = False
        Me.dg_goodsList.Size = New System.Drawing.Size(905, 352)
        Me.dg_goodsList.TabIndex = 23
        '
        'cGoodId
        '
        Me.cGoodId.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Format = "00000#"
        Me.cGoodId.DefaultCellStyle = DataGridViewCellStyle5
        Me.cGoodId.HeaderText = "Код"
        Me.cGoodId.MinimumWidth = 2
        Me.cGoodId.Name = "cGoodId"
        Me.cGoodId.ReadOnly = True
        Me.cGoodId.Visible = False
        Me.cGoodId.Width = 70
        '
        'cGoodBarcode
        '
        Me.cGoodBarcode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.cGoodBarcode.HeaderText = "Штрих-код"
        Me.cGoodBarcode.Name = "cGoodBarcode"
        Me.cGoodBarcode.ReadOnly = True
        '
        'cGoodCategory
        '
        Me.cGoodCategory.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.cGoodCategory.HeaderText = "Категория"
        Me.cGoodCategory.Name = "cGoodCategory"
        Me.cGoodCategory.ReadOnly = True
        '
        'cGoodName
        '
        Me.cGoodName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cGoodName.DefaultCellStyle = DataGridViewCellStyle7
        Me.cGoodName.FillWeight = 450.0!
        Me.cGoodName.HeaderText = "Наименование"
        Me.cGoodName.Name = "cGoodName"
        Me.cGoodName.ReadOnly = True
        Me.cGoodName.Width = 430
        '
        'cGoodExt1
        '
        Me.cGoodExt1.HeaderText = "Column1"
        Me.cGoodExt1.Name = "cGoodExt1"
        Me.cGoodExt1.ReadOnly = True
        '
        'cGoodExt2
        '
        Me.cGoodExt2.HeaderText = "Column1"
        Me.cGoodExt2.Name = "cGoodExt2"
        Me.cGoodExt2.ReadOnly = True
        '
        'cGoodExt3
        '
        Me.cGoodExt3.HeaderText = "Column1"
        Me.cGoodExt3.Name = "cGoodExt3"
        Me.cGoodExt3.ReadOnly = True
        '
        'cGoodExt4
        '
        Me.cGoodExt4.HeaderText = "Column1"
        Me.cGoodExt4.Name = "cGoodExt4"
        Me.cGoodExt4.ReadOnly = True
        '
        'cGoodExt5
        '
        Me.cGoodExt5.HeaderText = "Column1"
        Me.cGoodExt5.Name = "cGoodExt5"
        Me.cGoodExt5.ReadOnly = True
        '
        'cGoodCount
        '
        Me.cGoodCount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N3"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.cGoodCount.DefaultCellStyle = DataGridViewCellStyle9
        Me.cGoodCount.HeaderText = "Остаток"
        Me.cGoodCount.Name = "cGoodCount"
        Me.cGoodCount.ReadOnly = True
        Me.cGoodCount.Width = 80
        '
        'cGoodCost
        '
        Me.cGoodCost.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.cGoodCost.DefaultCellStyle = DataGridViewCellStyle10
        Me.cGoodCost.HeaderText = "Стоимость"
        Me.cGoodCost.Name = "cGoodCost"
        Me.cGoodCost.ReadOnly = True
        Me.cGoodCost.Width = 80
        '
        'cGoodPrice1
        '
        Me.cGoodPrice1.HeaderText = "goodPrice1"
        Me.cGoodPrice1.Name = "cGoodPrice1"
        Me.cGoodPrice1.ReadOnly = True
        '
        'cGoodPrice2
        '
        Me.cGoodPrice2.HeaderText = "Price2"
        Me.cGoodPrice2.Name = "cGoodPrice2"
        Me.cGoodPrice2.ReadOnly = True
        '
        'cGoodPrice3
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        Me.cGoodPrice3.DefaultCellStyle = DataGridViewCellStyle12
        Me.cGoodPrice3.HeaderText = "Price3"
        Me.cGoodPrice3.Name = "cGoodPrice3"
        Me.cGoodPrice3.ReadOnly = True
        '
        'cGoodPriceC
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        Me.cGoodPriceC.DefaultCellStyle = DataGridViewCellStyle13
        Me.cGoodPriceC.HeaderText = "Price C"
        Me.cGoodPriceC.Name = "cGoodPriceC"
        Me.cGoodPriceC.ReadOnly = True
        '
        'cGoodInPrice
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.cGoodInPrice.DefaultCellStyle = DataGridViewCellStyle14
        Me.cGoodInPrice.HeaderText = "Закупочная"
        Me.cGoodInPrice.Name = "cGoodInPrice"
        Me.cGoodInPrice.ReadOnly = True
        '
        'cGoodComment
        '
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cGoodComment.DefaultCellStyle = DataGridViewCellStyle8
        Me.cGoodComment.HeaderText = "Описание"
        Me.cGoodComment.Name = "cGoodComment"
        Me.cGoodComment.ReadOnly = True
        Me.cGoodComment.Visible = False
        '
        'cGoodPrice4
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        Me.cGoodPrice4.DefaultCellStyle = DataGridViewCellStyle15
        Me.cGoodPrice4.HeaderText = "Цена 4"
        Me.cGoodPrice4.Name = "cGoodPrice4"
        Me.cGoodPrice4.ReadOnly = True
        Me.cGoodPrice4.Visible = False
        '
        'cGoodPrice5
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        Me.cGoodPrice5.DefaultCellStyle = DataGridViewCellStyle11
        Me.cGoodPrice5.HeaderText = "Цена 5"
        Me.cGoodPrice5.Name = "cGoodPrice5"
        Me.cGoodPrice5.ReadOnly = True
        Me.cGoodPrice5.Visible = False
        '
        'cGoodImage
        '
        Me.cGoodImage.HeaderText = "Фото"
        Me.cGoodImage.Name = "cGoodImage"
        Me.cGoodImage.ReadOnly = True
        Me.cGoodImage.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cGoodImage.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.cGoodImage.Visible = False
        '
        'cGoodMinStock
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.cGoodMinStock.DefaultCellStyle = DataGridViewCellStyle6
        Me.cGoodMinStock.HeaderText = "Минимальный остаток"
        Me.cGoodMinStock.Name = "cGoodMinStock"
        Me.cGoodMinStock.ReadOnly = True
        Me.cGoodMinStock.Visible = False
        '
        'menu_goods
        '
        Me.menu_goods.Font = New System.Drawing.Font("Tahoma", 20.0!)
        Me.menu_goods.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Действие1ToolStripMenuItem, Me.Действие2ToolStripMenuItem})
        Me.menu_goods.Name = "menu_goods"
        Me.menu_goods.Size = New System.Drawing.Size(229, 80)
        '
        'Действие1ToolStripMenuItem
        '
        Me.Действие1ToolStripMenuItem.Name = "Действие1ToolStripMenuItem"
        Me.Действие1ToolStripMenuItem.Size = New System.Drawing.Size(228, 38)
        Me.Действие1ToolStripMenuItem.Text = "Действие 1"
        '
        'Действие2ToolStripMenuItem
        '
        Me.Действие2ToolStripMenuItem.Name = "Действие2ToolStripMenuItem"
        Me.Действие2ToolStripMenuItem.Size = New System.Drawing.Size(228, 38)
        Me.Действие2ToolStripMenuItem.Text = "Действие 2"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 73)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.group_searchIn)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dg_goodsList)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(905, 461)
        Me.SplitContainer1.SplitterDistance = 105
        Me.SplitContainer1.TabIndex = 34
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmo_dubles)
        Me.GroupBox2.Controls.Add(Me.cmd_supplier)
        Me.GroupBox2.Controls.Add(Me.chk_downOfMinimum)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txt_cost)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cmo_summOptions)
        Me.GroupBox2.Controls.Add(Me.txt_count)
        Me.GroupBox2.Controls.Add(Me.cmo_countOption)
        Me.GroupBox2.Location = New System.Drawing.Point(393, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(400, 99)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Параметры"
        '
        'cmo_dubles
        '
        Me.cmo_dubles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_dubles.DropDownWidth = 175
        Me.cmo_dubles.FormattingEnabled = True
        Me.cmo_dubles.Location = New System.Drawing.Point(198, 35)
        Me.cmo_dubles.Name = "cmo_dubles"
        Me.cmo_dubles.Size = New System.Drawing.Size(175, 21)
        Me.cmo_dubles.TabIndex = 17
        '
        'cmd_supplier
        '
        Me.cmd_supplier.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_supplier.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_supplier.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_supplier.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_supplier.Location = New System.Drawing.Point(198, 8)
        Me.cmd_supplier.Name = "cmd_supplier"
        Me.cmd_supplier.Size = New System.Drawing.Size(175, 24)
        Me.cmd_supplier.TabIndex = 16
        Me.cmd_supplier.Text = "Все поставщики"
        Me.cmd_supplier.UseVisualStyleBackColor = False
        '
        'chk_downOfMinimum
        '
        Me.chk_downOfMinimum.AutoSize = True
        Me.chk_downOfMinimum.Location = New System.Drawing.Point(6, 57)
        Me.chk_downOfMinimum.Name = "chk_downOfMinimum"
        Me.chk_downOfMinimum.Size = New System.Drawing.Size(136, 17)
        Me.chk_downOfMinimum.TabIndex = 15
        Me.chk_downOfMinimum.Text = "Меньше мин. остатка"
        Me.chk_downOfMinimum.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Стоимость"
        '
        'txt_cost
        '
        Me.txt_cost.Location = New System.Drawing.Point(117, 10)
        Me.txt_cost.Name = "txt_cost"
        Me.txt_cost.Size = New System.Drawing.Size(66, 20)
        Me.txt_cost.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Количество"
        '
        'cmo_summOptions
        '
        Me.cmo_summOptions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_summOptions.FormattingEnabled = True
        Me.cmo_summOptions.Items.AddRange(New Object() {"=", ">", "<"})
        Me.cmo_summOptions.Location = New System.Drawing.Point(74, 10)
        Me.cmo_summOptions.Name = "cmo_summOptions"
        Me.cmo_summOptions.Size = New System.Drawing.Size(37, 21)
        Me.cmo_summOptions.TabIndex = 14
        '
        'txt_count
        '
        Me.txt_count.Location = New System.Drawing.Point(117, 35)
        Me.txt_count.Name = "txt_count"
        Me.txt_count.Size = New System.Drawing.Size(66, 20)
        Me.txt_count.TabIndex = 13
        '
        'cmo_countOption
        '
        Me.cmo_countOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_countOption.FormattingEnabled = True
        Me.cmo_countOption.Items.AddRange(New Object() {"=", ">", "<"})
        Me.cmo_countOption.Location = New System.Drawing.Point(74, 35)
        Me.cmo_countOption.Name = "cmo_countOption"
        Me.cmo_countOption.Size = New System.Drawing.Size(37, 21)
        Me.cmo_countOption.TabIndex = 14
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.r_usualSearch)
        Me.GroupBox4.Controls.Add(Me.r_fullSearch)
        Me.GroupBox4.Controls.Add(Me.chk_nameWithErrors)
        Me.GroupBox4.Location = New System.Drawing.Point(245, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(142, 100)
        Me.GroupBox4.TabIndex = 16
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Тип поиска"
        '
        'r_usualSearch
        '
        Me.r_usualSearch.AutoSize = True
        Me.r_usualSearch.Location = New System.Drawing.Point(5, 34)
        Me.r_usualSearch.Name = "r_usualSearch"
        Me.r_usualSearch.Size = New System.Drawing.Size(105, 17)
        Me.r_usualSearch.TabIndex = 0
        Me.r_usualSearch.TabStop = True
        Me.r_usualSearch.Text = "Обычный поиск"
        Me.r_usualSearch.UseVisualStyleBackColor = True
        '
        'r_fullSearch
        '
        Me.r_fullSearch.AutoSize = True
        Me.r_fullSearch.Location = New System.Drawing.Point(5, 14)
        Me.r_fullSearch.Name = "r_fullSearch"
        Me.r_fullSearch.Size = New System.Drawing.Size(126, 17)
        Me.r_fullSearch.TabIndex = 0
        Me.r_fullSearch.TabStop = True
        Me.r_fullSearch.Text = "Полное совпадение"
        Me.r_fullSearch.UseVisualStyleBackColor = True
        '
        'chk_nameWithErrors
        '
        Me.chk_nameWithErrors.AutoSize = True
        Me.chk_nameWithErrors.Location = New System.Drawing.Point(5, 57)
        Me.chk_nameWithErrors.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_nameWithErrors.Name = "chk_nameWithErrors"
        Me.chk_nameWithErrors.Size = New System.Drawing.Size(125, 17)
        Me.chk_nameWithErrors.TabIndex = 0
        Me.chk_nameWithErrors.Text = "Неточное название"
        Me.chk_nameWithErrors.UseVisualStyleBackColor = True
        '
        'group_searchIn
        '
        Me.group_searchIn.Controls.Add(Me.chk_ext5)
        Me.group_searchIn.Controls.Add(Me.chk_ext4)
        Me.group_searchIn.Controls.Add(Me.chk_ext3)
        Me.group_searchIn.Controls.Add(Me.chk_ext2)
        Me.group_searchIn.Controls.Add(Me.chk_ext1)
        Me.group_searchIn.Controls.Add(Me.chk_searchInName)
        Me.group_searchIn.Controls.Add(Me.chk_searchInId)
        Me.group_searchIn.Controls.Add(Me.chk_searchInBarcode)
        Me.group_searchIn.Location = New System.Drawing.Point(3, 3)
        Me.group_searchIn.Name = "group_searchIn"
        Me.group_searchIn.Size = New System.Drawing.Size(236, 100)
        Me.group_searchIn.TabIndex = 2
        Me.group_searchIn.TabStop = False
        Me.group_searchIn.Text = "Искать в"
        '
        'chk_ext5
        '
        Me.chk_ext5.AutoSize = True
        Me.chk_ext5.Enabled = False
        Me.chk_ext5.Location = New System.Drawing.Point(121, 78)
        Me.chk_ext5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_ext5.Name = "chk_ext5"
        Me.chk_ext5.Size = New System.Drawing.Size(83, 17)
        Me.chk_ext5.TabIndex = 0
        Me.chk_ext5.Text = "Доп.поле 5"
        Me.chk_ext5.UseVisualStyleBackColor = True
        '
        'chk_ext4
        '
        Me.chk_ext4.AutoSize = True
        Me.chk_ext4.Enabled = False
        Me.chk_ext4.Location = New System.Drawing.Point(121, 57)
        Me.chk_ext4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_ext4.Name = "chk_ext4"
        Me.chk_ext4.Size = New System.Drawing.Size(83, 17)
        Me.chk_ext4.TabIndex = 0
        Me.chk_ext4.Text = "Доп.поле 4"
        Me.chk_ext4.UseVisualStyleBackColor = True
        '
        'chk_ext3
        '
        Me.chk_ext3.AutoSize = True
        Me.chk_ext3.Enabled = False
        Me.chk_ext3.Location = New System.Drawing.Point(121, 36)
        Me.chk_ext3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_ext3.Name = "chk_ext3"
        Me.chk_ext3.Size = New System.Drawing.Size(83, 17)
        Me.chk_ext3.TabIndex = 0
        Me.chk_ext3.Text = "Доп.поле 3"
        Me.chk_ext3.UseVisualStyleBackColor = True
        '
        'chk_ext2
        '
        Me.chk_ext2.AutoSize = True
        Me.chk_ext2.Enabled = False
        Me.chk_ext2.Location = New System.Drawing.Point(121, 15)
        Me.chk_ext2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_ext2.Name = "chk_ext2"
        Me.chk_ext2.Size = New System.Drawing.Size(83, 17)
        Me.chk_ext2.TabIndex = 0
        Me.chk_ext2.Text = "Доп.поле 2"
        Me.chk_ext2.UseVisualStyleBackColor = True
        '
        'chk_ext1
        '
        Me.chk_ext1.AutoSize = True
        Me.chk_ext1.Enabled = False
        Me.chk_ext1.Location = New System.Drawing.Point(6, 76)
        Me.chk_ext1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_ext1.Name = "chk_ext1"
        Me.chk_ext1.Size = New System.Drawing.Size(83, 17)
        Me.chk_ext1.TabIndex = 0
        Me.chk_ext1.Text = "Доп.поле 1"
        Me.chk_ext1.UseVisualStyleBackColor = True
        '
        'chk_searchInName
        '
        Me.chk_searchInName.AutoSize = True
        Me.chk_searchInName.Location = New System.Drawing.Point(6, 55)
        Me.chk_searchInName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_searchInName.Name = "chk_searchInName"
        Me.chk_searchInName.Size = New System.Drawing.Size(76, 17)
        Me.chk_searchInName.TabIndex = 0
        Me.chk_searchInName.Text = "Название"
        Me.chk_searchInName.UseVisualStyleBackColor = True
        '
        'chk_searchInId
        '
        Me.chk_searchInId.AutoSize = True
        Me.chk_searchInId.Location = New System.Drawing.Point(6, 13)
        Me.chk_searchInId.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_searchInId.Name = "chk_searchInId"
        Me.chk_searchInId.Size = New System.Drawing.Size(83, 17)
        Me.chk_searchInId.TabIndex = 0
        Me.chk_searchInId.Text = "Код товара"
        Me.chk_searchInId.UseVisualStyleBackColor = True
        '
        'chk_searchInBarcode
        '
        Me.chk_searchInBarcode.AutoSize = True
        Me.chk_searchInBarcode.Location = New System.Drawing.Point(6, 34)
        Me.chk_searchInBarcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_searchInBarcode.Name = "chk_searchInBarcode"
        Me.chk_searchInBarcode.Size = New System.Drawing.Size(78, 17)
        Me.chk_searchInBarcode.TabIndex = 0
        Me.chk_searchInBarcode.Text = "Штрих-код"
        Me.chk_searchInBarcode.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.ProgressBar2)
        Me.Panel1.Controls.Add(Me.lbl_wait)
        Me.Panel1.Location = New System.Drawing.Point(147, 70)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(637, 146)
        Me.Panel1.TabIndex = 26
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ProgressBar2.Location = New System.Drawing.Point(202, 81)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(248, 23)
        Me.ProgressBar2.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar2.TabIndex = 25
        '
        'lbl_wait
        '
        Me.lbl_wait.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl_wait.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_wait.Location = New System.Drawing.Point(80, 43)
        Me.lbl_wait.Name = "lbl_wait"
        Me.lbl_wait.Size = New System.Drawing.Size(503, 35)
        Me.lbl_wait.TabIndex = 24
        Me.lbl_wait.Text = "Подождите, загрузка данных..."
        Me.lbl_wait.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_clearSearch
        '
        Me.cmd_clearSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_clearSearch.BackgroundImage = Global.My.Resources.Resources.ic_close_black_48dp
        Me.cmd_clearSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_clearSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_clearSearch.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_clearSearch.FlatAppearance.BorderSize = 0
        Me.cmd_clearSearch.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_clearSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_clearSearch.Location = New System.Drawing.Point(313, 34)
        Me.cmd_clearSearch.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_clearSearch.Name = "cmd_clearSearch"
        Me.cmd_clearSearch.Size = New System.Drawing.Size(34, 34)
        Me.cmd_clearSearch.TabIndex = 59
        Me.cmd_clearSearch.UseVisualStyleBackColor = False
        '
        'cmd_goodsGroups
        '
        Me.cmd_goodsGroups.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_goodsGroups.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_goodsGroups.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_goodsGroups.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_goodsGroups.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_goodsGroups.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_goodsGroups.ForeColor = System.Drawing.Color.White
        Me.cmd_goodsGroups.Location = New System.Drawing.Point(355, 32)
        Me.cmd_goodsGroups.Name = "cmd_goodsGroups"
        Me.cmd_goodsGroups.Size = New System.Drawing.Size(253, 38)
        Me.cmd_goodsGroups.TabIndex = 58
        Me.cmd_goodsGroups.Text = "Все категории"
        Me.cmd_goodsGroups.UseVisualStyleBackColor = False
        '
        'txt_searchQuery
        '
        Me.txt_searchQuery.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_searchQuery.Location = New System.Drawing.Point(12, 32)
        Me.txt_searchQuery.Name = "txt_searchQuery"
        Me.txt_searchQuery.Size = New System.Drawing.Size(337, 38)
        Me.txt_searchQuery.TabIndex = 6
        '
        'cmd_search
        '
        Me.cmd_search.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_search.BackColor = System.Drawing.Color.Transparent
        Me.cmd_search.BackgroundImage = Global.My.Resources.Resources.ic_filter_list_black_48dp
        Me.cmd_search.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_search.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_search.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_search.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_search.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_search.Location = New System.Drawing.Point(925, 72)
        Me.cmd_search.Margin = New System.Windows.Forms.Padding(5, 5, 5, 30)
        Me.cmd_search.Name = "cmd_search"
        Me.cmd_search.Size = New System.Drawing.Size(50, 50)
        Me.cmd_search.TabIndex = 33
        Me.cmd_search.UseVisualStyleBackColor = False
        '
        'cmd_menu
        '
        Me.cmd_menu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_menu.BackgroundImage = Global.My.Resources.Resources.ic_keyboard_control_black_36dp
        Me.cmd_menu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_menu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_menu.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_menu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_menu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_menu.Location = New System.Drawing.Point(925, 408)
        Me.cmd_menu.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_menu.Name = "cmd_menu"
        Me.cmd_menu.Size = New System.Drawing.Size(50, 50)
        Me.cmd_menu.TabIndex = 24
        Me.cmd_menu.UseVisualStyleBackColor = False
        Me.cmd_menu.Visible = False
        '
        'cmd_delete
        '
        Me.cmd_delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_delete.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_delete.BackgroundImage = Global.My.Resources.Resources.ic_delete_black_48dp
        Me.cmd_delete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_delete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_delete.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_delete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_delete.Location = New System.Drawing.Point(925, 348)
        Me.cmd_delete.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_delete.Name = "cmd_delete"
        Me.cmd_delete.Size = New System.Drawing.Size(50, 50)
        Me.cmd_delete.TabIndex = 24
        Me.cmd_delete.UseVisualStyleBackColor = False
        '
        'cmd_edit
        '
        Me.cmd_edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_edit.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_edit.BackgroundImage = Global.My.Resources.Resources.ic_edit_black_48dp
        Me.cmd_edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_edit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_edit.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_edit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_edit.Location = New System.Drawing.Point(925, 228)
        Me.cmd_edit.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_edit.Name = "cmd_edit"
        Me.cmd_edit.Size = New System.Drawing.Size(50, 50)
        Me.cmd_edit.TabIndex = 24
        Me.cmd_edit.UseVisualStyleBackColor = False
        '
        'cmd_add
        '
        Me.cmd_add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_add.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_add.BackgroundImage = Global.My.Resources.Resources.ic_add_black_48dp
        Me.cmd_add.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_add.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_add.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_add.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_add.Location = New System.Drawing.Point(925, 168)
        Me.cmd_add.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_add.Name = "cmd_add"
        Me.cmd_add.Size = New System.Drawing.Size(50, 50)
        Me.cmd_add.TabIndex = 24
        Me.cmd_add.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MenuStrip1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ФайлToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(984, 25)
        Me.MenuStrip1.TabIndex = 35
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ФайлToolStripMenuItem
        '
        Me.ФайлToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ЗагрузитьИзExcelToolStripMenuItem, Me.ToolStripSeparator1, Me.СохранитьВToolStripMenuItem, Me.ПечатьToolStripMenuItem, Me.ToolStripSeparator2, Me.miToLabelScale})
        Me.ФайлToolStripMenuItem.Name = "ФайлToolStripMenuItem"
        Me.ФайлToolStripMenuItem.Size = New System.Drawing.Size(53, 21)
        Me.ФайлToolStripMenuItem.Text = "Файл"
        '
        'ЗагрузитьИзExcelToolStripMenuItem
        '
        Me.ЗагрузитьИзExcelToolStripMenuItem.Name = "ЗагрузитьИзExcelToolStripMenuItem"
        Me.ЗагрузитьИзExcelToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.ЗагрузитьИзExcelToolStripMenuItem.Text = "Загрузить из Excel"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(236, 6)
        '
        'СохранитьВToolStripMenuItem
        '
        Me.СохранитьВToolStripMenuItem.Name = "СохранитьВToolStripMenuItem"
        Me.СохранитьВToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.СохранитьВToolStripMenuItem.Text = "Сохранить как..."
        '
        'ПечатьToolStripMenuItem
        '
        Me.ПечатьToolStripMenuItem.Name = "ПечатьToolStripMenuItem"
        Me.ПечатьToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.ПечатьToolStripMenuItem.Text = "Печать"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(236, 6)
        '
        'miToLabelScale
        '
        Me.miToLabelScale.Name = "miToLabelScale"
        Me.miToLabelScale.Size = New System.Drawing.Size(239, 22)
        Me.miToLabelScale.Text = "Загрузить товары в весы"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lbl_names, Me.ToolStripStatusLabel2, Me.lbl_count, Me.lbl_summText, Me.lbl_summ, Me.lbl_inPriceSummText, Me.lbl_inPriceSumm, Me.lbl_more, Me.ProgressBar1, Me.lbl_progressStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 539)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.TabIndex = 36
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(97, 17)
        Me.ToolStripStatusLabel1.Text = "Наименований: "
        '
        'lbl_names
        '
        Me.lbl_names.Name = "lbl_names"
        Me.lbl_names.Size = New System.Drawing.Size(13, 17)
        Me.lbl_names.Text = "0"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(61, 17)
        Me.ToolStripStatusLabel2.Text = " | Кол-во: "
        '
        'lbl_count
        '
        Me.lbl_count.Name = "lbl_count"
        Me.lbl_count.Size = New System.Drawing.Size(13, 17)
        Me.lbl_count.Text = "0"
        '
        'lbl_summText
        '
        Me.lbl_summText.Name = "lbl_summText"
        Me.lbl_summText.Size = New System.Drawing.Size(130, 17)
        Me.lbl_summText.Text = " | На сумму (розница):"
        '
        'lbl_summ
        '
        Me.lbl_summ.Name = "lbl_summ"
        Me.lbl_summ.Size = New System.Drawing.Size(13, 17)
        Me.lbl_summ.Text = "0"
        '
        'lbl_inPriceSummText
        '
        Me.lbl_inPriceSummText.Name = "lbl_inPriceSummText"
        Me.lbl_inPriceSummText.Size = New System.Drawing.Size(126, 17)
        Me.lbl_inPriceSummText.Text = "  | На сумму (закупка)"
        '
        'lbl_inPriceSumm
        '
        Me.lbl_inPriceSumm.Name = "lbl_inPriceSumm"
        Me.lbl_inPriceSumm.Size = New System.Drawing.Size(13, 17)
        Me.lbl_inPriceSumm.Text = "0"
        '
        'lbl_more
        '
        Me.lbl_more.IsLink = True
        Me.lbl_more.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lbl_more.Name = "lbl_more"
        Me.lbl_more.Size = New System.Drawing.Size(78, 17)
        Me.lbl_more.Text = "Подробнее..."
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(100, 16)
        '
        'lbl_progressStatus
        '
        Me.lbl_progressStatus.Name = "lbl_progressStatus"
        Me.lbl_progressStatus.Size = New System.Drawing.Size(120, 17)
        Me.lbl_progressStatus.Text = "ToolStripStatusLabel3"
        '
        'cmd_copy
        '
        Me.cmd_copy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_copy.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_copy.BackgroundImage = Global.My.Resources.Resources.ic_content_copy_black_48dp
        Me.cmd_copy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_copy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_copy.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_copy.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_copy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_copy.Location = New System.Drawing.Point(925, 288)
        Me.cmd_copy.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_copy.Name = "cmd_copy"
        Me.cmd_copy.Size = New System.Drawing.Size(50, 50)
        Me.cmd_copy.TabIndex = 24
        Me.cmd_copy.UseVisualStyleBackColor = False
        '
        'frm_goodsCatalog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.cmd_goodsGroups)
        Me.Controls.Add(Me.cmd_clearSearch)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.txt_searchQuery)
        Me.Controls.Add(Me.cmd_search)
        Me.Controls.Add(Me.cmd_copy)
        Me.Controls.Add(Me.cmd_menu)
        Me.Controls.Add(Me.cmd_delete)
        Me.Controls.Add(Me.cmd_edit)
        Me.Controls.Add(Me.cmd_add)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(810, 480)
        Me.Name = "frm_goodsCatalog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Каталог товаров"
        CType(Me.dg_goodsList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menu_goods.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.group_searchIn.ResumeLayout(False)
        Me.group_searchIn.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
