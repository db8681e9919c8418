Namespace RenviZo
Partial Class frm_waybillCard
    Inherits System.Windows.Forms.Form

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg_goodsList = New System.Windows.Forms.DataGridView()
        Me.cGoodId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodInPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDigits = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEgaisCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEgaisIdentity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEgaisFormBregId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cModId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cUid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmd_save = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_waybillInWay = New System.Windows.Forms.CheckBox()
        Me.cmd_supplier = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.InvateDate = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_waybillNumber = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_comment = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_names = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_goods = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_summ = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_priceSummText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_priceSumm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmd_menu = New System.Windows.Forms.Button()
        Me.cmd_delete = New System.Windows.Forms.Button()
        Me.cmd_edit = New System.Windows.Forms.Button()
        Me.cmd_add = New System.Windows.Forms.Button()
        Me.add_menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miNewGood = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFromCatalog = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFromExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFromOtherPoint = New System.Windows.Forms.ToolStripMenuItem()
        Me.miFromEgais = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СохранитьКакToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.findPanel = New System.Windows.Forms.ToolStrip()
        Me.txt_find = New System.Windows.Forms.ToolStripTextBox()
        Me.cmd_findDown = New System.Windows.Forms.ToolStripButton()
        Me.cmd_findUp = New System.Windows.Forms.ToolStripButton()
        Me.cmd_findClose = New System.Windows.Forms.ToolStripButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.panel_payments = New System.Windows.Forms.Panel()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_totalPayments = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel8 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_paymentsSumm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_creditSumm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dg_payments = New System.Windows.Forms.DataGridView()
        Me.cPaymentId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPaymentDataTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPaymentSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPaymentMethod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPaymentComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPaymentUser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmd_addPayment = New System.Windows.Forms.Button()
        Me.cmd_editPayment = New System.Windows.Forms.Button()
        Me.cmd_deletePayment = New System.Windows.Forms.Button()
        Me.chk_withPayments = New System.Windows.Forms.CheckBox()
        CType(Me.dg_goodsList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.add_menu.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.findPanel.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.panel_payments.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        CType(Me.dg_payments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dg_goodsList
        '
        Me.dg_goodsList.AllowUserToAddRows = False
        Me.dg_goodsList.AllowUserToDeleteRows = False
        Me.dg_goodsList.AllowUserToResizeRows = False
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_goodsList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle18
        Me.dg_goodsList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_goodsList.BackgroundColor = System.Drawing.Color.White
        Me.dg_goodsList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg_goodsList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dg_goodsList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_goodsList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cGoodId, Me.Column1, Me.cGoodBarcode, Me.cGoodCategory, Me.cGoodName, Me.cGoodExt1, Me.cGoodExt2, Me.cGoodExt3, Me.cGoodExt4, Me.cGoodExt5, Me.cGoodInPrice, Me.cGoodCount, Me.cGoodSumm, Me.cDigits, Me.cGoodType, Me.cGoodPrice, Me.cEgaisCount, Me.cEgaisIdentity, Me.cEgaisFormBregId, Me.cModId, Me.cUid})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_goodsList.DefaultCellStyle = DataGridViewCellStyle14
        Me.dg_goodsList.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_goodsList.Location = New System.Drawing.Point(6, 6)
        Me.dg_goodsList.Name = "dg_goodsList"
        Me.dg_goodsList.RowHeadersVisible = False
        Me.dg_goodsList.RowHeadersWidth = 20
        DataGridViewCellStyle17.Padding = New System.Windows.Forms.Padding(2)
        Me.dg_goodsList.RowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dg_goodsList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_goodsList.ShowCellErrors = False
        Me.dg_goodsList.ShowRowErrors = False
        Me.dg_goodsList.Size = New System.Drawing.Size(835, 270)
        Me.dg_goodsList.TabIndex = 24
        '
        'cGoodId
        '
        Me.cGoodId.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.cGoodId.HeaderText = "GoodId"
        Me.cGoodId.Name = "cGoodId"
        Me.cGoodId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cGoodId.Visible = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "idFromWaybillItems"
        Me.Column1.Name = "Column1"
        Me.Column1.Visible = False
        '
        'cGoodBarcode
        '
        Me.cGoodBarcode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.cGoodBarcode.HeaderText = "Штрих-код"
        Me.cGoodBarcode.Name = "cGoodBarcode"
        '
        'cGoodCategory
        '
        Me.cGoodCategory.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.cGoodCategory.HeaderText = "Категория"
        Me.cGoodCategory.Name = "cGoodCategory"
        '
        'cGoodName
        '
        Me.cGoodName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cGoodName.DefaultCellStyle = DataGridViewCellStyle15
        Me.cGoodName.FillWeight = 450.0!
        Me.cGoodName.HeaderText = "Наименование"
        Me.cGoodName.Name = "cGoodName"
        Me.cGoodName.Width = 330
        '
        'cGoodExt1
        '
        Me.cGoodExt1.HeaderText = "Column2"
        Me.cGoodExt1.Name = "cGoodExt1"
        Me.cGoodExt1.Visible = False
        '
        'cGoodExt2
        '
        Me.cGoodExt2.HeaderText = "Column2"
        Me.cGoodExt2.Name = "cGoodExt2"
        Me.cGoodExt2.Visible = False
        '
        'cGoodExt3
        '
        Me.cGoodExt3.HeaderText = "Column2"
        Me.cGoodExt3.Name = "cGoodExt3"
        Me.cGoodExt3.Visible = False
        '
        'cGoodExt4
        '
        Me.cGoodExt4.HeaderText = "Column2"
        Me.cGoodExt4.Name = "cGoodExt4"
        Me.cGoodExt4.Visible = False
        '
        'cGoodExt5
        '
        Me.cGoodExt5.HeaderText = "Column2"
        Me.cGoodExt5.Name = "cGoodExt5"
        Me.cGoodExt5.Visible = False
        '
        'cGoodInPrice
        '
        Me.cGoodInPrice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.cGoodInPrice.DefaultCellStyle = DataGridViewCellStyle16
        Me.cGoodInPrice.HeaderText = "Закупочная цена"
        Me.cGoodInPrice.Name = "cGoodInPrice"
        Me.cGoodInPrice.Width = 80
        '
        'cGoodCount
        '
        Me.cGoodCount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N3"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.cGoodCount.DefaultCellStyle = DataGridViewCellStyle7
        Me.cGoodCount.HeaderText = "Кол-во"
        Me.cGoodCount.Name = "cGoodCount"
        Me.cGoodCount.ReadOnly = True
        Me.cGoodCount.Width = 80
        '
        'cGoodSumm
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        Me.cGoodSumm.DefaultCellStyle = DataGridViewCellStyle8
        Me.cGoodSumm.HeaderText = "Закупочная сумма"
        Me.cGoodSumm.Name = "cGoodSumm"
        Me.cGoodSumm.ReadOnly = True
        '
        'cDigits
        '
        Me.cDigits.HeaderText = "Column2"
        Me.cDigits.Name = "cDigits"
        Me.cDigits.Visible = False
        '
        'cGoodType
        '
        Me.cGoodType.HeaderText = "Column2"
        Me.cGoodType.Name = "cGoodType"
        Me.cGoodType.Visible = False
        '
        'cGoodPrice
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        Me.cGoodPrice.DefaultCellStyle = DataGridViewCellStyle9
        Me.cGoodPrice.HeaderText = "Розничная цена"
        Me.cGoodPrice.Name = "cGoodPrice"
        Me.cGoodPrice.ReadOnly = True
        Me.cGoodPrice.Width = 80
        '
        'cEgaisCount
        '
        Me.cEgaisCount.HeaderText = "EgaisCount"
        Me.cEgaisCount.Name = "cEgaisCount"
        Me.cEgaisCount.Visible = False
        '
        'cEgaisIdentity
        '
        Me.cEgaisIdentity.HeaderText = "egais position identity"
        Me.cEgaisIdentity.Name = "cEgaisIdentity"
        Me.cEgaisIdentity.Visible = False
        '
        'cEgaisFormBregId
        '
        Me.cEgaisFormBregId.HeaderText = "egais form b reg id"
        Me.cEgaisFormBregId.Name = "cEgaisFormBregId"
        Me.cEgaisFormBregId.Visible = False
        '
        'cModId
        '
        Me.cModId.HeaderText = "mod id"
        Me.cModId.Name = "cModId"
        Me.cModId.Visible = False
        '
        'cUid
        '
        Me.cUid.HeaderText = "uid"
        Me.cUid.Name = "cUid"
        Me.cUid.ReadOnly = True
        Me.cUid.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel4.Controls.Add(Me.cmd_save)
        Me.Panel4.Controls.Add(Me.cmd_cancel)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 455)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(937, 100)
        Me.Panel4.TabIndex = 51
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
        Me.cmd_save.Text = "Добавить"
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
        Me.cmd_cancel.Location = New System.Drawing.Point(771, 46)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(141, 40)
        Me.cmd_cancel.TabIndex = 34
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chk_waybillInWay)
        Me.GroupBox1.Controls.Add(Me.cmd_supplier)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.InvateDate)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txt_waybillNumber)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(336, 76)
        Me.GroupBox1.TabIndex = 52
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Параметры накладной"
        '
        'chk_waybillInWay
        '
        Me.chk_waybillInWay.AutoSize = True
        Me.chk_waybillInWay.Location = New System.Drawing.Point(242, 49)
        Me.chk_waybillInWay.Name = "chk_waybillInWay"
        Me.chk_waybillInWay.Size = New System.Drawing.Size(82, 17)
        Me.chk_waybillInWay.TabIndex = 25
        Me.chk_waybillInWay.Text = "Еще в пути"
        Me.chk_waybillInWay.UseVisualStyleBackColor = True
        '
        'cmd_supplier
        '
        Me.cmd_supplier.Location = New System.Drawing.Point(76, 45)
        Me.cmd_supplier.Name = "cmd_supplier"
        Me.cmd_supplier.Size = New System.Drawing.Size(133, 23)
        Me.cmd_supplier.TabIndex = 24
        Me.cmd_supplier.Text = "Выбрать"
        Me.cmd_supplier.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Поставщик"
        '
        'InvateDate
        '
        Me.InvateDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.InvateDate.Location = New System.Drawing.Point(242, 19)
        Me.InvateDate.Name = "InvateDate"
        Me.InvateDate.Size = New System.Drawing.Size(86, 20)
        Me.InvateDate.TabIndex = 22
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(218, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(18, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "от"
        '
        'txt_waybillNumber
        '
        Me.txt_waybillNumber.Location = New System.Drawing.Point(76, 18)
        Me.txt_waybillNumber.Name = "txt_waybillNumber"
        Me.txt_waybillNumber.Size = New System.Drawing.Size(133, 20)
        Me.txt_waybillNumber.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Номер"
        '
        'txt_comment
        '
        Me.txt_comment.Location = New System.Drawing.Point(6, 19)
        Me.txt_comment.Multiline = True
        Me.txt_comment.Name = "txt_comment"
        Me.txt_comment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_comment.Size = New System.Drawing.Size(281, 49)
        Me.txt_comment.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txt_comment)
        Me.GroupBox2.Location = New System.Drawing.Point(354, 27)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(296, 76)
        Me.GroupBox2.TabIndex = 53
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Комментарий"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lbl_names, Me.ToolStripStatusLabel3, Me.lbl_goods, Me.ToolStripStatusLabel5, Me.lbl_summ, Me.lbl_priceSummText, Me.lbl_priceSumm})
        Me.StatusStrip1.Location = New System.Drawing.Point(3, 279)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(899, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 54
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
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(67, 17)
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
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(73, 17)
        Me.ToolStripStatusLabel5.Text = " | На сумму:"
        '
        'lbl_summ
        '
        Me.lbl_summ.Name = "lbl_summ"
        Me.lbl_summ.Size = New System.Drawing.Size(13, 17)
        Me.lbl_summ.Text = "0"
        '
        'lbl_priceSummText
        '
        Me.lbl_priceSummText.Name = "lbl_priceSummText"
        Me.lbl_priceSummText.Size = New System.Drawing.Size(120, 17)
        Me.lbl_priceSummText.Text = " | Розничная сумма: "
        '
        'lbl_priceSumm
        '
        Me.lbl_priceSumm.Name = "lbl_priceSumm"
        Me.lbl_priceSumm.Size = New System.Drawing.Size(13, 17)
        Me.lbl_priceSumm.Text = "0"
        '
        'cmd_menu
        '
        Me.cmd_menu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_menu.BackgroundImage = My.Resources.Resources.ic_keyboard_control_black_36dp
        Me.cmd_menu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_menu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_menu.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_menu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_menu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_menu.Location = New System.Drawing.Point(846, 186)
        Me.cmd_menu.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_menu.Name = "cmd_menu"
        Me.cmd_menu.Size = New System.Drawing.Size(50, 50)
        Me.cmd_menu.TabIndex = 25
        Me.cmd_menu.UseVisualStyleBackColor = False
        Me.cmd_menu.Visible = False
        '
        'cmd_delete
        '
        Me.cmd_delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_delete.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_delete.BackgroundImage = My.Resources.Resources.ic_delete_black_48dp
        Me.cmd_delete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_delete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_delete.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_delete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_delete.Location = New System.Drawing.Point(846, 126)
        Me.cmd_delete.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_delete.Name = "cmd_delete"
        Me.cmd_delete.Size = New System.Drawing.Size(50, 50)
        Me.cmd_delete.TabIndex = 26
        Me.cmd_delete.UseVisualStyleBackColor = False
        '
        'cmd_edit
        '
        Me.cmd_edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_edit.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_edit.BackgroundImage = My.Resources.Resources.ic_edit_black_48dp
        Me.cmd_edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_edit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_edit.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_edit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_edit.Location = New System.Drawing.Point(846, 66)
        Me.cmd_edit.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_edit.Name = "cmd_edit"
        Me.cmd_edit.Size = New System.Drawing.Size(50, 50)
        Me.cmd_edit.TabIndex = 27
        Me.cmd_edit.UseVisualStyleBackColor = False
        '
        'cmd_add
        '
        Me.cmd_add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_add.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_add.BackgroundImage = My.Resources.Resources.ic_add_black_48dp
        Me.cmd_add.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_add.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_add.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_add.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_add.Location = New System.Drawing.Point(846, 6)
        Me.cmd_add.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_add.Name = "cmd_add"
        Me.cmd_add.Size = New System.Drawing.Size(50, 50)
        Me.cmd_add.TabIndex = 28
        Me.cmd_add.UseVisualStyleBackColor = False
        '
        'add_menu
        '
        Me.add_menu.Font = New System.Drawing.Font("Segoe UI", 20.0!)
        Me.add_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miNewGood, Me.miFromCatalog, Me.miFromExcel, Me.miFromOtherPoint, Me.miFromEgais})
        Me.add_menu.Name = "menu_goods"
        Me.add_menu.Size = New System.Drawing.Size(298, 214)
        '
        'miNewGood
        '
        Me.miNewGood.Name = "miNewGood"
        Me.miNewGood.Size = New System.Drawing.Size(297, 42)
        Me.miNewGood.Text = "Новый товар"
        '
        'miFromCatalog
        '
        Me.miFromCatalog.Name = "miFromCatalog"
        Me.miFromCatalog.Size = New System.Drawing.Size(297, 42)
        Me.miFromCatalog.Text = "Из каталога"
        '
        'miFromExcel
        '
        Me.miFromExcel.Name = "miFromExcel"
        Me.miFromExcel.Size = New System.Drawing.Size(297, 42)
        Me.miFromExcel.Text = "Из Excel"
        '
        'miFromOtherPoint
        '
        Me.miFromOtherPoint.Name = "miFromOtherPoint"
        Me.miFromOtherPoint.Size = New System.Drawing.Size(297, 42)
        Me.miFromOtherPoint.Text = "Из другой точки"
        '
        'miFromEgais
        '
        Me.miFromEgais.Name = "miFromEgais"
        Me.miFromEgais.Size = New System.Drawing.Size(297, 42)
        Me.miFromEgais.Text = "Из ЕГАИС"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ФайлToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(937, 24)
        Me.MenuStrip1.TabIndex = 55
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ФайлToolStripMenuItem
        '
        Me.ФайлToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.СохранитьКакToolStripMenuItem})
        Me.ФайлToolStripMenuItem.Name = "ФайлToolStripMenuItem"
        Me.ФайлToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ФайлToolStripMenuItem.Text = "Файл"
        '
        'СохранитьКакToolStripMenuItem
        '
        Me.СохранитьКакToolStripMenuItem.Name = "СохранитьКакToolStripMenuItem"
        Me.СохранитьКакToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.СохранитьКакToolStripMenuItem.Text = "Сохранить как..."
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ItemSize = New System.Drawing.Size(62, 30)
        Me.TabControl1.Location = New System.Drawing.Point(12, 109)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(10, 3)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(913, 342)
        Me.TabControl1.TabIndex = 56
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.findPanel)
        Me.TabPage1.Controls.Add(Me.dg_goodsList)
        Me.TabPage1.Controls.Add(Me.StatusStrip1)
        Me.TabPage1.Controls.Add(Me.cmd_add)
        Me.TabPage1.Controls.Add(Me.cmd_edit)
        Me.TabPage1.Controls.Add(Me.cmd_delete)
        Me.TabPage1.Controls.Add(Me.cmd_menu)
        Me.TabPage1.Location = New System.Drawing.Point(4, 34)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(905, 304)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Список товаров"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'findPanel
        '
        Me.findPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.findPanel.Dock = System.Windows.Forms.DockStyle.None
        Me.findPanel.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.findPanel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txt_find, Me.cmd_findDown, Me.cmd_findUp, Me.cmd_findClose})
        Me.findPanel.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.findPanel.Location = New System.Drawing.Point(597, 43)
        Me.findPanel.Margin = New System.Windows.Forms.Padding(2)
        Me.findPanel.Name = "findPanel"
        Me.findPanel.Padding = New System.Windows.Forms.Padding(1)
        Me.findPanel.Size = New System.Drawing.Size(227, 29)
        Me.findPanel.TabIndex = 0
        '
        'txt_find
        '
        Me.txt_find.Margin = New System.Windows.Forms.Padding(2)
        Me.txt_find.Name = "txt_find"
        Me.txt_find.Size = New System.Drawing.Size(150, 23)
        '
        'cmd_findDown
        '
        Me.cmd_findDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_findDown.Image = My.Resources.Resources.ic_expand_more_black_48dp
        Me.cmd_findDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_findDown.Name = "cmd_findDown"
        Me.cmd_findDown.Size = New System.Drawing.Size(23, 24)
        Me.cmd_findDown.Text = "ToolStripButton1"
        Me.cmd_findDown.ToolTipText = "Вперед"
        '
        'cmd_findUp
        '
        Me.cmd_findUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_findUp.Image = My.Resources.Resources.ic_expand_less_black_48dp
        Me.cmd_findUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_findUp.Name = "cmd_findUp"
        Me.cmd_findUp.Size = New System.Drawing.Size(23, 24)
        Me.cmd_findUp.Text = "ToolStripButton2"
        Me.cmd_findUp.ToolTipText = "Назад"
        '
        'cmd_findClose
        '
        Me.cmd_findClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmd_findClose.Image = My.Resources.Resources.ic_close_black_48dp
        Me.cmd_findClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmd_findClose.Name = "cmd_findClose"
        Me.cmd_findClose.Size = New System.Drawing.Size(23, 24)
        Me.cmd_findClose.Text = "ToolStripButton3"
        Me.cmd_findClose.ToolTipText = "Закрыть поиск"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.panel_payments)
        Me.TabPage2.Controls.Add(Me.chk_withPayments)
        Me.TabPage2.Location = New System.Drawing.Point(4, 34)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(905, 304)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Журнал платежей"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'panel_payments
        '
        Me.panel_payments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel_payments.Controls.Add(Me.StatusStrip2)
        Me.panel_payments.Controls.Add(Me.dg_payments)
        Me.panel_payments.Controls.Add(Me.cmd_addPayment)
        Me.panel_payments.Controls.Add(Me.cmd_editPayment)
        Me.panel_payments.Controls.Add(Me.cmd_deletePayment)
        Me.panel_payments.Location = New System.Drawing.Point(6, 29)
        Me.panel_payments.Name = "panel_payments"
        Me.panel_payments.Size = New System.Drawing.Size(890, 269)
        Me.panel_payments.TabIndex = 57
        '
        'StatusStrip2
        '
        Me.StatusStrip2.AutoSize = False
        Me.StatusStrip2.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.lbl_totalPayments, Me.ToolStripStatusLabel8, Me.lbl_paymentsSumm, Me.ToolStripStatusLabel6, Me.lbl_creditSumm})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 247)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(890, 22)
        Me.StatusStrip2.SizingGrip = False
        Me.StatusStrip2.TabIndex = 55
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel2.Text = "Платежей: "
        '
        'lbl_totalPayments
        '
        Me.lbl_totalPayments.Name = "lbl_totalPayments"
        Me.lbl_totalPayments.Size = New System.Drawing.Size(13, 17)
        Me.lbl_totalPayments.Text = "0"
        '
        'ToolStripStatusLabel8
        '
        Me.ToolStripStatusLabel8.Name = "ToolStripStatusLabel8"
        Me.ToolStripStatusLabel8.Size = New System.Drawing.Size(75, 17)
        Me.ToolStripStatusLabel8.Text = " | Оплачено:"
        '
        'lbl_paymentsSumm
        '
        Me.lbl_paymentsSumm.Name = "lbl_paymentsSumm"
        Me.lbl_paymentsSumm.Size = New System.Drawing.Size(13, 17)
        Me.lbl_paymentsSumm.Text = "0"
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(108, 17)
        Me.ToolStripStatusLabel6.Text = " | Задолженность: "
        '
        'lbl_creditSumm
        '
        Me.lbl_creditSumm.Name = "lbl_creditSumm"
        Me.lbl_creditSumm.Size = New System.Drawing.Size(13, 17)
        Me.lbl_creditSumm.Text = "0"
        '
        'dg_payments
        '
        Me.dg_payments.AllowUserToAddRows = False
        Me.dg_payments.AllowUserToDeleteRows = False
        Me.dg_payments.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_payments.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg_payments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_payments.BackgroundColor = System.Drawing.Color.White
        Me.dg_payments.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_payments.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg_payments.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_payments.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cPaymentId, Me.cPaymentDataTime, Me.cPaymentSumm, Me.cPaymentMethod, Me.cPaymentComment, Me.cPaymentUser})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_payments.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg_payments.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_payments.Location = New System.Drawing.Point(3, 5)
        Me.dg_payments.Name = "dg_payments"
        Me.dg_payments.RowHeadersVisible = False
        Me.dg_payments.RowHeadersWidth = 20
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(2)
        Me.dg_payments.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dg_payments.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_payments.ShowCellErrors = False
        Me.dg_payments.ShowRowErrors = False
        Me.dg_payments.Size = New System.Drawing.Size(824, 239)
        Me.dg_payments.TabIndex = 33
        '
        'cPaymentId
        '
        Me.cPaymentId.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.cPaymentId.HeaderText = "payment ID"
        Me.cPaymentId.Name = "cPaymentId"
        Me.cPaymentId.ReadOnly = True
        Me.cPaymentId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cPaymentId.Visible = False
        '
        'cPaymentDataTime
        '
        Me.cPaymentDataTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Format = "g"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.cPaymentDataTime.DefaultCellStyle = DataGridViewCellStyle4
        Me.cPaymentDataTime.HeaderText = "Дата/Время"
        Me.cPaymentDataTime.Name = "cPaymentDataTime"
        Me.cPaymentDataTime.Width = 120
        '
        'cPaymentSumm
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        Me.cPaymentSumm.DefaultCellStyle = DataGridViewCellStyle6
        Me.cPaymentSumm.HeaderText = "Сумма"
        Me.cPaymentSumm.Name = "cPaymentSumm"
        Me.cPaymentSumm.ReadOnly = True
        '
        'cPaymentMethod
        '
        Me.cPaymentMethod.HeaderText = "Способ оплаты"
        Me.cPaymentMethod.Name = "cPaymentMethod"
        '
        'cPaymentComment
        '
        Me.cPaymentComment.HeaderText = "Комментарий"
        Me.cPaymentComment.Name = "cPaymentComment"
        Me.cPaymentComment.Width = 200
        '
        'cPaymentUser
        '
        Me.cPaymentUser.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.cPaymentUser.HeaderText = "Пользователь"
        Me.cPaymentUser.Name = "cPaymentUser"
        Me.cPaymentUser.ReadOnly = True
        Me.cPaymentUser.Visible = False
        '
        'cmd_addPayment
        '
        Me.cmd_addPayment.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_addPayment.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_addPayment.BackgroundImage = My.Resources.Resources.ic_add_black_48dp
        Me.cmd_addPayment.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_addPayment.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_addPayment.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_addPayment.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_addPayment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_addPayment.Location = New System.Drawing.Point(835, 5)
        Me.cmd_addPayment.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_addPayment.Name = "cmd_addPayment"
        Me.cmd_addPayment.Size = New System.Drawing.Size(50, 50)
        Me.cmd_addPayment.TabIndex = 32
        Me.cmd_addPayment.UseVisualStyleBackColor = False
        '
        'cmd_editPayment
        '
        Me.cmd_editPayment.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_editPayment.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_editPayment.BackgroundImage = My.Resources.Resources.ic_edit_black_48dp
        Me.cmd_editPayment.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_editPayment.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_editPayment.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_editPayment.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_editPayment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_editPayment.Location = New System.Drawing.Point(835, 65)
        Me.cmd_editPayment.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_editPayment.Name = "cmd_editPayment"
        Me.cmd_editPayment.Size = New System.Drawing.Size(50, 50)
        Me.cmd_editPayment.TabIndex = 31
        Me.cmd_editPayment.UseVisualStyleBackColor = False
        '
        'cmd_deletePayment
        '
        Me.cmd_deletePayment.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_deletePayment.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_deletePayment.BackgroundImage = My.Resources.Resources.ic_delete_black_48dp
        Me.cmd_deletePayment.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_deletePayment.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_deletePayment.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_deletePayment.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_deletePayment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_deletePayment.Location = New System.Drawing.Point(835, 125)
        Me.cmd_deletePayment.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_deletePayment.Name = "cmd_deletePayment"
        Me.cmd_deletePayment.Size = New System.Drawing.Size(50, 50)
        Me.cmd_deletePayment.TabIndex = 30
        Me.cmd_deletePayment.UseVisualStyleBackColor = False
        '
        'chk_withPayments
        '
        Me.chk_withPayments.AutoSize = True
        Me.chk_withPayments.Location = New System.Drawing.Point(9, 6)
        Me.chk_withPayments.Name = "chk_withPayments"
        Me.chk_withPayments.Size = New System.Drawing.Size(230, 17)
        Me.chk_withPayments.TabIndex = 56
        Me.chk_withPayments.Text = "Вести учет платежей по этой накладной"
        Me.chk_withPayments.UseVisualStyleBackColor = True
        '
        'frm_waybillCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(937, 555)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel4)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(770, 550)
        Me.Name = "frm_waybillCard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Карточка накладной на поступление"
        CType(Me.dg_goodsList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.add_menu.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.findPanel.ResumeLayout(False)
        Me.findPanel.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.panel_payments.ResumeLayout(False)
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        CType(Me.dg_payments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
