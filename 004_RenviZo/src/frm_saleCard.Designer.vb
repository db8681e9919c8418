Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_saleCard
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_saleID = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_saleDateTime = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbl_client = New System.Windows.Forms.Label()
        Me.dg_saledGoods = New System.Windows.Forms.DataGridView()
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
        Me.dg_payments = New System.Windows.Forms.DataGridView()
        Me.cPayId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPayDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPaySumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPayMethod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPayComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPayUser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.panel_deposit = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbl_depositSum = New System.Windows.Forms.Label()
        Me.lbl_comment = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmd_print = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbl_payed = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbl_total = New System.Windows.Forms.Label()
        Me.lbl_user = New System.Windows.Forms.Label()
        Me.lbl_discount = New System.Windows.Forms.Label()
        Me.lbl_totalSummWithoutDiscount = New System.Windows.Forms.Label()
        Me.tab_goodParamets = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_names = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_goods = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.cmd_deletePayment = New System.Windows.Forms.Button()
        Me.cmd_addPayment = New System.Windows.Forms.Button()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_paymentsCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.StatusStrip3 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_returnsCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_returnedGoods = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel8 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_returnSumm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dg_returns = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cReturnGoodName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSaledGoodCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cReturnGoodCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.menu_print = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miPrintCashMemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.miPrintDocument = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbl_fiscalCheque = New System.Windows.Forms.Label()
        CType(Me.dg_saledGoods, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg_payments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.panel_deposit.SuspendLayout()
        Me.tab_goodParamets.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.StatusStrip3.SuspendLayout()
        CType(Me.dg_returns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menu_print.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 16)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Продажа №"
        '
        'lbl_saleID
        '
        Me.lbl_saleID.AutoSize = True
        Me.lbl_saleID.Location = New System.Drawing.Point(114, 16)
        Me.lbl_saleID.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbl_saleID.Name = "lbl_saleID"
        Me.lbl_saleID.Size = New System.Drawing.Size(13, 13)
        Me.lbl_saleID.TabIndex = 0
        Me.lbl_saleID.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 34)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Дата, время"
        '
        'lbl_saleDateTime
        '
        Me.lbl_saleDateTime.AutoSize = True
        Me.lbl_saleDateTime.Location = New System.Drawing.Point(114, 34)
        Me.lbl_saleDateTime.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbl_saleDateTime.Name = "lbl_saleDateTime"
        Me.lbl_saleDateTime.Size = New System.Drawing.Size(10, 13)
        Me.lbl_saleDateTime.TabIndex = 0
        Me.lbl_saleDateTime.Text = "-"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 52)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Покупатель"
        '
        'lbl_client
        '
        Me.lbl_client.AutoSize = True
        Me.lbl_client.Location = New System.Drawing.Point(114, 52)
        Me.lbl_client.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbl_client.Name = "lbl_client"
        Me.lbl_client.Size = New System.Drawing.Size(10, 13)
        Me.lbl_client.TabIndex = 0
        Me.lbl_client.Text = "-"
        '
        'dg_saledGoods
        '
        Me.dg_saledGoods.AllowUserToAddRows = False
        Me.dg_saledGoods.AllowUserToDeleteRows = False
        Me.dg_saledGoods.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_saledGoods.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg_saledGoods.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_saledGoods.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_saledGoods.BackgroundColor = System.Drawing.Color.White
        Me.dg_saledGoods.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_saledGoods.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dg_saledGoods.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_saledGoods.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cGoodId, Me.cGoodBarcode, Me.cGoodCategory, Me.cGoodName, Me.cGoodExt1, Me.cGoodExt2, Me.cGoodExt3, Me.cGoodExt4, Me.cGoodExt5, Me.cGoodPriceC, Me.cGoodPrice, Me.cGoodCount, Me.cGoodDiscount, Me.cGoodSumm, Me.cGoodType, Me.cDigits, Me.cComment})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_saledGoods.DefaultCellStyle = DataGridViewCellStyle2
        Me.dg_saledGoods.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_saledGoods.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_saledGoods.Location = New System.Drawing.Point(6, 6)
        Me.dg_saledGoods.Name = "dg_saledGoods"
        Me.dg_saledGoods.ReadOnly = True
        Me.dg_saledGoods.RowHeadersVisible = False
        Me.dg_saledGoods.RowHeadersWidth = 20
        Me.dg_saledGoods.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_saledGoods.ShowCellErrors = False
        Me.dg_saledGoods.ShowRowErrors = False
        Me.dg_saledGoods.Size = New System.Drawing.Size(824, 245)
        Me.dg_saledGoods.TabIndex = 20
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
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cGoodName.DefaultCellStyle = DataGridViewCellStyle3
        Me.cGoodName.FillWeight = 450.0!
        Me.cGoodName.HeaderText = "Наименование"
        Me.cGoodName.Name = "cGoodName"
        Me.cGoodName.ReadOnly = True
        Me.cGoodName.Width = 200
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
        Me.cGoodExt4.ReadOnly = True
        Me.cGoodExt4.Visible = False
        '
        'cGoodExt5
        '
        Me.cGoodExt5.HeaderText = "Column1"
        Me.cGoodExt5.Name = "cGoodExt5"
        Me.cGoodExt5.ReadOnly = True
        Me.cGoodExt5.Visible = False
        '
        'cGoodPriceC
        '
        Me.cGoodPriceC.HeaderText = "Column1"
        Me.cGoodPriceC.Name = "cGoodPriceC"
        Me.cGoodPriceC.ReadOnly = True
        Me.cGoodPriceC.Visible = False
        '
        'cGoodPrice
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.cGoodPrice.DefaultCellStyle = DataGridViewCellStyle4
        Me.cGoodPrice.HeaderText = "Цена"
        Me.cGoodPrice.Name = "cGoodPrice"
        Me.cGoodPrice.ReadOnly = True
        Me.cGoodPrice.Width = 70
        '
        'cGoodCount
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "0.###"
        Me.cGoodCount.DefaultCellStyle = DataGridViewCellStyle5
        Me.cGoodCount.HeaderText = "Кол-во"
        Me.cGoodCount.Name = "cGoodCount"
        Me.cGoodCount.ReadOnly = True
        Me.cGoodCount.Width = 50
        '
        'cGoodDiscount
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "# ##0.##"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.cGoodDiscount.DefaultCellStyle = DataGridViewCellStyle6
        Me.cGoodDiscount.HeaderText = "Скидка, %"
        Me.cGoodDiscount.Name = "cGoodDiscount"
        Me.cGoodDiscount.ReadOnly = True
        Me.cGoodDiscount.Width = 50
        '
        'cGoodSumm
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.cGoodSumm.DefaultCellStyle = DataGridViewCellStyle7
        Me.cGoodSumm.HeaderText = "Сумма"
        Me.cGoodSumm.Name = "cGoodSumm"
        Me.cGoodSumm.ReadOnly = True
        Me.cGoodSumm.Width = 70
        '
        'cGoodType
        '
        Me.cGoodType.HeaderText = "Тип товара"
        Me.cGoodType.Name = "cGoodType"
        Me.cGoodType.ReadOnly = True
        Me.cGoodType.Visible = False
        '
        'cDigits
        '
        Me.cDigits.HeaderText = "digits"
        Me.cDigits.Name = "cDigits"
        Me.cDigits.ReadOnly = True
        Me.cDigits.Visible = False
        '
        'cComment
        '
        Me.cComment.HeaderText = "Комментарий"
        Me.cComment.Name = "cComment"
        Me.cComment.ReadOnly = True
        '
        'dg_payments
        '
        Me.dg_payments.AllowUserToAddRows = False
        Me.dg_payments.AllowUserToDeleteRows = False
        Me.dg_payments.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_payments.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dg_payments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_payments.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_payments.BackgroundColor = System.Drawing.Color.White
        Me.dg_payments.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_payments.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dg_payments.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_payments.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cPayId, Me.cPayDateTime, Me.cPaySumm, Me.cPayMethod, Me.cPayComment, Me.cPayUser})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_payments.DefaultCellStyle = DataGridViewCellStyle10
        Me.dg_payments.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_payments.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_payments.Location = New System.Drawing.Point(6, 6)
        Me.dg_payments.Name = "dg_payments"
        Me.dg_payments.ReadOnly = True
        Me.dg_payments.RowHeadersVisible = False
        Me.dg_payments.RowHeadersWidth = 20
        Me.dg_payments.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_payments.ShowCellErrors = False
        Me.dg_payments.ShowRowErrors = False
        Me.dg_payments.Size = New System.Drawing.Size(764, 244)
        Me.dg_payments.TabIndex = 20
        '
        'cPayId
        '
        Me.cPayId.HeaderText = "id"
        Me.cPayId.Name = "cPayId"
        Me.cPayId.ReadOnly = True
        Me.cPayId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cPayId.Visible = False
        '
        'cPayDateTime
        '
        DataGridViewCellStyle14.Format = "g"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.cPayDateTime.DefaultCellStyle = DataGridViewCellStyle14
        Me.cPayDateTime.HeaderText = "Дата\время"
        Me.cPayDateTime.Name = "cPayDateTime"
        Me.cPayDateTime.ReadOnly = True
        Me.cPayDateTime.Width = 150
        '
        'cPaySumm
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.cPaySumm.DefaultCellStyle = DataGridViewCellStyle15
        Me.cPaySumm.HeaderText = "Сумма"
        Me.cPaySumm.Name = "cPaySumm"
        Me.cPaySumm.ReadOnly = True
        Me.cPaySumm.Width = 70
        '
        'cPayMethod
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.cPayMethod.DefaultCellStyle = DataGridViewCellStyle16
        Me.cPayMethod.HeaderText = "Способ оплаты"
        Me.cPayMethod.Name = "cPayMethod"
        Me.cPayMethod.ReadOnly = True
        '
        'cPayComment
        '
        Me.cPayComment.HeaderText = "Комментарий"
        Me.cPayComment.Name = "cPayComment"
        Me.cPayComment.ReadOnly = True
        Me.cPayComment.Width = 200
        '
        'cPayUser
        '
        Me.cPayUser.HeaderText = "Подпись"
        Me.cPayUser.Name = "cPayUser"
        Me.cPayUser.ReadOnly = True
        Me.cPayUser.Width = 120
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.lbl_fiscalCheque)
        Me.GroupBox3.Controls.Add(Me.panel_deposit)
        Me.GroupBox3.Controls.Add(Me.lbl_comment)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.cmd_print)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.lbl_payed)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.lbl_total)
        Me.GroupBox3.Controls.Add(Me.lbl_user)
        Me.GroupBox3.Controls.Add(Me.lbl_discount)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.lbl_totalSummWithoutDiscount)
        Me.GroupBox3.Controls.Add(Me.lbl_client)
        Me.GroupBox3.Controls.Add(Me.lbl_saleID)
        Me.GroupBox3.Controls.Add(Me.lbl_saleDateTime)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(844, 114)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Информация"
        '
        'panel_deposit
        '
        Me.panel_deposit.Controls.Add(Me.Label9)
        Me.panel_deposit.Controls.Add(Me.lbl_depositSum)
        Me.panel_deposit.Location = New System.Drawing.Point(382, 85)
        Me.panel_deposit.Name = "panel_deposit"
        Me.panel_deposit.Size = New System.Drawing.Size(247, 23)
        Me.panel_deposit.TabIndex = 39
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 3)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Начислено баллов"
        '
        'lbl_depositSum
        '
        Me.lbl_depositSum.AutoSize = True
        Me.lbl_depositSum.Location = New System.Drawing.Point(128, 3)
        Me.lbl_depositSum.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbl_depositSum.Name = "lbl_depositSum"
        Me.lbl_depositSum.Size = New System.Drawing.Size(13, 13)
        Me.lbl_depositSum.TabIndex = 0
        Me.lbl_depositSum.Text = "0"
        '
        'lbl_comment
        '
        Me.lbl_comment.AutoSize = True
        Me.lbl_comment.Location = New System.Drawing.Point(114, 88)
        Me.lbl_comment.Name = "lbl_comment"
        Me.lbl_comment.Size = New System.Drawing.Size(10, 13)
        Me.lbl_comment.TabIndex = 38
        Me.lbl_comment.Text = "-"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 88)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Комментарий"
        '
        'cmd_print
        '
        Me.cmd_print.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_print.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_print.BackgroundImage = Global.My.Resources.Resources.ic_local_print_shop_black_48dp
        Me.cmd_print.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_print.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_print.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_print.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_print.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_print.Location = New System.Drawing.Point(786, 15)
        Me.cmd_print.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_print.Name = "cmd_print"
        Me.cmd_print.Size = New System.Drawing.Size(50, 50)
        Me.cmd_print.TabIndex = 36
        Me.cmd_print.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(392, 70)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Оплачено"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(392, 52)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Итого"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(392, 34)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Скидка по чеку"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(392, 16)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Сумма без скидки"
        '
        'lbl_payed
        '
        Me.lbl_payed.AutoSize = True
        Me.lbl_payed.Location = New System.Drawing.Point(509, 70)
        Me.lbl_payed.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbl_payed.Name = "lbl_payed"
        Me.lbl_payed.Size = New System.Drawing.Size(13, 13)
        Me.lbl_payed.TabIndex = 0
        Me.lbl_payed.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 70)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Продавец"
        '
        'lbl_total
        '
        Me.lbl_total.AutoSize = True
        Me.lbl_total.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_total.Location = New System.Drawing.Point(509, 52)
        Me.lbl_total.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbl_total.Name = "lbl_total"
        Me.lbl_total.Size = New System.Drawing.Size(14, 13)
        Me.lbl_total.TabIndex = 0
        Me.lbl_total.Text = "0"
        '
        'lbl_user
        '
        Me.lbl_user.AutoSize = True
        Me.lbl_user.Location = New System.Drawing.Point(114, 70)
        Me.lbl_user.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbl_user.Name = "lbl_user"
        Me.lbl_user.Size = New System.Drawing.Size(10, 13)
        Me.lbl_user.TabIndex = 0
        Me.lbl_user.Text = "-"
        '
        'lbl_discount
        '
        Me.lbl_discount.AutoSize = True
        Me.lbl_discount.Location = New System.Drawing.Point(509, 34)
        Me.lbl_discount.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbl_discount.Name = "lbl_discount"
        Me.lbl_discount.Size = New System.Drawing.Size(13, 13)
        Me.lbl_discount.TabIndex = 0
        Me.lbl_discount.Text = "0"
        '
        'lbl_totalSummWithoutDiscount
        '
        Me.lbl_totalSummWithoutDiscount.AutoSize = True
        Me.lbl_totalSummWithoutDiscount.Location = New System.Drawing.Point(509, 16)
        Me.lbl_totalSummWithoutDiscount.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbl_totalSummWithoutDiscount.Name = "lbl_totalSummWithoutDiscount"
        Me.lbl_totalSummWithoutDiscount.Size = New System.Drawing.Size(13, 13)
        Me.lbl_totalSummWithoutDiscount.TabIndex = 0
        Me.lbl_totalSummWithoutDiscount.Text = "0"
        '
        'tab_goodParamets
        '
        Me.tab_goodParamets.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tab_goodParamets.Controls.Add(Me.TabPage1)
        Me.tab_goodParamets.Controls.Add(Me.TabPage2)
        Me.tab_goodParamets.Controls.Add(Me.TabPage3)
        Me.tab_goodParamets.ItemSize = New System.Drawing.Size(119, 30)
        Me.tab_goodParamets.Location = New System.Drawing.Point(12, 132)
        Me.tab_goodParamets.Name = "tab_goodParamets"
        Me.tab_goodParamets.Padding = New System.Drawing.Point(10, 3)
        Me.tab_goodParamets.SelectedIndex = 0
        Me.tab_goodParamets.Size = New System.Drawing.Size(844, 317)
        Me.tab_goodParamets.TabIndex = 39
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.StatusStrip1)
        Me.TabPage1.Controls.Add(Me.dg_saledGoods)
        Me.TabPage1.Location = New System.Drawing.Point(4, 34)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(836, 279)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Список товаров"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.White
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lbl_names, Me.ToolStripStatusLabel3, Me.lbl_goods})
        Me.StatusStrip1.Location = New System.Drawing.Point(3, 254)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(830, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 21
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
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.cmd_deletePayment)
        Me.TabPage2.Controls.Add(Me.cmd_addPayment)
        Me.TabPage2.Controls.Add(Me.StatusStrip2)
        Me.TabPage2.Controls.Add(Me.dg_payments)
        Me.TabPage2.Location = New System.Drawing.Point(4, 34)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(836, 279)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Платежи"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cmd_deletePayment
        '
        Me.cmd_deletePayment.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_deletePayment.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_deletePayment.BackgroundImage = Global.My.Resources.Resources.ic_delete_black_48dp
        Me.cmd_deletePayment.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_deletePayment.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_deletePayment.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_deletePayment.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_deletePayment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_deletePayment.Location = New System.Drawing.Point(778, 68)
        Me.cmd_deletePayment.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_deletePayment.Name = "cmd_deletePayment"
        Me.cmd_deletePayment.Size = New System.Drawing.Size(50, 50)
        Me.cmd_deletePayment.TabIndex = 25
        Me.cmd_deletePayment.UseVisualStyleBackColor = False
        '
        'cmd_addPayment
        '
        Me.cmd_addPayment.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_addPayment.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_addPayment.BackgroundImage = Global.My.Resources.Resources.ic_add_black_48dp
        Me.cmd_addPayment.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_addPayment.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_addPayment.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_addPayment.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_addPayment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_addPayment.Location = New System.Drawing.Point(778, 8)
        Me.cmd_addPayment.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_addPayment.Name = "cmd_addPayment"
        Me.cmd_addPayment.Size = New System.Drawing.Size(50, 50)
        Me.cmd_addPayment.TabIndex = 26
        Me.cmd_addPayment.UseVisualStyleBackColor = False
        '
        'StatusStrip2
        '
        Me.StatusStrip2.BackColor = System.Drawing.Color.White
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.lbl_paymentsCount})
        Me.StatusStrip2.Location = New System.Drawing.Point(3, 254)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(830, 22)
        Me.StatusStrip2.SizingGrip = False
        Me.StatusStrip2.TabIndex = 21
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel2.Text = "Платежей: "
        '
        'lbl_paymentsCount
        '
        Me.lbl_paymentsCount.Name = "lbl_paymentsCount"
        Me.lbl_paymentsCount.Size = New System.Drawing.Size(13, 17)
        Me.lbl_paymentsCount.Text = "0"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.StatusStrip3)
        Me.TabPage3.Controls.Add(Me.dg_returns)
        Me.TabPage3.Location = New System.Drawing.Point(4, 34)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(836, 279)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Возвраты"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'StatusStrip3
        '
        Me.StatusStrip3.BackColor = System.Drawing.Color.White
        Me.StatusStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel4, Me.lbl_returnsCount, Me.ToolStripStatusLabel6, Me.lbl_returnedGoods, Me.ToolStripStatusLabel8, Me.lbl_returnSumm})
        Me.StatusStrip3.Location = New System.Drawing.Point(3, 254)
        Me.StatusStrip3.Name = "StatusStrip3"
        Me.StatusStrip3.Size = New System.Drawing.Size(830, 22)
        Me.StatusStrip3.SizingGrip = False
        Me.StatusStrip3.TabIndex = 22
        Me.StatusStrip3.Text = "StatusStrip3"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(69, 17)
        Me.ToolStripStatusLabel4.Text = "Возвратов: "
        '
        'lbl_returnsCount
        '
        Me.lbl_returnsCount.Name = "lbl_returnsCount"
        Me.lbl_returnsCount.Size = New System.Drawing.Size(13, 17)
        Me.lbl_returnsCount.Text = "0"
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel6.Text = " | Товаров: "
        '
        'lbl_returnedGoods
        '
        Me.lbl_returnedGoods.Name = "lbl_returnedGoods"
        Me.lbl_returnedGoods.Size = New System.Drawing.Size(13, 17)
        Me.lbl_returnedGoods.Text = "0"
        '
        'ToolStripStatusLabel8
        '
        Me.ToolStripStatusLabel8.Name = "ToolStripStatusLabel8"
        Me.ToolStripStatusLabel8.Size = New System.Drawing.Size(76, 17)
        Me.ToolStripStatusLabel8.Text = " | На сумму: "
        Me.ToolStripStatusLabel8.Visible = False
        '
        'lbl_returnSumm
        '
        Me.lbl_returnSumm.Name = "lbl_returnSumm"
        Me.lbl_returnSumm.Size = New System.Drawing.Size(13, 17)
        Me.lbl_returnSumm.Text = "0"
        Me.lbl_returnSumm.Visible = False
        '
        'dg_returns
        '
        Me.dg_returns.AllowUserToAddRows = False
        Me.dg_returns.AllowUserToDeleteRows = False
        Me.dg_returns.AllowUserToResizeRows = False
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_returns.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle20
        Me.dg_returns.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_returns.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_returns.BackgroundColor = System.Drawing.Color.White
        Me.dg_returns.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_returns.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dg_returns.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_returns.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.cReturnGoodName, Me.cSaledGoodCount, Me.cReturnGoodCount, Me.DataGridViewTextBoxColumn6})
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle19.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_returns.DefaultCellStyle = DataGridViewCellStyle19
        Me.dg_returns.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_returns.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_returns.Location = New System.Drawing.Point(6, 6)
        Me.dg_returns.Name = "dg_returns"
        Me.dg_returns.ReadOnly = True
        Me.dg_returns.RowHeadersVisible = False
        Me.dg_returns.RowHeadersWidth = 20
        Me.dg_returns.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_returns.ShowCellErrors = False
        Me.dg_returns.ShowRowErrors = False
        Me.dg_returns.Size = New System.Drawing.Size(824, 247)
        Me.dg_returns.TabIndex = 21
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "id"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle18.Format = "g"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn2.HeaderText = "Дата\время"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 150
        '
        'cReturnGoodName
        '
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cReturnGoodName.DefaultCellStyle = DataGridViewCellStyle11
        Me.cReturnGoodName.HeaderText = "Наименование"
        Me.cReturnGoodName.Name = "cReturnGoodName"
        Me.cReturnGoodName.ReadOnly = True
        Me.cReturnGoodName.Width = 300
        '
        'cSaledGoodCount
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "0.####"
        Me.cSaledGoodCount.DefaultCellStyle = DataGridViewCellStyle12
        Me.cSaledGoodCount.HeaderText = "Продано"
        Me.cSaledGoodCount.Name = "cSaledGoodCount"
        Me.cSaledGoodCount.ReadOnly = True
        '
        'cReturnGoodCount
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "0.####"
        Me.cReturnGoodCount.DefaultCellStyle = DataGridViewCellStyle21
        Me.cReturnGoodCount.HeaderText = "Возвращено"
        Me.cReturnGoodCount.Name = "cReturnGoodCount"
        Me.cReturnGoodCount.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Подпись"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 120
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
        'lbl_fiscalCheque
        '
        Me.lbl_fiscalCheque.Location = New System.Drawing.Point(631, 85)
        Me.lbl_fiscalCheque.Name = "lbl_fiscalCheque"
        Me.lbl_fiscalCheque.Size = New System.Drawing.Size(209, 23)
        Me.lbl_fiscalCheque.TabIndex = 40
        Me.lbl_fiscalCheque.Text = "Нефискальная продажа"
        Me.lbl_fiscalCheque.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frm_saleCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(868, 461)
        Me.Controls.Add(Me.tab_goodParamets)
        Me.Controls.Add(Me.GroupBox3)
        Me.MinimumSize = New System.Drawing.Size(880, 500)
        Me.Name = "frm_saleCard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Информация о продаже"
        CType(Me.dg_saledGoods, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg_payments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.panel_deposit.ResumeLayout(False)
        Me.panel_deposit.PerformLayout()
        Me.tab_goodParamets.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.StatusStrip3.ResumeLayout(False)
        Me.StatusStrip3.PerformLayout()
        CType(Me.dg_returns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menu_print.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_saleID As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_saleDateTime As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbl_client As System.Windows.Forms.Label
    Friend WithEvents dg_saledGoods As System.Windows.Forms.DataGridView
    Friend WithEvents dg_payments As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents tab_goodParamets As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbl_user As System.Windows.Forms.Label
    Friend WithEvents lbl_discount As System.Windows.Forms.Label
    Friend WithEvents lbl_totalSummWithoutDiscount As System.Windows.Forms.Label
    Friend WithEvents lbl_names As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_goods As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbl_payed As System.Windows.Forms.Label
    Friend WithEvents lbl_total As System.Windows.Forms.Label
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_paymentsCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dg_returns As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip3 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_returnsCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_returnedGoods As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel8 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_returnSumm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cReturnGoodName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSaledGoodCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cReturnGoodCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmd_print As Button
    Friend WithEvents menu_print As ContextMenuStrip
    Friend WithEvents miPrintCashMemo As ToolStripMenuItem
    Friend WithEvents miPrintDocument As ToolStripMenuItem
    Friend WithEvents cGoodId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodCategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodPriceC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDigits As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cComment As DataGridViewTextBoxColumn
    Friend WithEvents lbl_comment As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cmd_deletePayment As Button
    Friend WithEvents cmd_addPayment As Button
    Friend WithEvents cPayId As DataGridViewTextBoxColumn
    Friend WithEvents cPayDateTime As DataGridViewTextBoxColumn
    Friend WithEvents cPaySumm As DataGridViewTextBoxColumn
    Friend WithEvents cPayMethod As DataGridViewTextBoxColumn
    Friend WithEvents cPayComment As DataGridViewTextBoxColumn
    Friend WithEvents cPayUser As DataGridViewTextBoxColumn
    Friend WithEvents panel_deposit As System.Windows.Forms.Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents lbl_depositSum As Label
    Friend WithEvents lbl_fiscalCheque As Label
End Class
End Namespace
