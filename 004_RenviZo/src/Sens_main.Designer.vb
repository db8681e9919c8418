Namespace RenviZo
Partial Class Sens_main
    Inherits System.Windows.Forms.Form

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New System.Windows.Forms.ListViewItem.ListViewSubItem() {New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Супы", System.Drawing.SystemColors.WindowText, System.Drawing.SystemColors.Highlight, New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "111", System.Drawing.SystemColors.Highlight, System.Drawing.SystemColors.Window, New System.Drawing.Font("Microsoft Sans Serif", 1.0!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(204, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "250", System.Drawing.Color.White, System.Drawing.SystemColors.HotTrack, New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte)))}, -1)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Салаты", " ", " "}, -1, System.Drawing.Color.Empty, System.Drawing.SystemColors.Highlight, Nothing)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Кофе"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.White, Nothing)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Соки"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.White, Nothing)
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Спиртные напитки (пиво, водка, вино, коктейли, шампанское)"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.White, Nothing)
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Гарниры")
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Мороженое")
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Горячие блюда")
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Выпечка")
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txt_nal = New System.Windows.Forms.TextBox()
        Me.cmd_OK = New System.Windows.Forms.Button()
        Me.lbl_minus = New System.Windows.Forms.Label()
        Me.lbl_summ = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmd_up = New System.Windows.Forms.Button()
        Me.cmd_down = New System.Windows.Forms.Button()
        Me.cmd_count = New System.Windows.Forms.Button()
        Me.cmd_discount = New System.Windows.Forms.Button()
        Me.cmd_del = New System.Windows.Forms.Button()
        Me.cmd_AllDiscount = New System.Windows.Forms.Button()
        Me.cmd_print = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_goods = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_discountOnSale = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dg_basket = New System.Windows.Forms.DataGridView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.menu_list = New System.Windows.Forms.ListView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbl_order = New System.Windows.Forms.Label()
        Me.lbl_time = New System.Windows.Forms.Label()
        Me.g_tablesAndPersons = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbl_peoples = New System.Windows.Forms.Label()
        Me.lbl_table = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmd_mini = New System.Windows.Forms.Button()
        Me.cmd_more = New System.Windows.Forms.Button()
        Me.cmd_close = New System.Windows.Forms.Button()
        Me.cmd_active_orders = New System.Windows.Forms.Button()
        Me.cmd_back = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txt_search = New System.Windows.Forms.TextBox()
        Me.menu_more = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mi_users = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mi_OutMoney = New System.Windows.Forms.ToolStripMenuItem()
        Me.mi_InputMoney = New System.Windows.Forms.ToolStripMenuItem()
        Me.mi_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mi_GetXReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mi_getGoodsReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mi_getZreport = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.panel_client = New System.Windows.Forms.Panel()
        Me.panel_clientInfo = New System.Windows.Forms.Panel()
        Me.lbl_clientName = New System.Windows.Forms.Label()
        Me.lbl_discountSumm = New System.Windows.Forms.Label()
        Me.lbl_deposit = New System.Windows.Forms.Label()
        Me.lbl_discount = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbl_clientSumm = New System.Windows.Forms.Label()
        Me.cmd_client = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_users = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmd_comment = New System.Windows.Forms.Button()
        Me.cGoodId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDigits = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_comment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dg_basket, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.g_tablesAndPersons.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.menu_more.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.panel_client.SuspendLayout()
        Me.panel_clientInfo.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_nal
        '
        Me.txt_nal.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_nal.Location = New System.Drawing.Point(150, 37)
        Me.txt_nal.Name = "txt_nal"
        Me.txt_nal.Size = New System.Drawing.Size(148, 38)
        Me.txt_nal.TabIndex = 6
        Me.txt_nal.Text = "0"
        Me.txt_nal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmd_OK
        '
        Me.cmd_OK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmd_OK.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 17.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_OK.ForeColor = System.Drawing.Color.White
        Me.cmd_OK.Location = New System.Drawing.Point(304, 3)
        Me.cmd_OK.Name = "cmd_OK"
        Me.cmd_OK.Size = New System.Drawing.Size(191, 106)
        Me.cmd_OK.TabIndex = 8
        Me.cmd_OK.Text = "СОХРАНИТЬ"
        Me.cmd_OK.UseVisualStyleBackColor = False
        '
        'lbl_minus
        '
        Me.lbl_minus.BackColor = System.Drawing.Color.Transparent
        Me.lbl_minus.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_minus.ForeColor = System.Drawing.Color.Black
        Me.lbl_minus.Location = New System.Drawing.Point(149, 78)
        Me.lbl_minus.Name = "lbl_minus"
        Me.lbl_minus.Size = New System.Drawing.Size(149, 31)
        Me.lbl_minus.TabIndex = 2
        Me.lbl_minus.Text = "0"
        Me.lbl_minus.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_summ
        '
        Me.lbl_summ.BackColor = System.Drawing.Color.Transparent
        Me.lbl_summ.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_summ.Location = New System.Drawing.Point(137, 3)
        Me.lbl_summ.Name = "lbl_summ"
        Me.lbl_summ.Size = New System.Drawing.Size(161, 31)
        Me.lbl_summ.TabIndex = 2
        Me.lbl_summ.Text = "0"
        Me.lbl_summ.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(7, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 31)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Сдача"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 31)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Получено"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 31)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Сумма"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel4)
        Me.GroupBox1.Controls.Add(Me.StatusStrip1)
        Me.GroupBox1.Controls.Add(Me.dg_basket)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(501, 637)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Корзина"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.cmd_cancel, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.FlowLayoutPanel1, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(428, 19)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(66, 590)
        Me.TableLayoutPanel4.TabIndex = 22
        '
        'cmd_cancel
        '
        Me.cmd_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.BackgroundImage = My.Resources.Resources.close1
        Me.cmd_cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_cancel.ForeColor = System.Drawing.Color.White
        Me.cmd_cancel.Location = New System.Drawing.Point(13, 537)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(50, 50)
        Me.cmd_cancel.TabIndex = 4
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel2)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmd_up)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmd_down)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmd_count)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmd_discount)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmd_del)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmd_AllDiscount)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmd_print)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmd_comment)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(7, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(56, 448)
        Me.FlowLayoutPanel1.TabIndex = 19
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(0, 0)
        Me.Panel2.TabIndex = 0
        '
        'cmd_up
        '
        Me.cmd_up.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_up.BackgroundImage = My.Resources.Resources.arrow_up
        Me.cmd_up.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_up.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_up.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_up.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_up.ForeColor = System.Drawing.Color.White
        Me.cmd_up.Location = New System.Drawing.Point(3, 3)
        Me.cmd_up.Name = "cmd_up"
        Me.cmd_up.Size = New System.Drawing.Size(50, 50)
        Me.cmd_up.TabIndex = 5
        Me.cmd_up.UseVisualStyleBackColor = True
        '
        'cmd_down
        '
        Me.cmd_down.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_down.BackgroundImage = My.Resources.Resources.arrow_down
        Me.cmd_down.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_down.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_down.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_down.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_down.ForeColor = System.Drawing.Color.White
        Me.cmd_down.Location = New System.Drawing.Point(3, 59)
        Me.cmd_down.Name = "cmd_down"
        Me.cmd_down.Size = New System.Drawing.Size(50, 50)
        Me.cmd_down.TabIndex = 5
        Me.cmd_down.UseVisualStyleBackColor = True
        '
        'cmd_count
        '
        Me.cmd_count.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_count.BackgroundImage = My.Resources.Resources.ic_exposure_black_48dp
        Me.cmd_count.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_count.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_count.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_count.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_count.ForeColor = System.Drawing.Color.White
        Me.cmd_count.Location = New System.Drawing.Point(3, 115)
        Me.cmd_count.Name = "cmd_count"
        Me.cmd_count.Size = New System.Drawing.Size(50, 50)
        Me.cmd_count.TabIndex = 7
        Me.cmd_count.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_count.UseVisualStyleBackColor = True
        '
        'cmd_discount
        '
        Me.cmd_discount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_discount.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_discount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_discount.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_discount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_discount.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_discount.ForeColor = System.Drawing.Color.Black
        Me.cmd_discount.Location = New System.Drawing.Point(3, 171)
        Me.cmd_discount.Name = "cmd_discount"
        Me.cmd_discount.Size = New System.Drawing.Size(50, 50)
        Me.cmd_discount.TabIndex = 7
        Me.cmd_discount.Text = "%"
        Me.cmd_discount.UseVisualStyleBackColor = True
        '
        'cmd_del
        '
        Me.cmd_del.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_del.BackColor = System.Drawing.Color.Transparent
        Me.cmd_del.BackgroundImage = My.Resources.Resources.ic_delete_black_48dp
        Me.cmd_del.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_del.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_del.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_del.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_del.ForeColor = System.Drawing.Color.White
        Me.cmd_del.Location = New System.Drawing.Point(3, 227)
        Me.cmd_del.Name = "cmd_del"
        Me.cmd_del.Size = New System.Drawing.Size(50, 50)
        Me.cmd_del.TabIndex = 7
        Me.cmd_del.UseVisualStyleBackColor = False
        '
        'cmd_AllDiscount
        '
        Me.cmd_AllDiscount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_AllDiscount.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_AllDiscount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_AllDiscount.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_AllDiscount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_AllDiscount.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_AllDiscount.ForeColor = System.Drawing.Color.Black
        Me.cmd_AllDiscount.Location = New System.Drawing.Point(3, 283)
        Me.cmd_AllDiscount.Name = "cmd_AllDiscount"
        Me.cmd_AllDiscount.Size = New System.Drawing.Size(50, 50)
        Me.cmd_AllDiscount.TabIndex = 7
        Me.cmd_AllDiscount.Text = "%%"
        Me.cmd_AllDiscount.UseVisualStyleBackColor = True
        '
        'cmd_print
        '
        Me.cmd_print.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_print.BackColor = System.Drawing.Color.Transparent
        Me.cmd_print.BackgroundImage = My.Resources.Resources.ic_local_print_shop_black_48dp
        Me.cmd_print.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_print.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_print.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_print.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_print.ForeColor = System.Drawing.Color.White
        Me.cmd_print.Location = New System.Drawing.Point(3, 339)
        Me.cmd_print.Name = "cmd_print"
        Me.cmd_print.Size = New System.Drawing.Size(50, 50)
        Me.cmd_print.TabIndex = 7
        Me.cmd_print.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lbl_goods, Me.ToolStripStatusLabel2, Me.lbl_discountOnSale})
        Me.StatusStrip1.Location = New System.Drawing.Point(3, 612)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(495, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 21
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(58, 17)
        Me.ToolStripStatusLabel1.Text = "Товаров: "
        '
        'lbl_goods
        '
        Me.lbl_goods.Name = "lbl_goods"
        Me.lbl_goods.Size = New System.Drawing.Size(13, 17)
        Me.lbl_goods.Text = "0"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(61, 17)
        Me.ToolStripStatusLabel2.Text = " | Скидка: "
        '
        'lbl_discountOnSale
        '
        Me.lbl_discountOnSale.Name = "lbl_discountOnSale"
        Me.lbl_discountOnSale.Size = New System.Drawing.Size(13, 17)
        Me.lbl_discountOnSale.Text = "0"
        '
        'dg_basket
        '
        Me.dg_basket.AllowUserToAddRows = False
        Me.dg_basket.AllowUserToDeleteRows = False
        Me.dg_basket.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_basket.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg_basket.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg_basket.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_basket.BackgroundColor = System.Drawing.Color.White
        Me.dg_basket.BorderStyle = System.Windows.Forms.BorderStyle.None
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
        Me.dg_basket.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cGoodId, Me.cGoodName, Me.cGoodPrice, Me.cGoodCount, Me.cGoodDiscount, Me.cGoodSumm, Me.cGoodType, Me.cDigits, Me.c_comment})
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
        Me.dg_basket.Location = New System.Drawing.Point(11, 19)
        Me.dg_basket.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.dg_basket.MultiSelect = False
        Me.dg_basket.Name = "dg_basket"
        Me.dg_basket.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg_basket.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dg_basket.RowHeadersVisible = False
        Me.dg_basket.RowHeadersWidth = 20
        Me.dg_basket.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_basket.ShowCellErrors = False
        Me.dg_basket.ShowRowErrors = False
        Me.dg_basket.Size = New System.Drawing.Size(411, 590)
        Me.dg_basket.TabIndex = 20
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.DisplayIndex = 1
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader9.Width = 0
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader8.Width = 0
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.DisplayIndex = 3
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader7.Width = 0
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 500
        '
        'menu_list
        '
        Me.menu_list.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.menu_list.Alignment = System.Windows.Forms.ListViewAlignment.[Default]
        Me.menu_list.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.menu_list.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.menu_list.Dock = System.Windows.Forms.DockStyle.Fill
        Me.menu_list.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.menu_list.FullRowSelect = True
        Me.menu_list.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.menu_list.HideSelection = False
        ListViewItem1.StateImageIndex = 0
        ListViewItem1.UseItemStyleForSubItems = False
        ListViewItem2.StateImageIndex = 0
        ListViewItem3.StateImageIndex = 0
        ListViewItem4.StateImageIndex = 0
        ListViewItem5.StateImageIndex = 0
        Me.menu_list.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6, ListViewItem7, ListViewItem8, ListViewItem9})
        Me.menu_list.Location = New System.Drawing.Point(10, 10)
        Me.menu_list.Margin = New System.Windows.Forms.Padding(10, 10, 10, 5)
        Me.menu_list.MultiSelect = False
        Me.menu_list.Name = "menu_list"
        Me.menu_list.ShowGroups = False
        Me.menu_list.Size = New System.Drawing.Size(771, 653)
        Me.menu_list.TabIndex = 12
        Me.menu_list.TileSize = New System.Drawing.Size(201, 100)
        Me.menu_list.UseCompatibleStateImageBehavior = False
        Me.menu_list.View = System.Windows.Forms.View.Tile
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 31)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Заказ:"
        '
        'lbl_order
        '
        Me.lbl_order.AutoSize = True
        Me.lbl_order.BackColor = System.Drawing.Color.Transparent
        Me.lbl_order.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_order.ForeColor = System.Drawing.Color.White
        Me.lbl_order.Location = New System.Drawing.Point(107, 0)
        Me.lbl_order.Name = "lbl_order"
        Me.lbl_order.Size = New System.Drawing.Size(96, 31)
        Me.lbl_order.TabIndex = 21
        Me.lbl_order.Text = "99 999"
        '
        'lbl_time
        '
        Me.lbl_time.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_time.BackColor = System.Drawing.Color.Transparent
        Me.lbl_time.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_time.ForeColor = System.Drawing.Color.White
        Me.lbl_time.Location = New System.Drawing.Point(880, 8)
        Me.lbl_time.Name = "lbl_time"
        Me.lbl_time.Size = New System.Drawing.Size(208, 39)
        Me.lbl_time.TabIndex = 24
        Me.lbl_time.Text = "00:00:00"
        '
        'g_tablesAndPersons
        '
        Me.g_tablesAndPersons.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.g_tablesAndPersons.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.g_tablesAndPersons.Controls.Add(Me.Label6)
        Me.g_tablesAndPersons.Controls.Add(Me.lbl_peoples)
        Me.g_tablesAndPersons.Controls.Add(Me.lbl_table)
        Me.g_tablesAndPersons.Controls.Add(Me.Label5)
        Me.g_tablesAndPersons.Cursor = System.Windows.Forms.Cursors.Hand
        Me.g_tablesAndPersons.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.g_tablesAndPersons.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.g_tablesAndPersons.ForeColor = System.Drawing.Color.White
        Me.g_tablesAndPersons.Location = New System.Drawing.Point(1094, -1)
        Me.g_tablesAndPersons.Name = "g_tablesAndPersons"
        Me.g_tablesAndPersons.Size = New System.Drawing.Size(127, 79)
        Me.g_tablesAndPersons.TabIndex = 28
        Me.g_tablesAndPersons.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 20)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Персоны:"
        '
        'lbl_peoples
        '
        Me.lbl_peoples.AutoSize = True
        Me.lbl_peoples.BackColor = System.Drawing.Color.Transparent
        Me.lbl_peoples.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_peoples.Location = New System.Drawing.Point(101, 42)
        Me.lbl_peoples.Name = "lbl_peoples"
        Me.lbl_peoples.Size = New System.Drawing.Size(14, 20)
        Me.lbl_peoples.TabIndex = 0
        Me.lbl_peoples.Text = "-"
        Me.lbl_peoples.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_table
        '
        Me.lbl_table.AutoSize = True
        Me.lbl_table.BackColor = System.Drawing.Color.Transparent
        Me.lbl_table.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_table.Location = New System.Drawing.Point(101, 22)
        Me.lbl_table.Name = "lbl_table"
        Me.lbl_table.Size = New System.Drawing.Size(14, 20)
        Me.lbl_table.TabIndex = 0
        Me.lbl_table.Text = "-"
        Me.lbl_table.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 20)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Столик:"
        '
        'cmd_mini
        '
        Me.cmd_mini.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_mini.BackColor = System.Drawing.Color.Yellow
        Me.cmd_mini.BackgroundImage = My.Resources.Resources.eject
        Me.cmd_mini.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_mini.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_mini.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_mini.ForeColor = System.Drawing.Color.White
        Me.cmd_mini.Location = New System.Drawing.Point(728, 10)
        Me.cmd_mini.Name = "cmd_mini"
        Me.cmd_mini.Size = New System.Drawing.Size(70, 70)
        Me.cmd_mini.TabIndex = 27
        Me.cmd_mini.UseVisualStyleBackColor = False
        '
        'cmd_more
        '
        Me.cmd_more.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_more.BackColor = System.Drawing.Color.Transparent
        Me.cmd_more.BackgroundImage = My.Resources.Resources.ic_keyboard_control_black_36dp
        Me.cmd_more.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_more.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_more.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_more.ForeColor = System.Drawing.Color.White
        Me.cmd_more.Location = New System.Drawing.Point(652, 10)
        Me.cmd_more.Name = "cmd_more"
        Me.cmd_more.Size = New System.Drawing.Size(70, 70)
        Me.cmd_more.TabIndex = 27
        Me.cmd_more.UseVisualStyleBackColor = False
        '
        'cmd_close
        '
        Me.cmd_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_close.BackColor = System.Drawing.Color.Red
        Me.cmd_close.BackgroundImage = My.Resources.Resources.gateway
        Me.cmd_close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_close.ForeColor = System.Drawing.Color.White
        Me.cmd_close.Location = New System.Drawing.Point(804, 10)
        Me.cmd_close.Name = "cmd_close"
        Me.cmd_close.Size = New System.Drawing.Size(70, 70)
        Me.cmd_close.TabIndex = 14
        Me.cmd_close.UseVisualStyleBackColor = False
        '
        'cmd_active_orders
        '
        Me.cmd_active_orders.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_active_orders.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_active_orders.BackgroundImage = My.Resources.Resources.contract
        Me.cmd_active_orders.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_active_orders.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_active_orders.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_active_orders.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_active_orders.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmd_active_orders.Location = New System.Drawing.Point(1227, 8)
        Me.cmd_active_orders.Name = "cmd_active_orders"
        Me.cmd_active_orders.Size = New System.Drawing.Size(70, 70)
        Me.cmd_active_orders.TabIndex = 18
        Me.cmd_active_orders.UseVisualStyleBackColor = False
        '
        'cmd_back
        '
        Me.cmd_back.BackColor = System.Drawing.Color.Transparent
        Me.cmd_back.BackgroundImage = My.Resources.Resources.home
        Me.cmd_back.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_back.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_back.Enabled = False
        Me.cmd_back.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_back.ForeColor = System.Drawing.Color.White
        Me.cmd_back.Location = New System.Drawing.Point(10, 10)
        Me.cmd_back.Name = "cmd_back"
        Me.cmd_back.Size = New System.Drawing.Size(70, 70)
        Me.cmd_back.TabIndex = 15
        Me.cmd_back.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txt_search)
        Me.GroupBox3.Location = New System.Drawing.Point(86, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(287, 73)
        Me.GroupBox3.TabIndex = 29
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Поиск"
        '
        'txt_search
        '
        Me.txt_search.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_search.Location = New System.Drawing.Point(6, 20)
        Me.txt_search.Name = "txt_search"
        Me.txt_search.Size = New System.Drawing.Size(271, 38)
        Me.txt_search.TabIndex = 0
        '
        'menu_more
        '
        Me.menu_more.Font = New System.Drawing.Font("Segoe UI", 25.0!)
        Me.menu_more.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mi_users, Me.ToolStripSeparator1, Me.mi_OutMoney, Me.mi_InputMoney, Me.mi_sep1, Me.mi_GetXReport, Me.mi_getGoodsReport, Me.mi_getZreport})
        Me.menu_more.Name = "menu_more"
        Me.menu_more.Size = New System.Drawing.Size(506, 316)
        '
        'mi_users
        '
        Me.mi_users.Name = "mi_users"
        Me.mi_users.Size = New System.Drawing.Size(505, 50)
        Me.mi_users.Text = "Пользователи"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(502, 6)
        '
        'mi_OutMoney
        '
        Me.mi_OutMoney.Name = "mi_OutMoney"
        Me.mi_OutMoney.Size = New System.Drawing.Size(505, 50)
        Me.mi_OutMoney.Text = "Снять наличные"
        '
        'mi_InputMoney
        '
        Me.mi_InputMoney.Name = "mi_InputMoney"
        Me.mi_InputMoney.Size = New System.Drawing.Size(505, 50)
        Me.mi_InputMoney.Text = "Внести наличные"
        '
        'mi_sep1
        '
        Me.mi_sep1.Name = "mi_sep1"
        Me.mi_sep1.Size = New System.Drawing.Size(502, 6)
        '
        'mi_GetXReport
        '
        Me.mi_GetXReport.Name = "mi_GetXReport"
        Me.mi_GetXReport.Size = New System.Drawing.Size(505, 50)
        Me.mi_GetXReport.Text = "Снять X-отчет"
        '
        'mi_getGoodsReport
        '
        Me.mi_getGoodsReport.Name = "mi_getGoodsReport"
        Me.mi_getGoodsReport.Size = New System.Drawing.Size(505, 50)
        Me.mi_getGoodsReport.Text = "Снять X-отчет по товарам"
        '
        'mi_getZreport
        '
        Me.mi_getZreport.Name = "mi_getZreport"
        Me.mi_getZreport.Size = New System.Drawing.Size(505, 50)
        Me.mi_getZreport.Text = "Снять Z-отчет"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(507, 768)
        Me.TableLayoutPanel1.TabIndex = 30
        '
        'Panel1
        '
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Controls.Add(Me.txt_nal)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lbl_summ)
        Me.Panel1.Controls.Add(Me.lbl_minus)
        Me.Panel1.Controls.Add(Me.cmd_OK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 646)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(501, 119)
        Me.Panel1.TabIndex = 0
        '
        'panel_client
        '
        Me.panel_client.AutoSize = True
        Me.panel_client.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_client.Controls.Add(Me.panel_clientInfo)
        Me.panel_client.Controls.Add(Me.cmd_client)
        Me.panel_client.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_client.Location = New System.Drawing.Point(3, 671)
        Me.panel_client.Name = "panel_client"
        Me.panel_client.Size = New System.Drawing.Size(785, 72)
        Me.panel_client.TabIndex = 14
        '
        'panel_clientInfo
        '
        Me.panel_clientInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel_clientInfo.Controls.Add(Me.lbl_clientName)
        Me.panel_clientInfo.Controls.Add(Me.lbl_discountSumm)
        Me.panel_clientInfo.Controls.Add(Me.lbl_deposit)
        Me.panel_clientInfo.Controls.Add(Me.lbl_discount)
        Me.panel_clientInfo.Controls.Add(Me.Label8)
        Me.panel_clientInfo.Controls.Add(Me.Label7)
        Me.panel_clientInfo.Controls.Add(Me.lbl_clientSumm)
        Me.panel_clientInfo.Location = New System.Drawing.Point(69, 4)
        Me.panel_clientInfo.Name = "panel_clientInfo"
        Me.panel_clientInfo.Size = New System.Drawing.Size(713, 65)
        Me.panel_clientInfo.TabIndex = 46
        '
        'lbl_clientName
        '
        Me.lbl_clientName.AutoSize = True
        Me.lbl_clientName.BackColor = System.Drawing.Color.Transparent
        Me.lbl_clientName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_clientName.Location = New System.Drawing.Point(3, 6)
        Me.lbl_clientName.Name = "lbl_clientName"
        Me.lbl_clientName.Size = New System.Drawing.Size(173, 20)
        Me.lbl_clientName.TabIndex = 1
        Me.lbl_clientName.Text = " Выберите клиента"
        '
        'lbl_discountSumm
        '
        Me.lbl_discountSumm.AutoSize = True
        Me.lbl_discountSumm.BackColor = System.Drawing.Color.Transparent
        Me.lbl_discountSumm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_discountSumm.Location = New System.Drawing.Point(3, 38)
        Me.lbl_discountSumm.Name = "lbl_discountSumm"
        Me.lbl_discountSumm.Size = New System.Drawing.Size(129, 20)
        Me.lbl_discountSumm.TabIndex = 42
        Me.lbl_discountSumm.Text = "Сумма покупок: "
        '
        'lbl_deposit
        '
        Me.lbl_deposit.AutoSize = True
        Me.lbl_deposit.BackColor = System.Drawing.Color.Transparent
        Me.lbl_deposit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_deposit.Location = New System.Drawing.Point(481, 38)
        Me.lbl_deposit.Name = "lbl_deposit"
        Me.lbl_deposit.Size = New System.Drawing.Size(18, 20)
        Me.lbl_deposit.TabIndex = 44
        Me.lbl_deposit.Text = "0"
        '
        'lbl_discount
        '
        Me.lbl_discount.AutoSize = True
        Me.lbl_discount.BackColor = System.Drawing.Color.Transparent
        Me.lbl_discount.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_discount.Location = New System.Drawing.Point(336, 38)
        Me.lbl_discount.Name = "lbl_discount"
        Me.lbl_discount.Size = New System.Drawing.Size(18, 20)
        Me.lbl_discount.TabIndex = 44
        Me.lbl_discount.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(402, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 20)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "Баллы:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(257, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 20)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "Скидка :"
        '
        'lbl_clientSumm
        '
        Me.lbl_clientSumm.AutoSize = True
        Me.lbl_clientSumm.BackColor = System.Drawing.Color.Transparent
        Me.lbl_clientSumm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_clientSumm.Location = New System.Drawing.Point(148, 38)
        Me.lbl_clientSumm.Name = "lbl_clientSumm"
        Me.lbl_clientSumm.Size = New System.Drawing.Size(18, 20)
        Me.lbl_clientSumm.TabIndex = 43
        Me.lbl_clientSumm.Text = "0"
        '
        'cmd_client
        '
        Me.cmd_client.BackgroundImage = My.Resources.Resources.ic_person_outline_black_48dp
        Me.cmd_client.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_client.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_client.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_client.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_client.ForeColor = System.Drawing.Color.White
        Me.cmd_client.Location = New System.Drawing.Point(11, 10)
        Me.cmd_client.Name = "cmd_client"
        Me.cmd_client.Size = New System.Drawing.Size(52, 52)
        Me.cmd_client.TabIndex = 45
        Me.cmd_client.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(1, 87)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Panel2MinSize = 400
        Me.SplitContainer1.Size = New System.Drawing.Size(1302, 768)
        Me.SplitContainer1.SplitterDistance = 791
        Me.SplitContainer1.TabIndex = 31
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.menu_list, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.panel_client, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.StatusStrip2, 0, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(791, 768)
        Me.TableLayoutPanel3.TabIndex = 13
        '
        'StatusStrip2
        '
        Me.StatusStrip2.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3, Me.lbl_users})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 746)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(791, 22)
        Me.StatusStrip2.TabIndex = 15
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(91, 17)
        Me.ToolStripStatusLabel3.Text = "Пользователи: "
        '
        'lbl_users
        '
        Me.lbl_users.Name = "lbl_users"
        Me.lbl_users.Size = New System.Drawing.Size(0, 17)
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl_order, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(880, 46)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(208, 34)
        Me.TableLayoutPanel2.TabIndex = 32
        '
        'cmd_comment
        '
        Me.cmd_comment.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_comment.BackColor = System.Drawing.Color.Transparent
        Me.cmd_comment.BackgroundImage = My.Resources.Resources.ic_message_black_48dp
        Me.cmd_comment.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_comment.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_comment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_comment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_comment.ForeColor = System.Drawing.Color.White
        Me.cmd_comment.Location = New System.Drawing.Point(3, 395)
        Me.cmd_comment.Name = "cmd_comment"
        Me.cmd_comment.Size = New System.Drawing.Size(50, 50)
        Me.cmd_comment.TabIndex = 8
        Me.cmd_comment.UseVisualStyleBackColor = False
        Me.cmd_comment.Visible = False
        '
        'cGoodId
        '
        Me.cGoodId.HeaderText = "id"
        Me.cGoodId.Name = "cGoodId"
        Me.cGoodId.ReadOnly = True
        Me.cGoodId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cGoodId.Visible = False
        Me.cGoodId.Width = 21
        '
        'cGoodName
        '
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cGoodName.DefaultCellStyle = DataGridViewCellStyle5
        Me.cGoodName.FillWeight = 450.0!
        Me.cGoodName.HeaderText = "Наименование"
        Me.cGoodName.Name = "cGoodName"
        Me.cGoodName.ReadOnly = True
        Me.cGoodName.Width = 170
        '
        'cGoodPrice
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.cGoodPrice.DefaultCellStyle = DataGridViewCellStyle6
        Me.cGoodPrice.HeaderText = "Цена"
        Me.cGoodPrice.Name = "cGoodPrice"
        Me.cGoodPrice.ReadOnly = True
        Me.cGoodPrice.Width = 60
        '
        'cGoodCount
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "0.###"
        Me.cGoodCount.DefaultCellStyle = DataGridViewCellStyle7
        Me.cGoodCount.HeaderText = "Кол-во"
        Me.cGoodCount.Name = "cGoodCount"
        Me.cGoodCount.ReadOnly = True
        Me.cGoodCount.Width = 50
        '
        'cGoodDiscount
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "# ##0.##"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.cGoodDiscount.DefaultCellStyle = DataGridViewCellStyle8
        Me.cGoodDiscount.HeaderText = "%"
        Me.cGoodDiscount.Name = "cGoodDiscount"
        Me.cGoodDiscount.ReadOnly = True
        Me.cGoodDiscount.Width = 40
        '
        'cGoodSumm
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.cGoodSumm.DefaultCellStyle = DataGridViewCellStyle9
        Me.cGoodSumm.HeaderText = "Сумма"
        Me.cGoodSumm.Name = "cGoodSumm"
        Me.cGoodSumm.ReadOnly = True
        Me.cGoodSumm.Width = 60
        '
        'cGoodType
        '
        Me.cGoodType.HeaderText = "Тип товара"
        Me.cGoodType.Name = "cGoodType"
        Me.cGoodType.ReadOnly = True
        Me.cGoodType.Visible = False
        Me.cGoodType.Width = 89
        '
        'cDigits
        '
        Me.cDigits.HeaderText = "digits"
        Me.cDigits.Name = "cDigits"
        Me.cDigits.ReadOnly = True
        Me.cDigits.Visible = False
        Me.cDigits.Width = 56
        '
        'c_comment
        '
        Me.c_comment.HeaderText = "Комментарий"
        Me.c_comment.Name = "c_comment"
        Me.c_comment.ReadOnly = True
        Me.c_comment.Visible = False
        '
        'Sens_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1305, 854)
        Me.Controls.Add(Me.lbl_time)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cmd_back)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.g_tablesAndPersons)
        Me.Controls.Add(Me.cmd_mini)
        Me.Controls.Add(Me.cmd_more)
        Me.Controls.Add(Me.cmd_close)
        Me.Controls.Add(Me.cmd_active_orders)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "Sens_main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TELLAVEL.Cafe"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dg_basket, System.ComponentModel.ISupportInitialize).EndInit()
        Me.g_tablesAndPersons.ResumeLayout(False)
        Me.g_tablesAndPersons.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.menu_more.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panel_client.ResumeLayout(False)
        Me.panel_clientInfo.ResumeLayout(False)
        Me.panel_clientInfo.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
