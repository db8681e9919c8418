Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_actionsHistory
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
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg_actionsList = New System.Windows.Forms.DataGridView()
        Me.cId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmd_edit = New System.Windows.Forms.Button()
        Me.cmd_delete = New System.Windows.Forms.Button()
        Me.cmd_add = New System.Windows.Forms.Button()
        Me.cmd_print = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmd_search = New System.Windows.Forms.Button()
        Me.cmd_menu = New System.Windows.Forms.Button()
        Me.action_menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miRepeateMove = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СохранитьВExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.g_clientSelect = New System.Windows.Forms.GroupBox()
        Me.panel_client = New System.Windows.Forms.Panel()
        Me.lbl_clientName = New System.Windows.Forms.Label()
        Me.lbl_client = New System.Windows.Forms.LinkLabel()
        Me.chk_client = New System.Windows.Forms.CheckBox()
        Me.panel_ordersFilter = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmo_status = New System.Windows.Forms.ComboBox()
        Me.group_filter = New System.Windows.Forms.GroupBox()
        Me.date_1 = New System.Windows.Forms.DateTimePicker()
        Me.date_2 = New System.Windows.Forms.DateTimePicker()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_rowCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.menu_printOrders = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miPrintAllOrders = New System.Windows.Forms.ToolStripMenuItem()
        Me.miPrintSelectedOrders = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dg_actionsList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.action_menu.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.g_clientSelect.SuspendLayout()
        Me.panel_client.SuspendLayout()
        Me.panel_ordersFilter.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.group_filter.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.menu_printOrders.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg_actionsList
        '
        Me.dg_actionsList.AllowUserToAddRows = False
        Me.dg_actionsList.AllowUserToDeleteRows = False
        Me.dg_actionsList.AllowUserToResizeRows = False
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_actionsList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.dg_actionsList.BackgroundColor = System.Drawing.Color.White
        Me.dg_actionsList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_actionsList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dg_actionsList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_actionsList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cId})
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_actionsList.DefaultCellStyle = DataGridViewCellStyle16
        Me.dg_actionsList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_actionsList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dg_actionsList.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_actionsList.Location = New System.Drawing.Point(0, 0)
        Me.dg_actionsList.Name = "dg_actionsList"
        Me.dg_actionsList.RowHeadersVisible = False
        Me.dg_actionsList.RowHeadersWidth = 20
        DataGridViewCellStyle17.Padding = New System.Windows.Forms.Padding(2)
        Me.dg_actionsList.RowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dg_actionsList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_actionsList.ShowCellErrors = False
        Me.dg_actionsList.ShowRowErrors = False
        Me.dg_actionsList.Size = New System.Drawing.Size(791, 318)
        Me.dg_actionsList.TabIndex = 60
        '
        'cId
        '
        Me.cId.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.cId.HeaderText = "actioId"
        Me.cId.Name = "cId"
        Me.cId.ReadOnly = True
        Me.cId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cId.Visible = False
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
        Me.cmd_edit.Location = New System.Drawing.Point(5, 140)
        Me.cmd_edit.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_edit.Name = "cmd_edit"
        Me.cmd_edit.Size = New System.Drawing.Size(50, 50)
        Me.cmd_edit.TabIndex = 61
        Me.cmd_edit.UseVisualStyleBackColor = False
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
        Me.cmd_delete.Location = New System.Drawing.Point(5, 260)
        Me.cmd_delete.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_delete.Name = "cmd_delete"
        Me.cmd_delete.Size = New System.Drawing.Size(50, 50)
        Me.cmd_delete.TabIndex = 58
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
        Me.cmd_add.Location = New System.Drawing.Point(5, 80)
        Me.cmd_add.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_add.Name = "cmd_add"
        Me.cmd_add.Size = New System.Drawing.Size(50, 50)
        Me.cmd_add.TabIndex = 59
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
        Me.cmd_print.Location = New System.Drawing.Point(5, 200)
        Me.cmd_print.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_print.Name = "cmd_print"
        Me.cmd_print.Size = New System.Drawing.Size(50, 50)
        Me.cmd_print.TabIndex = 62
        Me.cmd_print.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_search, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_menu, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_add, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_print, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_delete, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cmd_edit, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(809, 27)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(60, 375)
        Me.TableLayoutPanel1.TabIndex = 63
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
        Me.cmd_search.Location = New System.Drawing.Point(5, 5)
        Me.cmd_search.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_search.Name = "cmd_search"
        Me.cmd_search.Size = New System.Drawing.Size(50, 50)
        Me.cmd_search.TabIndex = 69
        Me.cmd_search.UseVisualStyleBackColor = False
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
        Me.cmd_menu.Location = New System.Drawing.Point(5, 320)
        Me.cmd_menu.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_menu.Name = "cmd_menu"
        Me.cmd_menu.Size = New System.Drawing.Size(50, 50)
        Me.cmd_menu.TabIndex = 63
        Me.cmd_menu.UseVisualStyleBackColor = False
        '
        'action_menu
        '
        Me.action_menu.Font = New System.Drawing.Font("Tahoma", 20.0!)
        Me.action_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miRepeateMove})
        Me.action_menu.Name = "menu_goods"
        Me.action_menu.Size = New System.Drawing.Size(343, 42)
        '
        'miRepeateMove
        '
        Me.miRepeateMove.Name = "miRepeateMove"
        Me.miRepeateMove.Size = New System.Drawing.Size(342, 38)
        Me.miRepeateMove.Text = "Повторить отправку"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ФайлToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(875, 24)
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
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 27)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.g_clientSelect)
        Me.SplitContainer1.Panel1.Controls.Add(Me.panel_ordersFilter)
        Me.SplitContainer1.Panel1.Controls.Add(Me.group_filter)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dg_actionsList)
        Me.SplitContainer1.Size = New System.Drawing.Size(791, 389)
        Me.SplitContainer1.SplitterDistance = 67
        Me.SplitContainer1.TabIndex = 69
        '
        'g_clientSelect
        '
        Me.g_clientSelect.Controls.Add(Me.panel_client)
        Me.g_clientSelect.Controls.Add(Me.chk_client)
        Me.g_clientSelect.Location = New System.Drawing.Point(502, 3)
        Me.g_clientSelect.Name = "g_clientSelect"
        Me.g_clientSelect.Size = New System.Drawing.Size(283, 55)
        Me.g_clientSelect.TabIndex = 22
        Me.g_clientSelect.TabStop = False
        Me.g_clientSelect.Text = "                              "
        Me.g_clientSelect.Visible = False
        '
        'panel_client
        '
        Me.panel_client.Controls.Add(Me.lbl_clientName)
        Me.panel_client.Controls.Add(Me.lbl_client)
        Me.panel_client.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_client.Location = New System.Drawing.Point(3, 16)
        Me.panel_client.Name = "panel_client"
        Me.panel_client.Size = New System.Drawing.Size(277, 36)
        Me.panel_client.TabIndex = 1
        '
        'lbl_clientName
        '
        Me.lbl_clientName.AutoSize = True
        Me.lbl_clientName.Location = New System.Drawing.Point(58, 5)
        Me.lbl_clientName.Name = "lbl_clientName"
        Me.lbl_clientName.Size = New System.Drawing.Size(118, 13)
        Me.lbl_clientName.TabIndex = 1
        Me.lbl_clientName.Text = "Выберите покупателя"
        '
        'lbl_client
        '
        Me.lbl_client.AutoSize = True
        Me.lbl_client.Location = New System.Drawing.Point(6, 5)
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
        'panel_ordersFilter
        '
        Me.panel_ordersFilter.Controls.Add(Me.GroupBox1)
        Me.panel_ordersFilter.Location = New System.Drawing.Point(320, 5)
        Me.panel_ordersFilter.Name = "panel_ordersFilter"
        Me.panel_ordersFilter.Size = New System.Drawing.Size(468, 60)
        Me.panel_ordersFilter.TabIndex = 8
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmo_status)
        Me.GroupBox1.Location = New System.Drawing.Point(3, -2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(173, 55)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Фильтр"
        '
        'cmo_status
        '
        Me.cmo_status.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_status.FormattingEnabled = True
        Me.cmo_status.Location = New System.Drawing.Point(15, 18)
        Me.cmo_status.Name = "cmo_status"
        Me.cmo_status.Size = New System.Drawing.Size(141, 21)
        Me.cmo_status.TabIndex = 0
        '
        'group_filter
        '
        Me.group_filter.Controls.Add(Me.date_1)
        Me.group_filter.Controls.Add(Me.date_2)
        Me.group_filter.Location = New System.Drawing.Point(3, 3)
        Me.group_filter.Name = "group_filter"
        Me.group_filter.Size = New System.Drawing.Size(311, 55)
        Me.group_filter.TabIndex = 7
        Me.group_filter.TabStop = False
        Me.group_filter.Text = "Период"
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
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lbl_rowCount})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 419)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(875, 22)
        Me.StatusStrip1.TabIndex = 70
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(59, 17)
        Me.ToolStripStatusLabel1.Text = "Записей: "
        '
        'lbl_rowCount
        '
        Me.lbl_rowCount.Name = "lbl_rowCount"
        Me.lbl_rowCount.Size = New System.Drawing.Size(13, 17)
        Me.lbl_rowCount.Text = "0"
        '
        'menu_printOrders
        '
        Me.menu_printOrders.Font = New System.Drawing.Font("Segoe UI", 20.0!)
        Me.menu_printOrders.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miPrintAllOrders, Me.miPrintSelectedOrders})
        Me.menu_printOrders.Name = "menu_goods"
        Me.menu_printOrders.Size = New System.Drawing.Size(331, 88)
        '
        'miPrintAllOrders
        '
        Me.miPrintAllOrders.Name = "miPrintAllOrders"
        Me.miPrintAllOrders.Size = New System.Drawing.Size(330, 42)
        Me.miPrintAllOrders.Text = "Все заказы"
        '
        'miPrintSelectedOrders
        '
        Me.miPrintSelectedOrders.Name = "miPrintSelectedOrders"
        Me.miPrintSelectedOrders.Size = New System.Drawing.Size(330, 42)
        Me.miPrintSelectedOrders.Text = "Выбранные заказы"
        '
        'frm_actionsHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(875, 441)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimumSize = New System.Drawing.Size(880, 480)
        Me.Name = "frm_actionsHistory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frm_actionsHistory"
        CType(Me.dg_actionsList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.action_menu.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.g_clientSelect.ResumeLayout(False)
        Me.g_clientSelect.PerformLayout()
        Me.panel_client.ResumeLayout(False)
        Me.panel_client.PerformLayout()
        Me.panel_ordersFilter.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.group_filter.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.menu_printOrders.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmd_edit As System.Windows.Forms.Button
    Friend WithEvents dg_actionsList As System.Windows.Forms.DataGridView
    Friend WithEvents cmd_delete As System.Windows.Forms.Button
    Friend WithEvents cmd_add As System.Windows.Forms.Button
    Friend WithEvents cId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmd_print As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmd_menu As System.Windows.Forms.Button
    Friend WithEvents action_menu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miRepeateMove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ФайлToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СохранитьВExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_search As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents group_filter As System.Windows.Forms.GroupBox
    Friend WithEvents date_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_rowCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents panel_ordersFilter As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmo_status As System.Windows.Forms.ComboBox
    Friend WithEvents g_clientSelect As System.Windows.Forms.GroupBox
    Friend WithEvents panel_client As System.Windows.Forms.Panel
    Friend WithEvents lbl_clientName As System.Windows.Forms.Label
    Friend WithEvents lbl_client As System.Windows.Forms.LinkLabel
    Friend WithEvents chk_client As System.Windows.Forms.CheckBox
    Friend WithEvents menu_printOrders As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miPrintAllOrders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miPrintSelectedOrders As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
