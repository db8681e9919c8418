Namespace RenviZo
Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmd_menu = New System.Windows.Forms.Button()
        Me.cmd_delete = New System.Windows.Forms.Button()
        Me.cmd_discount = New System.Windows.Forms.Button()
        Me.cmd_edit = New System.Windows.Forms.Button()
        Me.dg_basket = New System.Windows.Forms.DataGridView()
        Me.cGoodId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodPriceC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDigits = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cModId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodImage = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cStock = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_basket_goods = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_basket_names = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_basketDicountSumm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_basketNumText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_basketNum = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.НастройкиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.СменитьТочкуToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПользователиToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ВыходToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.miОтчеты = New System.Windows.Forms.ToolStripMenuItem()
        Me.СводныйОтчетToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.miSalerOrder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ЖурналПродажToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.МастерОтчетовToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.miCustomReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.miЕГАИС = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЖурналПродажToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ВскрытьТаруToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЖурналВскрытияТарыToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ВозвратПоставщикуToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ДругиеДействияToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЖурналДействийToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ЗапросОстатков1РегТорговыйЗалToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЗапросОстатков2РегТорговыйЗалToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.miДействия = New System.Windows.Forms.ToolStripMenuItem()
        Me.СнятьНаличныеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ВнестиНаличныеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПересчетатьКассуToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.kkmSeparate = New System.Windows.Forms.ToolStripSeparator()
        Me.menuItemGetXreport = New System.Windows.Forms.ToolStripMenuItem()
        Me.miGoodsReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItemGetZreport = New System.Windows.Forms.ToolStripMenuItem()
        Me.miТовары = New System.Windows.Forms.ToolStripMenuItem()
        Me.КаталогТоваровToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.РедактироватьКатегорииToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.НовоеПоступлениеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЖурналПоступленийToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ДействияСТоваромToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ИнвентаризацияToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЖурналИнвентаризацийToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.СписатьТоварToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЖурналСписанийToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ПереместитьТоварToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЖурналПеремещенийToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ГрупповоеРедактированиеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.miПокупатели = New System.Windows.Forms.ToolStripMenuItem()
        Me.ДобавитьПокупателиToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ГруппыПокупателейToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.РедактироватьПокупателиToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ДолжникиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЗаказыToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.miЦенники = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЦенникиИзБазыТоваровToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЭтикеткиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.miSync1C = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЗагрузитьФайлСТоварамиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ВыгрузитьФайлСПродажамиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.miСправка = New System.Windows.Forms.ToolStripMenuItem()
        Me.ОПрограммеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ИнформацияОЛицензииToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChangeLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TestMsgToSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlineWikiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ПосетитьНашСайтToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.МыВконтактеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_moduls = New System.Windows.Forms.ToolStripMenuItem()
        Me.ТриколорToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СотоваяСвязьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ТикетыToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.UserCabinetDemoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txt_shtrih = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lbl_total_summ = New System.Windows.Forms.Label()
        Me.txt_nal_summ = New System.Windows.Forms.TextBox()
        Me.lbl_renting = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_summFromClient = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chk_nonFiscalDocument = New System.Windows.Forms.CheckBox()
        Me.chk_printExtDocs = New System.Windows.Forms.LinkLabel()
        Me.chk_print = New System.Windows.Forms.CheckBox()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel11 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_users = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel13 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_sale_num = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_5nonSupport = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_5nonSupportMoreLink = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.chk_discount = New System.Windows.Forms.CheckBox()
        Me.cmd_allGoods = New System.Windows.Forms.Button()
        Me.cmd_total = New System.Windows.Forms.Button()
        Me.cmd_fav = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.lbl_time = New System.Windows.Forms.Label()
        Me.group_Discount = New System.Windows.Forms.GroupBox()
        Me.panel_clientInfo = New System.Windows.Forms.Panel()
        Me.panel_deposit = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbl_deposit = New System.Windows.Forms.Label()
        Me.lbl_client = New System.Windows.Forms.LinkLabel()
        Me.lbl_creditSum = New System.Windows.Forms.Label()
        Me.lbl_discount = New System.Windows.Forms.Label()
        Me.lbl_clientName = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbl_discountSumm = New System.Windows.Forms.Label()
        Me.lbl_clientSumm = New System.Windows.Forms.Label()
        Me.lbl_day = New System.Windows.Forms.Label()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.cmd_backToCafe = New System.Windows.Forms.Button()
        Me.panelTotal = New System.Windows.Forms.Panel()
        Me.basket_menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miGoodImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.miGoodComment = New System.Windows.Forms.ToolStripMenuItem()
        Me.timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.cmd_close = New System.Windows.Forms.Button()
        Me.idleTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tool_favorites = New System.Windows.Forms.ToolStrip()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg_basket, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.group_Discount.SuspendLayout()
        Me.panel_clientInfo.SuspendLayout()
        Me.panel_deposit.SuspendLayout()
        Me.panelTotal.SuspendLayout()
        Me.basket_menu.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.cmd_menu)
        Me.GroupBox2.Controls.Add(Me.cmd_delete)
        Me.GroupBox2.Controls.Add(Me.cmd_discount)
        Me.GroupBox2.Controls.Add(Me.cmd_edit)
        Me.GroupBox2.Controls.Add(Me.dg_basket)
        Me.GroupBox2.Controls.Add(Me.StatusStrip1)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(934, 246)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Корзина"
        '
        'cmd_menu
        '
        Me.cmd_menu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_menu.BackgroundImage = My.Resources.Resources.ic_keyboard_control_black_36dp
        Me.cmd_menu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_menu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_menu.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cmd_menu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_menu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_menu.Location = New System.Drawing.Point(876, 200)
        Me.cmd_menu.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_menu.Name = "cmd_menu"
        Me.cmd_menu.Size = New System.Drawing.Size(50, 50)
        Me.cmd_menu.TabIndex = 29
        Me.cmd_menu.UseVisualStyleBackColor = False
        '
        'cmd_delete
        '
        Me.cmd_delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_delete.BackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_delete.BackgroundImage = My.Resources.Resources.ic_delete_black_48dp
        Me.cmd_delete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_delete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_delete.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cmd_delete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_delete.Location = New System.Drawing.Point(876, 140)
        Me.cmd_delete.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_delete.Name = "cmd_delete"
        Me.cmd_delete.Size = New System.Drawing.Size(50, 50)
        Me.cmd_delete.TabIndex = 30
        Me.cmd_delete.UseVisualStyleBackColor = False
        '
        'cmd_discount
        '
        Me.cmd_discount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_discount.BackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_discount.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_discount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_discount.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cmd_discount.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_discount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_discount.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_discount.Location = New System.Drawing.Point(876, 80)
        Me.cmd_discount.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_discount.Name = "cmd_discount"
        Me.cmd_discount.Size = New System.Drawing.Size(50, 50)
        Me.cmd_discount.TabIndex = 31
        Me.cmd_discount.Text = "%"
        Me.cmd_discount.UseVisualStyleBackColor = False
        '
        'cmd_edit
        '
        Me.cmd_edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_edit.BackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_edit.BackgroundImage = My.Resources.Resources.ic_exposure_black_48dp
        Me.cmd_edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_edit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_edit.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_edit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_edit.Location = New System.Drawing.Point(876, 20)
        Me.cmd_edit.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_edit.Name = "cmd_edit"
        Me.cmd_edit.Size = New System.Drawing.Size(50, 50)
        Me.cmd_edit.TabIndex = 31
        Me.cmd_edit.UseVisualStyleBackColor = False
        '
        'dg_basket
        '
        Me.dg_basket.AllowUserToAddRows = False
        Me.dg_basket.AllowUserToDeleteRows = False
        Me.dg_basket.AllowUserToOrderColumns = True
        Me.dg_basket.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_basket.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg_basket.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_basket.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_basket.BackgroundColor = System.Drawing.Color.White
        Me.dg_basket.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_basket.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg_basket.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_basket.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cGoodId, Me.cGoodBarcode, Me.cGoodCategory, Me.cGoodName, Me.cGoodExt1, Me.cGoodExt2, Me.cGoodExt3, Me.cGoodExt4, Me.cGoodExt5, Me.cGoodPriceC, Me.cGoodPrice, Me.cGoodCount, Me.cGoodDiscount, Me.cGoodSumm, Me.cGoodType, Me.cDigits, Me.cComment, Me.cModId, Me.cGoodImage, Me.cStock})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_basket.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg_basket.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_basket.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_basket.Location = New System.Drawing.Point(6, 20)
        Me.dg_basket.Name = "dg_basket"
        Me.dg_basket.RowHeadersVisible = False
        Me.dg_basket.RowHeadersWidth = 20
        Me.dg_basket.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_basket.ShowCellErrors = False
        Me.dg_basket.ShowRowErrors = False
        Me.dg_basket.Size = New System.Drawing.Size(862, 197)
        Me.dg_basket.TabIndex = 19
        '
        'cGoodId
        '
        Me.cGoodId.HeaderText = "id"
        Me.cGoodId.Name = "cGoodId"
        Me.cGoodId.ReadOnly = True
        Me.cGoodId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cGoodId.Visible = False
        '
        'cGoodBarcode
        '
        Me.cGoodBarcode.HeaderText = "Штрих-код"
        Me.cGoodBarcode.Name = "cGoodBarcode"
        Me.cGoodBarcode.ReadOnly = True
        '
        'cGoodCategory
        '
        Me.cGoodCategory.HeaderText = "Категория"
        Me.cGoodCategory.Name = "cGoodCategory"
        Me.cGoodCategory.ReadOnly = True
        '
        'cGoodName
        '
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cGoodName.DefaultCellStyle = DataGridViewCellStyle4
        Me.cGoodName.FillWeight = 450.0!
        Me.cGoodName.HeaderText = "Наименование"
        Me.cGoodName.Name = "cGoodName"
        Me.cGoodName.ReadOnly = True
        Me.cGoodName.Width = 380
        '
        'cGoodExt1
        '
        Me.cGoodExt1.HeaderText = "ext1"
        Me.cGoodExt1.Name = "cGoodExt1"
        Me.cGoodExt1.ReadOnly = True
        Me.cGoodExt1.Visible = False
        '
        'cGoodExt2
        '
        Me.cGoodExt2.HeaderText = "ext2"
        Me.cGoodExt2.Name = "cGoodExt2"
        Me.cGoodExt2.ReadOnly = True
        Me.cGoodExt2.Visible = False
        '
        'cGoodExt3
        '
        Me.cGoodExt3.HeaderText = "ext3"
        Me.cGoodExt3.Name = "cGoodExt3"
        Me.cGoodExt3.ReadOnly = True
        Me.cGoodExt3.Visible = False
        '
        'cGoodExt4
        '
        Me.cGoodExt4.HeaderText = "Column1"
        Me.cGoodExt4.Name = "cGoodExt4"
        Me.cGoodExt4.Visible = False
        '
        'cGoodExt5
        '
        Me.cGoodExt5.HeaderText = "Column1"
        Me.cGoodExt5.Name = "cGoodExt5"
        Me.cGoodExt5.Visible = False
        '
        'cGoodPriceC
        '
        Me.cGoodPriceC.HeaderText = "Column1"
        Me.cGoodPriceC.Name = "cGoodPriceC"
        Me.cGoodPriceC.Visible = False
        '
        'cGoodPrice
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.cGoodPrice.DefaultCellStyle = DataGridViewCellStyle5
        Me.cGoodPrice.HeaderText = "Цена"
        Me.cGoodPrice.Name = "cGoodPrice"
        Me.cGoodPrice.ReadOnly = True
        Me.cGoodPrice.Width = 70
        '
        'cGoodCount
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "0.###"
        Me.cGoodCount.DefaultCellStyle = DataGridViewCellStyle6
        Me.cGoodCount.HeaderText = "Кол-во"
        Me.cGoodCount.Name = "cGoodCount"
        Me.cGoodCount.ReadOnly = True
        Me.cGoodCount.Width = 60
        '
        'cGoodDiscount
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "# ##0.##"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.cGoodDiscount.DefaultCellStyle = DataGridViewCellStyle7
        Me.cGoodDiscount.HeaderText = "Скидка, %"
        Me.cGoodDiscount.Name = "cGoodDiscount"
        Me.cGoodDiscount.ReadOnly = True
        Me.cGoodDiscount.Width = 70
        '
        'cGoodSumm
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.cGoodSumm.DefaultCellStyle = DataGridViewCellStyle8
        Me.cGoodSumm.HeaderText = "Сумма"
        Me.cGoodSumm.Name = "cGoodSumm"
        Me.cGoodSumm.ReadOnly = True
        Me.cGoodSumm.Width = 70
        '
        'cGoodType
        '
        Me.cGoodType.HeaderText = "Тип товара"
        Me.cGoodType.Name = "cGoodType"
        Me.cGoodType.Visible = False
        '
        'cDigits
        '
        Me.cDigits.HeaderText = "digits"
        Me.cDigits.Name = "cDigits"
        Me.cDigits.Visible = False
        '
        'cComment
        '
        Me.cComment.HeaderText = "Комментарий"
        Me.cComment.Name = "cComment"
        Me.cComment.ReadOnly = True
        '
        'cModId
        '
        Me.cModId.HeaderText = "Модификатор"
        Me.cModId.Name = "cModId"
        Me.cModId.Visible = False
        '
        'cGoodImage
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.NullValue = "nothing"
        Me.cGoodImage.DefaultCellStyle = DataGridViewCellStyle9
        Me.cGoodImage.HeaderText = "Фото"
        Me.cGoodImage.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.cGoodImage.Name = "cGoodImage"
        Me.cGoodImage.Visible = False
        Me.cGoodImage.Width = 50
        '
        'cStock
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cStock.DefaultCellStyle = DataGridViewCellStyle10
        Me.cStock.HeaderText = "Остаток"
        Me.cStock.Name = "cStock"
        Me.cStock.ReadOnly = True
        Me.cStock.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3, Me.lbl_basket_goods, Me.ToolStripStatusLabel6, Me.lbl_basket_names, Me.ToolStripStatusLabel2, Me.lbl_basketDicountSumm, Me.lbl_basketNumText, Me.lbl_basketNum})
        Me.StatusStrip1.Location = New System.Drawing.Point(3, 221)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(928, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 18
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(61, 17)
        Me.ToolStripStatusLabel3.Text = " Товаров: "
        '
        'lbl_basket_goods
        '
        Me.lbl_basket_goods.Name = "lbl_basket_goods"
        Me.lbl_basket_goods.Size = New System.Drawing.Size(13, 17)
        Me.lbl_basket_goods.Text = "0"
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(106, 17)
        Me.ToolStripStatusLabel6.Text = " | Наименований: "
        '
        'lbl_basket_names
        '
        Me.lbl_basket_names.Name = "lbl_basket_names"
        Me.lbl_basket_names.Size = New System.Drawing.Size(13, 17)
        Me.lbl_basket_names.Text = "0"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(106, 17)
        Me.ToolStripStatusLabel2.Text = " | Скидка по чеку: "
        '
        'lbl_basketDicountSumm
        '
        Me.lbl_basketDicountSumm.Name = "lbl_basketDicountSumm"
        Me.lbl_basketDicountSumm.Size = New System.Drawing.Size(13, 17)
        Me.lbl_basketDicountSumm.Text = "0"
        '
        'lbl_basketNumText
        '
        Me.lbl_basketNumText.Name = "lbl_basketNumText"
        Me.lbl_basketNumText.Size = New System.Drawing.Size(81, 17)
        Me.lbl_basketNumText.Text = " | Корзина № "
        '
        'lbl_basketNum
        '
        Me.lbl_basketNum.Name = "lbl_basketNum"
        Me.lbl_basketNum.Size = New System.Drawing.Size(13, 17)
        Me.lbl_basketNum.Text = "1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MenuStrip1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ФайлToolStripMenuItem, Me.miОтчеты, Me.miЕГАИС, Me.miДействия, Me.miТовары, Me.miПокупатели, Me.miЦенники, Me.miSync1C, Me.miСправка, Me.Menu_moduls})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(960, 25)
        Me.MenuStrip1.TabIndex = 31
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ФайлToolStripMenuItem
        '
        Me.ФайлToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.НастройкиToolStripMenuItem, Me.ToolStripSeparator15, Me.СменитьТочкуToolStrip, Me.ПользователиToolStrip, Me.ToolStripSeparator6, Me.ВыходToolStripMenuItem})
        Me.ФайлToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.ФайлToolStripMenuItem.Name = "ФайлToolStripMenuItem"
        Me.ФайлToolStripMenuItem.Size = New System.Drawing.Size(53, 21)
        Me.ФайлToolStripMenuItem.Text = "Файл"
        '
        'НастройкиToolStripMenuItem
        '
        Me.НастройкиToolStripMenuItem.Name = "НастройкиToolStripMenuItem"
        Me.НастройкиToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.НастройкиToolStripMenuItem.Text = "Настройки"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(172, 6)
        '
        'СменитьТочкуToolStrip
        '
        Me.СменитьТочкуToolStrip.Name = "СменитьТочкуToolStrip"
        Me.СменитьТочкуToolStrip.Size = New System.Drawing.Size(175, 22)
        Me.СменитьТочкуToolStrip.Text = "Сменить точку"
        Me.СменитьТочкуToolStrip.Visible = False
        '
        'ПользователиToolStrip
        '
        Me.ПользователиToolStrip.Name = "ПользователиToolStrip"
        Me.ПользователиToolStrip.Size = New System.Drawing.Size(175, 22)
        Me.ПользователиToolStrip.Text = "Пользователи"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(172, 6)
        '
        'ВыходToolStripMenuItem
        '
        Me.ВыходToolStripMenuItem.Name = "ВыходToolStripMenuItem"
        Me.ВыходToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.ВыходToolStripMenuItem.Text = "Выход"
        '
        'miОтчеты
        '
        Me.miОтчеты.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.СводныйОтчетToolStripMenuItem, Me.miSalerOrder, Me.ToolStripSeparator11, Me.ЖурналПродажToolStripMenuItem1, Me.ToolStripSeparator17, Me.МастерОтчетовToolStripMenuItem, Me.miCustomReports})
        Me.miОтчеты.Name = "miОтчеты"
        Me.miОтчеты.Size = New System.Drawing.Size(71, 21)
        Me.miОтчеты.Text = "Отчеты"
        Me.miОтчеты.ToolTipText = "Панель управления. "
        '
        'СводныйОтчетToolStripMenuItem
        '
        Me.СводныйОтчетToolStripMenuItem.Name = "СводныйОтчетToolStripMenuItem"
        Me.СводныйОтчетToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.СводныйОтчетToolStripMenuItem.Text = "Сводный отчет"
        '
        'miSalerOrder
        '
        Me.miSalerOrder.Name = "miSalerOrder"
        Me.miSalerOrder.Size = New System.Drawing.Size(248, 22)
        Me.miSalerOrder.Text = "Отчет продавца"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(245, 6)
        '
        'ЖурналПродажToolStripMenuItem1
        '
        Me.ЖурналПродажToolStripMenuItem1.Name = "ЖурналПродажToolStripMenuItem1"
        Me.ЖурналПродажToolStripMenuItem1.Size = New System.Drawing.Size(248, 22)
        Me.ЖурналПродажToolStripMenuItem1.Text = "Журнал продаж"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(245, 6)
        '
        'МастерОтчетовToolStripMenuItem
        '
        Me.МастерОтчетовToolStripMenuItem.Name = "МастерОтчетовToolStripMenuItem"
        Me.МастерОтчетовToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.МастерОтчетовToolStripMenuItem.Text = "Мастер отчетов"
        '
        'miCustomReports
        '
        Me.miCustomReports.Name = "miCustomReports"
        Me.miCustomReports.Size = New System.Drawing.Size(248, 22)
        Me.miCustomReports.Text = "Пользовательские отчеты"
        '
        'miЕГАИС
        '
        Me.miЕГАИС.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ЖурналПродажToolStripMenuItem, Me.ToolStripSeparator4, Me.ВскрытьТаруToolStripMenuItem, Me.ЖурналВскрытияТарыToolStripMenuItem, Me.ToolStripSeparator8, Me.ВозвратПоставщикуToolStripMenuItem, Me.ДругиеДействияToolStripMenuItem})
        Me.miЕГАИС.Name = "miЕГАИС"
        Me.miЕГАИС.Size = New System.Drawing.Size(61, 21)
        Me.miЕГАИС.Text = "ЕГАИС"
        '
        'ЖурналПродажToolStripMenuItem
        '
        Me.ЖурналПродажToolStripMenuItem.Name = "ЖурналПродажToolStripMenuItem"
        Me.ЖурналПродажToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ЖурналПродажToolStripMenuItem.Text = "Журнал продаж"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(229, 6)
        '
        'ВскрытьТаруToolStripMenuItem
        '
        Me.ВскрытьТаруToolStripMenuItem.Name = "ВскрытьТаруToolStripMenuItem"
        Me.ВскрытьТаруToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ВскрытьТаруToolStripMenuItem.Text = "Вскрыть тару"
        '
        'ЖурналВскрытияТарыToolStripMenuItem
        '
        Me.ЖурналВскрытияТарыToolStripMenuItem.Name = "ЖурналВскрытияТарыToolStripMenuItem"
        Me.ЖурналВскрытияТарыToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ЖурналВскрытияТарыToolStripMenuItem.Text = "Журнал вскрытия тары"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(229, 6)
        '
        'ВозвратПоставщикуToolStripMenuItem
        '
        Me.ВозвратПоставщикуToolStripMenuItem.Name = "ВозвратПоставщикуToolStripMenuItem"
        Me.ВозвратПоставщикуToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ВозвратПоставщикуToolStripMenuItem.Text = "Возврат поставщику"
        '
        'ДругиеДействияToolStripMenuItem
        '
        Me.ДругиеДействияToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ЖурналДействийToolStripMenuItem, Me.ToolStripSeparator14, Me.ЗапросОстатков1РегТорговыйЗалToolStripMenuItem, Me.ЗапросОстатков2РегТорговыйЗалToolStripMenuItem})
        Me.ДругиеДействияToolStripMenuItem.Name = "ДругиеДействияToolStripMenuItem"
        Me.ДругиеДействияToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ДругиеДействияToolStripMenuItem.Text = "Другие действия"
        '
        'ЖурналДействийToolStripMenuItem
        '
        Me.ЖурналДействийToolStripMenuItem.Name = "ЖурналДействийToolStripMenuItem"
        Me.ЖурналДействийToolStripMenuItem.Size = New System.Drawing.Size(328, 22)
        Me.ЖурналДействийToolStripMenuItem.Text = "Журнал действий"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(325, 6)
        '
        'ЗапросОстатков1РегТорговыйЗалToolStripMenuItem
        '
        Me.ЗапросОстатков1РегТорговыйЗалToolStripMenuItem.Name = "ЗапросОстатков1РегТорговыйЗалToolStripMenuItem"
        Me.ЗапросОстатков1РегТорговыйЗалToolStripMenuItem.Size = New System.Drawing.Size(328, 22)
        Me.ЗапросОстатков1РегТорговыйЗалToolStripMenuItem.Text = "Запрос остатков 1 рег. (Склад)"
        '
        'ЗапросОстатков2РегТорговыйЗалToolStripMenuItem
        '
        Me.ЗапросОстатков2РегТорговыйЗалToolStripMenuItem.Name = "ЗапросОстатков2РегТорговыйЗалToolStripMenuItem"
        Me.ЗапросОстатков2РегТорговыйЗалToolStripMenuItem.Size = New System.Drawing.Size(328, 22)
        Me.ЗапросОстатков2РегТорговыйЗалToolStripMenuItem.Text = "Запрос остатков 2 рег. (Торговый зал)"
        '
        'miДействия
        '
        Me.miДействия.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.СнятьНаличныеToolStripMenuItem, Me.ВнестиНаличныеToolStripMenuItem, Me.ПересчетатьКассуToolStripMenuItem, Me.kkmSeparate, Me.menuItemGetXreport, Me.miGoodsReport, Me.menuItemGetZreport})
        Me.miДействия.Name = "miДействия"
        Me.miДействия.Size = New System.Drawing.Size(82, 21)
        Me.miДействия.Text = "Действия"
        '
        'СнятьНаличныеToolStripMenuItem
        '
        Me.СнятьНаличныеToolStripMenuItem.Name = "СнятьНаличныеToolStripMenuItem"
        Me.СнятьНаличныеToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.СнятьНаличныеToolStripMenuItem.Text = "Снять наличные"
        '
        'ВнестиНаличныеToolStripMenuItem
        '
        Me.ВнестиНаличныеToolStripMenuItem.Name = "ВнестиНаличныеToolStripMenuItem"
        Me.ВнестиНаличныеToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ВнестиНаличныеToolStripMenuItem.Text = "Внести наличные"
        '
        'ПересчетатьКассуToolStripMenuItem
        '
        Me.ПересчетатьКассуToolStripMenuItem.Name = "ПересчетатьКассуToolStripMenuItem"
        Me.ПересчетатьКассуToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ПересчетатьКассуToolStripMenuItem.Text = "Пересчитать кассу"
        '
        'kkmSeparate
        '
        Me.kkmSeparate.Name = "kkmSeparate"
        Me.kkmSeparate.Size = New System.Drawing.Size(246, 6)
        '
        'menuItemGetXreport
        '
        Me.menuItemGetXreport.Name = "menuItemGetXreport"
        Me.menuItemGetXreport.Size = New System.Drawing.Size(249, 22)
        Me.menuItemGetXreport.Text = "Снять X-отчет"
        '
        'miGoodsReport
        '
        Me.miGoodsReport.Name = "miGoodsReport"
        Me.miGoodsReport.Size = New System.Drawing.Size(249, 22)
        Me.miGoodsReport.Text = "Снять X-отчет по товарам"
        '
        'menuItemGetZreport
        '
        Me.menuItemGetZreport.Name = "menuItemGetZreport"
        Me.menuItemGetZreport.Size = New System.Drawing.Size(249, 22)
        Me.menuItemGetZreport.Text = "Снять Z-отчет"
        '
        'miТовары
        '
        Me.miТовары.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.КаталогТоваровToolStripMenuItem, Me.РедактироватьКатегорииToolStripMenuItem, Me.ToolStripSeparator12, Me.НовоеПоступлениеToolStripMenuItem, Me.ЖурналПоступленийToolStripMenuItem2, Me.ToolStripSeparator18, Me.ДействияСТоваромToolStripMenuItem})
        Me.miТовары.Name = "miТовары"
        Me.miТовары.Size = New System.Drawing.Size(68, 21)
        Me.miТовары.Text = "Товары"
        '
        'КаталогТоваровToolStripMenuItem
        '
        Me.КаталогТоваровToolStripMenuItem.Name = "КаталогТоваровToolStripMenuItem"
        Me.КаталогТоваровToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.КаталогТоваровToolStripMenuItem.Text = "Каталог товаров"
        '
        'РедактироватьКатегорииToolStripMenuItem
        '
        Me.РедактироватьКатегорииToolStripMenuItem.Name = "РедактироватьКатегорииToolStripMenuItem"
        Me.РедактироватьКатегорииToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.РедактироватьКатегорииToolStripMenuItem.Text = "Категории товаров"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(216, 6)
        '
        'НовоеПоступлениеToolStripMenuItem
        '
        Me.НовоеПоступлениеToolStripMenuItem.Name = "НовоеПоступлениеToolStripMenuItem"
        Me.НовоеПоступлениеToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.НовоеПоступлениеToolStripMenuItem.Text = "Новое поступление"
        '
        'ЖурналПоступленийToolStripMenuItem2
        '
        Me.ЖурналПоступленийToolStripMenuItem2.Name = "ЖурналПоступленийToolStripMenuItem2"
        Me.ЖурналПоступленийToolStripMenuItem2.Size = New System.Drawing.Size(219, 22)
        Me.ЖурналПоступленийToolStripMenuItem2.Text = "Журнал поступлений"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(216, 6)
        '
        'ДействияСТоваромToolStripMenuItem
        '
        Me.ДействияСТоваромToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ИнвентаризацияToolStripMenuItem1, Me.ЖурналИнвентаризацийToolStripMenuItem, Me.ToolStripSeparator2, Me.СписатьТоварToolStripMenuItem, Me.ЖурналСписанийToolStripMenuItem1, Me.ToolStripSeparator3, Me.ПереместитьТоварToolStripMenuItem, Me.ЖурналПеремещенийToolStripMenuItem1, Me.ToolStripSeparator5, Me.ГрупповоеРедактированиеToolStripMenuItem})
        Me.ДействияСТоваромToolStripMenuItem.Name = "ДействияСТоваромToolStripMenuItem"
        Me.ДействияСТоваромToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ДействияСТоваромToolStripMenuItem.Text = "Действия с товаром"
        '
        'ИнвентаризацияToolStripMenuItem1
        '
        Me.ИнвентаризацияToolStripMenuItem1.Name = "ИнвентаризацияToolStripMenuItem1"
        Me.ИнвентаризацияToolStripMenuItem1.Size = New System.Drawing.Size(255, 22)
        Me.ИнвентаризацияToolStripMenuItem1.Text = "Инвентаризация"
        '
        'ЖурналИнвентаризацийToolStripMenuItem
        '
        Me.ЖурналИнвентаризацийToolStripMenuItem.Name = "ЖурналИнвентаризацийToolStripMenuItem"
        Me.ЖурналИнвентаризацийToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.ЖурналИнвентаризацийToolStripMenuItem.Text = "Журнал инвентаризаций"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(252, 6)
        '
        'СписатьТоварToolStripMenuItem
        '
        Me.СписатьТоварToolStripMenuItem.Name = "СписатьТоварToolStripMenuItem"
        Me.СписатьТоварToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.СписатьТоварToolStripMenuItem.Text = "Списать товар"
        '
        'ЖурналСписанийToolStripMenuItem1
        '
        Me.ЖурналСписанийToolStripMenuItem1.Name = "ЖурналСписанийToolStripMenuItem1"
        Me.ЖурналСписанийToolStripMenuItem1.Size = New System.Drawing.Size(255, 22)
        Me.ЖурналСписанийToolStripMenuItem1.Text = "Журнал списаний"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(252, 6)
        '
        'ПереместитьТоварToolStripMenuItem
        '
        Me.ПереместитьТоварToolStripMenuItem.Name = "ПереместитьТоварToolStripMenuItem"
        Me.ПереместитьТоварToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.ПереместитьТоварToolStripMenuItem.Text = "Переместить товар"
        '
        'ЖурналПеремещенийToolStripMenuItem1
        '
        Me.ЖурналПеремещенийToolStripMenuItem1.Name = "ЖурналПеремещенийToolStripMenuItem1"
        Me.ЖурналПеремещенийToolStripMenuItem1.Size = New System.Drawing.Size(255, 22)
        Me.ЖурналПеремещенийToolStripMenuItem1.Text = "Журнал перемещений"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(252, 6)
        '
        'ГрупповоеРедактированиеToolStripMenuItem
        '
        Me.ГрупповоеРедактированиеToolStripMenuItem.Name = "ГрупповоеРедактированиеToolStripMenuItem"
        Me.ГрупповоеРедактированиеToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.ГрупповоеРедактированиеToolStripMenuItem.Text = "Групповое редактирование"
        '
        'miПокупатели
        '
        Me.miПокупатели.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ДобавитьПокупателиToolStripMenuItem2, Me.ToolStripSeparator16, Me.ГруппыПокупателейToolStripMenuItem, Me.РедактироватьПокупателиToolStripMenuItem2, Me.ToolStripSeparator10, Me.ДолжникиToolStripMenuItem, Me.ЗаказыToolStripMenuItem})
        Me.miПокупатели.Name = "miПокупатели"
        Me.miПокупатели.Size = New System.Drawing.Size(98, 21)
        Me.miПокупатели.Text = "Покупатели"
        '
        'ДобавитьПокупателиToolStripMenuItem2
        '
        Me.ДобавитьПокупателиToolStripMenuItem2.Name = "ДобавитьПокупателиToolStripMenuItem2"
        Me.ДобавитьПокупателиToolStripMenuItem2.Size = New System.Drawing.Size(213, 22)
        Me.ДобавитьПокупателиToolStripMenuItem2.Text = "Добавить"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(210, 6)
        '
        'ГруппыПокупателейToolStripMenuItem
        '
        Me.ГруппыПокупателейToolStripMenuItem.Name = "ГруппыПокупателейToolStripMenuItem"
        Me.ГруппыПокупателейToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ГруппыПокупателейToolStripMenuItem.Text = "Группы покупателей"
        '
        'РедактироватьПокупателиToolStripMenuItem2
        '
        Me.РедактироватьПокупателиToolStripMenuItem2.Name = "РедактироватьПокупателиToolStripMenuItem2"
        Me.РедактироватьПокупателиToolStripMenuItem2.Size = New System.Drawing.Size(213, 22)
        Me.РедактироватьПокупателиToolStripMenuItem2.Text = "Список покупателей"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(210, 6)
        '
        'ДолжникиToolStripMenuItem
        '
        Me.ДолжникиToolStripMenuItem.Name = "ДолжникиToolStripMenuItem"
        Me.ДолжникиToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ДолжникиToolStripMenuItem.Text = "Должники"
        '
        'ЗаказыToolStripMenuItem
        '
        Me.ЗаказыToolStripMenuItem.Name = "ЗаказыToolStripMenuItem"
        Me.ЗаказыToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ЗаказыToolStripMenuItem.Text = "Заказы\Резервы"
        '
        'miЦенники
        '
        Me.miЦенники.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ЦенникиИзБазыТоваровToolStripMenuItem, Me.ЭтикеткиToolStripMenuItem})
        Me.miЦенники.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.miЦенники.Name = "miЦенники"
        Me.miЦенники.Size = New System.Drawing.Size(76, 21)
        Me.miЦенники.Text = "Ценники"
        '
        'ЦенникиИзБазыТоваровToolStripMenuItem
        '
        Me.ЦенникиИзБазыТоваровToolStripMenuItem.Name = "ЦенникиИзБазыТоваровToolStripMenuItem"
        Me.ЦенникиИзБазыТоваровToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.ЦенникиИзБазыТоваровToolStripMenuItem.Text = "Ценники"
        '
        'ЭтикеткиToolStripMenuItem
        '
        Me.ЭтикеткиToolStripMenuItem.Name = "ЭтикеткиToolStripMenuItem"
        Me.ЭтикеткиToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.ЭтикеткиToolStripMenuItem.Text = "Этикетки"
        '
        'miSync1C
        '
        Me.miSync1C.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ЗагрузитьФайлСТоварамиToolStripMenuItem, Me.ВыгрузитьФайлСПродажамиToolStripMenuItem})
        Me.miSync1C.Name = "miSync1C"
        Me.miSync1C.Size = New System.Drawing.Size(124, 21)
        Me.miSync1C.Text = "Обмен данными"
        Me.miSync1C.Visible = False
        '
        'ЗагрузитьФайлСТоварамиToolStripMenuItem
        '
        Me.ЗагрузитьФайлСТоварамиToolStripMenuItem.Name = "ЗагрузитьФайлСТоварамиToolStripMenuItem"
        Me.ЗагрузитьФайлСТоварамиToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ЗагрузитьФайлСТоварамиToolStripMenuItem.Text = "Загрузить файл"
        '
        'ВыгрузитьФайлСПродажамиToolStripMenuItem
        '
        Me.ВыгрузитьФайлСПродажамиToolStripMenuItem.Name = "ВыгрузитьФайлСПродажамиToolStripMenuItem"
        Me.ВыгрузитьФайлСПродажамиToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ВыгрузитьФайлСПродажамиToolStripMenuItem.Text = "Выгрузить файл"
        '
        'miСправка
        '
        Me.miСправка.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ОПрограммеToolStripMenuItem, Me.ИнформацияОЛицензииToolStripMenuItem, Me.ToolStripSeparator9, Me.ChangeLogToolStripMenuItem, Me.ToolStripSeparator1, Me.TestMsgToSupportToolStripMenuItem, Me.OnlineWikiToolStripMenuItem, Me.ToolStripSeparator13, Me.ПосетитьНашСайтToolStripMenuItem, Me.МыВконтактеToolStripMenuItem})
        Me.miСправка.Name = "miСправка"
        Me.miСправка.Size = New System.Drawing.Size(73, 21)
        Me.miСправка.Text = "Справка"
        '
        'ОПрограммеToolStripMenuItem
        '
        Me.ОПрограммеToolStripMenuItem.Name = "ОПрограммеToolStripMenuItem"
        Me.ОПрограммеToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.ОПрограммеToolStripMenuItem.Text = "О программе"
        Me.ОПрограммеToolStripMenuItem.ToolTipText = "Основная информация о программе"
        '
        'ИнформацияОЛицензииToolStripMenuItem
        '
        Me.ИнформацияОЛицензииToolStripMenuItem.Name = "ИнформацияОЛицензииToolStripMenuItem"
        Me.ИнформацияОЛицензииToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.ИнформацияОЛицензииToolStripMenuItem.Text = "Информация о лицензии"
        Me.ИнформацияОЛицензииToolStripMenuItem.ToolTipText = "Информация о лицензии на TELLAVEL.Market"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(255, 6)
        '
        'ChangeLogToolStripMenuItem
        '
        Me.ChangeLogToolStripMenuItem.Name = "ChangeLogToolStripMenuItem"
        Me.ChangeLogToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.ChangeLogToolStripMenuItem.Text = "Журнал изменений"
        Me.ChangeLogToolStripMenuItem.ToolTipText = "Журнал изменений программы"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(255, 6)
        '
        'TestMsgToSupportToolStripMenuItem
        '
        Me.TestMsgToSupportToolStripMenuItem.Name = "TestMsgToSupportToolStripMenuItem"
        Me.TestMsgToSupportToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.TestMsgToSupportToolStripMenuItem.Text = "Написать в тех. поддержку"
        '
        'OnlineWikiToolStripMenuItem
        '
        Me.OnlineWikiToolStripMenuItem.Name = "OnlineWikiToolStripMenuItem"
        Me.OnlineWikiToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.OnlineWikiToolStripMenuItem.Text = "База знаний (online-справка)"
        Me.OnlineWikiToolStripMenuItem.ToolTipText = "Нажмите, чтобы перейти к On-line справке"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(255, 6)
        '
        'ПосетитьНашСайтToolStripMenuItem
        '
        Me.ПосетитьНашСайтToolStripMenuItem.Name = "ПосетитьНашСайтToolStripMenuItem"
        Me.ПосетитьНашСайтToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.ПосетитьНашСайтToolStripMenuItem.Text = "Посетить наш сайт"
        '
        'МыВконтактеToolStripMenuItem
        '
        Me.МыВконтактеToolStripMenuItem.Name = "МыВконтактеToolStripMenuItem"
        Me.МыВконтактеToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.МыВконтактеToolStripMenuItem.Text = "Мы Вконтакте"
        '
        'Menu_moduls
        '
        Me.Menu_moduls.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ТриколорToolStripMenuItem, Me.СотоваяСвязьToolStripMenuItem, Me.ТикетыToolStripMenuItem, Me.ToolStripSeparator7, Me.UserCabinetDemoToolStripMenuItem})
        Me.Menu_moduls.Name = "Menu_moduls"
        Me.Menu_moduls.Size = New System.Drawing.Size(70, 21)
        Me.Menu_moduls.Text = "Модули"
        Me.Menu_moduls.Visible = False
        '
        'ТриколорToolStripMenuItem
        '
        Me.ТриколорToolStripMenuItem.Name = "ТриколорToolStripMenuItem"
        Me.ТриколорToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ТриколорToolStripMenuItem.Text = "Платеж Триколор"
        '
        'СотоваяСвязьToolStripMenuItem
        '
        Me.СотоваяСвязьToolStripMenuItem.Name = "СотоваяСвязьToolStripMenuItem"
        Me.СотоваяСвязьToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.СотоваяСвязьToolStripMenuItem.Text = "Прием платежей (Ctrl+F6)"
        '
        'ТикетыToolStripMenuItem
        '
        Me.ТикетыToolStripMenuItem.Name = "ТикетыToolStripMenuItem"
        Me.ТикетыToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.ТикетыToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ТикетыToolStripMenuItem.Text = "Тикеты"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(241, 6)
        '
        'UserCabinetDemoToolStripMenuItem
        '
        Me.UserCabinetDemoToolStripMenuItem.Name = "UserCabinetDemoToolStripMenuItem"
        Me.UserCabinetDemoToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.UserCabinetDemoToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.UserCabinetDemoToolStripMenuItem.Text = "Кабинет сотрудника"
        '
        'txt_shtrih
        '
        Me.txt_shtrih.AcceptsReturn = True
        Me.txt_shtrih.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_shtrih.Location = New System.Drawing.Point(6, 17)
        Me.txt_shtrih.Name = "txt_shtrih"
        Me.txt_shtrih.Size = New System.Drawing.Size(207, 38)
        Me.txt_shtrih.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.lbl_total_summ)
        Me.GroupBox5.Controls.Add(Me.txt_nal_summ)
        Me.GroupBox5.Controls.Add(Me.lbl_renting)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.lbl_summFromClient)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.GroupBox5.Location = New System.Drawing.Point(12, 1)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(402, 150)
        Me.GroupBox5.TabIndex = 30
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Итог"
        '
        'lbl_total_summ
        '
        Me.lbl_total_summ.BackColor = System.Drawing.Color.Transparent
        Me.lbl_total_summ.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_total_summ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.lbl_total_summ.Location = New System.Drawing.Point(167, 8)
        Me.lbl_total_summ.Name = "lbl_total_summ"
        Me.lbl_total_summ.Size = New System.Drawing.Size(229, 44)
        Me.lbl_total_summ.TabIndex = 6
        Me.lbl_total_summ.Text = "0"
        Me.lbl_total_summ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_nal_summ
        '
        Me.txt_nal_summ.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_nal_summ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.txt_nal_summ.Location = New System.Drawing.Point(200, 52)
        Me.txt_nal_summ.MaxLength = 11
        Me.txt_nal_summ.Name = "txt_nal_summ"
        Me.txt_nal_summ.ShortcutsEnabled = False
        Me.txt_nal_summ.Size = New System.Drawing.Size(191, 45)
        Me.txt_nal_summ.TabIndex = 5
        Me.txt_nal_summ.Text = "0"
        Me.txt_nal_summ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_renting
        '
        Me.lbl_renting.BackColor = System.Drawing.Color.Transparent
        Me.lbl_renting.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_renting.ForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.lbl_renting.Location = New System.Drawing.Point(160, 97)
        Me.lbl_renting.Name = "lbl_renting"
        Me.lbl_renting.Size = New System.Drawing.Size(236, 44)
        Me.lbl_renting.TabIndex = 4
        Me.lbl_renting.Text = "0"
        Me.lbl_renting.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(5, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 38)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Сдача"
        '
        'lbl_summFromClient
        '
        Me.lbl_summFromClient.AutoSize = True
        Me.lbl_summFromClient.BackColor = System.Drawing.Color.Transparent
        Me.lbl_summFromClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_summFromClient.ForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.lbl_summFromClient.Location = New System.Drawing.Point(5, 55)
        Me.lbl_summFromClient.Name = "lbl_summFromClient"
        Me.lbl_summFromClient.Size = New System.Drawing.Size(167, 38)
        Me.lbl_summFromClient.TabIndex = 1
        Me.lbl_summFromClient.Text = "Получено"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(5, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 38)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Сумма"
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox6.Controls.Add(Me.chk_nonFiscalDocument)
        Me.GroupBox6.Controls.Add(Me.chk_printExtDocs)
        Me.GroupBox6.Controls.Add(Me.chk_print)
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.GroupBox6.Location = New System.Drawing.Point(420, 2)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(322, 63)
        Me.GroupBox6.TabIndex = 9
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Печатать"
        '
        'chk_nonFiscalDocument
        '
        Me.chk_nonFiscalDocument.AutoSize = True
        Me.chk_nonFiscalDocument.Location = New System.Drawing.Point(6, 40)
        Me.chk_nonFiscalDocument.Name = "chk_nonFiscalDocument"
        Me.chk_nonFiscalDocument.Size = New System.Drawing.Size(172, 17)
        Me.chk_nonFiscalDocument.TabIndex = 3
        Me.chk_nonFiscalDocument.Text = "Печатать нефискальный чек"
        Me.chk_nonFiscalDocument.UseVisualStyleBackColor = True
        '
        'chk_printExtDocs
        '
        Me.chk_printExtDocs.Location = New System.Drawing.Point(158, 19)
        Me.chk_printExtDocs.Name = "chk_printExtDocs"
        Me.chk_printExtDocs.Size = New System.Drawing.Size(158, 17)
        Me.chk_printExtDocs.TabIndex = 2
        Me.chk_printExtDocs.TabStop = True
        Me.chk_printExtDocs.Text = "Печатать доп. документ"
        Me.chk_printExtDocs.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chk_print
        '
        Me.chk_print.AutoSize = True
        Me.chk_print.BackColor = System.Drawing.Color.Transparent
        Me.chk_print.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chk_print.ForeColor = System.Drawing.Color.Black
        Me.chk_print.Location = New System.Drawing.Point(6, 19)
        Me.chk_print.Name = "chk_print"
        Me.chk_print.Size = New System.Drawing.Size(46, 17)
        Me.chk_print.TabIndex = 0
        Me.chk_print.Text = "Чек"
        Me.chk_print.UseVisualStyleBackColor = False
        '
        'StatusStrip2
        '
        Me.StatusStrip2.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel11, Me.lbl_users, Me.ToolStripStatusLabel13, Me.lbl_sale_num, Me.lbl_5nonSupport, Me.lbl_5nonSupportMoreLink})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 551)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(960, 22)
        Me.StatusStrip2.SizingGrip = False
        Me.StatusStrip2.TabIndex = 32
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'ToolStripStatusLabel11
        '
        Me.ToolStripStatusLabel11.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel11.ForeColor = System.Drawing.Color.Black
        Me.ToolStripStatusLabel11.Name = "ToolStripStatusLabel11"
        Me.ToolStripStatusLabel11.Size = New System.Drawing.Size(88, 17)
        Me.ToolStripStatusLabel11.Text = "Пользователи:"
        Me.ToolStripStatusLabel11.ToolTipText = "Текущий пользователь."
        '
        'lbl_users
        '
        Me.lbl_users.BackColor = System.Drawing.Color.Transparent
        Me.lbl_users.ForeColor = System.Drawing.Color.Black
        Me.lbl_users.Name = "lbl_users"
        Me.lbl_users.Size = New System.Drawing.Size(94, 17)
        Me.lbl_users.Text = "Администратор"
        Me.lbl_users.ToolTipText = "Текущий пользователь."
        '
        'ToolStripStatusLabel13
        '
        Me.ToolStripStatusLabel13.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel13.ForeColor = System.Drawing.Color.Black
        Me.ToolStripStatusLabel13.Name = "ToolStripStatusLabel13"
        Me.ToolStripStatusLabel13.Size = New System.Drawing.Size(82, 17)
        Me.ToolStripStatusLabel13.Text = "| Продажа № "
        Me.ToolStripStatusLabel13.ToolTipText = "Номер текущей продажи."
        '
        'lbl_sale_num
        '
        Me.lbl_sale_num.BackColor = System.Drawing.Color.Transparent
        Me.lbl_sale_num.ForeColor = System.Drawing.Color.Black
        Me.lbl_sale_num.IsLink = True
        Me.lbl_sale_num.Name = "lbl_sale_num"
        Me.lbl_sale_num.Size = New System.Drawing.Size(37, 17)
        Me.lbl_sale_num.Text = "10984"
        Me.lbl_sale_num.ToolTipText = "Номер текущей продажи."
        '
        'lbl_5nonSupport
        '
        Me.lbl_5nonSupport.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_5nonSupport.Name = "lbl_5nonSupport"
        Me.lbl_5nonSupport.Size = New System.Drawing.Size(228, 17)
        Me.lbl_5nonSupport.Text = " | Поддержка 5-й версии прекращена"
        '
        'lbl_5nonSupportMoreLink
        '
        Me.lbl_5nonSupportMoreLink.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_5nonSupportMoreLink.IsLink = True
        Me.lbl_5nonSupportMoreLink.Name = "lbl_5nonSupportMoreLink"
        Me.lbl_5nonSupportMoreLink.Size = New System.Drawing.Size(70, 17)
        Me.lbl_5nonSupportMoreLink.Text = "подробнее"
        '
        'cmd_cancel
        '
        Me.cmd_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.cmd_cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_cancel.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.cmd_cancel.FlatAppearance.BorderSize = 2
        Me.cmd_cancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_cancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmd_cancel.Location = New System.Drawing.Point(789, 108)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(162, 42)
        Me.cmd_cancel.TabIndex = 8
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'chk_discount
        '
        Me.chk_discount.AutoSize = True
        Me.chk_discount.BackColor = System.Drawing.Color.Transparent
        Me.chk_discount.Location = New System.Drawing.Point(8, -1)
        Me.chk_discount.Name = "chk_discount"
        Me.chk_discount.Size = New System.Drawing.Size(86, 17)
        Me.chk_discount.TabIndex = 41
        Me.chk_discount.Text = "Покупатель"
        Me.chk_discount.UseVisualStyleBackColor = False
        '
        'cmd_allGoods
        '
        Me.cmd_allGoods.BackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_allGoods.BackgroundImage = My.Resources.Resources.ic_list_black_48dp
        Me.cmd_allGoods.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_allGoods.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_allGoods.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_allGoods.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_allGoods.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_allGoods.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_allGoods.Location = New System.Drawing.Point(219, 17)
        Me.cmd_allGoods.Name = "cmd_allGoods"
        Me.cmd_allGoods.Size = New System.Drawing.Size(40, 38)
        Me.cmd_allGoods.TabIndex = 41
        Me.cmd_allGoods.UseVisualStyleBackColor = False
        '
        'cmd_total
        '
        Me.cmd_total.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_total.BackColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.cmd_total.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd_total.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_total.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.cmd_total.FlatAppearance.BorderSize = 2
        Me.cmd_total.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.cmd_total.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_total.Font = New System.Drawing.Font("Tahoma", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_total.ForeColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.cmd_total.Location = New System.Drawing.Point(751, 8)
        Me.cmd_total.Name = "cmd_total"
        Me.cmd_total.Size = New System.Drawing.Size(200, 86)
        Me.cmd_total.TabIndex = 7
        Me.cmd_total.Text = "Итог"
        Me.cmd_total.UseVisualStyleBackColor = False
        '
        'cmd_fav
        '
        Me.cmd_fav.BackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_fav.BackgroundImage = My.Resources.Resources.ic_star_outline_black_48dp
        Me.cmd_fav.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_fav.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_fav.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_fav.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_fav.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_fav.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_fav.Location = New System.Drawing.Point(265, 17)
        Me.cmd_fav.Name = "cmd_fav"
        Me.cmd_fav.Size = New System.Drawing.Size(40, 38)
        Me.cmd_fav.TabIndex = 41
        Me.cmd_fav.UseVisualStyleBackColor = False
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.cmd_allGoods)
        Me.GroupBox7.Controls.Add(Me.cmd_fav)
        Me.GroupBox7.Controls.Add(Me.txt_shtrih)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(12, 33)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(313, 66)
        Me.GroupBox7.TabIndex = 39
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Штрих / Поиск "
        '
        'lbl_time
        '
        Me.lbl_time.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_time.BackColor = System.Drawing.Color.Transparent
        Me.lbl_time.Font = New System.Drawing.Font("Tahoma", 40.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_time.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lbl_time.Location = New System.Drawing.Point(700, 26)
        Me.lbl_time.Name = "lbl_time"
        Me.lbl_time.Size = New System.Drawing.Size(245, 60)
        Me.lbl_time.TabIndex = 40
        Me.lbl_time.Text = "10:00:00"
        Me.lbl_time.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'group_Discount
        '
        Me.group_Discount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.group_Discount.BackColor = System.Drawing.Color.Transparent
        Me.group_Discount.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.group_Discount.Controls.Add(Me.panel_clientInfo)
        Me.group_Discount.Controls.Add(Me.chk_discount)
        Me.group_Discount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.group_Discount.ForeColor = System.Drawing.Color.Black
        Me.group_Discount.Location = New System.Drawing.Point(420, 71)
        Me.group_Discount.Name = "group_Discount"
        Me.group_Discount.Size = New System.Drawing.Size(322, 79)
        Me.group_Discount.TabIndex = 9
        Me.group_Discount.TabStop = False
        Me.group_Discount.Text = "                           "
        '
        'panel_clientInfo
        '
        Me.panel_clientInfo.Controls.Add(Me.panel_deposit)
        Me.panel_clientInfo.Controls.Add(Me.lbl_client)
        Me.panel_clientInfo.Controls.Add(Me.lbl_creditSum)
        Me.panel_clientInfo.Controls.Add(Me.lbl_discount)
        Me.panel_clientInfo.Controls.Add(Me.lbl_clientName)
        Me.panel_clientInfo.Controls.Add(Me.Label7)
        Me.panel_clientInfo.Controls.Add(Me.Label4)
        Me.panel_clientInfo.Controls.Add(Me.lbl_discountSumm)
        Me.panel_clientInfo.Controls.Add(Me.lbl_clientSumm)
        Me.panel_clientInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_clientInfo.Location = New System.Drawing.Point(3, 16)
        Me.panel_clientInfo.Name = "panel_clientInfo"
        Me.panel_clientInfo.Size = New System.Drawing.Size(316, 60)
        Me.panel_clientInfo.TabIndex = 46
        '
        'panel_deposit
        '
        Me.panel_deposit.Controls.Add(Me.Label5)
        Me.panel_deposit.Controls.Add(Me.lbl_deposit)
        Me.panel_deposit.Location = New System.Drawing.Point(170, 40)
        Me.panel_deposit.Name = "panel_deposit"
        Me.panel_deposit.Size = New System.Drawing.Size(143, 18)
        Me.panel_deposit.TabIndex = 46
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(3, 2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Баллы:"
        '
        'lbl_deposit
        '
        Me.lbl_deposit.AutoSize = True
        Me.lbl_deposit.BackColor = System.Drawing.Color.Transparent
        Me.lbl_deposit.Location = New System.Drawing.Point(59, 2)
        Me.lbl_deposit.Name = "lbl_deposit"
        Me.lbl_deposit.Size = New System.Drawing.Size(13, 13)
        Me.lbl_deposit.TabIndex = 45
        Me.lbl_deposit.Text = "0"
        '
        'lbl_client
        '
        Me.lbl_client.AutoSize = True
        Me.lbl_client.BackColor = System.Drawing.Color.Transparent
        Me.lbl_client.Location = New System.Drawing.Point(3, 6)
        Me.lbl_client.Name = "lbl_client"
        Me.lbl_client.Size = New System.Drawing.Size(46, 13)
        Me.lbl_client.TabIndex = 0
        Me.lbl_client.TabStop = True
        Me.lbl_client.Text = "Клиент:"
        '
        'lbl_creditSum
        '
        Me.lbl_creditSum.AutoSize = True
        Me.lbl_creditSum.BackColor = System.Drawing.Color.Transparent
        Me.lbl_creditSum.Location = New System.Drawing.Point(229, 24)
        Me.lbl_creditSum.Name = "lbl_creditSum"
        Me.lbl_creditSum.Size = New System.Drawing.Size(13, 13)
        Me.lbl_creditSum.TabIndex = 45
        Me.lbl_creditSum.Text = "0"
        '
        'lbl_discount
        '
        Me.lbl_discount.AutoSize = True
        Me.lbl_discount.BackColor = System.Drawing.Color.Transparent
        Me.lbl_discount.Location = New System.Drawing.Point(59, 42)
        Me.lbl_discount.Name = "lbl_discount"
        Me.lbl_discount.Size = New System.Drawing.Size(13, 13)
        Me.lbl_discount.TabIndex = 45
        Me.lbl_discount.Text = "0"
        '
        'lbl_clientName
        '
        Me.lbl_clientName.AutoSize = True
        Me.lbl_clientName.BackColor = System.Drawing.Color.Transparent
        Me.lbl_clientName.Location = New System.Drawing.Point(46, 6)
        Me.lbl_clientName.Name = "lbl_clientName"
        Me.lbl_clientName.Size = New System.Drawing.Size(104, 13)
        Me.lbl_clientName.TabIndex = 1
        Me.lbl_clientName.Text = " Выберите клиента"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(173, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "Долг:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(3, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "Скидка :"
        '
        'lbl_discountSumm
        '
        Me.lbl_discountSumm.AutoSize = True
        Me.lbl_discountSumm.BackColor = System.Drawing.Color.Transparent
        Me.lbl_discountSumm.Location = New System.Drawing.Point(3, 24)
        Me.lbl_discountSumm.Name = "lbl_discountSumm"
        Me.lbl_discountSumm.Size = New System.Drawing.Size(91, 13)
        Me.lbl_discountSumm.TabIndex = 42
        Me.lbl_discountSumm.Text = "Сумма покупок: "
        '
        'lbl_clientSumm
        '
        Me.lbl_clientSumm.AutoSize = True
        Me.lbl_clientSumm.BackColor = System.Drawing.Color.Transparent
        Me.lbl_clientSumm.Location = New System.Drawing.Point(100, 24)
        Me.lbl_clientSumm.Name = "lbl_clientSumm"
        Me.lbl_clientSumm.Size = New System.Drawing.Size(13, 13)
        Me.lbl_clientSumm.TabIndex = 43
        Me.lbl_clientSumm.Text = "0"
        '
        'lbl_day
        '
        Me.lbl_day.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_day.BackColor = System.Drawing.Color.Transparent
        Me.lbl_day.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_day.ForeColor = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_day.Location = New System.Drawing.Point(697, 84)
        Me.lbl_day.Name = "lbl_day"
        Me.lbl_day.Size = New System.Drawing.Size(248, 24)
        Me.lbl_day.TabIndex = 40
        Me.lbl_day.Text = "25 ноября 2014, понедельник"
        Me.lbl_day.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmd_backToCafe
        '
        Me.cmd_backToCafe.BackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_backToCafe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_backToCafe.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_backToCafe.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_backToCafe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_backToCafe.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_backToCafe.ForeColor = System.Drawing.Color.Black
        Me.cmd_backToCafe.Location = New System.Drawing.Point(331, 39)
        Me.cmd_backToCafe.Name = "cmd_backToCafe"
        Me.cmd_backToCafe.Size = New System.Drawing.Size(123, 60)
        Me.cmd_backToCafe.TabIndex = 41
        Me.cmd_backToCafe.Text = "Вернуться в  ""Кафе"" (F2)"
        Me.cmd_backToCafe.UseVisualStyleBackColor = False
        '
        'panelTotal
        '
        Me.panelTotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelTotal.BackColor = System.Drawing.Color.Transparent
        Me.panelTotal.Controls.Add(Me.cmd_total)
        Me.panelTotal.Controls.Add(Me.GroupBox5)
        Me.panelTotal.Controls.Add(Me.cmd_cancel)
        Me.panelTotal.Controls.Add(Me.GroupBox6)
        Me.panelTotal.Controls.Add(Me.group_Discount)
        Me.panelTotal.Location = New System.Drawing.Point(1, 389)
        Me.panelTotal.Name = "panelTotal"
        Me.panelTotal.Size = New System.Drawing.Size(959, 159)
        Me.panelTotal.TabIndex = 20
        '
        'basket_menu
        '
        Me.basket_menu.Font = New System.Drawing.Font("Segoe UI", 20.0!)
        Me.basket_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miGoodImage, Me.miGoodComment})
        Me.basket_menu.Name = "menu_goods"
        Me.basket_menu.Size = New System.Drawing.Size(379, 88)
        '
        'miGoodImage
        '
        Me.miGoodImage.Name = "miGoodImage"
        Me.miGoodImage.Size = New System.Drawing.Size(378, 42)
        Me.miGoodImage.Text = "Изображения товара"
        '
        'miGoodComment
        '
        Me.miGoodComment.Name = "miGoodComment"
        Me.miGoodComment.Size = New System.Drawing.Size(378, 42)
        Me.miGoodComment.Text = "Комментарий к товару"
        '
        'cmd_close
        '
        Me.cmd_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_close.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.cmd_close.BackgroundImage = My.Resources.Resources.ic_close_black_48dp
        Me.cmd_close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_close.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_close.FlatAppearance.BorderSize = 0
        Me.cmd_close.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_close.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_close.Location = New System.Drawing.Point(936, 0)
        Me.cmd_close.Name = "cmd_close"
        Me.cmd_close.Size = New System.Drawing.Size(24, 24)
        Me.cmd_close.TabIndex = 41
        Me.cmd_close.UseVisualStyleBackColor = False
        '
        'idleTimer
        '
        Me.idleTimer.Interval = 30000
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.tool_favorites, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 105)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(940, 277)
        Me.TableLayoutPanel1.TabIndex = 42
        '
        'tool_favorites
        '
        Me.tool_favorites.AllowMerge = False
        Me.tool_favorites.BackColor = System.Drawing.Color.Transparent
        Me.tool_favorites.Dock = System.Windows.Forms.DockStyle.None
        Me.tool_favorites.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tool_favorites.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tool_favorites.Location = New System.Drawing.Point(3, 252)
        Me.tool_favorites.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.tool_favorites.Name = "tool_favorites"
        Me.tool_favorites.Padding = New System.Windows.Forms.Padding(0)
        Me.tool_favorites.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tool_favorites.ShowItemToolTips = False
        Me.tool_favorites.Size = New System.Drawing.Size(102, 25)
        Me.tool_favorites.TabIndex = 0
        Me.tool_favorites.Text = "ToolStrip1"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(960, 573)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.cmd_close)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lbl_time)
        Me.Controls.Add(Me.panelTotal)
        Me.Controls.Add(Me.cmd_backToCafe)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.StatusStrip2)
        Me.Controls.Add(Me.lbl_day)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(976, 612)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TELLAVEL.MARKET"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dg_basket, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.group_Discount.ResumeLayout(False)
        Me.group_Discount.PerformLayout()
        Me.panel_clientInfo.ResumeLayout(False)
        Me.panel_clientInfo.PerformLayout()
        Me.panel_deposit.ResumeLayout(False)
        Me.panel_deposit.PerformLayout()
        Me.panelTotal.ResumeLayout(False)
        Me.basket_menu.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
