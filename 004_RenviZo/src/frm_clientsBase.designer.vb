Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_clientsBase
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg_clients = New System.Windows.Forms.DataGridView()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЗагрузитьИзExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.СохранитьВExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПечататьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmd_delete = New System.Windows.Forms.Button()
        Me.cmd_edit = New System.Windows.Forms.Button()
        Me.cmd_add = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmo_group = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.lbl_wait = New System.Windows.Forms.Label()
        Me.cmd_clearSearch = New System.Windows.Forms.Button()
        Me.txt_searchQuery = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_totalClients = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_totalSaleSumm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_totalCredit = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_totalBonusSumm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.cmd_filter = New System.Windows.Forms.Button()
        Me.cId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGroupName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPhone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSaleSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCreditSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDeposit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEmail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cBirthDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCompanyInn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCompanyKpp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCompanyRs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCompanyKs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCompanyBank = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCompanyBik = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dg_clients, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg_clients
        '
        Me.dg_clients.AllowUserToAddRows = False
        Me.dg_clients.AllowUserToDeleteRows = False
        Me.dg_clients.AllowUserToOrderColumns = True
        Me.dg_clients.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_clients.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dg_clients.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_clients.BackgroundColor = System.Drawing.Color.White
        Me.dg_clients.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_clients.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dg_clients.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_clients.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cId, Me.cGroupName, Me.cBarcode, Me.cName, Me.cPhone, Me.cSaleSumm, Me.cCreditSumm, Me.cDeposit, Me.cAddress, Me.cEmail, Me.cDateTime, Me.cBirthDate, Me.cCompanyInn, Me.cCompanyKpp, Me.cCompanyRs, Me.cCompanyKs, Me.cCompanyBank, Me.cCompanyBik})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_clients.DefaultCellStyle = DataGridViewCellStyle10
        Me.dg_clients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_clients.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_clients.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_clients.Location = New System.Drawing.Point(0, 0)
        Me.dg_clients.Name = "dg_clients"
        Me.dg_clients.ReadOnly = True
        Me.dg_clients.RowHeadersVisible = False
        Me.dg_clients.RowHeadersWidth = 20
        Me.dg_clients.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_clients.ShowCellErrors = False
        Me.dg_clients.ShowRowErrors = False
        Me.dg_clients.Size = New System.Drawing.Size(815, 382)
        Me.dg_clients.TabIndex = 21
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ФайлToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Margin = New System.Windows.Forms.Padding(3)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(899, 24)
        Me.MenuStrip1.TabIndex = 22
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ФайлToolStripMenuItem
        '
        Me.ФайлToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ЗагрузитьИзExcelToolStripMenuItem, Me.ToolStripSeparator1, Me.СохранитьВExcelToolStripMenuItem, Me.ПечататьToolStripMenuItem})
        Me.ФайлToolStripMenuItem.Name = "ФайлToolStripMenuItem"
        Me.ФайлToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ФайлToolStripMenuItem.Text = "Файл"
        '
        'ЗагрузитьИзExcelToolStripMenuItem
        '
        Me.ЗагрузитьИзExcelToolStripMenuItem.Name = "ЗагрузитьИзExcelToolStripMenuItem"
        Me.ЗагрузитьИзExcelToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ЗагрузитьИзExcelToolStripMenuItem.Text = "Загрузить из Excel"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(170, 6)
        '
        'СохранитьВExcelToolStripMenuItem
        '
        Me.СохранитьВExcelToolStripMenuItem.Name = "СохранитьВExcelToolStripMenuItem"
        Me.СохранитьВExcelToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.СохранитьВExcelToolStripMenuItem.Text = "Сохранить как..."
        '
        'ПечататьToolStripMenuItem
        '
        Me.ПечататьToolStripMenuItem.Name = "ПечататьToolStripMenuItem"
        Me.ПечататьToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ПечататьToolStripMenuItem.Text = "Печать"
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
        Me.cmd_delete.Location = New System.Drawing.Point(835, 268)
        Me.cmd_delete.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_delete.Name = "cmd_delete"
        Me.cmd_delete.Size = New System.Drawing.Size(50, 50)
        Me.cmd_delete.TabIndex = 25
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
        Me.cmd_edit.Location = New System.Drawing.Point(835, 208)
        Me.cmd_edit.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_edit.Name = "cmd_edit"
        Me.cmd_edit.Size = New System.Drawing.Size(50, 50)
        Me.cmd_edit.TabIndex = 26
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
        Me.cmd_add.Location = New System.Drawing.Point(835, 148)
        Me.cmd_add.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_add.Name = "cmd_add"
        Me.cmd_add.Size = New System.Drawing.Size(50, 50)
        Me.cmd_add.TabIndex = 27
        Me.cmd_add.UseVisualStyleBackColor = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 74)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1MinSize = 0
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dg_clients)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Size = New System.Drawing.Size(815, 436)
        Me.SplitContainer1.TabIndex = 28
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmo_group)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(332, 44)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Фильтр"
        '
        'cmo_group
        '
        Me.cmo_group.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_group.FormattingEnabled = True
        Me.cmo_group.Location = New System.Drawing.Point(126, 13)
        Me.cmo_group.Name = "cmo_group"
        Me.cmo_group.Size = New System.Drawing.Size(200, 21)
        Me.cmo_group.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Группа"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ProgressBar2)
        Me.Panel2.Controls.Add(Me.lbl_wait)
        Me.Panel2.Location = New System.Drawing.Point(129, 83)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(552, 139)
        Me.Panel2.TabIndex = 28
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ProgressBar2.Location = New System.Drawing.Point(166, 60)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(248, 23)
        Me.ProgressBar2.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar2.TabIndex = 25
        '
        'lbl_wait
        '
        Me.lbl_wait.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl_wait.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_wait.Location = New System.Drawing.Point(46, 22)
        Me.lbl_wait.Name = "lbl_wait"
        Me.lbl_wait.Size = New System.Drawing.Size(503, 35)
        Me.lbl_wait.TabIndex = 24
        Me.lbl_wait.Text = "Подождите, загрузка данных..."
        Me.lbl_wait.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_clearSearch
        '
        Me.cmd_clearSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_clearSearch.BackgroundImage = My.Resources.Resources.ic_close_black_48dp
        Me.cmd_clearSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_clearSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_clearSearch.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_clearSearch.FlatAppearance.BorderSize = 0
        Me.cmd_clearSearch.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_clearSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_clearSearch.Location = New System.Drawing.Point(313, 32)
        Me.cmd_clearSearch.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_clearSearch.Name = "cmd_clearSearch"
        Me.cmd_clearSearch.Size = New System.Drawing.Size(34, 34)
        Me.cmd_clearSearch.TabIndex = 61
        Me.cmd_clearSearch.UseVisualStyleBackColor = False
        '
        'txt_searchQuery
        '
        Me.txt_searchQuery.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_searchQuery.Location = New System.Drawing.Point(12, 30)
        Me.txt_searchQuery.Name = "txt_searchQuery"
        Me.txt_searchQuery.Size = New System.Drawing.Size(337, 38)
        Me.txt_searchQuery.TabIndex = 60
        '
        'Timer1
        '
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lbl_totalClients, Me.ToolStripStatusLabel2, Me.lbl_totalSaleSumm, Me.ToolStripStatusLabel3, Me.lbl_totalCredit, Me.ToolStripStatusLabel4, Me.lbl_totalBonusSumm, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 513)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(899, 22)
        Me.StatusStrip1.TabIndex = 62
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(85, 17)
        Me.ToolStripStatusLabel1.Text = "Покупателей: "
        '
        'lbl_totalClients
        '
        Me.lbl_totalClients.Name = "lbl_totalClients"
        Me.lbl_totalClients.Size = New System.Drawing.Size(13, 17)
        Me.lbl_totalClients.Text = "0"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(109, 17)
        Me.ToolStripStatusLabel2.Text = " | Сумма покупок: "
        '
        'lbl_totalSaleSumm
        '
        Me.lbl_totalSaleSumm.Name = "lbl_totalSaleSumm"
        Me.lbl_totalSaleSumm.Size = New System.Drawing.Size(13, 17)
        Me.lbl_totalSaleSumm.Text = "0"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(94, 17)
        Me.ToolStripStatusLabel3.Text = " | Сумма долга: "
        '
        'lbl_totalCredit
        '
        Me.lbl_totalCredit.Name = "lbl_totalCredit"
        Me.lbl_totalCredit.Size = New System.Drawing.Size(13, 17)
        Me.lbl_totalCredit.Text = "0"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(103, 17)
        Me.ToolStripStatusLabel4.Text = " | Сумма баллов: "
        '
        'lbl_totalBonusSumm
        '
        Me.lbl_totalBonusSumm.Name = "lbl_totalBonusSumm"
        Me.lbl_totalBonusSumm.Size = New System.Drawing.Size(13, 17)
        Me.lbl_totalBonusSumm.Text = "0"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        '
        'cmd_filter
        '
        Me.cmd_filter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_filter.BackColor = System.Drawing.Color.Transparent
        Me.cmd_filter.BackgroundImage = My.Resources.Resources.ic_filter_list_black_48dp
        Me.cmd_filter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_filter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_filter.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_filter.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_filter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_filter.Location = New System.Drawing.Point(835, 74)
        Me.cmd_filter.Margin = New System.Windows.Forms.Padding(5, 5, 5, 30)
        Me.cmd_filter.Name = "cmd_filter"
        Me.cmd_filter.Size = New System.Drawing.Size(50, 50)
        Me.cmd_filter.TabIndex = 63
        Me.cmd_filter.UseVisualStyleBackColor = False
        '
        'cId
        '
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cId.DefaultCellStyle = DataGridViewCellStyle1
        Me.cId.HeaderText = "id"
        Me.cId.Name = "cId"
        Me.cId.ReadOnly = True
        Me.cId.Visible = False
        Me.cId.Width = 120
        '
        'cGroupName
        '
        Me.cGroupName.HeaderText = "Группа"
        Me.cGroupName.Name = "cGroupName"
        Me.cGroupName.ReadOnly = True
        Me.cGroupName.Width = 150
        '
        'cBarcode
        '
        Me.cBarcode.HeaderText = "Дисконтная карта"
        Me.cBarcode.Name = "cBarcode"
        Me.cBarcode.ReadOnly = True
        Me.cBarcode.Width = 120
        '
        'cName
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.cName.DefaultCellStyle = DataGridViewCellStyle2
        Me.cName.HeaderText = "ФИО покупателя"
        Me.cName.Name = "cName"
        Me.cName.ReadOnly = True
        Me.cName.Width = 270
        '
        'cPhone
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.NullValue = Nothing
        Me.cPhone.DefaultCellStyle = DataGridViewCellStyle3
        Me.cPhone.FillWeight = 450.0!
        Me.cPhone.HeaderText = "Телефон"
        Me.cPhone.Name = "cPhone"
        Me.cPhone.ReadOnly = True
        '
        'cSaleSumm
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        Me.cSaleSumm.DefaultCellStyle = DataGridViewCellStyle4
        Me.cSaleSumm.HeaderText = "Сумма покупок"
        Me.cSaleSumm.Name = "cSaleSumm"
        Me.cSaleSumm.ReadOnly = True
        '
        'cCreditSumm
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        Me.cCreditSumm.DefaultCellStyle = DataGridViewCellStyle5
        Me.cCreditSumm.HeaderText = "Долг"
        Me.cCreditSumm.Name = "cCreditSumm"
        Me.cCreditSumm.ReadOnly = True
        Me.cCreditSumm.Width = 70
        '
        'cDeposit
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.cDeposit.DefaultCellStyle = DataGridViewCellStyle6
        Me.cDeposit.HeaderText = "Баллы"
        Me.cDeposit.Name = "cDeposit"
        Me.cDeposit.ReadOnly = True
        Me.cDeposit.Width = 70
        '
        'cAddress
        '
        Me.cAddress.HeaderText = "Адрес"
        Me.cAddress.Name = "cAddress"
        Me.cAddress.ReadOnly = True
        Me.cAddress.Visible = False
        '
        'cEmail
        '
        Me.cEmail.HeaderText = "E-mail"
        Me.cEmail.Name = "cEmail"
        Me.cEmail.ReadOnly = True
        Me.cEmail.Visible = False
        '
        'cDateTime
        '
        DataGridViewCellStyle7.Format = "d"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.cDateTime.DefaultCellStyle = DataGridViewCellStyle7
        Me.cDateTime.HeaderText = "Дата добавления"
        Me.cDateTime.Name = "cDateTime"
        Me.cDateTime.ReadOnly = True
        Me.cDateTime.Visible = False
        '
        'cBirthDate
        '
        DataGridViewCellStyle8.Format = "d"
        DataGridViewCellStyle8.NullValue = "не указано"
        Me.cBirthDate.DefaultCellStyle = DataGridViewCellStyle8
        Me.cBirthDate.HeaderText = "День рождения"
        Me.cBirthDate.Name = "cBirthDate"
        Me.cBirthDate.ReadOnly = True
        Me.cBirthDate.Visible = False
        '
        'cCompanyInn
        '
        Me.cCompanyInn.HeaderText = "ИНН"
        Me.cCompanyInn.Name = "cCompanyInn"
        Me.cCompanyInn.ReadOnly = True
        Me.cCompanyInn.Visible = False
        '
        'cCompanyKpp
        '
        Me.cCompanyKpp.HeaderText = "КПП"
        Me.cCompanyKpp.Name = "cCompanyKpp"
        Me.cCompanyKpp.ReadOnly = True
        Me.cCompanyKpp.Visible = False
        '
        'cCompanyRs
        '
        Me.cCompanyRs.HeaderText = "Р\с"
        Me.cCompanyRs.Name = "cCompanyRs"
        Me.cCompanyRs.ReadOnly = True
        Me.cCompanyRs.Visible = False
        '
        'cCompanyKs
        '
        Me.cCompanyKs.HeaderText = "К\с"
        Me.cCompanyKs.Name = "cCompanyKs"
        Me.cCompanyKs.ReadOnly = True
        Me.cCompanyKs.Visible = False
        '
        'cCompanyBank
        '
        Me.cCompanyBank.HeaderText = "Банк"
        Me.cCompanyBank.Name = "cCompanyBank"
        Me.cCompanyBank.ReadOnly = True
        Me.cCompanyBank.Visible = False
        '
        'cCompanyBik
        '
        Me.cCompanyBik.HeaderText = "БИК"
        Me.cCompanyBik.Name = "cCompanyBik"
        Me.cCompanyBik.ReadOnly = True
        Me.cCompanyBik.Visible = False
        '
        'frm_clientsBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(899, 535)
        Me.Controls.Add(Me.cmd_filter)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmd_clearSearch)
        Me.Controls.Add(Me.txt_searchQuery)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.cmd_delete)
        Me.Controls.Add(Me.cmd_edit)
        Me.Controls.Add(Me.cmd_add)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(915, 500)
        Me.Name = "frm_clientsBase"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Покупатели"
        CType(Me.dg_clients, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg_clients As System.Windows.Forms.DataGridView
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ФайлToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СохранитьВExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_delete As System.Windows.Forms.Button
    Friend WithEvents cmd_edit As System.Windows.Forms.Button
    Friend WithEvents cmd_add As System.Windows.Forms.Button
    Friend WithEvents ЗагрузитьИзExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents cmd_clearSearch As System.Windows.Forms.Button
    Public WithEvents txt_searchQuery As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_totalClients As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_totalSaleSumm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_totalCredit As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_totalBonusSumm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ПечататьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmo_group As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmd_filter As System.Windows.Forms.Button
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_wait As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGroupName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPhone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSaleSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCreditSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDeposit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cEmail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cBirthDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCompanyInn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCompanyKpp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCompanyRs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCompanyKs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCompanyBank As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCompanyBik As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
