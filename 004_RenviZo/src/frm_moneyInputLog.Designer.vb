Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_moneyInputLog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.date_1 = New System.Windows.Forms.DateTimePicker()
        Me.date_2 = New System.Windows.Forms.DateTimePicker()
        Me.dg_inputMoney = New System.Windows.Forms.DataGridView()
        Me.cGoodId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.сDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cUser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_inputCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_totalSumm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmd_delete = New System.Windows.Forms.Button()
        Me.cmd_edit = New System.Windows.Forms.Button()
        Me.cmd_add = New System.Windows.Forms.Button()
        Me.group_filter = New System.Windows.Forms.GroupBox()
        Me.cmo_section = New System.Windows.Forms.ComboBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СохранитьВExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg_inputMoney, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.group_filter.SuspendLayout()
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
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Период"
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
        'dg_inputMoney
        '
        Me.dg_inputMoney.AllowUserToAddRows = False
        Me.dg_inputMoney.AllowUserToDeleteRows = False
        Me.dg_inputMoney.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_inputMoney.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg_inputMoney.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dg_inputMoney.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_inputMoney.BackgroundColor = System.Drawing.Color.White
        Me.dg_inputMoney.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_inputMoney.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg_inputMoney.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_inputMoney.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cGoodId, Me.сDateTime, Me.cSumm, Me.cComment, Me.cUser})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_inputMoney.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg_inputMoney.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_inputMoney.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_inputMoney.Location = New System.Drawing.Point(12, 84)
        Me.dg_inputMoney.Name = "dg_inputMoney"
        Me.dg_inputMoney.RowHeadersVisible = False
        Me.dg_inputMoney.RowHeadersWidth = 20
        Me.dg_inputMoney.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_inputMoney.ShowCellErrors = False
        Me.dg_inputMoney.ShowRowErrors = False
        Me.dg_inputMoney.Size = New System.Drawing.Size(707, 322)
        Me.dg_inputMoney.TabIndex = 20
        '
        'cGoodId
        '
        Me.cGoodId.HeaderText = "id"
        Me.cGoodId.Name = "cGoodId"
        Me.cGoodId.ReadOnly = True
        Me.cGoodId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cGoodId.Visible = False
        '
        'сDateTime
        '
        DataGridViewCellStyle4.Format = "g"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.сDateTime.DefaultCellStyle = DataGridViewCellStyle4
        Me.сDateTime.HeaderText = "Дата\Время"
        Me.сDateTime.Name = "сDateTime"
        Me.сDateTime.ReadOnly = True
        Me.сDateTime.Width = 120
        '
        'cSumm
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.cSumm.DefaultCellStyle = DataGridViewCellStyle5
        Me.cSumm.HeaderText = "Сумма"
        Me.cSumm.Name = "cSumm"
        Me.cSumm.ReadOnly = True
        '
        'cComment
        '
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cComment.DefaultCellStyle = DataGridViewCellStyle6
        Me.cComment.HeaderText = "Комментарий"
        Me.cComment.Name = "cComment"
        Me.cComment.ReadOnly = True
        Me.cComment.Width = 300
        '
        'cUser
        '
        Me.cUser.HeaderText = "Пользователь"
        Me.cUser.Name = "cUser"
        Me.cUser.ReadOnly = True
        Me.cUser.Width = 150
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lbl_inputCount, Me.ToolStripStatusLabel3, Me.lbl_totalSumm})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 409)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(791, 22)
        Me.StatusStrip1.TabIndex = 21
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(96, 17)
        Me.ToolStripStatusLabel1.Text = "Всего внесений:"
        '
        'lbl_inputCount
        '
        Me.lbl_inputCount.Name = "lbl_inputCount"
        Me.lbl_inputCount.Size = New System.Drawing.Size(13, 17)
        Me.lbl_inputCount.Text = "0"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(112, 17)
        Me.ToolStripStatusLabel3.Text = " | Сумма внесений:"
        '
        'lbl_totalSumm
        '
        Me.lbl_totalSumm.Name = "lbl_totalSumm"
        Me.lbl_totalSumm.Size = New System.Drawing.Size(13, 17)
        Me.lbl_totalSumm.Text = "0"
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
        Me.cmd_delete.Location = New System.Drawing.Point(727, 144)
        Me.cmd_delete.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_delete.Name = "cmd_delete"
        Me.cmd_delete.Size = New System.Drawing.Size(50, 50)
        Me.cmd_delete.TabIndex = 32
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
        Me.cmd_edit.Location = New System.Drawing.Point(727, 204)
        Me.cmd_edit.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_edit.Name = "cmd_edit"
        Me.cmd_edit.Size = New System.Drawing.Size(50, 50)
        Me.cmd_edit.TabIndex = 33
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
        Me.cmd_add.Location = New System.Drawing.Point(727, 84)
        Me.cmd_add.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_add.Name = "cmd_add"
        Me.cmd_add.Size = New System.Drawing.Size(50, 50)
        Me.cmd_add.TabIndex = 34
        Me.cmd_add.UseVisualStyleBackColor = False
        '
        'group_filter
        '
        Me.group_filter.Controls.Add(Me.cmo_section)
        Me.group_filter.Location = New System.Drawing.Point(317, 27)
        Me.group_filter.Name = "group_filter"
        Me.group_filter.Size = New System.Drawing.Size(400, 51)
        Me.group_filter.TabIndex = 35
        Me.group_filter.TabStop = False
        Me.group_filter.Text = "Фильтр"
        '
        'cmo_section
        '
        Me.cmo_section.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_section.FormattingEnabled = True
        Me.cmo_section.Location = New System.Drawing.Point(6, 18)
        Me.cmo_section.Name = "cmo_section"
        Me.cmo_section.Size = New System.Drawing.Size(147, 21)
        Me.cmo_section.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ФайлToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(791, 24)
        Me.MenuStrip1.TabIndex = 37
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
        'frm_moneyInputLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(791, 431)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.group_filter)
        Me.Controls.Add(Me.cmd_delete)
        Me.Controls.Add(Me.cmd_edit)
        Me.Controls.Add(Me.cmd_add)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.dg_inputMoney)
        Me.Controls.Add(Me.GroupBox2)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(807, 470)
        Me.Name = "frm_moneyInputLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Журнал внесения наличных в кассу"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dg_inputMoney, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.group_filter.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents date_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dg_inputMoney As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_inputCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_totalSumm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cGoodId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents сDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cUser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmd_delete As System.Windows.Forms.Button
    Friend WithEvents cmd_edit As System.Windows.Forms.Button
    Friend WithEvents cmd_add As System.Windows.Forms.Button
    Friend WithEvents group_filter As System.Windows.Forms.GroupBox
    Friend WithEvents cmo_section As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ФайлToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СохранитьВExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
