Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_goodsListForActions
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmd_save = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.cmd_delete = New System.Windows.Forms.Button()
        Me.cmd_add = New System.Windows.Forms.Button()
        Me.dg_goodsList = New System.Windows.Forms.DataGridView()
        Me.cmd_edit = New System.Windows.Forms.Button()
        Me.table_layout = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_writeOff = New System.Windows.Forms.Panel()
        Me.txt_writeOffReason = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.panel_sendToPoint = New System.Windows.Forms.Panel()
        Me.cmo_pointToSend = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_names = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_goods = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_summ = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cGoodId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIdFromAction = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDigits = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodAlcBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cModId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel4.SuspendLayout()
        CType(Me.dg_goodsList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.table_layout.SuspendLayout()
        Me.Panel_writeOff.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.panel_sendToPoint.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel4.Controls.Add(Me.cmd_save)
        Me.Panel4.Controls.Add(Me.cmd_cancel)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 558)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(966, 100)
        Me.Panel4.TabIndex = 53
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
        Me.cmd_save.Text = "Далее"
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
        Me.cmd_cancel.Location = New System.Drawing.Point(842, 48)
        Me.cmd_cancel.Margin = New System.Windows.Forms.Padding(3, 3, 15, 3)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 40)
        Me.cmd_cancel.TabIndex = 34
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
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
        Me.cmd_delete.Location = New System.Drawing.Point(5, 125)
        Me.cmd_delete.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_delete.Name = "cmd_delete"
        Me.cmd_delete.Size = New System.Drawing.Size(50, 50)
        Me.cmd_delete.TabIndex = 54
        Me.cmd_delete.UseVisualStyleBackColor = False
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
        Me.cmd_add.Location = New System.Drawing.Point(5, 5)
        Me.cmd_add.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_add.Name = "cmd_add"
        Me.cmd_add.Size = New System.Drawing.Size(50, 50)
        Me.cmd_add.TabIndex = 55
        Me.cmd_add.UseVisualStyleBackColor = False
        '
        'dg_goodsList
        '
        Me.dg_goodsList.AllowUserToAddRows = False
        Me.dg_goodsList.AllowUserToDeleteRows = False
        Me.dg_goodsList.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_goodsList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dg_goodsList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_goodsList.BackgroundColor = System.Drawing.Color.White
        Me.dg_goodsList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_goodsList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dg_goodsList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_goodsList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cGoodId, Me.cIdFromAction, Me.cGoodBarcode, Me.cGoodCategory, Me.cGoodName, Me.cGoodExt1, Me.cGoodExt2, Me.cGoodExt3, Me.cGoodExt4, Me.cGoodExt5, Me.cGoodCost, Me.cGoodCount, Me.cDigits, Me.cGoodType, Me.cGoodAlcBarcode, Me.cModId})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_goodsList.DefaultCellStyle = DataGridViewCellStyle10
        Me.dg_goodsList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dg_goodsList.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_goodsList.Location = New System.Drawing.Point(14, 8)
        Me.dg_goodsList.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.dg_goodsList.Name = "dg_goodsList"
        Me.dg_goodsList.ReadOnly = True
        Me.dg_goodsList.RowHeadersVisible = False
        Me.dg_goodsList.RowHeadersWidth = 20
        DataGridViewCellStyle11.Padding = New System.Windows.Forms.Padding(2)
        Me.dg_goodsList.RowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dg_goodsList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_goodsList.ShowCellErrors = False
        Me.dg_goodsList.ShowRowErrors = False
        Me.dg_goodsList.Size = New System.Drawing.Size(883, 400)
        Me.dg_goodsList.TabIndex = 56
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
        Me.cmd_edit.Location = New System.Drawing.Point(5, 65)
        Me.cmd_edit.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_edit.Name = "cmd_edit"
        Me.cmd_edit.Size = New System.Drawing.Size(50, 50)
        Me.cmd_edit.TabIndex = 57
        Me.cmd_edit.UseVisualStyleBackColor = False
        '
        'table_layout
        '
        Me.table_layout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.table_layout.ColumnCount = 2
        Me.table_layout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.table_layout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.table_layout.Controls.Add(Me.Panel_writeOff, 0, 1)
        Me.table_layout.Controls.Add(Me.Panel1, 1, 2)
        Me.table_layout.Controls.Add(Me.panel_sendToPoint, 0, 0)
        Me.table_layout.Controls.Add(Me.Panel2, 0, 2)
        Me.table_layout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.table_layout.Location = New System.Drawing.Point(0, 0)
        Me.table_layout.Name = "table_layout"
        Me.table_layout.RowCount = 3
        Me.table_layout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.table_layout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.table_layout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.table_layout.Size = New System.Drawing.Size(966, 558)
        Me.table_layout.TabIndex = 58
        '
        'Panel_writeOff
        '
        Me.Panel_writeOff.Controls.Add(Me.txt_writeOffReason)
        Me.Panel_writeOff.Controls.Add(Me.Label1)
        Me.Panel_writeOff.Location = New System.Drawing.Point(3, 65)
        Me.Panel_writeOff.Name = "Panel_writeOff"
        Me.Panel_writeOff.Size = New System.Drawing.Size(886, 57)
        Me.Panel_writeOff.TabIndex = 57
        '
        'txt_writeOffReason
        '
        Me.txt_writeOffReason.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_writeOffReason.Location = New System.Drawing.Point(267, 6)
        Me.txt_writeOffReason.Name = "txt_writeOffReason"
        Me.txt_writeOffReason.Size = New System.Drawing.Size(419, 38)
        Me.txt_writeOffReason.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(248, 31)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Причина списания"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmd_add)
        Me.Panel1.Controls.Add(Me.cmd_edit)
        Me.Panel1.Controls.Add(Me.cmd_delete)
        Me.Panel1.Location = New System.Drawing.Point(900, 128)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(63, 180)
        Me.Panel1.TabIndex = 58
        '
        'panel_sendToPoint
        '
        Me.panel_sendToPoint.Controls.Add(Me.cmo_pointToSend)
        Me.panel_sendToPoint.Controls.Add(Me.Label2)
        Me.panel_sendToPoint.Location = New System.Drawing.Point(3, 3)
        Me.panel_sendToPoint.Name = "panel_sendToPoint"
        Me.panel_sendToPoint.Size = New System.Drawing.Size(886, 56)
        Me.panel_sendToPoint.TabIndex = 59
        '
        'cmo_pointToSend
        '
        Me.cmo_pointToSend.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_pointToSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmo_pointToSend.FormattingEnabled = True
        Me.cmo_pointToSend.Location = New System.Drawing.Point(267, 7)
        Me.cmo_pointToSend.Name = "cmo_pointToSend"
        Me.cmo_pointToSend.Size = New System.Drawing.Size(419, 39)
        Me.cmo_pointToSend.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(244, 31)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Точка назначения"
        '
        'Panel2
        '
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.Controls.Add(Me.StatusStrip1)
        Me.Panel2.Controls.Add(Me.dg_goodsList)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 125)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(897, 433)
        Me.Panel2.TabIndex = 60
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lbl_names, Me.ToolStripStatusLabel2, Me.lbl_goods, Me.ToolStripStatusLabel3, Me.lbl_summ})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 411)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(897, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 57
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
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel2.Text = " | Товаров: "
        '
        'lbl_goods
        '
        Me.lbl_goods.Name = "lbl_goods"
        Me.lbl_goods.Size = New System.Drawing.Size(13, 17)
        Me.lbl_goods.Text = "0"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(76, 17)
        Me.ToolStripStatusLabel3.Text = " | На сумму: "
        '
        'lbl_summ
        '
        Me.lbl_summ.Name = "lbl_summ"
        Me.lbl_summ.Size = New System.Drawing.Size(13, 17)
        Me.lbl_summ.Text = "0"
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
        'cIdFromAction
        '
        Me.cIdFromAction.HeaderText = "Column1"
        Me.cIdFromAction.Name = "cIdFromAction"
        Me.cIdFromAction.ReadOnly = True
        Me.cIdFromAction.Visible = False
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
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cGoodName.DefaultCellStyle = DataGridViewCellStyle12
        Me.cGoodName.FillWeight = 450.0!
        Me.cGoodName.HeaderText = "Наименование"
        Me.cGoodName.Name = "cGoodName"
        Me.cGoodName.ReadOnly = True
        Me.cGoodName.Width = 330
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
        'cGoodCost
        '
        Me.cGoodCost.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.cGoodCost.DefaultCellStyle = DataGridViewCellStyle13
        Me.cGoodCost.HeaderText = "Стоимость"
        Me.cGoodCost.Name = "cGoodCost"
        Me.cGoodCost.ReadOnly = True
        Me.cGoodCost.Width = 80
        '
        'cGoodCount
        '
        Me.cGoodCount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N3"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.cGoodCount.DefaultCellStyle = DataGridViewCellStyle15
        Me.cGoodCount.HeaderText = "Количество"
        Me.cGoodCount.Name = "cGoodCount"
        Me.cGoodCount.ReadOnly = True
        Me.cGoodCount.Width = 80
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
        'cGoodAlcBarcode
        '
        Me.cGoodAlcBarcode.HeaderText = "2D ШК"
        Me.cGoodAlcBarcode.Name = "cGoodAlcBarcode"
        Me.cGoodAlcBarcode.ReadOnly = True
        Me.cGoodAlcBarcode.Visible = False
        Me.cGoodAlcBarcode.Width = 200
        '
        'cModId
        '
        Me.cModId.HeaderText = "модИд"
        Me.cModId.Name = "cModId"
        Me.cModId.ReadOnly = True
        Me.cModId.Visible = False
        '
        'frm_goodsListForActions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(966, 658)
        Me.Controls.Add(Me.table_layout)
        Me.Controls.Add(Me.Panel4)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(750, 550)
        Me.Name = "frm_goodsListForActions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Список товаров"
        Me.Panel4.ResumeLayout(False)
        CType(Me.dg_goodsList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.table_layout.ResumeLayout(False)
        Me.table_layout.PerformLayout()
        Me.Panel_writeOff.ResumeLayout(False)
        Me.Panel_writeOff.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.panel_sendToPoint.ResumeLayout(False)
        Me.panel_sendToPoint.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmd_save As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents cmd_delete As System.Windows.Forms.Button
    Friend WithEvents cmd_add As System.Windows.Forms.Button
    Friend WithEvents dg_goodsList As System.Windows.Forms.DataGridView
    Friend WithEvents cmd_edit As System.Windows.Forms.Button
    Friend WithEvents table_layout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel_writeOff As System.Windows.Forms.Panel
    Friend WithEvents txt_writeOffReason As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents panel_sendToPoint As System.Windows.Forms.Panel
    Friend WithEvents cmo_pointToSend As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_names As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_goods As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_summ As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cGoodId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cIdFromAction As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodCategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDigits As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodAlcBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cModId As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
