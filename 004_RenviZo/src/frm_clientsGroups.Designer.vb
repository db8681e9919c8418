Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_clientsGroups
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
        Me.dg_groups = New System.Windows.Forms.DataGridView()
        Me.cId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMaxCredit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmd_delete = New System.Windows.Forms.Button()
        Me.cmd_edit = New System.Windows.Forms.Button()
        Me.cmd_add = New System.Windows.Forms.Button()
        Me.lbl_information = New System.Windows.Forms.Label()
        CType(Me.dg_groups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dg_groups
        '
        Me.dg_groups.AllowUserToAddRows = False
        Me.dg_groups.AllowUserToDeleteRows = False
        Me.dg_groups.AllowUserToResizeRows = False
        Me.dg_groups.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_groups.BackgroundColor = System.Drawing.Color.White
        Me.dg_groups.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dg_groups.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_groups.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cId, Me.cName, Me.cDiscount, Me.cPriceColumn, Me.cMaxCredit})
        Me.dg_groups.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_groups.Location = New System.Drawing.Point(12, 51)
        Me.dg_groups.MultiSelect = False
        Me.dg_groups.Name = "dg_groups"
        Me.dg_groups.ReadOnly = True
        Me.dg_groups.RowHeadersVisible = False
        Me.dg_groups.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_groups.Size = New System.Drawing.Size(516, 452)
        Me.dg_groups.TabIndex = 0
        '
        'cId
        '
        Me.cId.HeaderText = "id"
        Me.cId.Name = "cId"
        Me.cId.ReadOnly = True
        Me.cId.Visible = False
        '
        'cName
        '
        Me.cName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cName.HeaderText = "Группа"
        Me.cName.Name = "cName"
        Me.cName.ReadOnly = True
        '
        'cDiscount
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N2"
        Me.cDiscount.DefaultCellStyle = DataGridViewCellStyle1
        Me.cDiscount.HeaderText = "Скидка, %"
        Me.cDiscount.Name = "cDiscount"
        Me.cDiscount.ReadOnly = True
        Me.cDiscount.Width = 70
        '
        'cPriceColumn
        '
        Me.cPriceColumn.HeaderText = "Цена"
        Me.cPriceColumn.Name = "cPriceColumn"
        Me.cPriceColumn.ReadOnly = True
        Me.cPriceColumn.Width = 130
        '
        'cMaxCredit
        '
        Me.cMaxCredit.HeaderText = "Макс. долг"
        Me.cMaxCredit.Name = "cMaxCredit"
        Me.cMaxCredit.ReadOnly = True
        Me.cMaxCredit.Width = 90
        '
        'cmd_delete
        '
        Me.cmd_delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_delete.BackgroundImage = Global.My.Resources.Resources.ic_delete_black_48dp
        Me.cmd_delete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_delete.Location = New System.Drawing.Point(536, 171)
        Me.cmd_delete.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_delete.Name = "cmd_delete"
        Me.cmd_delete.Size = New System.Drawing.Size(50, 50)
        Me.cmd_delete.TabIndex = 3
        Me.cmd_delete.UseVisualStyleBackColor = False
        '
        'cmd_edit
        '
        Me.cmd_edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_edit.BackgroundImage = Global.My.Resources.Resources.ic_edit_black_48dp
        Me.cmd_edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_edit.Location = New System.Drawing.Point(536, 111)
        Me.cmd_edit.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_edit.Name = "cmd_edit"
        Me.cmd_edit.Size = New System.Drawing.Size(50, 50)
        Me.cmd_edit.TabIndex = 2
        Me.cmd_edit.UseVisualStyleBackColor = False
        '
        'cmd_add
        '
        Me.cmd_add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_add.BackgroundImage = Global.My.Resources.Resources.ic_add_black_48dp
        Me.cmd_add.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_add.Location = New System.Drawing.Point(536, 51)
        Me.cmd_add.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_add.Name = "cmd_add"
        Me.cmd_add.Size = New System.Drawing.Size(50, 50)
        Me.cmd_add.TabIndex = 1
        Me.cmd_add.UseVisualStyleBackColor = False
        '
        'lbl_information
        '
        Me.lbl_information.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_information.Location = New System.Drawing.Point(12, 9)
        Me.lbl_information.Name = "lbl_information"
        Me.lbl_information.Size = New System.Drawing.Size(574, 39)
        Me.lbl_information.TabIndex = 4
        Me.lbl_information.Text = "Группы покупателей: скидка, цена и наибольший долг для покупателей группы. Двойной щелчок открывает карточку группы."
        '
        'frm_clientsGroups
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(598, 515)
        Me.Controls.Add(Me.lbl_information)
        Me.Controls.Add(Me.dg_groups)
        Me.Controls.Add(Me.cmd_delete)
        Me.Controls.Add(Me.cmd_edit)
        Me.Controls.Add(Me.cmd_add)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_clientsGroups"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Группы покупателей"
        CType(Me.dg_groups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dg_groups As System.Windows.Forms.DataGridView
    Friend WithEvents cId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMaxCredit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmd_delete As System.Windows.Forms.Button
    Friend WithEvents cmd_edit As System.Windows.Forms.Button
    Friend WithEvents cmd_add As System.Windows.Forms.Button
    Friend WithEvents lbl_information As System.Windows.Forms.Label
End Class
End Namespace
