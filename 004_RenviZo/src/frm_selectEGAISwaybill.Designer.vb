Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_selectEGAISwaybill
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg_waybills = New System.Windows.Forms.DataGridView()
        Me.cWbPath = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cWbRedId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cWbDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cWbNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cWbShipper = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cWbNamesCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cWbGoodsCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cWbTotalSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cWbStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmd_save = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.cmd_delete = New System.Windows.Forms.Button()
        Me.cmd_edit = New System.Windows.Forms.Button()
        Me.chk_showAll = New System.Windows.Forms.CheckBox()
        Me.lbl_resendTTN = New System.Windows.Forms.LinkLabel()
        Me.add_menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miResetStatus = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dg_waybills, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.add_menu.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg_waybills
        '
        Me.dg_waybills.AllowUserToAddRows = False
        Me.dg_waybills.AllowUserToDeleteRows = False
        Me.dg_waybills.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_waybills.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dg_waybills.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_waybills.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_waybills.BackgroundColor = System.Drawing.Color.White
        Me.dg_waybills.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[None]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_waybills.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg_waybills.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_waybills.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cWbPath, Me.cWbRedId, Me.cWbDate, Me.cWbNumber, Me.cWbShipper, Me.cWbNamesCount, Me.cWbGoodsCount, Me.cWbTotalSumm, Me.cWbStatus})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_waybills.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg_waybills.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_waybills.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_waybills.Location = New System.Drawing.Point(12, 35)
        Me.dg_waybills.Name = "dg_waybills"
        Me.dg_waybills.ReadOnly = True
        Me.dg_waybills.RowHeadersVisible = False
        Me.dg_waybills.RowHeadersWidth = 20
        Me.dg_waybills.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_waybills.ShowCellErrors = False
        Me.dg_waybills.ShowRowErrors = False
        Me.dg_waybills.Size = New System.Drawing.Size(976, 343)
        Me.dg_waybills.TabIndex = 20
        '
        'cWbPath
        '
        Me.cWbPath.HeaderText = "id"
        Me.cWbPath.Name = "cWbPath"
        Me.cWbPath.ReadOnly = True
        Me.cWbPath.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cWbPath.Visible = False
        '
        'cWbRedId
        '
        Me.cWbRedId.HeaderText = "Рег. ИД"
        Me.cWbRedId.Name = "cWbRedId"
        Me.cWbRedId.ReadOnly = True
        '
        'cWbDate
        '
        DataGridViewCellStyle6.Format = "d"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.cWbDate.DefaultCellStyle = DataGridViewCellStyle6
        Me.cWbDate.HeaderText = "Дата"
        Me.cWbDate.Name = "cWbDate"
        Me.cWbDate.ReadOnly = True
        '
        'cWbNumber
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cWbNumber.DefaultCellStyle = DataGridViewCellStyle7
        Me.cWbNumber.HeaderText = "Номер"
        Me.cWbNumber.Name = "cWbNumber"
        Me.cWbNumber.ReadOnly = True
        Me.cWbNumber.Width = 70
        '
        'cWbShipper
        '
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cWbShipper.DefaultCellStyle = DataGridViewCellStyle8
        Me.cWbShipper.HeaderText = "Отправитель"
        Me.cWbShipper.Name = "cWbShipper"
        Me.cWbShipper.ReadOnly = True
        Me.cWbShipper.Width = 200
        '
        'cWbNamesCount
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cWbNamesCount.DefaultCellStyle = DataGridViewCellStyle9
        Me.cWbNamesCount.FillWeight = 450.0!
        Me.cWbNamesCount.HeaderText = "Наименований"
        Me.cWbNamesCount.Name = "cWbNamesCount"
        Me.cWbNamesCount.ReadOnly = True
        '
        'cWbGoodsCount
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cWbGoodsCount.DefaultCellStyle = DataGridViewCellStyle10
        Me.cWbGoodsCount.HeaderText = "Товаров"
        Me.cWbGoodsCount.Name = "cWbGoodsCount"
        Me.cWbGoodsCount.ReadOnly = True
        Me.cWbGoodsCount.Width = 70
        '
        'cWbTotalSumm
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "# ### ###.00"
        Me.cWbTotalSumm.DefaultCellStyle = DataGridViewCellStyle3
        Me.cWbTotalSumm.HeaderText = "Сумма"
        Me.cWbTotalSumm.Name = "cWbTotalSumm"
        Me.cWbTotalSumm.ReadOnly = True
        Me.cWbTotalSumm.Width = 70
        '
        'cWbStatus
        '
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cWbStatus.DefaultCellStyle = DataGridViewCellStyle4
        Me.cWbStatus.HeaderText = "Статус"
        Me.cWbStatus.Name = "cWbStatus"
        Me.cWbStatus.ReadOnly = True
        Me.cWbStatus.Width = 150
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel4.Controls.Add(Me.cmd_save)
        Me.Panel4.Controls.Add(Me.cmd_cancel)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 384)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1060, 100)
        Me.Panel4.TabIndex = 52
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
        Me.cmd_save.Location = New System.Drawing.Point(40, 16)
        Me.cmd_save.Name = "cmd_save"
        Me.cmd_save.Size = New System.Drawing.Size(170, 70)
        Me.cmd_save.TabIndex = 26
        Me.cmd_save.Text = "Выбрать"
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
        Me.cmd_cancel.Location = New System.Drawing.Point(934, 43)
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
        Me.cmd_delete.BackgroundImage = My.Resources.Resources.ic_keyboard_control_black_36dp
        Me.cmd_delete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_delete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_delete.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cmd_delete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_delete.Location = New System.Drawing.Point(996, 105)
        Me.cmd_delete.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_delete.Name = "cmd_delete"
        Me.cmd_delete.Size = New System.Drawing.Size(50, 50)
        Me.cmd_delete.TabIndex = 53
        Me.cmd_delete.UseVisualStyleBackColor = False
        Me.cmd_delete.Visible = False
        '
        'cmd_edit
        '
        Me.cmd_edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_edit.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_edit.BackgroundImage = My.Resources.Resources.ic_autorenew_black_48dp
        Me.cmd_edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_edit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_edit.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cmd_edit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_edit.Location = New System.Drawing.Point(996, 45)
        Me.cmd_edit.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_edit.Name = "cmd_edit"
        Me.cmd_edit.Size = New System.Drawing.Size(50, 50)
        Me.cmd_edit.TabIndex = 54
        Me.cmd_edit.UseVisualStyleBackColor = False
        '
        'chk_showAll
        '
        Me.chk_showAll.AutoSize = True
        Me.chk_showAll.Location = New System.Drawing.Point(12, 12)
        Me.chk_showAll.Name = "chk_showAll"
        Me.chk_showAll.Size = New System.Drawing.Size(155, 17)
        Me.chk_showAll.TabIndex = 55
        Me.chk_showAll.Text = "Показать все накладные"
        Me.chk_showAll.UseVisualStyleBackColor = True
        '
        'lbl_resendTTN
        '
        Me.lbl_resendTTN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_resendTTN.AutoSize = True
        Me.lbl_resendTTN.Location = New System.Drawing.Point(784, 13)
        Me.lbl_resendTTN.Name = "lbl_resendTTN"
        Me.lbl_resendTTN.Size = New System.Drawing.Size(208, 13)
        Me.lbl_resendTTN.TabIndex = 56
        Me.lbl_resendTTN.TabStop = True
        Me.lbl_resendTTN.Text = "Запросить необработанные накладные"
        '
        'add_menu
        '
        Me.add_menu.Font = New System.Drawing.Font("Segoe UI", 20.0!)
        Me.add_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miResetStatus})
        Me.add_menu.Name = "menu_goods"
        Me.add_menu.Size = New System.Drawing.Size(293, 46)
        '
        'miResetStatus
        '
        Me.miResetStatus.Name = "miResetStatus"
        Me.miResetStatus.Size = New System.Drawing.Size(292, 42)
        Me.miResetStatus.Text = "Сбросить статус"
        '
        'frm_selectEGAISwaybill
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1060, 484)
        Me.Controls.Add(Me.lbl_resendTTN)
        Me.Controls.Add(Me.chk_showAll)
        Me.Controls.Add(Me.cmd_delete)
        Me.Controls.Add(Me.cmd_edit)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.dg_waybills)
        Me.Name = "frm_selectEGAISwaybill"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Выберите накладную"
        CType(Me.dg_waybills, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.add_menu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg_waybills As System.Windows.Forms.DataGridView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmd_save As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents cmd_delete As System.Windows.Forms.Button
    Friend WithEvents cmd_edit As System.Windows.Forms.Button
    Friend WithEvents cWbPath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cWbRedId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cWbDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cWbNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cWbShipper As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cWbNamesCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cWbGoodsCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cWbTotalSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cWbStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chk_showAll As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_resendTTN As System.Windows.Forms.LinkLabel
    Friend WithEvents add_menu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miResetStatus As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
