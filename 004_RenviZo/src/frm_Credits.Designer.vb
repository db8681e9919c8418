Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Credits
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
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.date_1 = New System.Windows.Forms.DateTimePicker()
        Me.date_2 = New System.Windows.Forms.DateTimePicker()
        Me.dg_credits = New System.Windows.Forms.DataGridView()
        Me.cSaleID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cClientName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cOstSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chk_showClosed = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.panel_client = New System.Windows.Forms.Panel()
        Me.lbl_clientName = New System.Windows.Forms.Label()
        Me.lbl_client = New System.Windows.Forms.LinkLabel()
        Me.chk_client = New System.Windows.Forms.CheckBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_entries = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_totalSumm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_totalOstatok = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmd_menu = New System.Windows.Forms.Button()
        Me.cmd_delete = New System.Windows.Forms.Button()
        Me.cmd_payment = New System.Windows.Forms.Button()
        Me.cmd_open = New System.Windows.Forms.Button()
        Me.cmd_info = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СохранитьВExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg_credits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.panel_client.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.date_1)
        Me.GroupBox2.Controls.Add(Me.date_2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 27)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(299, 51)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Период выдачи"
        '
        'date_1
        '
        Me.date_1.Location = New System.Drawing.Point(6, 19)
        Me.date_1.Name = "date_1"
        Me.date_1.Size = New System.Drawing.Size(138, 20)
        Me.date_1.TabIndex = 10
        '
        'date_2
        '
        Me.date_2.Location = New System.Drawing.Point(150, 19)
        Me.date_2.Name = "date_2"
        Me.date_2.Size = New System.Drawing.Size(138, 20)
        Me.date_2.TabIndex = 11
        '
        'dg_credits
        '
        Me.dg_credits.AllowUserToAddRows = False
        Me.dg_credits.AllowUserToDeleteRows = False
        Me.dg_credits.AllowUserToResizeRows = False
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_credits.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle33
        Me.dg_credits.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_credits.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_credits.BackgroundColor = System.Drawing.Color.White
        Me.dg_credits.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle34.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_credits.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle34
        Me.dg_credits.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_credits.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cSaleID, Me.cDateTime, Me.cClientName, Me.cOstSumm, Me.cComment, Me.cUserName})
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle35.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_credits.DefaultCellStyle = DataGridViewCellStyle35
        Me.dg_credits.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_credits.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_credits.Location = New System.Drawing.Point(12, 84)
        Me.dg_credits.Name = "dg_credits"
        Me.dg_credits.RowHeadersVisible = False
        Me.dg_credits.RowHeadersWidth = 20
        Me.dg_credits.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_credits.ShowCellErrors = False
        Me.dg_credits.ShowRowErrors = False
        Me.dg_credits.Size = New System.Drawing.Size(810, 292)
        Me.dg_credits.TabIndex = 20
        '
        'cSaleID
        '
        Me.cSaleID.HeaderText = "sale_id"
        Me.cSaleID.Name = "cSaleID"
        Me.cSaleID.ReadOnly = True
        Me.cSaleID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cSaleID.Visible = False
        '
        'cDateTime
        '
        DataGridViewCellStyle36.Format = "g"
        DataGridViewCellStyle36.NullValue = Nothing
        Me.cDateTime.DefaultCellStyle = DataGridViewCellStyle36
        Me.cDateTime.HeaderText = "Дата выдачи"
        Me.cDateTime.Name = "cDateTime"
        Me.cDateTime.ReadOnly = True
        '
        'cClientName
        '
        Me.cClientName.HeaderText = "Покупатель"
        Me.cClientName.Name = "cClientName"
        Me.cClientName.ReadOnly = True
        Me.cClientName.Width = 230
        '
        'cOstSumm
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle37.Format = "N2"
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cOstSumm.DefaultCellStyle = DataGridViewCellStyle37
        Me.cOstSumm.FillWeight = 450.0!
        Me.cOstSumm.HeaderText = "Остаток"
        Me.cOstSumm.Name = "cOstSumm"
        Me.cOstSumm.ReadOnly = True
        Me.cOstSumm.Width = 70
        '
        'cComment
        '
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cComment.DefaultCellStyle = DataGridViewCellStyle38
        Me.cComment.HeaderText = "Комментарий"
        Me.cComment.Name = "cComment"
        Me.cComment.ReadOnly = True
        Me.cComment.Width = 250
        '
        'cUserName
        '
        Me.cUserName.HeaderText = "Подпись"
        Me.cUserName.Name = "cUserName"
        Me.cUserName.ReadOnly = True
        Me.cUserName.Width = 130
        '
        'chk_showClosed
        '
        Me.chk_showClosed.AutoSize = True
        Me.chk_showClosed.Enabled = False
        Me.chk_showClosed.Location = New System.Drawing.Point(684, 46)
        Me.chk_showClosed.Name = "chk_showClosed"
        Me.chk_showClosed.Size = New System.Drawing.Size(143, 17)
        Me.chk_showClosed.TabIndex = 2
        Me.chk_showClosed.Text = "Показывать закрытые"
        Me.chk_showClosed.UseVisualStyleBackColor = True
        Me.chk_showClosed.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.panel_client)
        Me.GroupBox1.Controls.Add(Me.chk_client)
        Me.GroupBox1.Location = New System.Drawing.Point(317, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(349, 51)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "                              "
        '
        'panel_client
        '
        Me.panel_client.Controls.Add(Me.lbl_clientName)
        Me.panel_client.Controls.Add(Me.lbl_client)
        Me.panel_client.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_client.Location = New System.Drawing.Point(3, 16)
        Me.panel_client.Name = "panel_client"
        Me.panel_client.Size = New System.Drawing.Size(343, 32)
        Me.panel_client.TabIndex = 1
        '
        'lbl_clientName
        '
        Me.lbl_clientName.AutoSize = True
        Me.lbl_clientName.Location = New System.Drawing.Point(58, 10)
        Me.lbl_clientName.Name = "lbl_clientName"
        Me.lbl_clientName.Size = New System.Drawing.Size(118, 13)
        Me.lbl_clientName.TabIndex = 1
        Me.lbl_clientName.Text = "Выберите покупателя"
        '
        'lbl_client
        '
        Me.lbl_client.AutoSize = True
        Me.lbl_client.Location = New System.Drawing.Point(6, 10)
        Me.lbl_client.Name = "lbl_client"
        Me.lbl_client.Size = New System.Drawing.Size(46, 13)
        Me.lbl_client.TabIndex = 0
        Me.lbl_client.TabStop = True
        Me.lbl_client.Text = "Клиент:"
        '
        'chk_client
        '
        Me.chk_client.AutoSize = True
        Me.chk_client.Location = New System.Drawing.Point(12, 0)
        Me.chk_client.Name = "chk_client"
        Me.chk_client.Size = New System.Drawing.Size(86, 17)
        Me.chk_client.TabIndex = 0
        Me.chk_client.Text = "Покупатель"
        Me.chk_client.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lbl_entries, Me.ToolStripStatusLabel2, Me.lbl_totalSumm, Me.ToolStripStatusLabel3, Me.lbl_totalOstatok})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 379)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(894, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 22
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(59, 17)
        Me.ToolStripStatusLabel1.Text = "Записей: "
        '
        'lbl_entries
        '
        Me.lbl_entries.Name = "lbl_entries"
        Me.lbl_entries.Size = New System.Drawing.Size(13, 17)
        Me.lbl_entries.Text = "0"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(100, 17)
        Me.ToolStripStatusLabel2.Text = " | Общая сумма: "
        Me.ToolStripStatusLabel2.Visible = False
        '
        'lbl_totalSumm
        '
        Me.lbl_totalSumm.Name = "lbl_totalSumm"
        Me.lbl_totalSumm.Size = New System.Drawing.Size(13, 17)
        Me.lbl_totalSumm.Text = "0"
        Me.lbl_totalSumm.Visible = False
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(66, 17)
        Me.ToolStripStatusLabel3.Text = " | Остаток: "
        '
        'lbl_totalOstatok
        '
        Me.lbl_totalOstatok.Name = "lbl_totalOstatok"
        Me.lbl_totalOstatok.Size = New System.Drawing.Size(13, 17)
        Me.lbl_totalOstatok.Text = "0"
        '
        'cmd_menu
        '
        Me.cmd_menu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_menu.BackgroundImage = My.Resources.Resources.ic_keyboard_control_black_36dp
        Me.cmd_menu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_menu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_menu.Enabled = False
        Me.cmd_menu.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_menu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_menu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_menu.Location = New System.Drawing.Point(830, 324)
        Me.cmd_menu.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_menu.Name = "cmd_menu"
        Me.cmd_menu.Size = New System.Drawing.Size(50, 50)
        Me.cmd_menu.TabIndex = 32
        Me.cmd_menu.UseVisualStyleBackColor = False
        Me.cmd_menu.Visible = False
        '
        'cmd_delete
        '
        Me.cmd_delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_delete.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_delete.BackgroundImage = My.Resources.Resources.ic_delete_black_48dp
        Me.cmd_delete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_delete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_delete.Enabled = False
        Me.cmd_delete.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_delete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_delete.Location = New System.Drawing.Point(830, 264)
        Me.cmd_delete.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_delete.Name = "cmd_delete"
        Me.cmd_delete.Size = New System.Drawing.Size(50, 50)
        Me.cmd_delete.TabIndex = 33
        Me.cmd_delete.UseVisualStyleBackColor = False
        Me.cmd_delete.Visible = False
        '
        'cmd_payment
        '
        Me.cmd_payment.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_payment.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_payment.BackgroundImage = My.Resources.Resources.ic_account_balance_wallet_black_48dp
        Me.cmd_payment.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_payment.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_payment.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_payment.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_payment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_payment.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_payment.Location = New System.Drawing.Point(830, 144)
        Me.cmd_payment.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_payment.Name = "cmd_payment"
        Me.cmd_payment.Size = New System.Drawing.Size(50, 50)
        Me.cmd_payment.TabIndex = 34
        Me.cmd_payment.UseVisualStyleBackColor = False
        '
        'cmd_open
        '
        Me.cmd_open.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_open.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_open.BackgroundImage = My.Resources.Resources.ic_assignment_black_48dp
        Me.cmd_open.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_open.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_open.Enabled = False
        Me.cmd_open.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_open.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_open.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_open.Location = New System.Drawing.Point(830, 204)
        Me.cmd_open.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_open.Name = "cmd_open"
        Me.cmd_open.Size = New System.Drawing.Size(50, 50)
        Me.cmd_open.TabIndex = 35
        Me.cmd_open.UseVisualStyleBackColor = False
        Me.cmd_open.Visible = False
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
        Me.cmd_info.Location = New System.Drawing.Point(830, 84)
        Me.cmd_info.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_info.Name = "cmd_info"
        Me.cmd_info.Size = New System.Drawing.Size(50, 50)
        Me.cmd_info.TabIndex = 36
        Me.cmd_info.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ФайлToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(894, 24)
        Me.MenuStrip1.TabIndex = 68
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
        'frm_Credits
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(894, 401)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.cmd_info)
        Me.Controls.Add(Me.cmd_menu)
        Me.Controls.Add(Me.cmd_delete)
        Me.Controls.Add(Me.cmd_payment)
        Me.Controls.Add(Me.cmd_open)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.chk_showClosed)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dg_credits)
        Me.Controls.Add(Me.GroupBox2)
        Me.DoubleBuffered = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(910, 440)
        Me.Name = "frm_Credits"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Долги"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dg_credits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.panel_client.ResumeLayout(False)
        Me.panel_client.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents date_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dg_credits As System.Windows.Forms.DataGridView
    Friend WithEvents chk_showClosed As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents panel_client As System.Windows.Forms.Panel
    Friend WithEvents chk_client As System.Windows.Forms.CheckBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_entries As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_totalSumm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_totalOstatok As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_clientName As System.Windows.Forms.Label
    Friend WithEvents lbl_client As System.Windows.Forms.LinkLabel
    Friend WithEvents cmd_menu As System.Windows.Forms.Button
    Friend WithEvents cmd_delete As System.Windows.Forms.Button
    Friend WithEvents cmd_payment As System.Windows.Forms.Button
    Friend WithEvents cmd_open As System.Windows.Forms.Button
    Friend WithEvents cSaleID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cClientName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cOstSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmd_info As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ФайлToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СохранитьВExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
