Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_checkMoneyLog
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.date_1 = New System.Windows.Forms.DateTimePicker()
        Me.date_2 = New System.Windows.Forms.DateTimePicker()
        Me.dg_moneyOut = New System.Windows.Forms.DataGridView()
        Me.group_filter = New System.Windows.Forms.GroupBox()
        Me.cmo_section = New System.Windows.Forms.ComboBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.СохранитьВExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cNeedSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cRealSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMinusSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cUser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg_moneyOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.group_filter.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.date_1)
        Me.GroupBox2.Controls.Add(Me.date_2)
        Me.GroupBox2.Location = New System.Drawing.Point(18, 27)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(299, 51)
        Me.GroupBox2.TabIndex = 17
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
        Me.dg_moneyOut.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cId, Me.cDateTime, Me.cNeedSumm, Me.cRealSumm, Me.cMinusSumm, Me.cUser})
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
        Me.dg_moneyOut.Location = New System.Drawing.Point(12, 84)
        Me.dg_moneyOut.Name = "dg_moneyOut"
        Me.dg_moneyOut.ReadOnly = True
        Me.dg_moneyOut.RowHeadersVisible = False
        Me.dg_moneyOut.RowHeadersWidth = 20
        Me.dg_moneyOut.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_moneyOut.ShowCellErrors = False
        Me.dg_moneyOut.ShowRowErrors = False
        Me.dg_moneyOut.Size = New System.Drawing.Size(560, 295)
        Me.dg_moneyOut.TabIndex = 33
        '
        'group_filter
        '
        Me.group_filter.Controls.Add(Me.cmo_section)
        Me.group_filter.Location = New System.Drawing.Point(317, 27)
        Me.group_filter.Name = "group_filter"
        Me.group_filter.Size = New System.Drawing.Size(249, 51)
        Me.group_filter.TabIndex = 36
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
        Me.MenuStrip1.Size = New System.Drawing.Size(584, 24)
        Me.MenuStrip1.TabIndex = 38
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
        'cId
        '
        Me.cId.HeaderText = "sale_id"
        Me.cId.Name = "cId"
        Me.cId.ReadOnly = True
        Me.cId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cId.Visible = False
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
        'cNeedSumm
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cNeedSumm.DefaultCellStyle = DataGridViewCellStyle5
        Me.cNeedSumm.FillWeight = 450.0!
        Me.cNeedSumm.HeaderText = "Должно быть"
        Me.cNeedSumm.Name = "cNeedSumm"
        Me.cNeedSumm.ReadOnly = True
        Me.cNeedSumm.Width = 90
        '
        'cRealSumm
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        Me.cRealSumm.DefaultCellStyle = DataGridViewCellStyle6
        Me.cRealSumm.HeaderText = "Было"
        Me.cRealSumm.Name = "cRealSumm"
        Me.cRealSumm.ReadOnly = True
        Me.cRealSumm.Width = 90
        '
        'cMinusSumm
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        Me.cMinusSumm.DefaultCellStyle = DataGridViewCellStyle7
        Me.cMinusSumm.HeaderText = "Разница"
        Me.cMinusSumm.Name = "cMinusSumm"
        Me.cMinusSumm.ReadOnly = True
        Me.cMinusSumm.Width = 90
        '
        'cUser
        '
        Me.cUser.HeaderText = "Пользователь"
        Me.cUser.Name = "cUser"
        Me.cUser.ReadOnly = True
        Me.cUser.Width = 130
        '
        'frm_checkMoneyLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(584, 391)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.group_filter)
        Me.Controls.Add(Me.dg_moneyOut)
        Me.Controls.Add(Me.GroupBox2)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 430)
        Me.Name = "frm_checkMoneyLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Журнал проверки наличных"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dg_moneyOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.group_filter.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents date_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dg_moneyOut As System.Windows.Forms.DataGridView
    Friend WithEvents group_filter As System.Windows.Forms.GroupBox
    Friend WithEvents cmo_section As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ФайлToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СохранитьВExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cNeedSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cRealSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMinusSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cUser As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
