Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_sections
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
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg_sections = New System.Windows.Forms.DataGridView()
        Me.cSectionId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGBSid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSectionName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSummInBox = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSectionBalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmd_delete = New System.Windows.Forms.Button()
        Me.cmd_add = New System.Windows.Forms.Button()
        Me.cmd_edit = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_sectionsCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_totalCashSumm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl_totalBalanceSum = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.dg_sections, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg_sections
        '
        Me.dg_sections.AllowUserToAddRows = False
        Me.dg_sections.AllowUserToDeleteRows = False
        Me.dg_sections.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_sections.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dg_sections.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_sections.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_sections.BackgroundColor = System.Drawing.Color.White
        Me.dg_sections.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_sections.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg_sections.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_sections.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cSectionId, Me.cGBSid, Me.cSectionName, Me.cSummInBox, Me.cSectionBalance})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_sections.DefaultCellStyle = DataGridViewCellStyle6
        Me.dg_sections.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_sections.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_sections.Location = New System.Drawing.Point(12, 14)
        Me.dg_sections.Name = "dg_sections"
        Me.dg_sections.ReadOnly = True
        Me.dg_sections.RowHeadersVisible = False
        Me.dg_sections.RowHeadersWidth = 20
        Me.dg_sections.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_sections.ShowCellErrors = False
        Me.dg_sections.ShowRowErrors = False
        Me.dg_sections.Size = New System.Drawing.Size(683, 266)
        Me.dg_sections.TabIndex = 39
        '
        'cSectionId
        '
        Me.cSectionId.HeaderText = "Отдел №"
        Me.cSectionId.Name = "cSectionId"
        Me.cSectionId.ReadOnly = True
        Me.cSectionId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cGBSid
        '
        DataGridViewCellStyle2.NullValue = Nothing
        Me.cGBSid.DefaultCellStyle = DataGridViewCellStyle2
        Me.cGBSid.HeaderText = "TELLAVEL.ID"
        Me.cGBSid.Name = "cGBSid"
        Me.cGBSid.ReadOnly = True
        Me.cGBSid.Width = 200
        '
        'cSectionName
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cSectionName.DefaultCellStyle = DataGridViewCellStyle3
        Me.cSectionName.FillWeight = 450.0!
        Me.cSectionName.HeaderText = "Название отдела"
        Me.cSectionName.Name = "cSectionName"
        Me.cSectionName.ReadOnly = True
        Me.cSectionName.Width = 150
        '
        'cSummInBox
        '
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.cSummInBox.DefaultCellStyle = DataGridViewCellStyle4
        Me.cSummInBox.HeaderText = "Сумма в кассе"
        Me.cSummInBox.Name = "cSummInBox"
        Me.cSummInBox.ReadOnly = True
        '
        'cSectionBalance
        '
        DataGridViewCellStyle5.Format = "N2"
        Me.cSectionBalance.DefaultCellStyle = DataGridViewCellStyle5
        Me.cSectionBalance.HeaderText = "Баланс"
        Me.cSectionBalance.Name = "cSectionBalance"
        Me.cSectionBalance.ReadOnly = True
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
        Me.cmd_delete.Location = New System.Drawing.Point(703, 74)
        Me.cmd_delete.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_delete.Name = "cmd_delete"
        Me.cmd_delete.Size = New System.Drawing.Size(50, 50)
        Me.cmd_delete.TabIndex = 37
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
        Me.cmd_add.Location = New System.Drawing.Point(703, 134)
        Me.cmd_add.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_add.Name = "cmd_add"
        Me.cmd_add.Size = New System.Drawing.Size(50, 50)
        Me.cmd_add.TabIndex = 38
        Me.cmd_add.UseVisualStyleBackColor = False
        Me.cmd_add.Visible = False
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
        Me.cmd_edit.Location = New System.Drawing.Point(703, 14)
        Me.cmd_edit.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_edit.Name = "cmd_edit"
        Me.cmd_edit.Size = New System.Drawing.Size(50, 50)
        Me.cmd_edit.TabIndex = 40
        Me.cmd_edit.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lbl_sectionsCount, Me.ToolStripStatusLabel3, Me.lbl_totalCashSumm, Me.ToolStripStatusLabel5, Me.lbl_totalBalanceSum})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 286)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(767, 22)
        Me.StatusStrip1.TabIndex = 41
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(59, 17)
        Me.ToolStripStatusLabel1.Text = "Отделов: "
        '
        'lbl_sectionsCount
        '
        Me.lbl_sectionsCount.Name = "lbl_sectionsCount"
        Me.lbl_sectionsCount.Size = New System.Drawing.Size(13, 17)
        Me.lbl_sectionsCount.Text = "0"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(136, 17)
        Me.ToolStripStatusLabel3.Text = "| Общая сумма в кассе:"
        '
        'lbl_totalCashSumm
        '
        Me.lbl_totalCashSumm.Name = "lbl_totalCashSumm"
        Me.lbl_totalCashSumm.Size = New System.Drawing.Size(13, 17)
        Me.lbl_totalCashSumm.Text = "0"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(102, 17)
        Me.ToolStripStatusLabel5.Text = "| Общий баланс: "
        '
        'lbl_totalBalanceSum
        '
        Me.lbl_totalBalanceSum.Name = "lbl_totalBalanceSum"
        Me.lbl_totalBalanceSum.Size = New System.Drawing.Size(13, 17)
        Me.lbl_totalBalanceSum.Text = "0"
        '
        'frm_sections
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(767, 308)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmd_edit)
        Me.Controls.Add(Me.dg_sections)
        Me.Controls.Add(Me.cmd_delete)
        Me.Controls.Add(Me.cmd_add)
        Me.Name = "frm_sections"
        Me.Text = "Отделы"
        CType(Me.dg_sections, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg_sections As System.Windows.Forms.DataGridView
    Friend WithEvents cmd_delete As System.Windows.Forms.Button
    Friend WithEvents cmd_add As System.Windows.Forms.Button
    Friend WithEvents cmd_edit As System.Windows.Forms.Button
    Friend WithEvents cSectionId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGBSid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSectionName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSummInBox As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSectionBalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_sectionsCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_totalCashSumm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_totalBalanceSum As System.Windows.Forms.ToolStripStatusLabel
End Class
End Namespace
