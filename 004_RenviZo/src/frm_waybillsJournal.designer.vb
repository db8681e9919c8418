Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_waybillsJournal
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg_waybillsList = New System.Windows.Forms.DataGridView()
        Me.cWaybillId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cWaybillNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSupplier = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodsCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPayedSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCredit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cInWay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmd_menu = New System.Windows.Forms.Button()
        Me.cmd_delete = New System.Windows.Forms.Button()
        Me.cmd_edit = New System.Windows.Forms.Button()
        Me.cmd_add = New System.Windows.Forms.Button()
        Me.cmd_print = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_wayBills = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_goods = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_summText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_summ = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_payText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_paySumm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_creditText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_creditSumm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.print_menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miPrintDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.miPrintPriceTags = New System.Windows.Forms.ToolStripMenuItem()
        Me.miPrintLabels = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.group_filter = New System.Windows.Forms.GroupBox()
        Me.txt_search = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_supplier = New System.Windows.Forms.Button()
        Me.date_1 = New System.Windows.Forms.DateTimePicker()
        Me.date_2 = New System.Windows.Forms.DateTimePicker()
        Me.cmd_search = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СохранитьВExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ext_menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ГрупповоеРедактированиеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СоздатьПеремеещениеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.miWaybillToSale = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lbl_loading = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.dg_waybillsList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.print_menu.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.group_filter.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ext_menu.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg_waybillsList
        '
        Me.dg_waybillsList.AllowUserToAddRows = False
        Me.dg_waybillsList.AllowUserToDeleteRows = False
        Me.dg_waybillsList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_waybillsList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg_waybillsList.BackgroundColor = System.Drawing.Color.White
        Me.dg_waybillsList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_waybillsList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dg_waybillsList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_waybillsList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cWaybillId, Me.cDateTime, Me.cWaybillNumber, Me.cSupplier, Me.cGoodsCount, Me.cSumm, Me.cPayedSumm, Me.cCredit, Me.cComment, Me.cUserName, Me.cInWay})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_waybillsList.DefaultCellStyle = DataGridViewCellStyle2
        Me.dg_waybillsList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_waybillsList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_waybillsList.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_waybillsList.Location = New System.Drawing.Point(0, 0)
        Me.dg_waybillsList.Name = "dg_waybillsList"
        Me.dg_waybillsList.ReadOnly = True
        Me.dg_waybillsList.RowHeadersVisible = False
        Me.dg_waybillsList.RowHeadersWidth = 20
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(2)
        Me.dg_waybillsList.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dg_waybillsList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_waybillsList.ShowCellErrors = False
        Me.dg_waybillsList.ShowRowErrors = False
        Me.dg_waybillsList.Size = New System.Drawing.Size(817, 419)
        Me.dg_waybillsList.TabIndex = 52
        '
        'cWaybillId
        '
        Me.cWaybillId.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.cWaybillId.HeaderText = "id"
        Me.cWaybillId.Name = "cWaybillId"
        Me.cWaybillId.ReadOnly = True
        Me.cWaybillId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cWaybillId.Visible = False
        '
        'cDateTime
        '
        Me.cDateTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.cDateTime.HeaderText = "Дата"
        Me.cDateTime.Name = "cDateTime"
        Me.cDateTime.ReadOnly = True
        Me.cDateTime.Width = 130
        '
        'cWaybillNumber
        '
        Me.cWaybillNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.cWaybillNumber.HeaderText = "№ накладной"
        Me.cWaybillNumber.Name = "cWaybillNumber"
        Me.cWaybillNumber.ReadOnly = True
        Me.cWaybillNumber.Width = 150
        '
        'cSupplier
        '
        Me.cSupplier.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cSupplier.DefaultCellStyle = DataGridViewCellStyle7
        Me.cSupplier.FillWeight = 450.0!
        Me.cSupplier.HeaderText = "Поставщик"
        Me.cSupplier.Name = "cSupplier"
        Me.cSupplier.ReadOnly = True
        Me.cSupplier.Width = 200
        '
        'cGoodsCount
        '
        Me.cGoodsCount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N3"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.cGoodsCount.DefaultCellStyle = DataGridViewCellStyle8
        Me.cGoodsCount.HeaderText = "Товаров"
        Me.cGoodsCount.Name = "cGoodsCount"
        Me.cGoodsCount.ReadOnly = True
        Me.cGoodsCount.Width = 80
        '
        'cSumm
        '
        Me.cSumm.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.cSumm.DefaultCellStyle = DataGridViewCellStyle10
        Me.cSumm.HeaderText = "Сумма"
        Me.cSumm.Name = "cSumm"
        Me.cSumm.ReadOnly = True
        Me.cSumm.Width = 120
        '
        'cPayedSumm
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.cPayedSumm.DefaultCellStyle = DataGridViewCellStyle11
        Me.cPayedSumm.HeaderText = "Оплачено"
        Me.cPayedSumm.Name = "cPayedSumm"
        Me.cPayedSumm.ReadOnly = True
        '
        'cCredit
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.cCredit.DefaultCellStyle = DataGridViewCellStyle13
        Me.cCredit.HeaderText = "Задолженность"
        Me.cCredit.Name = "cCredit"
        Me.cCredit.ReadOnly = True
        '
        'cComment
        '
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cComment.DefaultCellStyle = DataGridViewCellStyle14
        Me.cComment.HeaderText = "Комментарий"
        Me.cComment.Name = "cComment"
        Me.cComment.ReadOnly = True
        Me.cComment.Visible = False
        '
        'cUserName
        '
        Me.cUserName.HeaderText = "Пользователь"
        Me.cUserName.Name = "cUserName"
        Me.cUserName.ReadOnly = True
        '
        'cInWay
        '
        Me.cInWay.HeaderText = "В пути"
        Me.cInWay.Name = "cInWay"
        Me.cInWay.ReadOnly = True
        Me.cInWay.Visible = False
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
        Me.cmd_menu.Location = New System.Drawing.Point(837, 335)
        Me.cmd_menu.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_menu.Name = "cmd_menu"
        Me.cmd_menu.Size = New System.Drawing.Size(50, 50)
        Me.cmd_menu.TabIndex = 53
        Me.cmd_menu.UseVisualStyleBackColor = False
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
        Me.cmd_delete.Location = New System.Drawing.Point(837, 275)
        Me.cmd_delete.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_delete.Name = "cmd_delete"
        Me.cmd_delete.Size = New System.Drawing.Size(50, 50)
        Me.cmd_delete.TabIndex = 54
        Me.cmd_delete.UseVisualStyleBackColor = False
        '
        'cmd_edit
        '
        Me.cmd_edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_edit.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_edit.BackgroundImage = My.Resources.Resources.ic_edit_black_48dp
        Me.cmd_edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_edit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_edit.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_edit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_edit.Location = New System.Drawing.Point(837, 155)
        Me.cmd_edit.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_edit.Name = "cmd_edit"
        Me.cmd_edit.Size = New System.Drawing.Size(50, 50)
        Me.cmd_edit.TabIndex = 55
        Me.cmd_edit.UseVisualStyleBackColor = False
        '
        'cmd_add
        '
        Me.cmd_add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_add.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_add.BackgroundImage = My.Resources.Resources.ic_add_black_48dp
        Me.cmd_add.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_add.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_add.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_add.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_add.Location = New System.Drawing.Point(837, 95)
        Me.cmd_add.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_add.Name = "cmd_add"
        Me.cmd_add.Size = New System.Drawing.Size(50, 50)
        Me.cmd_add.TabIndex = 56
        Me.cmd_add.UseVisualStyleBackColor = False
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
        Me.cmd_print.Location = New System.Drawing.Point(837, 215)
        Me.cmd_print.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_print.Name = "cmd_print"
        Me.cmd_print.Size = New System.Drawing.Size(50, 50)
        Me.cmd_print.TabIndex = 63
        Me.cmd_print.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lbl_wayBills, Me.ToolStripStatusLabel2, Me.lbl_goods, Me.lbl_summText, Me.lbl_summ, Me.lbl_payText, Me.lbl_paySumm, Me.lbl_creditText, Me.lbl_creditSumm, Me.ToolStripProgressBar1, Me.lbl_loading})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 521)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(894, 22)
        Me.StatusStrip1.TabIndex = 64
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(87, 17)
        Me.ToolStripStatusLabel1.Text = "Поступлений: "
        '
        'lbl_wayBills
        '
        Me.lbl_wayBills.Name = "lbl_wayBills"
        Me.lbl_wayBills.Size = New System.Drawing.Size(13, 17)
        Me.lbl_wayBills.Text = "0"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel2.Text = " | Товаров: "
        '
        'lbl_goods
        '
        Me.lbl_goods.Name = "lbl_goods"
        Me.lbl_goods.Size = New System.Drawing.Size(13, 17)
        Me.lbl_goods.Text = "0"
        '
        'lbl_summText
        '
        Me.lbl_summText.Name = "lbl_summText"
        Me.lbl_summText.Size = New System.Drawing.Size(76, 17)
        Me.lbl_summText.Text = " | На сумму: "
        '
        'lbl_summ
        '
        Me.lbl_summ.Name = "lbl_summ"
        Me.lbl_summ.Size = New System.Drawing.Size(13, 17)
        Me.lbl_summ.Text = "0"
        '
        'lbl_payText
        '
        Me.lbl_payText.Name = "lbl_payText"
        Me.lbl_payText.Size = New System.Drawing.Size(78, 17)
        Me.lbl_payText.Text = " | Оплачено: "
        '
        'lbl_paySumm
        '
        Me.lbl_paySumm.Name = "lbl_paySumm"
        Me.lbl_paySumm.Size = New System.Drawing.Size(13, 17)
        Me.lbl_paySumm.Text = "0"
        '
        'lbl_creditText
        '
        Me.lbl_creditText.Name = "lbl_creditText"
        Me.lbl_creditText.Size = New System.Drawing.Size(108, 17)
        Me.lbl_creditText.Text = " | Задолженность: "
        '
        'lbl_creditSumm
        '
        Me.lbl_creditSumm.Name = "lbl_creditSumm"
        Me.lbl_creditSumm.Size = New System.Drawing.Size(13, 17)
        Me.lbl_creditSumm.Text = "0"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        '
        'print_menu
        '
        Me.print_menu.Font = New System.Drawing.Font("Segoe UI", 20.0!)
        Me.print_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miPrintDoc, Me.miPrintPriceTags, Me.miPrintLabels})
        Me.print_menu.Name = "menu_goods"
        Me.print_menu.Size = New System.Drawing.Size(228, 130)
        '
        'miPrintDoc
        '
        Me.miPrintDoc.Name = "miPrintDoc"
        Me.miPrintDoc.Size = New System.Drawing.Size(227, 42)
        Me.miPrintDoc.Text = "Накладная"
        '
        'miPrintPriceTags
        '
        Me.miPrintPriceTags.Name = "miPrintPriceTags"
        Me.miPrintPriceTags.Size = New System.Drawing.Size(227, 42)
        Me.miPrintPriceTags.Text = "Ценники"
        '
        'miPrintLabels
        '
        Me.miPrintLabels.Name = "miPrintLabels"
        Me.miPrintLabels.Size = New System.Drawing.Size(227, 42)
        Me.miPrintLabels.Text = "Этикетки"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 27)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.group_filter)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dg_waybillsList)
        Me.SplitContainer1.Size = New System.Drawing.Size(817, 487)
        Me.SplitContainer1.SplitterDistance = 64
        Me.SplitContainer1.TabIndex = 65
        '
        'group_filter
        '
        Me.group_filter.Controls.Add(Me.txt_search)
        Me.group_filter.Controls.Add(Me.Label1)
        Me.group_filter.Controls.Add(Me.cmd_supplier)
        Me.group_filter.Controls.Add(Me.date_1)
        Me.group_filter.Controls.Add(Me.date_2)
        Me.group_filter.Location = New System.Drawing.Point(3, 3)
        Me.group_filter.Name = "group_filter"
        Me.group_filter.Size = New System.Drawing.Size(687, 55)
        Me.group_filter.TabIndex = 6
        Me.group_filter.TabStop = False
        Me.group_filter.Text = "Фильтр"
        '
        'txt_search
        '
        Me.txt_search.Location = New System.Drawing.Point(347, 19)
        Me.txt_search.Name = "txt_search"
        Me.txt_search.Size = New System.Drawing.Size(100, 20)
        Me.txt_search.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(323, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "№"
        '
        'cmd_supplier
        '
        Me.cmd_supplier.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_supplier.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_supplier.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_supplier.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_supplier.Location = New System.Drawing.Point(490, 15)
        Me.cmd_supplier.Name = "cmd_supplier"
        Me.cmd_supplier.Size = New System.Drawing.Size(175, 26)
        Me.cmd_supplier.TabIndex = 7
        Me.cmd_supplier.Text = "Все поставщики"
        Me.cmd_supplier.UseVisualStyleBackColor = False
        '
        'date_1
        '
        Me.date_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.date_1.Location = New System.Drawing.Point(6, 19)
        Me.date_1.Name = "date_1"
        Me.date_1.Size = New System.Drawing.Size(139, 20)
        Me.date_1.TabIndex = 4
        '
        'date_2
        '
        Me.date_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.date_2.Location = New System.Drawing.Point(151, 19)
        Me.date_2.Name = "date_2"
        Me.date_2.Size = New System.Drawing.Size(139, 20)
        Me.date_2.TabIndex = 5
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
        Me.cmd_search.Location = New System.Drawing.Point(837, 29)
        Me.cmd_search.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_search.Name = "cmd_search"
        Me.cmd_search.Size = New System.Drawing.Size(50, 50)
        Me.cmd_search.TabIndex = 66
        Me.cmd_search.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ФайлToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(894, 24)
        Me.MenuStrip1.TabIndex = 67
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ФайлToolStripMenuItem
        '
        Me.ФайлToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.СохранитьВExcelToolStripMenuItem})
        Me.ФайлToolStripMenuItem.Name = "ФайлToolStripMenuItem"
        Me.ФайлToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ФайлToolStripMenuItem.Text = "Файл"
        '
        'СохранитьВExcelToolStripMenuItem
        '
        Me.СохранитьВExcelToolStripMenuItem.Name = "СохранитьВExcelToolStripMenuItem"
        Me.СохранитьВExcelToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.СохранитьВExcelToolStripMenuItem.Text = "Сохранить как..."
        '
        'ext_menu
        '
        Me.ext_menu.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ext_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ГрупповоеРедактированиеToolStripMenuItem, Me.СоздатьПеремеещениеToolStripMenuItem, Me.miWaybillToSale})
        Me.ext_menu.Name = "ext_menu"
        Me.ext_menu.Size = New System.Drawing.Size(441, 130)
        '
        'ГрупповоеРедактированиеToolStripMenuItem
        '
        Me.ГрупповоеРедактированиеToolStripMenuItem.Name = "ГрупповоеРедактированиеToolStripMenuItem"
        Me.ГрупповоеРедактированиеToolStripMenuItem.Size = New System.Drawing.Size(440, 42)
        Me.ГрупповоеРедактированиеToolStripMenuItem.Text = "Групповое редактирование"
        '
        'СоздатьПеремеещениеToolStripMenuItem
        '
        Me.СоздатьПеремеещениеToolStripMenuItem.Name = "СоздатьПеремеещениеToolStripMenuItem"
        Me.СоздатьПеремеещениеToolStripMenuItem.Size = New System.Drawing.Size(440, 42)
        Me.СоздатьПеремеещениеToolStripMenuItem.Text = "Создать перемещение"
        '
        'miWaybillToSale
        '
        Me.miWaybillToSale.Name = "miWaybillToSale"
        Me.miWaybillToSale.Size = New System.Drawing.Size(440, 42)
        Me.miWaybillToSale.Text = "Добавить в продажу"
        '
        'Timer1
        '
        '
        'lbl_loading
        '
        Me.lbl_loading.Name = "lbl_loading"
        Me.lbl_loading.Size = New System.Drawing.Size(26, 17)
        Me.lbl_loading.Text = "0 %"
        '
        'frm_waybillsJournal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 543)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.cmd_search)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmd_print)
        Me.Controls.Add(Me.cmd_menu)
        Me.Controls.Add(Me.cmd_delete)
        Me.Controls.Add(Me.cmd_edit)
        Me.Controls.Add(Me.cmd_add)
        Me.MinimumSize = New System.Drawing.Size(700, 500)
        Me.Name = "frm_waybillsJournal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Журнал поступлений"
        CType(Me.dg_waybillsList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.print_menu.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.group_filter.ResumeLayout(False)
        Me.group_filter.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ext_menu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmd_menu As System.Windows.Forms.Button
    Friend WithEvents cmd_delete As System.Windows.Forms.Button
    Friend WithEvents cmd_edit As System.Windows.Forms.Button
    Friend WithEvents cmd_add As System.Windows.Forms.Button
    Friend WithEvents dg_waybillsList As System.Windows.Forms.DataGridView
    Friend WithEvents cmd_print As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_wayBills As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_goods As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_summText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_summ As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents print_menu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miPrintDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miPrintPriceTags As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miPrintLabels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents date_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmd_search As System.Windows.Forms.Button
    Friend WithEvents group_filter As System.Windows.Forms.GroupBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ФайлToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СохранитьВExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ext_menu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ГрупповоеРедактированиеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_supplier As System.Windows.Forms.Button
    Friend WithEvents txt_search As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lbl_payText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_paySumm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_creditText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_creditSumm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cWaybillId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cWaybillNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSupplier As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodsCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPayedSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCredit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cInWay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents СоздатьПеремеещениеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miWaybillToSale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lbl_loading As System.Windows.Forms.ToolStripStatusLabel
End Class
End Namespace
