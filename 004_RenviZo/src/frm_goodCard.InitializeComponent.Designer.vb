Namespace RenviZo
Partial Class frm_goodCard
    Inherits System.Windows.Forms.Form

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.panel_paramets = New System.Windows.Forms.Panel()
        Me.tab_goodParamets = New System.Windows.Forms.TabControl()
        Me.page_main = New System.Windows.Forms.TabPage()
        Me.group_stock = New System.Windows.Forms.GroupBox()
        Me.txt_reserved = New System.Windows.Forms.TextBox()
        Me.txt_minimumStock = New System.Windows.Forms.TextBox()
        Me.txt_stock = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbl_stock = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.table_prices = New System.Windows.Forms.TableLayoutPanel()
        Me.p_price1 = New System.Windows.Forms.Panel()
        Me.lbl_price1 = New System.Windows.Forms.Label()
        Me.txt_price1 = New System.Windows.Forms.TextBox()
        Me.p_price2 = New System.Windows.Forms.Panel()
        Me.lbl_price2 = New System.Windows.Forms.Label()
        Me.txt_price2 = New System.Windows.Forms.TextBox()
        Me.p_price5 = New System.Windows.Forms.Panel()
        Me.txt_price5 = New System.Windows.Forms.TextBox()
        Me.lbl_price5 = New System.Windows.Forms.Label()
        Me.p_price3 = New System.Windows.Forms.Panel()
        Me.txt_price3 = New System.Windows.Forms.TextBox()
        Me.lbl_price3 = New System.Windows.Forms.Label()
        Me.p_price4 = New System.Windows.Forms.Panel()
        Me.txt_price4 = New System.Windows.Forms.TextBox()
        Me.lbl_price4 = New System.Windows.Forms.Label()
        Me.panel_lastInPrice = New System.Windows.Forms.Panel()
        Me.txt_lastInPrice = New System.Windows.Forms.TextBox()
        Me.lbl_inPrice = New System.Windows.Forms.Label()
        Me.p_priceC = New System.Windows.Forms.Panel()
        Me.txt_priceC = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.panel_minPrice = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_minPrice = New System.Windows.Forms.TextBox()
        Me.txt_price = New System.Windows.Forms.TextBox()
        Me.lbl_price = New System.Windows.Forms.Label()
        Me.page_advInfo = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txt_comment = New System.Windows.Forms.TextBox()
        Me.group_extColumns = New System.Windows.Forms.GroupBox()
        Me.p_ext1 = New System.Windows.Forms.Panel()
        Me.txt_ext1 = New System.Windows.Forms.TextBox()
        Me.lbl_ext1 = New System.Windows.Forms.Label()
        Me.p_ext2 = New System.Windows.Forms.Panel()
        Me.txt_ext2 = New System.Windows.Forms.TextBox()
        Me.lbl_ext2 = New System.Windows.Forms.Label()
        Me.p_ext5 = New System.Windows.Forms.Panel()
        Me.txt_ext5 = New System.Windows.Forms.TextBox()
        Me.lbl_ext5 = New System.Windows.Forms.Label()
        Me.p_ext4 = New System.Windows.Forms.Panel()
        Me.txt_ext4 = New System.Windows.Forms.TextBox()
        Me.lbl_ext4 = New System.Windows.Forms.Label()
        Me.p_ext3 = New System.Windows.Forms.Panel()
        Me.txt_ext3 = New System.Windows.Forms.TextBox()
        Me.lbl_ext3 = New System.Windows.Forms.Label()
        Me.page_images = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cmd_deleteImage = New System.Windows.Forms.Button()
        Me.cmd_addImge = New System.Windows.Forms.Button()
        Me.cmd_imageRigth = New System.Windows.Forms.Button()
        Me.cmd_imageLeft = New System.Windows.Forms.Button()
        Me.goodPicture = New System.Windows.Forms.PictureBox()
        Me.page_goodSet = New System.Windows.Forms.TabPage()
        Me.p_set = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmd_addToSet = New System.Windows.Forms.Button()
        Me.cmd_editInSet = New System.Windows.Forms.Button()
        Me.cmd_discountInSet = New System.Windows.Forms.Button()
        Me.cmd_deleteFromSet = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_names = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_goods = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_summ = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dg_goodsInSet = New System.Windows.Forms.DataGridView()
        Me.cGoodId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIdInList = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDigits = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmo_setStatus = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.page_alcohol = New System.Windows.Forms.TabPage()
        Me.group_alcohol = New System.Windows.Forms.GroupBox()
        Me.txt_alcCode = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.num_alcoholSize = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmo_alcoholType = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.page_history = New System.Windows.Forms.TabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmo_historyAction = New System.Windows.Forms.ComboBox()
        Me.StatusStrip3 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_incomeCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_saleCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_returnCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel10 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_handsCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel8 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_writeOffCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_invCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel9 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_moveCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dg_history = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.page_certificate = New System.Windows.Forms.TabPage()
        Me.group_certOptions = New System.Windows.Forms.GroupBox()
        Me.chk_reused = New System.Windows.Forms.CheckBox()
        Me.txt_certNominal = New System.Windows.Forms.TextBox()
        Me.txt_certPrice = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.panel_nonGroup = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПечатьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txt_barcode = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_name = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmd_category = New System.Windows.Forms.Button()
        Me.lbl_genBarcode = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmd_save = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.barcode_menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miRandomBarcode = New System.Windows.Forms.ToolStripMenuItem()
        Me.miWeightBarcode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel5.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.panel_paramets.SuspendLayout()
        Me.tab_goodParamets.SuspendLayout()
        Me.page_main.SuspendLayout()
        Me.group_stock.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.table_prices.SuspendLayout()
        Me.p_price1.SuspendLayout()
        Me.p_price2.SuspendLayout()
        Me.p_price5.SuspendLayout()
        Me.p_price3.SuspendLayout()
        Me.p_price4.SuspendLayout()
        Me.panel_lastInPrice.SuspendLayout()
        Me.p_priceC.SuspendLayout()
        Me.panel_minPrice.SuspendLayout()
        Me.page_advInfo.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.group_extColumns.SuspendLayout()
        Me.p_ext1.SuspendLayout()
        Me.p_ext2.SuspendLayout()
        Me.p_ext5.SuspendLayout()
        Me.p_ext4.SuspendLayout()
        Me.p_ext3.SuspendLayout()
        Me.page_images.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.goodPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page_goodSet.SuspendLayout()
        Me.p_set.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dg_goodsInSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page_alcohol.SuspendLayout()
        Me.group_alcohol.SuspendLayout()
        CType(Me.num_alcoholSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page_history.SuspendLayout()
        Me.StatusStrip3.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        CType(Me.dg_history, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.page_certificate.SuspendLayout()
        Me.group_certOptions.SuspendLayout()
        Me.panel_nonGroup.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.barcode_menu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel5.AutoScroll = True
        Me.Panel5.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel5.Controls.Add(Me.MenuStrip1)
        Me.Panel5.Controls.Add(Me.GroupBox2)
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(585, 507)
        Me.Panel5.TabIndex = 48
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.panel_paramets, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.panel_nonGroup, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 136)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(579, 368)
        Me.TableLayoutPanel2.TabIndex = 40
        '
        'panel_paramets
        '
        Me.panel_paramets.Controls.Add(Me.tab_goodParamets)
        Me.panel_paramets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_paramets.Location = New System.Drawing.Point(3, 10)
        Me.panel_paramets.Name = "panel_paramets"
        Me.panel_paramets.Size = New System.Drawing.Size(573, 356)
        Me.panel_paramets.TabIndex = 41
        Me.panel_paramets.Visible = False
        '
        'tab_goodParamets
        '
        Me.tab_goodParamets.Controls.Add(Me.page_main)
        Me.tab_goodParamets.Controls.Add(Me.page_advInfo)
        Me.tab_goodParamets.Controls.Add(Me.page_images)
        Me.tab_goodParamets.Controls.Add(Me.page_goodSet)
        Me.tab_goodParamets.Controls.Add(Me.page_alcohol)
        Me.tab_goodParamets.Controls.Add(Me.page_history)
        Me.tab_goodParamets.Controls.Add(Me.page_certificate)
        Me.tab_goodParamets.ItemSize = New System.Drawing.Size(119, 30)
        Me.tab_goodParamets.Location = New System.Drawing.Point(3, 3)
        Me.tab_goodParamets.Name = "tab_goodParamets"
        Me.tab_goodParamets.Padding = New System.Drawing.Point(10, 3)
        Me.tab_goodParamets.SelectedIndex = 0
        Me.tab_goodParamets.Size = New System.Drawing.Size(568, 362)
        Me.tab_goodParamets.TabIndex = 0
        '
        'page_main
        '
        Me.page_main.Controls.Add(Me.group_stock)
        Me.page_main.Controls.Add(Me.GroupBox3)
        Me.page_main.Location = New System.Drawing.Point(4, 34)
        Me.page_main.Name = "page_main"
        Me.page_main.Padding = New System.Windows.Forms.Padding(3)
        Me.page_main.Size = New System.Drawing.Size(560, 324)
        Me.page_main.TabIndex = 0
        Me.page_main.Text = "Основное"
        Me.page_main.UseVisualStyleBackColor = True
        '
        'group_stock
        '
        Me.group_stock.Controls.Add(Me.txt_reserved)
        Me.group_stock.Controls.Add(Me.txt_minimumStock)
        Me.group_stock.Controls.Add(Me.txt_stock)
        Me.group_stock.Controls.Add(Me.Label15)
        Me.group_stock.Controls.Add(Me.Label8)
        Me.group_stock.Controls.Add(Me.lbl_stock)
        Me.group_stock.Location = New System.Drawing.Point(276, 7)
        Me.group_stock.Name = "group_stock"
        Me.group_stock.Size = New System.Drawing.Size(237, 98)
        Me.group_stock.TabIndex = 50
        Me.group_stock.TabStop = False
        Me.group_stock.Text = "Остатки"
        '
        'txt_reserved
        '
        Me.txt_reserved.Location = New System.Drawing.Point(147, 65)
        Me.txt_reserved.Name = "txt_reserved"
        Me.txt_reserved.ReadOnly = True
        Me.txt_reserved.Size = New System.Drawing.Size(78, 20)
        Me.txt_reserved.TabIndex = 15
        Me.txt_reserved.TabStop = False
        '
        'txt_minimumStock
        '
        Me.txt_minimumStock.Location = New System.Drawing.Point(147, 39)
        Me.txt_minimumStock.Name = "txt_minimumStock"
        Me.txt_minimumStock.Size = New System.Drawing.Size(78, 20)
        Me.txt_minimumStock.TabIndex = 15
        '
        'txt_stock
        '
        Me.txt_stock.Location = New System.Drawing.Point(147, 13)
        Me.txt_stock.Name = "txt_stock"
        Me.txt_stock.Size = New System.Drawing.Size(78, 20)
        Me.txt_stock.TabIndex = 14
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 68)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(98, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Зарезервировано"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 43)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(123, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Минимальный остаток"
        '
        'lbl_stock
        '
        Me.lbl_stock.AutoSize = True
        Me.lbl_stock.Location = New System.Drawing.Point(7, 16)
        Me.lbl_stock.Name = "lbl_stock"
        Me.lbl_stock.Size = New System.Drawing.Size(58, 13)
        Me.lbl_stock.TabIndex = 0
        Me.lbl_stock.Text = "В наличии"
        '
        'GroupBox3
        '
        Me.GroupBox3.AutoSize = True
        Me.GroupBox3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox3.Controls.Add(Me.table_prices)
        Me.GroupBox3.Controls.Add(Me.txt_price)
        Me.GroupBox3.Controls.Add(Me.lbl_price)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 7)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(250, 263)
        Me.GroupBox3.TabIndex = 48
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Основные цены"
        '
        'table_prices
        '
        Me.table_prices.AutoSize = True
        Me.table_prices.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.table_prices.ColumnCount = 1
        Me.table_prices.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.table_prices.Controls.Add(Me.p_price1, 0, 1)
        Me.table_prices.Controls.Add(Me.p_price2, 0, 2)
        Me.table_prices.Controls.Add(Me.p_price5, 0, 5)
        Me.table_prices.Controls.Add(Me.p_price3, 0, 3)
        Me.table_prices.Controls.Add(Me.p_price4, 0, 4)
        Me.table_prices.Controls.Add(Me.panel_lastInPrice, 0, 7)
        Me.table_prices.Controls.Add(Me.p_priceC, 0, 6)
        Me.table_prices.Controls.Add(Me.panel_minPrice, 0, 0)
        Me.table_prices.Location = New System.Drawing.Point(4, 37)
        Me.table_prices.Margin = New System.Windows.Forms.Padding(0)
        Me.table_prices.Name = "table_prices"
        Me.table_prices.RowCount = 8
        Me.table_prices.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.table_prices.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.table_prices.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.table_prices.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.table_prices.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.table_prices.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.table_prices.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.table_prices.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.table_prices.Size = New System.Drawing.Size(243, 210)
        Me.table_prices.TabIndex = 51
        '
        'p_price1
        '
        Me.p_price1.AutoSize = True
        Me.p_price1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.p_price1.Controls.Add(Me.lbl_price1)
        Me.p_price1.Controls.Add(Me.txt_price1)
        Me.p_price1.Location = New System.Drawing.Point(0, 26)
        Me.p_price1.Margin = New System.Windows.Forms.Padding(0)
        Me.p_price1.Name = "p_price1"
        Me.p_price1.Size = New System.Drawing.Size(243, 26)
        Me.p_price1.TabIndex = 16
        '
        'lbl_price1
        '
        Me.lbl_price1.AutoSize = True
        Me.lbl_price1.Location = New System.Drawing.Point(3, 6)
        Me.lbl_price1.Name = "lbl_price1"
        Me.lbl_price1.Size = New System.Drawing.Size(42, 13)
        Me.lbl_price1.TabIndex = 0
        Me.lbl_price1.Text = "Цена 1"
        '
        'txt_price1
        '
        Me.txt_price1.Location = New System.Drawing.Point(143, 3)
        Me.txt_price1.Name = "txt_price1"
        Me.txt_price1.Size = New System.Drawing.Size(97, 20)
        Me.txt_price1.TabIndex = 14
        '
        'p_price2
        '
        Me.p_price2.AutoSize = True
        Me.p_price2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.p_price2.Controls.Add(Me.lbl_price2)
        Me.p_price2.Controls.Add(Me.txt_price2)
        Me.p_price2.Location = New System.Drawing.Point(0, 52)
        Me.p_price2.Margin = New System.Windows.Forms.Padding(0)
        Me.p_price2.Name = "p_price2"
        Me.p_price2.Size = New System.Drawing.Size(243, 26)
        Me.p_price2.TabIndex = 17
        '
        'lbl_price2
        '
        Me.lbl_price2.AutoSize = True
        Me.lbl_price2.Location = New System.Drawing.Point(3, 6)
        Me.lbl_price2.Name = "lbl_price2"
        Me.lbl_price2.Size = New System.Drawing.Size(42, 13)
        Me.lbl_price2.TabIndex = 0
        Me.lbl_price2.Text = "Цена 2"
        '
        'txt_price2
        '
        Me.txt_price2.Location = New System.Drawing.Point(143, 3)
        Me.txt_price2.Name = "txt_price2"
        Me.txt_price2.Size = New System.Drawing.Size(97, 20)
        Me.txt_price2.TabIndex = 14
        '
        'p_price5
        '
        Me.p_price5.AutoSize = True
        Me.p_price5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.p_price5.Controls.Add(Me.txt_price5)
        Me.p_price5.Controls.Add(Me.lbl_price5)
        Me.p_price5.Location = New System.Drawing.Point(0, 130)
        Me.p_price5.Margin = New System.Windows.Forms.Padding(0)
        Me.p_price5.Name = "p_price5"
        Me.p_price5.Size = New System.Drawing.Size(243, 26)
        Me.p_price5.TabIndex = 20
        '
        'txt_price5
        '
        Me.txt_price5.Location = New System.Drawing.Point(143, 3)
        Me.txt_price5.Name = "txt_price5"
        Me.txt_price5.Size = New System.Drawing.Size(97, 20)
        Me.txt_price5.TabIndex = 14
        '
        'lbl_price5
        '
        Me.lbl_price5.AutoSize = True
        Me.lbl_price5.Location = New System.Drawing.Point(3, 6)
        Me.lbl_price5.Name = "lbl_price5"
        Me.lbl_price5.Size = New System.Drawing.Size(42, 13)
        Me.lbl_price5.TabIndex = 0
        Me.lbl_price5.Text = "Цена 5"
        '
        'p_price3
        '
        Me.p_price3.AutoSize = True
        Me.p_price3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.p_price3.Controls.Add(Me.txt_price3)
        Me.p_price3.Controls.Add(Me.lbl_price3)
        Me.p_price3.Location = New System.Drawing.Point(0, 78)
        Me.p_price3.Margin = New System.Windows.Forms.Padding(0)
        Me.p_price3.Name = "p_price3"
        Me.p_price3.Size = New System.Drawing.Size(243, 26)
        Me.p_price3.TabIndex = 18
        '
        'txt_price3
        '
        Me.txt_price3.Location = New System.Drawing.Point(143, 3)
        Me.txt_price3.Name = "txt_price3"
        Me.txt_price3.Size = New System.Drawing.Size(97, 20)
        Me.txt_price3.TabIndex = 14
        '
        'lbl_price3
        '
        Me.lbl_price3.AutoSize = True
        Me.lbl_price3.Location = New System.Drawing.Point(3, 6)
        Me.lbl_price3.Name = "lbl_price3"
        Me.lbl_price3.Size = New System.Drawing.Size(42, 13)
        Me.lbl_price3.TabIndex = 0
        Me.lbl_price3.Text = "Цена 3"
        '
        'p_price4
        '
        Me.p_price4.AutoSize = True
        Me.p_price4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.p_price4.Controls.Add(Me.txt_price4)
        Me.p_price4.Controls.Add(Me.lbl_price4)
        Me.p_price4.Location = New System.Drawing.Point(0, 104)
        Me.p_price4.Margin = New System.Windows.Forms.Padding(0)
        Me.p_price4.Name = "p_price4"
        Me.p_price4.Size = New System.Drawing.Size(243, 26)
        Me.p_price4.TabIndex = 19
        '
        'txt_price4
        '
        Me.txt_price4.Location = New System.Drawing.Point(143, 3)
        Me.txt_price4.Name = "txt_price4"
        Me.txt_price4.Size = New System.Drawing.Size(97, 20)
        Me.txt_price4.TabIndex = 14
        '
        'lbl_price4
        '
        Me.lbl_price4.AutoSize = True
        Me.lbl_price4.Location = New System.Drawing.Point(3, 6)
        Me.lbl_price4.Name = "lbl_price4"
        Me.lbl_price4.Size = New System.Drawing.Size(42, 13)
        Me.lbl_price4.TabIndex = 0
        Me.lbl_price4.Text = "Цена 4"
        '
        'panel_lastInPrice
        '
        Me.panel_lastInPrice.Controls.Add(Me.txt_lastInPrice)
        Me.panel_lastInPrice.Controls.Add(Me.lbl_inPrice)
        Me.panel_lastInPrice.Location = New System.Drawing.Point(0, 182)
        Me.panel_lastInPrice.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_lastInPrice.Name = "panel_lastInPrice"
        Me.panel_lastInPrice.Size = New System.Drawing.Size(243, 28)
        Me.panel_lastInPrice.TabIndex = 52
        '
        'txt_lastInPrice
        '
        Me.txt_lastInPrice.Location = New System.Drawing.Point(143, 3)
        Me.txt_lastInPrice.Name = "txt_lastInPrice"
        Me.txt_lastInPrice.ReadOnly = True
        Me.txt_lastInPrice.Size = New System.Drawing.Size(97, 20)
        Me.txt_lastInPrice.TabIndex = 14
        Me.txt_lastInPrice.TabStop = False
        '
        'lbl_inPrice
        '
        Me.lbl_inPrice.AutoSize = True
        Me.lbl_inPrice.Location = New System.Drawing.Point(3, 6)
        Me.lbl_inPrice.Name = "lbl_inPrice"
        Me.lbl_inPrice.Size = New System.Drawing.Size(124, 13)
        Me.lbl_inPrice.TabIndex = 0
        Me.lbl_inPrice.Text = "Последняя закупочная"
        '
        'p_priceC
        '
        Me.p_priceC.AutoSize = True
        Me.p_priceC.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.p_priceC.Controls.Add(Me.txt_priceC)
        Me.p_priceC.Controls.Add(Me.Label6)
        Me.p_priceC.Location = New System.Drawing.Point(0, 156)
        Me.p_priceC.Margin = New System.Windows.Forms.Padding(0)
        Me.p_priceC.Name = "p_priceC"
        Me.p_priceC.Size = New System.Drawing.Size(243, 26)
        Me.p_priceC.TabIndex = 21
        '
        'txt_priceC
        '
        Me.txt_priceC.Location = New System.Drawing.Point(143, 3)
        Me.txt_priceC.Name = "txt_priceC"
        Me.txt_priceC.Size = New System.Drawing.Size(97, 20)
        Me.txt_priceC.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Цена в валюте"
        '
        'panel_minPrice
        '
        Me.panel_minPrice.AutoSize = True
        Me.panel_minPrice.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_minPrice.Controls.Add(Me.Label1)
        Me.panel_minPrice.Controls.Add(Me.txt_minPrice)
        Me.panel_minPrice.Enabled = False
        Me.panel_minPrice.Location = New System.Drawing.Point(0, 0)
        Me.panel_minPrice.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_minPrice.Name = "panel_minPrice"
        Me.panel_minPrice.Size = New System.Drawing.Size(243, 26)
        Me.panel_minPrice.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Минимальная цена"
        '
        'txt_minPrice
        '
        Me.txt_minPrice.Location = New System.Drawing.Point(143, 3)
        Me.txt_minPrice.Name = "txt_minPrice"
        Me.txt_minPrice.Size = New System.Drawing.Size(97, 20)
        Me.txt_minPrice.TabIndex = 14
        '
        'txt_price
        '
        Me.txt_price.Location = New System.Drawing.Point(147, 13)
        Me.txt_price.Name = "txt_price"
        Me.txt_price.Size = New System.Drawing.Size(97, 20)
        Me.txt_price.TabIndex = 14
        '
        'lbl_price
        '
        Me.lbl_price.AutoSize = True
        Me.lbl_price.Location = New System.Drawing.Point(7, 16)
        Me.lbl_price.Name = "lbl_price"
        Me.lbl_price.Size = New System.Drawing.Size(88, 13)
        Me.lbl_price.TabIndex = 0
        Me.lbl_price.Text = "Розничная цена"
        '
        'page_advInfo
        '
        Me.page_advInfo.AutoScroll = True
        Me.page_advInfo.Controls.Add(Me.GroupBox1)
        Me.page_advInfo.Controls.Add(Me.group_extColumns)
        Me.page_advInfo.Location = New System.Drawing.Point(4, 34)
        Me.page_advInfo.Name = "page_advInfo"
        Me.page_advInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.page_advInfo.Size = New System.Drawing.Size(560, 324)
        Me.page_advInfo.TabIndex = 1
        Me.page_advInfo.Text = "Доп. информация"
        Me.page_advInfo.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_comment)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(437, 126)
        Me.GroupBox1.TabIndex = 46
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Описание"
        '
        'txt_comment
        '
        Me.txt_comment.Location = New System.Drawing.Point(12, 16)
        Me.txt_comment.Multiline = True
        Me.txt_comment.Name = "txt_comment"
        Me.txt_comment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_comment.Size = New System.Drawing.Size(405, 100)
        Me.txt_comment.TabIndex = 1
        '
        'group_extColumns
        '
        Me.group_extColumns.Controls.Add(Me.p_ext1)
        Me.group_extColumns.Controls.Add(Me.p_ext2)
        Me.group_extColumns.Controls.Add(Me.p_ext5)
        Me.group_extColumns.Controls.Add(Me.p_ext4)
        Me.group_extColumns.Controls.Add(Me.p_ext3)
        Me.group_extColumns.Location = New System.Drawing.Point(8, 138)
        Me.group_extColumns.Name = "group_extColumns"
        Me.group_extColumns.Size = New System.Drawing.Size(437, 164)
        Me.group_extColumns.TabIndex = 47
        Me.group_extColumns.TabStop = False
        Me.group_extColumns.Text = "Дополнительные поля"
        '
        'p_ext1
        '
        Me.p_ext1.BackColor = System.Drawing.Color.Transparent
        Me.p_ext1.Controls.Add(Me.txt_ext1)
        Me.p_ext1.Controls.Add(Me.lbl_ext1)
        Me.p_ext1.Location = New System.Drawing.Point(6, 19)
        Me.p_ext1.Name = "p_ext1"
        Me.p_ext1.Size = New System.Drawing.Size(418, 24)
        Me.p_ext1.TabIndex = 1
        '
        'txt_ext1
        '
        Me.txt_ext1.Location = New System.Drawing.Point(150, 1)
        Me.txt_ext1.Name = "txt_ext1"
        Me.txt_ext1.Size = New System.Drawing.Size(261, 20)
        Me.txt_ext1.TabIndex = 1
        '
        'lbl_ext1
        '
        Me.lbl_ext1.AutoSize = True
        Me.lbl_ext1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_ext1.Location = New System.Drawing.Point(3, 4)
        Me.lbl_ext1.Name = "lbl_ext1"
        Me.lbl_ext1.Size = New System.Drawing.Size(67, 13)
        Me.lbl_ext1.TabIndex = 12
        Me.lbl_ext1.Text = "Доп. поле 1"
        '
        'p_ext2
        '
        Me.p_ext2.BackColor = System.Drawing.Color.Transparent
        Me.p_ext2.Controls.Add(Me.txt_ext2)
        Me.p_ext2.Controls.Add(Me.lbl_ext2)
        Me.p_ext2.Location = New System.Drawing.Point(6, 45)
        Me.p_ext2.Name = "p_ext2"
        Me.p_ext2.Size = New System.Drawing.Size(418, 24)
        Me.p_ext2.TabIndex = 2
        '
        'txt_ext2
        '
        Me.txt_ext2.Location = New System.Drawing.Point(150, 1)
        Me.txt_ext2.Name = "txt_ext2"
        Me.txt_ext2.Size = New System.Drawing.Size(261, 20)
        Me.txt_ext2.TabIndex = 33
        '
        'lbl_ext2
        '
        Me.lbl_ext2.AutoSize = True
        Me.lbl_ext2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_ext2.Location = New System.Drawing.Point(3, 4)
        Me.lbl_ext2.Name = "lbl_ext2"
        Me.lbl_ext2.Size = New System.Drawing.Size(67, 13)
        Me.lbl_ext2.TabIndex = 12
        Me.lbl_ext2.Text = "Доп. поле 2"
        '
        'p_ext5
        '
        Me.p_ext5.BackColor = System.Drawing.Color.Transparent
        Me.p_ext5.Controls.Add(Me.txt_ext5)
        Me.p_ext5.Controls.Add(Me.lbl_ext5)
        Me.p_ext5.Location = New System.Drawing.Point(6, 128)
        Me.p_ext5.Name = "p_ext5"
        Me.p_ext5.Size = New System.Drawing.Size(418, 24)
        Me.p_ext5.TabIndex = 4
        '
        'txt_ext5
        '
        Me.txt_ext5.Location = New System.Drawing.Point(150, 1)
        Me.txt_ext5.Name = "txt_ext5"
        Me.txt_ext5.Size = New System.Drawing.Size(261, 20)
        Me.txt_ext5.TabIndex = 33
        '
        'lbl_ext5
        '
        Me.lbl_ext5.AutoSize = True
        Me.lbl_ext5.BackColor = System.Drawing.Color.Transparent
        Me.lbl_ext5.Location = New System.Drawing.Point(3, 4)
        Me.lbl_ext5.Name = "lbl_ext5"
        Me.lbl_ext5.Size = New System.Drawing.Size(67, 13)
        Me.lbl_ext5.TabIndex = 12
        Me.lbl_ext5.Text = "Доп. поле 5"
        '
        'p_ext4
        '
        Me.p_ext4.BackColor = System.Drawing.Color.Transparent
        Me.p_ext4.Controls.Add(Me.txt_ext4)
        Me.p_ext4.Controls.Add(Me.lbl_ext4)
        Me.p_ext4.Location = New System.Drawing.Point(6, 100)
        Me.p_ext4.Name = "p_ext4"
        Me.p_ext4.Size = New System.Drawing.Size(418, 24)
        Me.p_ext4.TabIndex = 3
        '
        'txt_ext4
        '
        Me.txt_ext4.Location = New System.Drawing.Point(150, 1)
        Me.txt_ext4.Name = "txt_ext4"
        Me.txt_ext4.Size = New System.Drawing.Size(261, 20)
        Me.txt_ext4.TabIndex = 33
        '
        'lbl_ext4
        '
        Me.lbl_ext4.AutoSize = True
        Me.lbl_ext4.BackColor = System.Drawing.Color.Transparent
        Me.lbl_ext4.Location = New System.Drawing.Point(3, 4)
        Me.lbl_ext4.Name = "lbl_ext4"
        Me.lbl_ext4.Size = New System.Drawing.Size(67, 13)
        Me.lbl_ext4.TabIndex = 12
        Me.lbl_ext4.Text = "Доп. поле 4"
        '
        'p_ext3
        '
        Me.p_ext3.BackColor = System.Drawing.Color.Transparent
        Me.p_ext3.Controls.Add(Me.txt_ext3)
        Me.p_ext3.Controls.Add(Me.lbl_ext3)
        Me.p_ext3.Location = New System.Drawing.Point(6, 72)
        Me.p_ext3.Name = "p_ext3"
        Me.p_ext3.Size = New System.Drawing.Size(418, 24)
        Me.p_ext3.TabIndex = 32
        '
        'txt_ext3
        '
        Me.txt_ext3.Location = New System.Drawing.Point(150, 1)
        Me.txt_ext3.Name = "txt_ext3"
        Me.txt_ext3.Size = New System.Drawing.Size(261, 20)
        Me.txt_ext3.TabIndex = 33
        '
        'lbl_ext3
        '
        Me.lbl_ext3.AutoSize = True
        Me.lbl_ext3.BackColor = System.Drawing.Color.Transparent
        Me.lbl_ext3.Location = New System.Drawing.Point(3, 4)
        Me.lbl_ext3.Name = "lbl_ext3"
        Me.lbl_ext3.Size = New System.Drawing.Size(67, 13)
        Me.lbl_ext3.TabIndex = 12
        Me.lbl_ext3.Text = "Доп. поле 3"
        '
        'page_images
        '
        Me.page_images.Controls.Add(Me.GroupBox4)
        Me.page_images.Location = New System.Drawing.Point(4, 34)
        Me.page_images.Name = "page_images"
        Me.page_images.Size = New System.Drawing.Size(560, 324)
        Me.page_images.TabIndex = 2
        Me.page_images.Text = "Изображения"
        Me.page_images.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmd_deleteImage)
        Me.GroupBox4.Controls.Add(Me.cmd_addImge)
        Me.GroupBox4.Controls.Add(Me.cmd_imageRigth)
        Me.GroupBox4.Controls.Add(Me.cmd_imageLeft)
        Me.GroupBox4.Controls.Add(Me.goodPicture)
        Me.GroupBox4.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(552, 321)
        Me.GroupBox4.TabIndex = 40
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Изображение"
        '
        'cmd_deleteImage
        '
        Me.cmd_deleteImage.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_deleteImage.BackgroundImage = My.Resources.Resources.ic_delete_black_48dp
        Me.cmd_deleteImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_deleteImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_deleteImage.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_deleteImage.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_deleteImage.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_deleteImage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_deleteImage.Location = New System.Drawing.Point(411, 75)
        Me.cmd_deleteImage.Name = "cmd_deleteImage"
        Me.cmd_deleteImage.Size = New System.Drawing.Size(50, 50)
        Me.cmd_deleteImage.TabIndex = 38
        Me.cmd_deleteImage.UseVisualStyleBackColor = False
        '
        'cmd_addImge
        '
        Me.cmd_addImge.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_addImge.BackgroundImage = My.Resources.Resources.ic_add_black_48dp
        Me.cmd_addImge.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_addImge.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_addImge.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_addImge.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_addImge.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_addImge.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_addImge.Location = New System.Drawing.Point(411, 19)
        Me.cmd_addImge.Name = "cmd_addImge"
        Me.cmd_addImge.Size = New System.Drawing.Size(50, 50)
        Me.cmd_addImge.TabIndex = 38
        Me.cmd_addImge.UseVisualStyleBackColor = False
        '
        'cmd_imageRigth
        '
        Me.cmd_imageRigth.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_imageRigth.BackgroundImage = My.Resources.Resources.ic_keyboard_arrow_right_black_48dp
        Me.cmd_imageRigth.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_imageRigth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_imageRigth.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_imageRigth.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_imageRigth.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_imageRigth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_imageRigth.Location = New System.Drawing.Point(411, 259)
        Me.cmd_imageRigth.Name = "cmd_imageRigth"
        Me.cmd_imageRigth.Size = New System.Drawing.Size(50, 50)
        Me.cmd_imageRigth.TabIndex = 37
        Me.cmd_imageRigth.UseVisualStyleBackColor = False
        '
        'cmd_imageLeft
        '
        Me.cmd_imageLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_imageLeft.BackgroundImage = My.Resources.Resources.ic_chevron_left_black_48dp
        Me.cmd_imageLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_imageLeft.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_imageLeft.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_imageLeft.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_imageLeft.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_imageLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_imageLeft.Location = New System.Drawing.Point(59, 259)
        Me.cmd_imageLeft.Name = "cmd_imageLeft"
        Me.cmd_imageLeft.Size = New System.Drawing.Size(50, 50)
        Me.cmd_imageLeft.TabIndex = 37
        Me.cmd_imageLeft.UseVisualStyleBackColor = False
        '
        'goodPicture
        '
        Me.goodPicture.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.goodPicture.BackColor = System.Drawing.Color.White
        Me.goodPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.goodPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.goodPicture.Location = New System.Drawing.Point(115, 19)
        Me.goodPicture.Name = "goodPicture"
        Me.goodPicture.Size = New System.Drawing.Size(290, 290)
        Me.goodPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.goodPicture.TabIndex = 35
        Me.goodPicture.TabStop = False
        '
        'page_goodSet
        '
        Me.page_goodSet.Controls.Add(Me.p_set)
        Me.page_goodSet.Controls.Add(Me.cmo_setStatus)
        Me.page_goodSet.Controls.Add(Me.Label5)
        Me.page_goodSet.Location = New System.Drawing.Point(4, 34)
        Me.page_goodSet.Name = "page_goodSet"
        Me.page_goodSet.Padding = New System.Windows.Forms.Padding(3)
        Me.page_goodSet.Size = New System.Drawing.Size(560, 324)
        Me.page_goodSet.TabIndex = 3
        Me.page_goodSet.Text = "Модификации"
        Me.page_goodSet.UseVisualStyleBackColor = True
        '
        'p_set
        '
        Me.p_set.Controls.Add(Me.TableLayoutPanel1)
        Me.p_set.Controls.Add(Me.StatusStrip1)
        Me.p_set.Controls.Add(Me.dg_goodsInSet)
        Me.p_set.Location = New System.Drawing.Point(3, 39)
        Me.p_set.Name = "p_set"
        Me.p_set.Size = New System.Drawing.Size(551, 289)
        Me.p_set.TabIndex = 31
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_addToSet, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_editInSet, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_discountInSet, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_deleteFromSet, 0, 3)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(485, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(56, 224)
        Me.TableLayoutPanel1.TabIndex = 30
        '
        'cmd_addToSet
        '
        Me.cmd_addToSet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_addToSet.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_addToSet.BackgroundImage = My.Resources.Resources.ic_add_black_48dp
        Me.cmd_addToSet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_addToSet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_addToSet.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_addToSet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_addToSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_addToSet.Location = New System.Drawing.Point(3, 3)
        Me.cmd_addToSet.Name = "cmd_addToSet"
        Me.cmd_addToSet.Size = New System.Drawing.Size(50, 50)
        Me.cmd_addToSet.TabIndex = 27
        Me.cmd_addToSet.UseVisualStyleBackColor = False
        '
        'cmd_editInSet
        '
        Me.cmd_editInSet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_editInSet.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_editInSet.BackgroundImage = My.Resources.Resources.ic_exposure_black_48dp
        Me.cmd_editInSet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_editInSet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_editInSet.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_editInSet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_editInSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_editInSet.Location = New System.Drawing.Point(3, 59)
        Me.cmd_editInSet.Name = "cmd_editInSet"
        Me.cmd_editInSet.Size = New System.Drawing.Size(50, 50)
        Me.cmd_editInSet.TabIndex = 26
        Me.cmd_editInSet.UseVisualStyleBackColor = False
        '
        'cmd_discountInSet
        '
        Me.cmd_discountInSet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_discountInSet.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_discountInSet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_discountInSet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_discountInSet.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_discountInSet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_discountInSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_discountInSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_discountInSet.Location = New System.Drawing.Point(3, 115)
        Me.cmd_discountInSet.Name = "cmd_discountInSet"
        Me.cmd_discountInSet.Size = New System.Drawing.Size(50, 50)
        Me.cmd_discountInSet.TabIndex = 26
        Me.cmd_discountInSet.Text = "%"
        Me.cmd_discountInSet.UseVisualStyleBackColor = False
        '
        'cmd_deleteFromSet
        '
        Me.cmd_deleteFromSet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_deleteFromSet.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_deleteFromSet.BackgroundImage = My.Resources.Resources.ic_delete_black_48dp
        Me.cmd_deleteFromSet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_deleteFromSet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_deleteFromSet.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_deleteFromSet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_deleteFromSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_deleteFromSet.Location = New System.Drawing.Point(3, 171)
        Me.cmd_deleteFromSet.Name = "cmd_deleteFromSet"
        Me.cmd_deleteFromSet.Size = New System.Drawing.Size(50, 50)
        Me.cmd_deleteFromSet.TabIndex = 25
        Me.cmd_deleteFromSet.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.BackColor = System.Drawing.Color.White
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lbl_names, Me.ToolStripStatusLabel3, Me.lbl_goods, Me.ToolStripStatusLabel5, Me.lbl_summ})
        Me.StatusStrip1.Location = New System.Drawing.Point(3, 263)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(538, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 29
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(100, 17)
        Me.ToolStripStatusLabel1.Text = "Наименований : "
        '
        'lbl_names
        '
        Me.lbl_names.Name = "lbl_names"
        Me.lbl_names.Size = New System.Drawing.Size(13, 17)
        Me.lbl_names.Text = "0"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel3.Text = " | Товаров: "
        '
        'lbl_goods
        '
        Me.lbl_goods.Name = "lbl_goods"
        Me.lbl_goods.Size = New System.Drawing.Size(13, 17)
        Me.lbl_goods.Text = "0"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(76, 17)
        Me.ToolStripStatusLabel5.Text = " | На сумму: "
        '
        'lbl_summ
        '
        Me.lbl_summ.Name = "lbl_summ"
        Me.lbl_summ.Size = New System.Drawing.Size(13, 17)
        Me.lbl_summ.Text = "0"
        '
        'dg_goodsInSet
        '
        Me.dg_goodsInSet.AllowUserToAddRows = False
        Me.dg_goodsInSet.AllowUserToDeleteRows = False
        Me.dg_goodsInSet.AllowUserToResizeRows = False
        DataGridViewCellStyle51.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_goodsInSet.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle51
        Me.dg_goodsInSet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_goodsInSet.BackgroundColor = System.Drawing.Color.White
        Me.dg_goodsInSet.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle52.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle52.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle52.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle52.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle52.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle52.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_goodsInSet.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle52
        Me.dg_goodsInSet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_goodsInSet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cGoodId, Me.cIdInList, Me.cGoodName, Me.cGoodPrice, Me.cGoodDiscount, Me.cGoodCount, Me.cGoodSumm, Me.cDigits})
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle53.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle53.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle53.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle53.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle53.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_goodsInSet.DefaultCellStyle = DataGridViewCellStyle53
        Me.dg_goodsInSet.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_goodsInSet.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_goodsInSet.Location = New System.Drawing.Point(3, 3)
        Me.dg_goodsInSet.Name = "dg_goodsInSet"
        Me.dg_goodsInSet.ReadOnly = True
        Me.dg_goodsInSet.RowHeadersVisible = False
        Me.dg_goodsInSet.RowHeadersWidth = 20
        DataGridViewCellStyle54.Padding = New System.Windows.Forms.Padding(2)
        Me.dg_goodsInSet.RowsDefaultCellStyle = DataGridViewCellStyle54
        Me.dg_goodsInSet.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_goodsInSet.ShowCellErrors = False
        Me.dg_goodsInSet.ShowRowErrors = False
        Me.dg_goodsInSet.Size = New System.Drawing.Size(476, 257)
        Me.dg_goodsInSet.TabIndex = 28
        '
        'cGoodId
        '
        Me.cGoodId.HeaderText = "goodId"
        Me.cGoodId.Name = "cGoodId"
        Me.cGoodId.ReadOnly = True
        Me.cGoodId.Visible = False
        '
        'cIdInList
        '
        Me.cIdInList.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.cIdInList.HeaderText = "id"
        Me.cIdInList.Name = "cIdInList"
        Me.cIdInList.ReadOnly = True
        Me.cIdInList.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cIdInList.Visible = False
        '
        'cGoodName
        '
        Me.cGoodName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.cGoodName.HeaderText = "Товар"
        Me.cGoodName.Name = "cGoodName"
        Me.cGoodName.ReadOnly = True
        Me.cGoodName.Width = 210
        '
        'cGoodPrice
        '
        Me.cGoodPrice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle55.Format = "N2"
        DataGridViewCellStyle55.NullValue = Nothing
        Me.cGoodPrice.DefaultCellStyle = DataGridViewCellStyle55
        Me.cGoodPrice.HeaderText = "Цена"
        Me.cGoodPrice.Name = "cGoodPrice"
        Me.cGoodPrice.ReadOnly = True
        Me.cGoodPrice.Width = 70
        '
        'cGoodDiscount
        '
        Me.cGoodDiscount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle56.Format = "N2"
        DataGridViewCellStyle56.NullValue = Nothing
        Me.cGoodDiscount.DefaultCellStyle = DataGridViewCellStyle56
        Me.cGoodDiscount.HeaderText = "Скидка"
        Me.cGoodDiscount.Name = "cGoodDiscount"
        Me.cGoodDiscount.ReadOnly = True
        Me.cGoodDiscount.Width = 50
        '
        'cGoodCount
        '
        Me.cGoodCount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle57.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cGoodCount.DefaultCellStyle = DataGridViewCellStyle57
        Me.cGoodCount.FillWeight = 450.0!
        Me.cGoodCount.HeaderText = "Кол-во"
        Me.cGoodCount.Name = "cGoodCount"
        Me.cGoodCount.ReadOnly = True
        Me.cGoodCount.Width = 50
        '
        'cGoodSumm
        '
        Me.cGoodSumm.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle58.Format = "N2"
        DataGridViewCellStyle58.NullValue = Nothing
        Me.cGoodSumm.DefaultCellStyle = DataGridViewCellStyle58
        Me.cGoodSumm.HeaderText = "Сумма"
        Me.cGoodSumm.Name = "cGoodSumm"
        Me.cGoodSumm.ReadOnly = True
        Me.cGoodSumm.Width = 70
        '
        'cDigits
        '
        Me.cDigits.HeaderText = "digits"
        Me.cDigits.Name = "cDigits"
        Me.cDigits.ReadOnly = True
        Me.cDigits.Visible = False
        '
        'cmo_setStatus
        '
        Me.cmo_setStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_setStatus.FormattingEnabled = True
        Me.cmo_setStatus.Items.AddRange(New Object() {"Продавать и списывать этот товар (НЕ комплект)", "Продавать этот товар, а списывать из комплекта", "Продавать и списывать товары из комплекта"})
        Me.cmo_setStatus.Location = New System.Drawing.Point(140, 12)
        Me.cmo_setStatus.Name = "cmo_setStatus"
        Me.cmo_setStatus.Size = New System.Drawing.Size(342, 21)
        Me.cmo_setStatus.TabIndex = 30
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Свойства модификации"
        '
        'page_alcohol
        '
        Me.page_alcohol.Controls.Add(Me.group_alcohol)
        Me.page_alcohol.Location = New System.Drawing.Point(4, 34)
        Me.page_alcohol.Name = "page_alcohol"
        Me.page_alcohol.Padding = New System.Windows.Forms.Padding(3)
        Me.page_alcohol.Size = New System.Drawing.Size(560, 324)
        Me.page_alcohol.TabIndex = 5
        Me.page_alcohol.Text = "Алкоголь"
        Me.page_alcohol.UseVisualStyleBackColor = True
        '
        'group_alcohol
        '
        Me.group_alcohol.AutoSize = True
        Me.group_alcohol.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.group_alcohol.Controls.Add(Me.txt_alcCode)
        Me.group_alcohol.Controls.Add(Me.Label14)
        Me.group_alcohol.Controls.Add(Me.num_alcoholSize)
        Me.group_alcohol.Controls.Add(Me.Label10)
        Me.group_alcohol.Controls.Add(Me.cmo_alcoholType)
        Me.group_alcohol.Controls.Add(Me.Label12)
        Me.group_alcohol.Location = New System.Drawing.Point(6, 6)
        Me.group_alcohol.Name = "group_alcohol"
        Me.group_alcohol.Size = New System.Drawing.Size(544, 118)
        Me.group_alcohol.TabIndex = 35
        Me.group_alcohol.TabStop = False
        Me.group_alcohol.Text = "Алкогольная продукция"
        '
        'txt_alcCode
        '
        Me.txt_alcCode.Location = New System.Drawing.Point(158, 23)
        Me.txt_alcCode.Name = "txt_alcCode"
        Me.txt_alcCode.ReadOnly = True
        Me.txt_alcCode.Size = New System.Drawing.Size(180, 20)
        Me.txt_alcCode.TabIndex = 5
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 26)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Код АП"
        '
        'num_alcoholSize
        '
        Me.num_alcoholSize.DecimalPlaces = 4
        Me.num_alcoholSize.Location = New System.Drawing.Point(158, 79)
        Me.num_alcoholSize.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.num_alcoholSize.Name = "num_alcoholSize"
        Me.num_alcoholSize.Size = New System.Drawing.Size(72, 20)
        Me.num_alcoholSize.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 81)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Объём (л)"
        '
        'cmo_alcoholType
        '
        Me.cmo_alcoholType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_alcoholType.DropDownWidth = 450
        Me.cmo_alcoholType.FormattingEnabled = True
        Me.cmo_alcoholType.Location = New System.Drawing.Point(158, 52)
        Me.cmo_alcoholType.Name = "cmo_alcoholType"
        Me.cmo_alcoholType.Size = New System.Drawing.Size(380, 21)
        Me.cmo_alcoholType.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 55)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Тип продукции"
        '
        'page_history
        '
        Me.page_history.Controls.Add(Me.Label13)
        Me.page_history.Controls.Add(Me.cmo_historyAction)
        Me.page_history.Controls.Add(Me.StatusStrip3)
        Me.page_history.Controls.Add(Me.StatusStrip2)
        Me.page_history.Controls.Add(Me.dg_history)
        Me.page_history.Location = New System.Drawing.Point(4, 34)
        Me.page_history.Name = "page_history"
        Me.page_history.Padding = New System.Windows.Forms.Padding(3)
        Me.page_history.Size = New System.Drawing.Size(560, 324)
        Me.page_history.TabIndex = 4
        Me.page_history.Text = "Журнал"
        Me.page_history.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "Действие:"
        '
        'cmo_historyAction
        '
        Me.cmo_historyAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_historyAction.FormattingEnabled = True
        Me.cmo_historyAction.Location = New System.Drawing.Point(92, 6)
        Me.cmo_historyAction.Name = "cmo_historyAction"
        Me.cmo_historyAction.Size = New System.Drawing.Size(173, 21)
        Me.cmo_historyAction.TabIndex = 32
        '
        'StatusStrip3
        '
        Me.StatusStrip3.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.lbl_incomeCount, Me.ToolStripStatusLabel6, Me.lbl_saleCount, Me.ToolStripStatusLabel4, Me.lbl_returnCount, Me.ToolStripStatusLabel10, Me.lbl_handsCount})
        Me.StatusStrip3.Location = New System.Drawing.Point(3, 277)
        Me.StatusStrip3.Name = "StatusStrip3"
        Me.StatusStrip3.Size = New System.Drawing.Size(554, 22)
        Me.StatusStrip3.SizingGrip = False
        Me.StatusStrip3.TabIndex = 31
        Me.StatusStrip3.Text = "StatusStrip3"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(74, 17)
        Me.ToolStripStatusLabel2.Text = "Поступило: "
        '
        'lbl_incomeCount
        '
        Me.lbl_incomeCount.Name = "lbl_incomeCount"
        Me.lbl_incomeCount.Size = New System.Drawing.Size(13, 17)
        Me.lbl_incomeCount.Text = "0"
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel6.Text = "| Продано: "
        '
        'lbl_saleCount
        '
        Me.lbl_saleCount.Name = "lbl_saleCount"
        Me.lbl_saleCount.Size = New System.Drawing.Size(13, 17)
        Me.lbl_saleCount.Text = "0"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(88, 17)
        Me.ToolStripStatusLabel4.Text = "| Возвращено: "
        '
        'lbl_returnCount
        '
        Me.lbl_returnCount.Name = "lbl_returnCount"
        Me.lbl_returnCount.Size = New System.Drawing.Size(13, 17)
        Me.lbl_returnCount.Text = "0"
        '
        'ToolStripStatusLabel10
        '
        Me.ToolStripStatusLabel10.Name = "ToolStripStatusLabel10"
        Me.ToolStripStatusLabel10.Size = New System.Drawing.Size(130, 17)
        Me.ToolStripStatusLabel10.Text = " | Изменено вручную: "
        '
        'lbl_handsCount
        '
        Me.lbl_handsCount.Name = "lbl_handsCount"
        Me.lbl_handsCount.Size = New System.Drawing.Size(13, 17)
        Me.lbl_handsCount.Text = "0"
        '
        'StatusStrip2
        '
        Me.StatusStrip2.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel8, Me.lbl_writeOffCount, Me.ToolStripStatusLabel7, Me.lbl_invCount, Me.ToolStripStatusLabel9, Me.lbl_moveCount})
        Me.StatusStrip2.Location = New System.Drawing.Point(3, 299)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(554, 22)
        Me.StatusStrip2.SizingGrip = False
        Me.StatusStrip2.TabIndex = 30
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'ToolStripStatusLabel8
        '
        Me.ToolStripStatusLabel8.Name = "ToolStripStatusLabel8"
        Me.ToolStripStatusLabel8.Size = New System.Drawing.Size(61, 17)
        Me.ToolStripStatusLabel8.Text = "Списано: "
        '
        'lbl_writeOffCount
        '
        Me.lbl_writeOffCount.Name = "lbl_writeOffCount"
        Me.lbl_writeOffCount.Size = New System.Drawing.Size(13, 17)
        Me.lbl_writeOffCount.Text = "0"
        '
        'ToolStripStatusLabel7
        '
        Me.ToolStripStatusLabel7.Name = "ToolStripStatusLabel7"
        Me.ToolStripStatusLabel7.Size = New System.Drawing.Size(113, 17)
        Me.ToolStripStatusLabel7.Text = " | Инвентаризация: "
        '
        'lbl_invCount
        '
        Me.lbl_invCount.Name = "lbl_invCount"
        Me.lbl_invCount.Size = New System.Drawing.Size(13, 17)
        Me.lbl_invCount.Text = "0"
        '
        'ToolStripStatusLabel9
        '
        Me.ToolStripStatusLabel9.Name = "ToolStripStatusLabel9"
        Me.ToolStripStatusLabel9.Size = New System.Drawing.Size(96, 17)
        Me.ToolStripStatusLabel9.Text = " | Перемещено: "
        '
        'lbl_moveCount
        '
        Me.lbl_moveCount.Name = "lbl_moveCount"
        Me.lbl_moveCount.Size = New System.Drawing.Size(13, 17)
        Me.lbl_moveCount.Text = "0"
        '
        'dg_history
        '
        Me.dg_history.AllowUserToAddRows = False
        Me.dg_history.AllowUserToDeleteRows = False
        Me.dg_history.AllowUserToResizeRows = False
        DataGridViewCellStyle59.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_history.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle59
        Me.dg_history.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_history.BackgroundColor = System.Drawing.Color.White
        Me.dg_history.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle60.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle60.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle60.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle60.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle60.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle60.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_history.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle60
        Me.dg_history.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_history.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5})
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle61.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle61.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle61.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle61.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle61.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg_history.DefaultCellStyle = DataGridViewCellStyle61
        Me.dg_history.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_history.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_history.Location = New System.Drawing.Point(6, 36)
        Me.dg_history.Name = "dg_history"
        Me.dg_history.ReadOnly = True
        Me.dg_history.RowHeadersVisible = False
        Me.dg_history.RowHeadersWidth = 20
        DataGridViewCellStyle62.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle62.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg_history.RowsDefaultCellStyle = DataGridViewCellStyle62
        Me.dg_history.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_history.ShowCellErrors = False
        Me.dg_history.ShowRowErrors = False
        Me.dg_history.Size = New System.Drawing.Size(513, 238)
        Me.dg_history.TabIndex = 29
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle63.Format = "g"
        DataGridViewCellStyle63.NullValue = Nothing
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle63
        Me.DataGridViewTextBoxColumn3.HeaderText = "Дата\Время"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 150
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle64.NullValue = Nothing
        DataGridViewCellStyle64.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle64
        Me.DataGridViewTextBoxColumn4.HeaderText = "Действие"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 250
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle65.Format = "+0.####;-0.####"
        DataGridViewCellStyle65.NullValue = Nothing
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle65
        Me.DataGridViewTextBoxColumn5.HeaderText = "Кол-во"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 80
        '
        'page_certificate
        '
        Me.page_certificate.Controls.Add(Me.group_certOptions)
        Me.page_certificate.Location = New System.Drawing.Point(4, 34)
        Me.page_certificate.Name = "page_certificate"
        Me.page_certificate.Padding = New System.Windows.Forms.Padding(3)
        Me.page_certificate.Size = New System.Drawing.Size(560, 324)
        Me.page_certificate.TabIndex = 6
        Me.page_certificate.Text = "Сертификат"
        Me.page_certificate.UseVisualStyleBackColor = True
        '
        'group_certOptions
        '
        Me.group_certOptions.Controls.Add(Me.chk_reused)
        Me.group_certOptions.Controls.Add(Me.txt_certNominal)
        Me.group_certOptions.Controls.Add(Me.txt_certPrice)
        Me.group_certOptions.Controls.Add(Me.Label9)
        Me.group_certOptions.Controls.Add(Me.Label7)
        Me.group_certOptions.Location = New System.Drawing.Point(9, 6)
        Me.group_certOptions.Name = "group_certOptions"
        Me.group_certOptions.Size = New System.Drawing.Size(279, 100)
        Me.group_certOptions.TabIndex = 2
        Me.group_certOptions.TabStop = False
        Me.group_certOptions.Text = "Параметры сертификата"
        '
        'chk_reused
        '
        Me.chk_reused.AutoSize = True
        Me.chk_reused.Location = New System.Drawing.Point(6, 71)
        Me.chk_reused.Name = "chk_reused"
        Me.chk_reused.Size = New System.Drawing.Size(242, 17)
        Me.chk_reused.TabIndex = 3
        Me.chk_reused.Text = "Разрешить продажу после использования"
        Me.chk_reused.UseVisualStyleBackColor = True
        '
        'txt_certNominal
        '
        Me.txt_certNominal.Location = New System.Drawing.Point(173, 45)
        Me.txt_certNominal.Name = "txt_certNominal"
        Me.txt_certNominal.Size = New System.Drawing.Size(100, 20)
        Me.txt_certNominal.TabIndex = 2
        '
        'txt_certPrice
        '
        Me.txt_certPrice.Location = New System.Drawing.Point(173, 19)
        Me.txt_certPrice.Name = "txt_certPrice"
        Me.txt_certPrice.Size = New System.Drawing.Size(100, 20)
        Me.txt_certPrice.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Номинал"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Стоимость"
        '
        'panel_nonGroup
        '
        Me.panel_nonGroup.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_nonGroup.Controls.Add(Me.LinkLabel1)
        Me.panel_nonGroup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panel_nonGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_nonGroup.Location = New System.Drawing.Point(3, 3)
        Me.panel_nonGroup.Name = "panel_nonGroup"
        Me.panel_nonGroup.Size = New System.Drawing.Size(573, 1)
        Me.panel_nonGroup.TabIndex = 41
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(0, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(573, 1)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Выберите категорию товара..."
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ФайлToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(585, 24)
        Me.MenuStrip1.TabIndex = 39
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ФайлToolStripMenuItem
        '
        Me.ФайлToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ПечатьToolStripMenuItem})
        Me.ФайлToolStripMenuItem.Name = "ФайлToolStripMenuItem"
        Me.ФайлToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ФайлToolStripMenuItem.Text = "Файл"
        '
        'ПечатьToolStripMenuItem
        '
        Me.ПечатьToolStripMenuItem.Name = "ПечатьToolStripMenuItem"
        Me.ПечатьToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.ПечатьToolStripMenuItem.Text = "Печать"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txt_barcode)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txt_name)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cmd_category)
        Me.GroupBox2.Controls.Add(Me.lbl_genBarcode)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 27)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(564, 103)
        Me.GroupBox2.TabIndex = 37
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Общая информация"
        '
        'txt_barcode
        '
        Me.txt_barcode.Location = New System.Drawing.Point(96, 45)
        Me.txt_barcode.Name = "txt_barcode"
        Me.txt_barcode.Size = New System.Drawing.Size(219, 20)
        Me.txt_barcode.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(7, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Наименование"
        '
        'txt_name
        '
        Me.txt_name.Location = New System.Drawing.Point(96, 19)
        Me.txt_name.Name = "txt_name"
        Me.txt_name.Size = New System.Drawing.Size(462, 20)
        Me.txt_name.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(7, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Штрих-код"
        '
        'cmd_category
        '
        Me.cmd_category.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_category.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_category.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_category.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_category.ForeColor = System.Drawing.Color.White
        Me.cmd_category.Location = New System.Drawing.Point(96, 71)
        Me.cmd_category.Name = "cmd_category"
        Me.cmd_category.Size = New System.Drawing.Size(219, 23)
        Me.cmd_category.TabIndex = 30
        Me.cmd_category.Text = "Категория"
        Me.cmd_category.UseVisualStyleBackColor = False
        '
        'lbl_genBarcode
        '
        Me.lbl_genBarcode.AutoSize = True
        Me.lbl_genBarcode.BackColor = System.Drawing.Color.Transparent
        Me.lbl_genBarcode.Location = New System.Drawing.Point(321, 49)
        Me.lbl_genBarcode.Name = "lbl_genBarcode"
        Me.lbl_genBarcode.Size = New System.Drawing.Size(78, 13)
        Me.lbl_genBarcode.TabIndex = 33
        Me.lbl_genBarcode.TabStop = True
        Me.lbl_genBarcode.Text = "Генерировать"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(7, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Категория"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel4.Controls.Add(Me.cmd_save)
        Me.Panel4.Controls.Add(Me.cmd_cancel)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 514)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(586, 100)
        Me.Panel4.TabIndex = 49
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
        Me.cmd_save.Location = New System.Drawing.Point(24, 18)
        Me.cmd_save.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.cmd_save.Name = "cmd_save"
        Me.cmd_save.Size = New System.Drawing.Size(170, 70)
        Me.cmd_save.TabIndex = 26
        Me.cmd_save.Text = "Сохранить"
        Me.cmd_save.UseVisualStyleBackColor = False
        '
        'cmd_cancel
        '
        Me.cmd_cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_cancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_cancel.ForeColor = System.Drawing.Color.White
        Me.cmd_cancel.Location = New System.Drawing.Point(462, 48)
        Me.cmd_cancel.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 40)
        Me.cmd_cancel.TabIndex = 34
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'barcode_menu
        '
        Me.barcode_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miRandomBarcode, Me.miWeightBarcode})
        Me.barcode_menu.Name = "barcode_menu"
        Me.barcode_menu.Size = New System.Drawing.Size(251, 48)
        '
        'miRandomBarcode
        '
        Me.miRandomBarcode.Name = "miRandomBarcode"
        Me.miRandomBarcode.Size = New System.Drawing.Size(250, 22)
        Me.miRandomBarcode.Text = "Случайный штрих-код"
        '
        'miWeightBarcode
        '
        Me.miWeightBarcode.Name = "miWeightBarcode"
        Me.miWeightBarcode.Size = New System.Drawing.Size(250, 22)
        Me.miWeightBarcode.Text = "Штрих-код для весовых товаров"
        '
        'frm_goodCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(586, 614)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_goodCard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Карточка товара"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.panel_paramets.ResumeLayout(False)
        Me.tab_goodParamets.ResumeLayout(False)
        Me.page_main.ResumeLayout(False)
        Me.page_main.PerformLayout()
        Me.group_stock.ResumeLayout(False)
        Me.group_stock.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.table_prices.ResumeLayout(False)
        Me.table_prices.PerformLayout()
        Me.p_price1.ResumeLayout(False)
        Me.p_price1.PerformLayout()
        Me.p_price2.ResumeLayout(False)
        Me.p_price2.PerformLayout()
        Me.p_price5.ResumeLayout(False)
        Me.p_price5.PerformLayout()
        Me.p_price3.ResumeLayout(False)
        Me.p_price3.PerformLayout()
        Me.p_price4.ResumeLayout(False)
        Me.p_price4.PerformLayout()
        Me.panel_lastInPrice.ResumeLayout(False)
        Me.panel_lastInPrice.PerformLayout()
        Me.p_priceC.ResumeLayout(False)
        Me.p_priceC.PerformLayout()
        Me.panel_minPrice.ResumeLayout(False)
        Me.panel_minPrice.PerformLayout()
        Me.page_advInfo.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.group_extColumns.ResumeLayout(False)
        Me.p_ext1.ResumeLayout(False)
        Me.p_ext1.PerformLayout()
        Me.p_ext2.ResumeLayout(False)
        Me.p_ext2.PerformLayout()
        Me.p_ext5.ResumeLayout(False)
        Me.p_ext5.PerformLayout()
        Me.p_ext4.ResumeLayout(False)
        Me.p_ext4.PerformLayout()
        Me.p_ext3.ResumeLayout(False)
        Me.p_ext3.PerformLayout()
        Me.page_images.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.goodPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page_goodSet.ResumeLayout(False)
        Me.page_goodSet.PerformLayout()
        Me.p_set.ResumeLayout(False)
        Me.p_set.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dg_goodsInSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page_alcohol.ResumeLayout(False)
        Me.page_alcohol.PerformLayout()
        Me.group_alcohol.ResumeLayout(False)
        Me.group_alcohol.PerformLayout()
        CType(Me.num_alcoholSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page_history.ResumeLayout(False)
        Me.page_history.PerformLayout()
        Me.StatusStrip3.ResumeLayout(False)
        Me.StatusStrip3.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        CType(Me.dg_history, System.ComponentModel.ISupportInitialize).EndInit()
        Me.page_certificate.ResumeLayout(False)
        Me.group_certOptions.ResumeLayout(False)
        Me.group_certOptions.PerformLayout()
        Me.panel_nonGroup.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.barcode_menu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
