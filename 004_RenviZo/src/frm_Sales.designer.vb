Namespace RenviZo
Partial Class frm_sales
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ДатаВремяDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim НаименованиеDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ЦенаDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim СкидкаDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim КолвоDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim СуммаDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ОстатокDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ПрибыльDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_sales))
        Me.lbl_today = New System.Windows.Forms.LinkLabel()
        Me.lbl_month = New System.Windows.Forms.LinkLabel()
        Me.lbl_week = New System.Windows.Forms.LinkLabel()
        Me.lbl_back = New System.Windows.Forms.LinkLabel()
        Me.lbl_yestreday = New System.Windows.Forms.LinkLabel()
        Me.date_1 = New System.Windows.Forms.DateTimePicker()
        Me.date_2 = New System.Windows.Forms.DateTimePicker()
        Me.cmd_categories = New System.Windows.Forms.Button()
        Me.txt_name_filter = New System.Windows.Forms.TextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_entries = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_sale_count = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_goods_count = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_textToSumm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_summ = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_textPribl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_pribl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СохранитьВExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПечатьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.dg_Sales = New System.Windows.Forms.DataGridView()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.group_serverFilter = New System.Windows.Forms.GroupBox()
        Me.cmo_section = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.panel_fiscalFilter = New System.Windows.Forms.Panel()
        Me.cmo_fiscal = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmo_user = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_selectClient = New System.Windows.Forms.LinkLabel()
        Me.lbl_payMethodText = New System.Windows.Forms.Label()
        Me.chk_client = New System.Windows.Forms.CheckBox()
        Me.lbl_clientName = New System.Windows.Forms.Label()
        Me.cmo_payMethod = New System.Windows.Forms.ComboBox()
        Me.menu_return = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miSelectedGoods = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFullSale = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_print = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miPrintCashMemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.miPrintDocument = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmd_delete = New System.Windows.Forms.Button()
        Me.cmd_info = New System.Windows.Forms.Button()
        Me.cmd_print = New System.Windows.Forms.Button()
        Me.cmd_back = New System.Windows.Forms.Button()
        Me.cmd_menu = New System.Windows.Forms.Button()
        Me.cmd_search = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmd_clearSearch = New System.Windows.Forms.Button()
        Me.cId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodStock = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPribl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cClient = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodImage = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cCafeOrderNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cClientGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.dg_Sales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.group_serverFilter.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.panel_fiscalFilter.SuspendLayout()
        Me.menu_return.SuspendLayout()
        Me.menu_print.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_today
        '
        Me.lbl_today.AutoSize = True
        Me.lbl_today.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_today.Location = New System.Drawing.Point(143, 28)
        Me.lbl_today.Name = "lbl_today"
        Me.lbl_today.Size = New System.Drawing.Size(49, 13)
        Me.lbl_today.TabIndex = 6
        Me.lbl_today.TabStop = True
        Me.lbl_today.Text = "Сегодня"
        '
        'lbl_month
        '
        Me.lbl_month.AutoSize = True
        Me.lbl_month.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_month.Location = New System.Drawing.Point(249, 28)
        Me.lbl_month.Name = "lbl_month"
        Me.lbl_month.Size = New System.Drawing.Size(40, 13)
        Me.lbl_month.TabIndex = 8
        Me.lbl_month.TabStop = True
        Me.lbl_month.Text = "Месяц"
        '
        'lbl_week
        '
        Me.lbl_week.AutoSize = True
        Me.lbl_week.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_week.Location = New System.Drawing.Point(198, 28)
        Me.lbl_week.Name = "lbl_week"
        Me.lbl_week.Size = New System.Drawing.Size(45, 13)
        Me.lbl_week.TabIndex = 7
        Me.lbl_week.TabStop = True
        Me.lbl_week.Text = "Неделя"
        '
        'lbl_back
        '
        Me.lbl_back.AutoSize = True
        Me.lbl_back.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_back.Location = New System.Drawing.Point(69, 28)
        Me.lbl_back.Name = "lbl_back"
        Me.lbl_back.Size = New System.Drawing.Size(25, 13)
        Me.lbl_back.TabIndex = 4
        Me.lbl_back.TabStop = True
        Me.lbl_back.Text = "<<<"
        '
        'lbl_yestreday
        '
        Me.lbl_yestreday.AutoSize = True
        Me.lbl_yestreday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_yestreday.Location = New System.Drawing.Point(100, 28)
        Me.lbl_yestreday.Name = "lbl_yestreday"
        Me.lbl_yestreday.Size = New System.Drawing.Size(37, 13)
        Me.lbl_yestreday.TabIndex = 5
        Me.lbl_yestreday.TabStop = True
        Me.lbl_yestreday.Text = "Вчера"
        '
        'date_1
        '
        Me.date_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.date_1.Location = New System.Drawing.Point(5, 5)
        Me.date_1.Name = "date_1"
        Me.date_1.Size = New System.Drawing.Size(139, 20)
        Me.date_1.TabIndex = 0
        '
        'date_2
        '
        Me.date_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.date_2.Location = New System.Drawing.Point(150, 5)
        Me.date_2.Name = "date_2"
        Me.date_2.Size = New System.Drawing.Size(139, 20)
        Me.date_2.TabIndex = 1
        '
        'cmd_categories
        '
        Me.cmd_categories.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_categories.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_categories.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_categories.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_categories.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_categories.ForeColor = System.Drawing.Color.White
        Me.cmd_categories.Location = New System.Drawing.Point(667, 3)
        Me.cmd_categories.Name = "cmd_categories"
        Me.cmd_categories.Size = New System.Drawing.Size(239, 38)
        Me.cmd_categories.TabIndex = 4
        Me.cmd_categories.Text = "Все категории"
        Me.cmd_categories.UseVisualStyleBackColor = False
        '
        'txt_name_filter
        '
        Me.txt_name_filter.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_name_filter.Location = New System.Drawing.Point(295, 3)
        Me.txt_name_filter.Name = "txt_name_filter"
        Me.txt_name_filter.Size = New System.Drawing.Size(366, 38)
        Me.txt_name_filter.TabIndex = 2
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.StatusStrip1, 2)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.lbl_entries, Me.ToolStripStatusLabel1, Me.lbl_sale_count, Me.ToolStripStatusLabel3, Me.lbl_goods_count, Me.lbl_textToSumm, Me.lbl_summ, Me.lbl_textPribl, Me.lbl_pribl})
        Me.StatusStrip1.Location = New System.Drawing.Point(5, 445)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(919, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(91, 17)
        Me.ToolStripStatusLabel2.Text = "Всего записей: "
        '
        'lbl_entries
        '
        Me.lbl_entries.Name = "lbl_entries"
        Me.lbl_entries.Size = New System.Drawing.Size(13, 17)
        Me.lbl_entries.Text = "0"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(98, 17)
        Me.ToolStripStatusLabel1.Text = " | Всего продаж: "
        '
        'lbl_sale_count
        '
        Me.lbl_sale_count.Name = "lbl_sale_count"
        Me.lbl_sale_count.Size = New System.Drawing.Size(13, 17)
        Me.lbl_sale_count.Text = "0"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(100, 17)
        Me.ToolStripStatusLabel3.Text = " | Всего товаров: "
        '
        'lbl_goods_count
        '
        Me.lbl_goods_count.Name = "lbl_goods_count"
        Me.lbl_goods_count.Size = New System.Drawing.Size(13, 17)
        Me.lbl_goods_count.Text = "0"
        '
        'lbl_textToSumm
        '
        Me.lbl_textToSumm.Name = "lbl_textToSumm"
        Me.lbl_textToSumm.Size = New System.Drawing.Size(76, 17)
        Me.lbl_textToSumm.Text = " | На сумму: "
        '
        'lbl_summ
        '
        Me.lbl_summ.Name = "lbl_summ"
        Me.lbl_summ.Size = New System.Drawing.Size(13, 17)
        Me.lbl_summ.Text = "0"
        '
        'lbl_textPribl
        '
        Me.lbl_textPribl.Name = "lbl_textPribl"
        Me.lbl_textPribl.Size = New System.Drawing.Size(74, 17)
        Me.lbl_textPribl.Text = " | Прибыль: "
        '
        'lbl_pribl
        '
        Me.lbl_pribl.Name = "lbl_pribl"
        Me.lbl_pribl.Size = New System.Drawing.Size(13, 17)
        Me.lbl_pribl.Text = "0"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ФайлToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(924, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ФайлToolStripMenuItem
        '
        Me.ФайлToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.СохранитьВExcelToolStripMenuItem, Me.ПечатьToolStripMenuItem})
        Me.ФайлToolStripMenuItem.Name = "ФайлToolStripMenuItem"
        Me.ФайлToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ФайлToolStripMenuItem.Text = "Файл"
        '
        'СохранитьВExcelToolStripMenuItem
        '
        Me.СохранитьВExcelToolStripMenuItem.Name = "СохранитьВExcelToolStripMenuItem"
        Me.СохранитьВExcelToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.СохранитьВExcelToolStripMenuItem.Text = "Сохранить как..."
        '
        'ПечатьToolStripMenuItem
        '
        Me.ПечатьToolStripMenuItem.Name = "ПечатьToolStripMenuItem"
        Me.ПечатьToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.ПечатьToolStripMenuItem.Text = "Печать"
        '
        'dg_Sales
        '
        Me.dg_Sales.AllowUserToAddRows = False
        Me.dg_Sales.AllowUserToDeleteRows = False
        Me.dg_Sales.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_Sales.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dg_Sales.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dg_Sales.BackgroundColor = System.Drawing.Color.White
        Me.dg_Sales.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_Sales.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dg_Sales.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_Sales.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cId, Me.cNum, Me.cDateTime, Me.cGoodBarcode, Me.cCategory, Me.cName, Me.cGoodExt1, Me.cGoodExt2, Me.cGoodExt3, Me.cGoodExt4, Me.cGoodExt5, Me.cCost, Me.cDiscount, Me.cCount, Me.cSumm, Me.cComment, Me.cGoodId, Me.cGoodStock, Me.cUserName, Me.cPribl, Me.cClient, Me.cGoodImage, Me.cCafeOrderNum, Me.cClientGroup})
        Me.dg_Sales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_Sales.GridColor = System.Drawing.SystemColors.Control
        Me.dg_Sales.Location = New System.Drawing.Point(0, 0)
        Me.dg_Sales.Name = "dg_Sales"
        Me.dg_Sales.ReadOnly = True
        Me.dg_Sales.RowHeadersVisible = False
        Me.dg_Sales.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_Sales.Size = New System.Drawing.Size(844, 308)
        Me.dg_Sales.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(8, 53)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.group_serverFilter)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dg_Sales)
        Me.SplitContainer1.Size = New System.Drawing.Size(844, 389)
        Me.SplitContainer1.SplitterDistance = 80
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 36
        '
        'group_serverFilter
        '
        Me.group_serverFilter.Controls.Add(Me.cmo_section)
        Me.group_serverFilter.Controls.Add(Me.Label1)
        Me.group_serverFilter.Location = New System.Drawing.Point(534, 2)
        Me.group_serverFilter.Name = "group_serverFilter"
        Me.group_serverFilter.Size = New System.Drawing.Size(244, 69)
        Me.group_serverFilter.TabIndex = 1
        Me.group_serverFilter.TabStop = False
        '
        'cmo_section
        '
        Me.cmo_section.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_section.FormattingEnabled = True
        Me.cmo_section.Location = New System.Drawing.Point(77, 12)
        Me.cmo_section.Name = "cmo_section"
        Me.cmo_section.Size = New System.Drawing.Size(161, 21)
        Me.cmo_section.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Отдел"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.panel_fiscalFilter)
        Me.GroupBox2.Controls.Add(Me.cmo_user)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.lbl_selectClient)
        Me.GroupBox2.Controls.Add(Me.lbl_payMethodText)
        Me.GroupBox2.Controls.Add(Me.chk_client)
        Me.GroupBox2.Controls.Add(Me.lbl_clientName)
        Me.GroupBox2.Controls.Add(Me.cmo_payMethod)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(528, 69)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Опции"
        '
        'panel_fiscalFilter
        '
        Me.panel_fiscalFilter.Controls.Add(Me.cmo_fiscal)
        Me.panel_fiscalFilter.Controls.Add(Me.Label3)
        Me.panel_fiscalFilter.Location = New System.Drawing.Point(263, 37)
        Me.panel_fiscalFilter.Name = "panel_fiscalFilter"
        Me.panel_fiscalFilter.Size = New System.Drawing.Size(265, 26)
        Me.panel_fiscalFilter.TabIndex = 14
        '
        'cmo_fiscal
        '
        Me.cmo_fiscal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_fiscal.FormattingEnabled = True
        Me.cmo_fiscal.Items.AddRange(New Object() {"Все", "Фискально", "Нефискально"})
        Me.cmo_fiscal.Location = New System.Drawing.Point(105, 0)
        Me.cmo_fiscal.Name = "cmo_fiscal"
        Me.cmo_fiscal.Size = New System.Drawing.Size(154, 21)
        Me.cmo_fiscal.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Тип оплаты"
        '
        'cmo_user
        '
        Me.cmo_user.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_user.FormattingEnabled = True
        Me.cmo_user.Location = New System.Drawing.Point(101, 37)
        Me.cmo_user.Name = "cmo_user"
        Me.cmo_user.Size = New System.Drawing.Size(147, 21)
        Me.cmo_user.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Продавец"
        '
        'lbl_selectClient
        '
        Me.lbl_selectClient.AutoSize = True
        Me.lbl_selectClient.Location = New System.Drawing.Point(19, 15)
        Me.lbl_selectClient.Name = "lbl_selectClient"
        Me.lbl_selectClient.Size = New System.Drawing.Size(67, 13)
        Me.lbl_selectClient.TabIndex = 11
        Me.lbl_selectClient.TabStop = True
        Me.lbl_selectClient.Text = "Покупатель"
        '
        'lbl_payMethodText
        '
        Me.lbl_payMethodText.AutoSize = True
        Me.lbl_payMethodText.Location = New System.Drawing.Point(273, 15)
        Me.lbl_payMethodText.Name = "lbl_payMethodText"
        Me.lbl_payMethodText.Size = New System.Drawing.Size(84, 13)
        Me.lbl_payMethodText.TabIndex = 10
        Me.lbl_payMethodText.Text = "Способ оплаты"
        '
        'chk_client
        '
        Me.chk_client.AutoSize = True
        Me.chk_client.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chk_client.ForeColor = System.Drawing.Color.Blue
        Me.chk_client.Location = New System.Drawing.Point(5, 15)
        Me.chk_client.Name = "chk_client"
        Me.chk_client.Size = New System.Drawing.Size(15, 14)
        Me.chk_client.TabIndex = 0
        Me.chk_client.UseVisualStyleBackColor = True
        '
        'lbl_clientName
        '
        Me.lbl_clientName.AutoSize = True
        Me.lbl_clientName.Location = New System.Drawing.Point(98, 15)
        Me.lbl_clientName.Name = "lbl_clientName"
        Me.lbl_clientName.Size = New System.Drawing.Size(56, 13)
        Me.lbl_clientName.TabIndex = 2
        Me.lbl_clientName.Text = "выберите"
        '
        'cmo_payMethod
        '
        Me.cmo_payMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_payMethod.FormattingEnabled = True
        Me.cmo_payMethod.Location = New System.Drawing.Point(368, 12)
        Me.cmo_payMethod.Name = "cmo_payMethod"
        Me.cmo_payMethod.Size = New System.Drawing.Size(154, 21)
        Me.cmo_payMethod.TabIndex = 2
        '
        'menu_return
        '
        Me.menu_return.Font = New System.Drawing.Font("Segoe UI", 20.0!)
        Me.menu_return.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miSelectedGoods, Me.miFullSale})
        Me.menu_return.Name = "menu_goods"
        Me.menu_return.Size = New System.Drawing.Size(337, 88)
        '
        'miSelectedGoods
        '
        Me.miSelectedGoods.Name = "miSelectedGoods"
        Me.miSelectedGoods.Size = New System.Drawing.Size(336, 42)
        Me.miSelectedGoods.Text = "Выбранные товары"
        '
        'miFullSale
        '
        Me.miFullSale.Name = "miFullSale"
        Me.miFullSale.Size = New System.Drawing.Size(336, 42)
        Me.miFullSale.Text = "Всю продажу"
        '
        'menu_print
        '
        Me.menu_print.Font = New System.Drawing.Font("Segoe UI", 20.0!)
        Me.menu_print.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miPrintCashMemo, Me.miPrintDocument})
        Me.menu_print.Name = "menu_goods"
        Me.menu_print.Size = New System.Drawing.Size(216, 88)
        '
        'miPrintCashMemo
        '
        Me.miPrintCashMemo.Name = "miPrintCashMemo"
        Me.miPrintCashMemo.Size = New System.Drawing.Size(215, 42)
        Me.miPrintCashMemo.Text = "Чек"
        '
        'miPrintDocument
        '
        Me.miPrintDocument.Name = "miPrintDocument"
        Me.miPrintDocument.Size = New System.Drawing.Size(215, 42)
        Me.miPrintDocument.Text = "Документ"
        '
        'cmd_delete
        '
        Me.cmd_delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_delete.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_delete.BackgroundImage = My.Resources.Resources.ic_delete_black_48dp
        Me.cmd_delete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_delete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_delete.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_delete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_delete.Location = New System.Drawing.Point(5, 261)
        Me.cmd_delete.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_delete.Name = "cmd_delete"
        Me.cmd_delete.Size = New System.Drawing.Size(50, 50)
        Me.cmd_delete.TabIndex = 4
        Me.cmd_delete.UseVisualStyleBackColor = False
        '
        'cmd_info
        '
        Me.cmd_info.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_info.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_info.BackgroundImage = My.Resources.Resources.ic_info_outline_black_48dp
        Me.cmd_info.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_info.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_info.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_info.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_info.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_info.Location = New System.Drawing.Point(5, 81)
        Me.cmd_info.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_info.Name = "cmd_info"
        Me.cmd_info.Size = New System.Drawing.Size(50, 50)
        Me.cmd_info.TabIndex = 1
        Me.cmd_info.UseVisualStyleBackColor = False
        '
        'cmd_print
        '
        Me.cmd_print.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_print.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_print.BackgroundImage = My.Resources.Resources.ic_local_print_shop_black_48dp
        Me.cmd_print.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_print.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_print.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_print.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_print.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_print.Location = New System.Drawing.Point(5, 141)
        Me.cmd_print.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_print.Name = "cmd_print"
        Me.cmd_print.Size = New System.Drawing.Size(50, 50)
        Me.cmd_print.TabIndex = 2
        Me.cmd_print.UseVisualStyleBackColor = False
        '
        'cmd_back
        '
        Me.cmd_back.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_back.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_back.BackgroundImage = My.Resources.Resources.ic_reply_black_48dp
        Me.cmd_back.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_back.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_back.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_back.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_back.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_back.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_back.Location = New System.Drawing.Point(5, 201)
        Me.cmd_back.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_back.Name = "cmd_back"
        Me.cmd_back.Size = New System.Drawing.Size(50, 50)
        Me.cmd_back.TabIndex = 3
        Me.cmd_back.UseVisualStyleBackColor = False
        '
        'cmd_menu
        '
        Me.cmd_menu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_menu.BackgroundImage = My.Resources.Resources.ic_keyboard_control_black_36dp
        Me.cmd_menu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_menu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_menu.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_menu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_menu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_menu.Location = New System.Drawing.Point(5, 321)
        Me.cmd_menu.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_menu.Name = "cmd_menu"
        Me.cmd_menu.Size = New System.Drawing.Size(50, 50)
        Me.cmd_menu.TabIndex = 5
        Me.cmd_menu.UseVisualStyleBackColor = False
        Me.cmd_menu.Visible = False
        '
        'cmd_search
        '
        Me.cmd_search.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_search.BackColor = System.Drawing.Color.Transparent
        Me.cmd_search.BackgroundImage = My.Resources.Resources.ic_filter_list_black_48dp
        Me.cmd_search.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_search.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_search.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_search.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_search.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_search.Location = New System.Drawing.Point(2, 0)
        Me.cmd_search.Margin = New System.Windows.Forms.Padding(5, 5, 5, 30)
        Me.cmd_search.Name = "cmd_search"
        Me.cmd_search.Size = New System.Drawing.Size(50, 50)
        Me.cmd_search.TabIndex = 0
        Me.cmd_search.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.cmd_search)
        Me.Panel1.Controls.Add(Me.cmd_menu)
        Me.Panel1.Controls.Add(Me.cmd_back)
        Me.Panel1.Controls.Add(Me.cmd_print)
        Me.Panel1.Controls.Add(Me.cmd_info)
        Me.Panel1.Controls.Add(Me.cmd_delete)
        Me.Panel1.Location = New System.Drawing.Point(858, 53)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(66, 389)
        Me.Panel1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.StatusStrip1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(924, 467)
        Me.TableLayoutPanel1.TabIndex = 39
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel2, 2)
        Me.Panel2.Controls.Add(Me.cmd_clearSearch)
        Me.Panel2.Controls.Add(Me.date_1)
        Me.Panel2.Controls.Add(Me.txt_name_filter)
        Me.Panel2.Controls.Add(Me.cmd_categories)
        Me.Panel2.Controls.Add(Me.lbl_week)
        Me.Panel2.Controls.Add(Me.date_2)
        Me.Panel2.Controls.Add(Me.lbl_back)
        Me.Panel2.Controls.Add(Me.lbl_month)
        Me.Panel2.Controls.Add(Me.lbl_today)
        Me.Panel2.Controls.Add(Me.lbl_yestreday)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(8, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(913, 44)
        Me.Panel2.TabIndex = 39
        '
        'cmd_clearSearch
        '
        Me.cmd_clearSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_clearSearch.BackgroundImage = My.Resources.Resources.ic_close_black_48dp
        Me.cmd_clearSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_clearSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_clearSearch.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_clearSearch.FlatAppearance.BorderSize = 0
        Me.cmd_clearSearch.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_clearSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_clearSearch.Location = New System.Drawing.Point(625, 5)
        Me.cmd_clearSearch.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_clearSearch.Name = "cmd_clearSearch"
        Me.cmd_clearSearch.Size = New System.Drawing.Size(34, 34)
        Me.cmd_clearSearch.TabIndex = 3
        Me.cmd_clearSearch.UseVisualStyleBackColor = False
        '
        'cId
        '
        Me.cId.HeaderText = "id"
        Me.cId.Name = "cId"
        Me.cId.ReadOnly = True
        Me.cId.Visible = False
        '
        'cNum
        '
        Me.cNum.HeaderText = "№"
        Me.cNum.Name = "cNum"
        Me.cNum.ReadOnly = True
        Me.cNum.Width = 50
        '
        'cDateTime
        '
        ДатаВремяDataGridViewTextBoxColumn.Format = "g"
        ДатаВремяDataGridViewTextBoxColumn.NullValue = Nothing
        Me.cDateTime.DefaultCellStyle = ДатаВремяDataGridViewTextBoxColumn
        Me.cDateTime.HeaderText = "Дата\время"
        Me.cDateTime.Name = "cDateTime"
        Me.cDateTime.ReadOnly = True
        '
        'cGoodBarcode
        '
        Me.cGoodBarcode.HeaderText = "Штрих-код"
        Me.cGoodBarcode.Name = "cGoodBarcode"
        Me.cGoodBarcode.ReadOnly = True
        '
        'cCategory
        '
        Me.cCategory.HeaderText = "Категория"
        Me.cCategory.Name = "cCategory"
        Me.cCategory.ReadOnly = True
        '
        'cName
        '
        НаименованиеDataGridViewTextBoxColumn.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cName.DefaultCellStyle = НаименованиеDataGridViewTextBoxColumn
        Me.cName.HeaderText = "Наименование"
        Me.cName.Name = "cName"
        Me.cName.ReadOnly = True
        Me.cName.Width = 300
        '
        'cGoodExt1
        '
        Me.cGoodExt1.HeaderText = "ext1"
        Me.cGoodExt1.Name = "cGoodExt1"
        Me.cGoodExt1.ReadOnly = True
        Me.cGoodExt1.Visible = False
        Me.cGoodExt1.Width = 60
        '
        'cGoodExt2
        '
        Me.cGoodExt2.HeaderText = "ext2"
        Me.cGoodExt2.Name = "cGoodExt2"
        Me.cGoodExt2.ReadOnly = True
        Me.cGoodExt2.Visible = False
        Me.cGoodExt2.Width = 60
        '
        'cGoodExt3
        '
        Me.cGoodExt3.HeaderText = "ext3"
        Me.cGoodExt3.Name = "cGoodExt3"
        Me.cGoodExt3.ReadOnly = True
        Me.cGoodExt3.Visible = False
        Me.cGoodExt3.Width = 60
        '
        'cGoodExt4
        '
        Me.cGoodExt4.HeaderText = "ext4"
        Me.cGoodExt4.Name = "cGoodExt4"
        Me.cGoodExt4.ReadOnly = True
        '
        'cGoodExt5
        '
        Me.cGoodExt5.HeaderText = "ext5"
        Me.cGoodExt5.Name = "cGoodExt5"
        Me.cGoodExt5.ReadOnly = True
        '
        'cCost
        '
        ЦенаDataGridViewTextBoxColumn.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        ЦенаDataGridViewTextBoxColumn.Format = "N2"
        ЦенаDataGridViewTextBoxColumn.NullValue = Nothing
        Me.cCost.DefaultCellStyle = ЦенаDataGridViewTextBoxColumn
        Me.cCost.HeaderText = "Цена"
        Me.cCost.Name = "cCost"
        Me.cCost.ReadOnly = True
        Me.cCost.Width = 70
        '
        'cDiscount
        '
        СкидкаDataGridViewTextBoxColumn.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        СкидкаDataGridViewTextBoxColumn.Format = "0.##"
        Me.cDiscount.DefaultCellStyle = СкидкаDataGridViewTextBoxColumn
        Me.cDiscount.HeaderText = "Скидка, %"
        Me.cDiscount.Name = "cDiscount"
        Me.cDiscount.ReadOnly = True
        Me.cDiscount.Width = 70
        '
        'cCount
        '
        КолвоDataGridViewTextBoxColumn.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        КолвоDataGridViewTextBoxColumn.Format = "0.###"
        Me.cCount.DefaultCellStyle = КолвоDataGridViewTextBoxColumn
        Me.cCount.HeaderText = "Кол-во"
        Me.cCount.Name = "cCount"
        Me.cCount.ReadOnly = True
        Me.cCount.Width = 50
        '
        'cSumm
        '
        СуммаDataGridViewTextBoxColumn.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        СуммаDataGridViewTextBoxColumn.Format = "N2"
        СуммаDataGridViewTextBoxColumn.NullValue = Nothing
        Me.cSumm.DefaultCellStyle = СуммаDataGridViewTextBoxColumn
        Me.cSumm.HeaderText = "Сумма"
        Me.cSumm.Name = "cSumm"
        Me.cSumm.ReadOnly = True
        Me.cSumm.Width = 70
        '
        'cComment
        '
        Me.cComment.HeaderText = "Комментарий"
        Me.cComment.Name = "cComment"
        Me.cComment.ReadOnly = True
        '
        'cGoodId
        '
        Me.cGoodId.HeaderText = "goodId"
        Me.cGoodId.Name = "cGoodId"
        Me.cGoodId.ReadOnly = True
        Me.cGoodId.Visible = False
        '
        'cGoodStock
        '
        ОстатокDataGridViewTextBoxColumn.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cGoodStock.DefaultCellStyle = ОстатокDataGridViewTextBoxColumn
        Me.cGoodStock.HeaderText = "Остаток"
        Me.cGoodStock.Name = "cGoodStock"
        Me.cGoodStock.ReadOnly = True
        Me.cGoodStock.Visible = False
        '
        'cUserName
        '
        Me.cUserName.HeaderText = "Сотрудник"
        Me.cUserName.Name = "cUserName"
        Me.cUserName.ReadOnly = True
        Me.cUserName.Visible = False
        '
        'cPribl
        '
        ПрибыльDataGridViewTextBoxColumn.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        ПрибыльDataGridViewTextBoxColumn.Format = "N2"
        Me.cPribl.DefaultCellStyle = ПрибыльDataGridViewTextBoxColumn
        Me.cPribl.HeaderText = "Прибыль"
        Me.cPribl.Name = "cPribl"
        Me.cPribl.ReadOnly = True
        Me.cPribl.Visible = False
        '
        'cClient
        '
        Me.cClient.HeaderText = "Покупатель"
        Me.cClient.Name = "cClient"
        Me.cClient.ReadOnly = True
        Me.cClient.Visible = False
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
        'cCafeOrderNum
        '
        Me.cCafeOrderNum.HeaderText = "№ заказа в ""Кафе"""
        Me.cCafeOrderNum.Name = "cCafeOrderNum"
        Me.cCafeOrderNum.ReadOnly = True
        Me.cCafeOrderNum.Visible = False
        '
        'cClientGroup
        '
        Me.cClientGroup.HeaderText = "Группа покупателей"
        Me.cClientGroup.Name = "cClientGroup"
        Me.cClientGroup.ReadOnly = True
        Me.cClientGroup.Visible = False
        '
        'frm_sales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(924, 491)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(940, 530)
        Me.Name = "frm_sales"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Журнал продаж"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.dg_Sales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.group_serverFilter.ResumeLayout(False)
        Me.group_serverFilter.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.panel_fiscalFilter.ResumeLayout(False)
        Me.panel_fiscalFilter.PerformLayout()
        Me.menu_return.ResumeLayout(False)
        Me.menu_print.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
