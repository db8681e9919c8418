Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_orderCard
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
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.group_options = New System.Windows.Forms.GroupBox()
        Me.chk_savePrices = New System.Windows.Forms.CheckBox()
        Me.chk_reserved = New System.Windows.Forms.CheckBox()
        Me.date_actual = New System.Windows.Forms.DateTimePicker()
        Me.lbl_clientInfo = New System.Windows.Forms.Label()
        Me.chk_actual = New System.Windows.Forms.CheckBox()
        Me.cmo_status = New System.Windows.Forms.ComboBox()
        Me.lbl_client = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmd_discount = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_names = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_goods = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_summ = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmd_add = New System.Windows.Forms.Button()
        Me.cmd_edit = New System.Windows.Forms.Button()
        Me.cmd_delete = New System.Windows.Forms.Button()
        Me.dg_goodsList = New System.Windows.Forms.DataGridView()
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
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmd_save = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.group_comment = New System.Windows.Forms.GroupBox()
        Me.txt_comment = New System.Windows.Forms.TextBox()
        Me.cGoodId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIdFromOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDigits = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodStock = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cModId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.group_options.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dg_goodsList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.panel_payments.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        CType(Me.dg_payments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.group_comment.SuspendLayout()
        Me.SuspendLayout()
        '
        'group_options
        '
        Me.group_options.BackColor = System.Drawing.Color.Transparent
        Me.group_options.Controls.Add(Me.chk_savePrices)
        Me.group_options.Controls.Add(Me.chk_reserved)
        Me.group_options.Controls.Add(Me.date_actual)
        Me.group_options.Controls.Add(Me.lbl_clientInfo)
        Me.group_options.Controls.Add(Me.chk_actual)
        Me.group_options.Controls.Add(Me.cmo_status)
        Me.group_options.Controls.Add(Me.lbl_client)
        Me.group_options.Controls.Add(Me.Label1)
        Me.group_options.Location = New System.Drawing.Point(12, 12)
        Me.group_options.Name = "group_options"
        Me.group_options.Size = New System.Drawing.Size(582, 86)
        Me.group_options.TabIndex = 13
        Me.group_options.TabStop = False
        Me.group_options.Text = "Свойства"
        '
        'chk_savePrices
        '
        Me.chk_savePrices.AutoSize = True
        Me.chk_savePrices.Location = New System.Drawing.Point(337, 62)
        Me.chk_savePrices.Name = "chk_savePrices"
        Me.chk_savePrices.Size = New System.Drawing.Size(163, 17)
        Me.chk_savePrices.TabIndex = 64
        Me.chk_savePrices.Text = "Сохранять цены на товары"
        Me.chk_savePrices.UseVisualStyleBackColor = True
        '
        'chk_reserved
        '
        Me.chk_reserved.AutoSize = True
        Me.chk_reserved.Location = New System.Drawing.Point(337, 39)
        Me.chk_reserved.Name = "chk_reserved"
        Me.chk_reserved.Size = New System.Drawing.Size(156, 17)
        Me.chk_reserved.TabIndex = 63
        Me.chk_reserved.Text = "Зарезервировать товары"
        Me.chk_reserved.UseVisualStyleBackColor = True
        '
        'date_actual
        '
        Me.date_actual.Location = New System.Drawing.Point(431, 14)
        Me.date_actual.Name = "date_actual"
        Me.date_actual.Size = New System.Drawing.Size(145, 20)
        Me.date_actual.TabIndex = 61
        '
        'lbl_clientInfo
        '
        Me.lbl_clientInfo.AutoSize = True
        Me.lbl_clientInfo.Location = New System.Drawing.Point(62, 20)
        Me.lbl_clientInfo.Name = "lbl_clientInfo"
        Me.lbl_clientInfo.Size = New System.Drawing.Size(101, 13)
        Me.lbl_clientInfo.TabIndex = 10
        Me.lbl_clientInfo.Text = "Выберите клиента"
        '
        'chk_actual
        '
        Me.chk_actual.AutoSize = True
        Me.chk_actual.Location = New System.Drawing.Point(337, 16)
        Me.chk_actual.Name = "chk_actual"
        Me.chk_actual.Size = New System.Drawing.Size(88, 17)
        Me.chk_actual.TabIndex = 59
        Me.chk_actual.Text = "Актуален до"
        Me.chk_actual.UseVisualStyleBackColor = True
        '
        'cmo_status
        '
        Me.cmo_status.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_status.FormattingEnabled = True
        Me.cmo_status.Location = New System.Drawing.Point(65, 42)
        Me.cmo_status.Name = "cmo_status"
        Me.cmo_status.Size = New System.Drawing.Size(145, 21)
        Me.cmo_status.TabIndex = 62
        '
        'lbl_client
        '
        Me.lbl_client.AutoSize = True
        Me.lbl_client.Location = New System.Drawing.Point(7, 20)
        Me.lbl_client.Name = "lbl_client"
        Me.lbl_client.Size = New System.Drawing.Size(49, 13)
        Me.lbl_client.TabIndex = 9
        Me.lbl_client.TabStop = True
        Me.lbl_client.Text = "Клиент: "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "Статус"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ItemSize = New System.Drawing.Size(62, 30)
        Me.TabControl1.Location = New System.Drawing.Point(12, 104)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(10, 3)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(891, 301)
        Me.TabControl1.TabIndex = 57
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmd_discount)
        Me.TabPage1.Controls.Add(Me.StatusStrip1)
        Me.TabPage1.Controls.Add(Me.cmd_add)
        Me.TabPage1.Controls.Add(Me.cmd_edit)
        Me.TabPage1.Controls.Add(Me.cmd_delete)
        Me.TabPage1.Controls.Add(Me.dg_goodsList)
        Me.TabPage1.Location = New System.Drawing.Point(4, 34)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(883, 263)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Список товаров"
        Me.TabPage1.UseVisualStyleBackColor = True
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
        Me.cmd_discount.Location = New System.Drawing.Point(824, 126)
        Me.cmd_discount.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_discount.Name = "cmd_discount"
        Me.cmd_discount.Size = New System.Drawing.Size(50, 50)
        Me.cmd_discount.TabIndex = 55
        Me.cmd_discount.Text = "%"
        Me.cmd_discount.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lbl_names, Me.ToolStripStatusLabel3, Me.lbl_goods, Me.ToolStripStatusLabel5, Me.lbl_summ})
        Me.StatusStrip1.Location = New System.Drawing.Point(3, 238)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(877, 22)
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
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(73, 17)
        Me.ToolStripStatusLabel5.Text = " | На сумму:"
        '
        'lbl_summ
        '
        Me.lbl_summ.Name = "lbl_summ"
        Me.lbl_summ.Size = New System.Drawing.Size(13, 17)
        Me.lbl_summ.Text = "0"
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
        Me.cmd_add.Location = New System.Drawing.Point(824, 6)
        Me.cmd_add.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_add.Name = "cmd_add"
        Me.cmd_add.Size = New System.Drawing.Size(50, 50)
        Me.cmd_add.TabIndex = 28
        Me.cmd_add.UseVisualStyleBackColor = False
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
        Me.cmd_edit.Location = New System.Drawing.Point(824, 66)
        Me.cmd_edit.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_edit.Name = "cmd_edit"
        Me.cmd_edit.Size = New System.Drawing.Size(50, 50)
        Me.cmd_edit.TabIndex = 27
        Me.cmd_edit.UseVisualStyleBackColor = False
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
        Me.cmd_delete.Location = New System.Drawing.Point(824, 186)
        Me.cmd_delete.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_delete.Name = "cmd_delete"
        Me.cmd_delete.Size = New System.Drawing.Size(50, 50)
        Me.cmd_delete.TabIndex = 26
        Me.cmd_delete.UseVisualStyleBackColor = False
        '
        'dg_goodsList
        '
        Me.dg_goodsList.AllowUserToAddRows = False
        Me.dg_goodsList.AllowUserToDeleteRows = False
        Me.dg_goodsList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_goodsList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg_goodsList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.dg_goodsList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cGoodId, Me.cIdFromOrder, Me.cGoodBarcode, Me.cGoodCategory, Me.cGoodName, Me.cGoodExt1, Me.cGoodExt2, Me.cGoodExt3, Me.cGoodExt4, Me.cGoodExt5, Me.cGoodPrice, Me.cGoodCount, Me.cGoodDiscount, Me.cGoodSumm, Me.cDigits, Me.cGoodType, Me.cGoodStock, Me.cModId})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_goodsList.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg_goodsList.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_goodsList.Location = New System.Drawing.Point(6, 6)
        Me.dg_goodsList.Name = "dg_goodsList"
        Me.dg_goodsList.ReadOnly = True
        Me.dg_goodsList.RowHeadersVisible = False
        Me.dg_goodsList.RowHeadersWidth = 20
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(2)
        Me.dg_goodsList.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dg_goodsList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_goodsList.ShowCellErrors = False
        Me.dg_goodsList.ShowRowErrors = False
        Me.dg_goodsList.Size = New System.Drawing.Size(810, 229)
        Me.dg_goodsList.TabIndex = 24
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.panel_payments)
        Me.TabPage2.Location = New System.Drawing.Point(4, 34)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(883, 263)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Журнал платежей"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'panel_payments
        '
        Me.panel_payments.Controls.Add(Me.StatusStrip2)
        Me.panel_payments.Controls.Add(Me.dg_payments)
        Me.panel_payments.Controls.Add(Me.cmd_addPayment)
        Me.panel_payments.Controls.Add(Me.cmd_editPayment)
        Me.panel_payments.Controls.Add(Me.cmd_deletePayment)
        Me.panel_payments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_payments.Location = New System.Drawing.Point(3, 3)
        Me.panel_payments.Name = "panel_payments"
        Me.panel_payments.Size = New System.Drawing.Size(877, 257)
        Me.panel_payments.TabIndex = 57
        '
        'StatusStrip2
        '
        Me.StatusStrip2.AutoSize = False
        Me.StatusStrip2.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.lbl_totalPayments, Me.ToolStripStatusLabel8, Me.lbl_paymentsSumm, Me.ToolStripStatusLabel6, Me.lbl_creditSumm})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 235)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(877, 22)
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
        Me.ToolStripStatusLabel6.Visible = False
        '
        'lbl_creditSumm
        '
        Me.lbl_creditSumm.Name = "lbl_creditSumm"
        Me.lbl_creditSumm.Size = New System.Drawing.Size(13, 17)
        Me.lbl_creditSumm.Text = "0"
        Me.lbl_creditSumm.Visible = False
        '
        'dg_payments
        '
        Me.dg_payments.AllowUserToAddRows = False
        Me.dg_payments.AllowUserToDeleteRows = False
        Me.dg_payments.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_payments.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dg_payments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_payments.BackgroundColor = System.Drawing.Color.White
        Me.dg_payments.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_payments.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dg_payments.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_payments.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cPaymentId, Me.cPaymentDataTime, Me.cPaymentSumm, Me.cPaymentMethod, Me.cPaymentComment, Me.cPaymentUser})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_payments.DefaultCellStyle = DataGridViewCellStyle7
        Me.dg_payments.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_payments.Location = New System.Drawing.Point(3, 5)
        Me.dg_payments.Name = "dg_payments"
        Me.dg_payments.RowHeadersVisible = False
        Me.dg_payments.RowHeadersWidth = 20
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(2)
        Me.dg_payments.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dg_payments.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_payments.ShowCellErrors = False
        Me.dg_payments.ShowRowErrors = False
        Me.dg_payments.Size = New System.Drawing.Size(811, 227)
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
        DataGridViewCellStyle9.Format = "g"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.cPaymentDataTime.DefaultCellStyle = DataGridViewCellStyle9
        Me.cPaymentDataTime.HeaderText = "Дата/Время"
        Me.cPaymentDataTime.Name = "cPaymentDataTime"
        Me.cPaymentDataTime.Width = 120
        '
        'cPaymentSumm
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        Me.cPaymentSumm.DefaultCellStyle = DataGridViewCellStyle10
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
        Me.cPaymentComment.Visible = False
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
        Me.cmd_addPayment.Location = New System.Drawing.Point(822, 5)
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
        Me.cmd_editPayment.Location = New System.Drawing.Point(822, 65)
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
        Me.cmd_deletePayment.Location = New System.Drawing.Point(822, 125)
        Me.cmd_deletePayment.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_deletePayment.Name = "cmd_deletePayment"
        Me.cmd_deletePayment.Size = New System.Drawing.Size(50, 50)
        Me.cmd_deletePayment.TabIndex = 30
        Me.cmd_deletePayment.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel4.Controls.Add(Me.cmd_save)
        Me.Panel4.Controls.Add(Me.cmd_cancel)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 411)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(915, 100)
        Me.Panel4.TabIndex = 58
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
        Me.cmd_save.Location = New System.Drawing.Point(22, 16)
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
        Me.cmd_cancel.Location = New System.Drawing.Point(755, 46)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(141, 40)
        Me.cmd_cancel.TabIndex = 34
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'group_comment
        '
        Me.group_comment.Controls.Add(Me.txt_comment)
        Me.group_comment.Location = New System.Drawing.Point(600, 12)
        Me.group_comment.Name = "group_comment"
        Me.group_comment.Size = New System.Drawing.Size(288, 86)
        Me.group_comment.TabIndex = 64
        Me.group_comment.TabStop = False
        Me.group_comment.Text = "Комментарий"
        '
        'txt_comment
        '
        Me.txt_comment.Location = New System.Drawing.Point(6, 16)
        Me.txt_comment.Multiline = True
        Me.txt_comment.Name = "txt_comment"
        Me.txt_comment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_comment.Size = New System.Drawing.Size(265, 65)
        Me.txt_comment.TabIndex = 0
        '
        'cGoodId
        '
        Me.cGoodId.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.cGoodId.HeaderText = "GoodId"
        Me.cGoodId.Name = "cGoodId"
        Me.cGoodId.ReadOnly = True
        Me.cGoodId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cGoodId.Visible = False
        '
        'cIdFromOrder
        '
        Me.cIdFromOrder.HeaderText = "idFromOrders"
        Me.cIdFromOrder.Name = "cIdFromOrder"
        Me.cIdFromOrder.ReadOnly = True
        Me.cIdFromOrder.Visible = False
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
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cGoodName.DefaultCellStyle = DataGridViewCellStyle11
        Me.cGoodName.FillWeight = 450.0!
        Me.cGoodName.HeaderText = "Наименование"
        Me.cGoodName.Name = "cGoodName"
        Me.cGoodName.ReadOnly = True
        Me.cGoodName.Width = 280
        '
        'cGoodExt1
        '
        Me.cGoodExt1.HeaderText = "Column2"
        Me.cGoodExt1.Name = "cGoodExt1"
        Me.cGoodExt1.ReadOnly = True
        Me.cGoodExt1.Visible = False
        '
        'cGoodExt2
        '
        Me.cGoodExt2.HeaderText = "Column2"
        Me.cGoodExt2.Name = "cGoodExt2"
        Me.cGoodExt2.ReadOnly = True
        Me.cGoodExt2.Visible = False
        '
        'cGoodExt3
        '
        Me.cGoodExt3.HeaderText = "Column2"
        Me.cGoodExt3.Name = "cGoodExt3"
        Me.cGoodExt3.ReadOnly = True
        Me.cGoodExt3.Visible = False
        '
        'cGoodExt4
        '
        Me.cGoodExt4.HeaderText = "Column2"
        Me.cGoodExt4.Name = "cGoodExt4"
        Me.cGoodExt4.ReadOnly = True
        Me.cGoodExt4.Visible = False
        '
        'cGoodExt5
        '
        Me.cGoodExt5.HeaderText = "Column2"
        Me.cGoodExt5.Name = "cGoodExt5"
        Me.cGoodExt5.ReadOnly = True
        Me.cGoodExt5.Visible = False
        '
        'cGoodPrice
        '
        Me.cGoodPrice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.cGoodPrice.DefaultCellStyle = DataGridViewCellStyle12
        Me.cGoodPrice.HeaderText = "Цена"
        Me.cGoodPrice.Name = "cGoodPrice"
        Me.cGoodPrice.ReadOnly = True
        Me.cGoodPrice.Width = 80
        '
        'cGoodCount
        '
        Me.cGoodCount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N3"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.cGoodCount.DefaultCellStyle = DataGridViewCellStyle13
        Me.cGoodCount.HeaderText = "Кол-во"
        Me.cGoodCount.Name = "cGoodCount"
        Me.cGoodCount.ReadOnly = True
        Me.cGoodCount.Width = 60
        '
        'cGoodDiscount
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        Me.cGoodDiscount.DefaultCellStyle = DataGridViewCellStyle14
        Me.cGoodDiscount.HeaderText = "Скидка, %"
        Me.cGoodDiscount.Name = "cGoodDiscount"
        Me.cGoodDiscount.ReadOnly = True
        Me.cGoodDiscount.Width = 70
        '
        'cGoodSumm
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        Me.cGoodSumm.DefaultCellStyle = DataGridViewCellStyle15
        Me.cGoodSumm.HeaderText = "Сумма"
        Me.cGoodSumm.Name = "cGoodSumm"
        Me.cGoodSumm.ReadOnly = True
        '
        'cDigits
        '
        Me.cDigits.HeaderText = "Column2"
        Me.cDigits.Name = "cDigits"
        Me.cDigits.ReadOnly = True
        Me.cDigits.Visible = False
        '
        'cGoodType
        '
        Me.cGoodType.HeaderText = "Column2"
        Me.cGoodType.Name = "cGoodType"
        Me.cGoodType.ReadOnly = True
        Me.cGoodType.Visible = False
        '
        'cGoodStock
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cGoodStock.DefaultCellStyle = DataGridViewCellStyle18
        Me.cGoodStock.HeaderText = "Остаток"
        Me.cGoodStock.Name = "cGoodStock"
        Me.cGoodStock.ReadOnly = True
        Me.cGoodStock.Visible = False
        Me.cGoodStock.Width = 60
        '
        'cModId
        '
        Me.cModId.HeaderText = "modId"
        Me.cModId.Name = "cModId"
        Me.cModId.ReadOnly = True
        Me.cModId.Visible = False
        '
        'frm_orderCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(915, 511)
        Me.Controls.Add(Me.group_comment)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.group_options)
        Me.MinimumSize = New System.Drawing.Size(914, 550)
        Me.Name = "frm_orderCard"
        Me.Text = "Карточка заказа"
        Me.group_options.ResumeLayout(False)
        Me.group_options.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dg_goodsList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.panel_payments.ResumeLayout(False)
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        CType(Me.dg_payments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.group_comment.ResumeLayout(False)
        Me.group_comment.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents group_options As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_client As System.Windows.Forms.LinkLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_names As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_goods As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_summ As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmd_add As System.Windows.Forms.Button
    Friend WithEvents cmd_edit As System.Windows.Forms.Button
    Friend WithEvents cmd_delete As System.Windows.Forms.Button
    Friend WithEvents dg_goodsList As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents panel_payments As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_totalPayments As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel8 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_paymentsSumm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_creditSumm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dg_payments As System.Windows.Forms.DataGridView
    Friend WithEvents cmd_addPayment As System.Windows.Forms.Button
    Friend WithEvents cmd_editPayment As System.Windows.Forms.Button
    Friend WithEvents cmd_deletePayment As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmd_save As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents chk_actual As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents date_actual As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmo_status As System.Windows.Forms.ComboBox
    Friend WithEvents group_comment As System.Windows.Forms.GroupBox
    Friend WithEvents txt_comment As System.Windows.Forms.TextBox
    Friend WithEvents lbl_clientInfo As System.Windows.Forms.Label
    Friend WithEvents chk_reserved As System.Windows.Forms.CheckBox
    Friend WithEvents cPaymentId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPaymentDataTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPaymentSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPaymentMethod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPaymentComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPaymentUser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chk_savePrices As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_discount As System.Windows.Forms.Button
    Friend WithEvents cGoodId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cIdFromOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodCategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDigits As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodStock As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cModId As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
