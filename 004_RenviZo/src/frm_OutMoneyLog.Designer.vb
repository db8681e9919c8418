Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_OutMoneyLog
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_out_count = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_out_summ = New System.Windows.Forms.ToolStripStatusLabel()
        Me.date_2 = New System.Windows.Forms.DateTimePicker()
        Me.date_1 = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmo_sections = New System.Windows.Forms.ComboBox()
        Me.cmo_user = New System.Windows.Forms.ComboBox()
        Me.cmo_cat = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmd_delete = New System.Windows.Forms.Button()
        Me.cmd_edit = New System.Windows.Forms.Button()
        Me.cmd_add = New System.Windows.Forms.Button()
        Me.dg_moneyOut = New System.Windows.Forms.DataGridView()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СохранитьВExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cOutId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cOutSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cOutGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cUser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg_moneyOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lbl_out_count, Me.ToolStripStatusLabel3, Me.lbl_out_summ})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 389)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(884, 22)
        Me.StatusStrip1.TabIndex = 13
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(88, 17)
        Me.ToolStripStatusLabel1.Text = "Всего записей:"
        '
        'lbl_out_count
        '
        Me.lbl_out_count.Name = "lbl_out_count"
        Me.lbl_out_count.Size = New System.Drawing.Size(13, 17)
        Me.lbl_out_count.Text = "0"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(113, 17)
        Me.ToolStripStatusLabel3.Text = " | Сумма расходов: "
        '
        'lbl_out_summ
        '
        Me.lbl_out_summ.Name = "lbl_out_summ"
        Me.lbl_out_summ.Size = New System.Drawing.Size(13, 17)
        Me.lbl_out_summ.Text = "0"
        '
        'date_2
        '
        Me.date_2.Location = New System.Drawing.Point(150, 19)
        Me.date_2.Name = "date_2"
        Me.date_2.Size = New System.Drawing.Size(138, 20)
        Me.date_2.TabIndex = 11
        '
        'date_1
        '
        Me.date_1.Location = New System.Drawing.Point(6, 19)
        Me.date_1.Name = "date_1"
        Me.date_1.Size = New System.Drawing.Size(138, 20)
        Me.date_1.TabIndex = 10
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cmo_sections)
        Me.GroupBox1.Controls.Add(Me.cmo_user)
        Me.GroupBox1.Controls.Add(Me.cmo_cat)
        Me.GroupBox1.Location = New System.Drawing.Point(316, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(413, 55)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Фильтр"
        '
        'cmo_sections
        '
        Me.cmo_sections.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_sections.FormattingEnabled = True
        Me.cmo_sections.Location = New System.Drawing.Point(276, 19)
        Me.cmo_sections.Name = "cmo_sections"
        Me.cmo_sections.Size = New System.Drawing.Size(121, 21)
        Me.cmo_sections.TabIndex = 2
        '
        'cmo_user
        '
        Me.cmo_user.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_user.FormattingEnabled = True
        Me.cmo_user.Location = New System.Drawing.Point(149, 19)
        Me.cmo_user.Name = "cmo_user"
        Me.cmo_user.Size = New System.Drawing.Size(121, 21)
        Me.cmo_user.TabIndex = 0
        '
        'cmo_cat
        '
        Me.cmo_cat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_cat.FormattingEnabled = True
        Me.cmo_cat.Location = New System.Drawing.Point(7, 19)
        Me.cmo_cat.Name = "cmo_cat"
        Me.cmo_cat.Size = New System.Drawing.Size(136, 21)
        Me.cmo_cat.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.date_1)
        Me.GroupBox2.Controls.Add(Me.date_2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 27)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(298, 55)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Период"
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
        Me.cmd_delete.Location = New System.Drawing.Point(821, 148)
        Me.cmd_delete.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_delete.Name = "cmd_delete"
        Me.cmd_delete.Size = New System.Drawing.Size(50, 50)
        Me.cmd_delete.TabIndex = 29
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
        Me.cmd_edit.Location = New System.Drawing.Point(821, 208)
        Me.cmd_edit.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_edit.Name = "cmd_edit"
        Me.cmd_edit.Size = New System.Drawing.Size(50, 50)
        Me.cmd_edit.TabIndex = 30
        Me.cmd_edit.UseVisualStyleBackColor = False
        Me.cmd_edit.Visible = False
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
        Me.cmd_add.Location = New System.Drawing.Point(821, 88)
        Me.cmd_add.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_add.Name = "cmd_add"
        Me.cmd_add.Size = New System.Drawing.Size(50, 50)
        Me.cmd_add.TabIndex = 31
        Me.cmd_add.UseVisualStyleBackColor = False
        '
        'dg_moneyOut
        '
        Me.dg_moneyOut.AllowUserToAddRows = False
        Me.dg_moneyOut.AllowUserToDeleteRows = False
        Me.dg_moneyOut.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_moneyOut.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg_moneyOut.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_moneyOut.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_moneyOut.BackgroundColor = System.Drawing.Color.White
        Me.dg_moneyOut.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_moneyOut.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg_moneyOut.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_moneyOut.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cOutId, Me.cDateTime, Me.cOutSumm, Me.cOutGroup, Me.cComment, Me.cUser, Me.cUserName})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_moneyOut.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg_moneyOut.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_moneyOut.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_moneyOut.Location = New System.Drawing.Point(12, 88)
        Me.dg_moneyOut.Name = "dg_moneyOut"
        Me.dg_moneyOut.ReadOnly = True
        Me.dg_moneyOut.RowHeadersVisible = False
        Me.dg_moneyOut.RowHeadersWidth = 20
        Me.dg_moneyOut.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_moneyOut.ShowCellErrors = False
        Me.dg_moneyOut.ShowRowErrors = False
        Me.dg_moneyOut.Size = New System.Drawing.Size(801, 298)
        Me.dg_moneyOut.TabIndex = 32
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ФайлToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(884, 24)
        Me.MenuStrip1.TabIndex = 36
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
        'cOutId
        '
        Me.cOutId.HeaderText = "sale_id"
        Me.cOutId.Name = "cOutId"
        Me.cOutId.ReadOnly = True
        Me.cOutId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cOutId.Visible = False
        '
        'cDateTime
        '
        DataGridViewCellStyle4.Format = "g"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.cDateTime.DefaultCellStyle = DataGridViewCellStyle4
        Me.cDateTime.HeaderText = "Дата\Время"
        Me.cDateTime.Name = "cDateTime"
        Me.cDateTime.ReadOnly = True
        Me.cDateTime.Width = 120
        '
        'cOutSumm
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cOutSumm.DefaultCellStyle = DataGridViewCellStyle5
        Me.cOutSumm.FillWeight = 450.0!
        Me.cOutSumm.HeaderText = "Сумма"
        Me.cOutSumm.Name = "cOutSumm"
        Me.cOutSumm.ReadOnly = True
        Me.cOutSumm.Width = 75
        '
        'cOutGroup
        '
        Me.cOutGroup.HeaderText = "Категория"
        Me.cOutGroup.Name = "cOutGroup"
        Me.cOutGroup.ReadOnly = True
        Me.cOutGroup.Width = 115
        '
        'cComment
        '
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cComment.DefaultCellStyle = DataGridViewCellStyle6
        Me.cComment.HeaderText = "Комментарий"
        Me.cComment.Name = "cComment"
        Me.cComment.ReadOnly = True
        Me.cComment.Width = 200
        '
        'cUser
        '
        Me.cUser.HeaderText = "Кому выдано"
        Me.cUser.Name = "cUser"
        Me.cUser.ReadOnly = True
        Me.cUser.Width = 130
        '
        'cUserName
        '
        Me.cUserName.HeaderText = "Кто выдал"
        Me.cUserName.Name = "cUserName"
        Me.cUserName.ReadOnly = True
        Me.cUserName.Width = 130
        '
        'frm_OutMoneyLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(884, 411)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.dg_moneyOut)
        Me.Controls.Add(Me.cmd_delete)
        Me.Controls.Add(Me.cmd_edit)
        Me.Controls.Add(Me.cmd_add)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.DoubleBuffered = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(900, 450)
        Me.Name = "frm_OutMoneyLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Расходы"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dg_moneyOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_out_count As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_out_summ As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents date_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmo_user As System.Windows.Forms.ComboBox
    Friend WithEvents cmo_cat As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_delete As System.Windows.Forms.Button
    Friend WithEvents cmd_edit As System.Windows.Forms.Button
    Friend WithEvents cmd_add As System.Windows.Forms.Button
    Friend WithEvents dg_moneyOut As System.Windows.Forms.DataGridView
    Friend WithEvents cmo_sections As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ФайлToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СохранитьВExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cOutId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cOutSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cOutGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cUser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cUserName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
