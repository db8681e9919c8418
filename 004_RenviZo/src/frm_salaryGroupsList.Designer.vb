Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_salaryGroupsList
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
        Me.dg_list = New System.Windows.Forms.DataGridView()
        Me.cId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmd_delete = New System.Windows.Forms.Button()
        Me.cmd_edit = New System.Windows.Forms.Button()
        Me.cmd_add = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.dg_list, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg_list
        '
        Me.dg_list.AllowUserToAddRows = False
        Me.dg_list.AllowUserToDeleteRows = False
        Me.dg_list.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_list.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg_list.BackgroundColor = System.Drawing.Color.White
        Me.dg_list.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_list.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg_list.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_list.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cId, Me.cName, Me.cDiscount})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_list.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg_list.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_list.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_list.Location = New System.Drawing.Point(3, 3)
        Me.dg_list.Name = "dg_list"
        Me.dg_list.ReadOnly = True
        Me.dg_list.RowHeadersVisible = False
        Me.dg_list.RowHeadersWidth = 20
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(2)
        Me.dg_list.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dg_list.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_list.ShowCellErrors = False
        Me.dg_list.ShowRowErrors = False
        Me.dg_list.Size = New System.Drawing.Size(296, 451)
        Me.dg_list.TabIndex = 44
        '
        'cId
        '
        Me.cId.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.cId.HeaderText = "id"
        Me.cId.Name = "cId"
        Me.cId.ReadOnly = True
        Me.cId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cId.Visible = False
        '
        'cName
        '
        Me.cName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.cName.DefaultCellStyle = DataGridViewCellStyle5
        Me.cName.HeaderText = "Категория"
        Me.cName.Name = "cName"
        Me.cName.ReadOnly = True
        Me.cName.Width = 190
        '
        'cDiscount
        '
        Me.cDiscount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.cDiscount.HeaderText = "Ставка, %"
        Me.cDiscount.Name = "cDiscount"
        Me.cDiscount.ReadOnly = True
        Me.cDiscount.Width = 70
        '
        'cmd_delete
        '
        Me.cmd_delete.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_delete.BackgroundImage = My.Resources.Resources.ic_delete_black_48dp
        Me.cmd_delete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_delete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_delete.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_delete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_delete.Location = New System.Drawing.Point(307, 125)
        Me.cmd_delete.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_delete.Name = "cmd_delete"
        Me.cmd_delete.Size = New System.Drawing.Size(50, 50)
        Me.cmd_delete.TabIndex = 41
        Me.cmd_delete.UseVisualStyleBackColor = False
        '
        'cmd_edit
        '
        Me.cmd_edit.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_edit.BackgroundImage = My.Resources.Resources.ic_edit_black_48dp
        Me.cmd_edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_edit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_edit.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_edit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_edit.Location = New System.Drawing.Point(307, 65)
        Me.cmd_edit.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_edit.Name = "cmd_edit"
        Me.cmd_edit.Size = New System.Drawing.Size(50, 50)
        Me.cmd_edit.TabIndex = 42
        Me.cmd_edit.UseVisualStyleBackColor = False
        '
        'cmd_add
        '
        Me.cmd_add.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_add.BackgroundImage = My.Resources.Resources.ic_add_black_48dp
        Me.cmd_add.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_add.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_add.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_add.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_add.Location = New System.Drawing.Point(307, 5)
        Me.cmd_add.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_add.Name = "cmd_add"
        Me.cmd_add.Size = New System.Drawing.Size(50, 50)
        Me.cmd_add.TabIndex = 43
        Me.cmd_add.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Controls.Add(Me.dg_list)
        Me.Panel1.Controls.Add(Me.cmd_add)
        Me.Panel1.Controls.Add(Me.cmd_delete)
        Me.Panel1.Controls.Add(Me.cmd_edit)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(367, 472)
        Me.Panel1.TabIndex = 45
        '
        'frm_salaryGroupsList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(373, 478)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_salaryGroupsList"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Настройка ставок по категориям"
        CType(Me.dg_list, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg_list As DataGridView
    Friend WithEvents cId As DataGridViewTextBoxColumn
    Friend WithEvents cName As DataGridViewTextBoxColumn
    Friend WithEvents cDiscount As DataGridViewTextBoxColumn
    Friend WithEvents cmd_delete As Button
    Friend WithEvents cmd_edit As Button
    Friend WithEvents cmd_add As Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
End Namespace
