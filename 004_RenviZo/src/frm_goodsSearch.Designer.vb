Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_goodsSearch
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
        Me.txt_search = New System.Windows.Forms.TextBox()
        Me.cmd_search = New System.Windows.Forms.Button()
        Me.dg_goods = New System.Windows.Forms.DataGridView()
        Me.cGoodId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodInPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodStock = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_found = New System.Windows.Forms.Label()
        Me.cmd_add = New System.Windows.Forms.Button()
        Me.cmd_close = New System.Windows.Forms.Button()
        CType(Me.dg_goods, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txt_search
        '
        Me.txt_search.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_search.Location = New System.Drawing.Point(12, 12)
        Me.txt_search.Size = New System.Drawing.Size(560, 29)
        Me.txt_search.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_search.Name = "txt_search"
        Me.txt_search.TabIndex = 0
        '
        'cmd_search
        '
        Me.cmd_search.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_search.Text = "Найти"
        Me.cmd_search.Location = New System.Drawing.Point(578, 12)
        Me.cmd_search.Size = New System.Drawing.Size(110, 29)
        Me.cmd_search.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_search.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_search.UseVisualStyleBackColor = False
        Me.cmd_search.Name = "cmd_search"
        Me.cmd_search.TabIndex = 1
        '
        'dg_goods
        '
        Me.dg_goods.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cGoodId, Me.cGoodBarcode, Me.cGoodName, Me.cGoodCategory, Me.cGoodPrice, Me.cGoodInPrice, Me.cGoodStock})
        Me.dg_goods.AllowUserToAddRows = False
        Me.dg_goods.AllowUserToDeleteRows = False
        Me.dg_goods.AllowUserToResizeRows = False
        Me.dg_goods.ReadOnly = True
        Me.dg_goods.RowHeadersVisible = False
        Me.dg_goods.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_goods.BackgroundColor = System.Drawing.Color.White
        Me.dg_goods.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_goods.Location = New System.Drawing.Point(12, 50)
        Me.dg_goods.Size = New System.Drawing.Size(676, 330)
        Me.dg_goods.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_goods.Name = "dg_goods"
        Me.dg_goods.TabIndex = 2
        '
        'cGoodId
        '
        Me.cGoodId.HeaderText = "ИД"
        Me.cGoodId.Width = 50
        Me.cGoodId.ReadOnly = True
        Me.cGoodId.Visible = False
        Me.cGoodId.Name = "cGoodId"
        '
        'cGoodBarcode
        '
        Me.cGoodBarcode.HeaderText = "Штрих-код"
        Me.cGoodBarcode.Width = 110
        Me.cGoodBarcode.ReadOnly = True
        Me.cGoodBarcode.Name = "cGoodBarcode"
        '
        'cGoodName
        '
        Me.cGoodName.HeaderText = "Наименование"
        Me.cGoodName.Width = 240
        Me.cGoodName.ReadOnly = True
        Me.cGoodName.Name = "cGoodName"
        '
        'cGoodCategory
        '
        Me.cGoodCategory.HeaderText = "Категория"
        Me.cGoodCategory.Width = 110
        Me.cGoodCategory.ReadOnly = True
        Me.cGoodCategory.Name = "cGoodCategory"
        '
        'cGoodPrice
        '
        Me.cGoodPrice.HeaderText = "Цена"
        Me.cGoodPrice.Width = 70
        Me.cGoodPrice.ReadOnly = True
        Me.cGoodPrice.DefaultCellStyle = New System.Windows.Forms.DataGridViewCellStyle() With {.Format = "N2", .Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight}
        Me.cGoodPrice.Name = "cGoodPrice"
        '
        'cGoodInPrice
        '
        Me.cGoodInPrice.HeaderText = "Закупочная цена"
        Me.cGoodInPrice.Width = 70
        Me.cGoodInPrice.ReadOnly = True
        Me.cGoodInPrice.DefaultCellStyle = New System.Windows.Forms.DataGridViewCellStyle() With {.Format = "N2", .Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight}
        Me.cGoodInPrice.Name = "cGoodInPrice"
        '
        'cGoodStock
        '
        Me.cGoodStock.HeaderText = "Остаток"
        Me.cGoodStock.Width = 70
        Me.cGoodStock.ReadOnly = True
        Me.cGoodStock.DefaultCellStyle = New System.Windows.Forms.DataGridViewCellStyle() With {.Format = "#,##0.###", .Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight}
        Me.cGoodStock.Name = "cGoodStock"
        '
        'lbl_found
        '
        Me.lbl_found.BackColor = System.Drawing.Color.Transparent
        Me.lbl_found.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_found.Location = New System.Drawing.Point(140, 405)
        Me.lbl_found.Size = New System.Drawing.Size(300, 20)
        Me.lbl_found.Text = ""
        Me.lbl_found.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_found.Name = "lbl_found"
        Me.lbl_found.TabIndex = 3
        '
        'cmd_add
        '
        Me.cmd_add.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_add.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_add.BackgroundImage = My.Resources.checkmark1
        Me.cmd_add.ForeColor = System.Drawing.Color.White
        Me.cmd_add.Location = New System.Drawing.Point(12, 390)
        Me.cmd_add.Size = New System.Drawing.Size(116, 52)
        Me.cmd_add.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_add.UseVisualStyleBackColor = False
        Me.cmd_add.Name = "cmd_add"
        Me.cmd_add.TabIndex = 4
        '
        'cmd_close
        '
        Me.cmd_close.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_close.BackgroundImage = My.Resources.close1
        Me.cmd_close.ForeColor = System.Drawing.Color.White
        Me.cmd_close.Location = New System.Drawing.Point(613, 390)
        Me.cmd_close.Size = New System.Drawing.Size(75, 52)
        Me.cmd_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_close.UseVisualStyleBackColor = False
        Me.cmd_close.Name = "cmd_close"
        Me.cmd_close.TabIndex = 5
        '
        'frm_goodsSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Controls.Add(Me.cmd_close)
        Me.Controls.Add(Me.cmd_add)
        Me.Controls.Add(Me.lbl_found)
        Me.Controls.Add(Me.dg_goods)
        Me.Controls.Add(Me.cmd_search)
        Me.Controls.Add(Me.txt_search)
        Me.ClientSize = New System.Drawing.Size(700, 454)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Поиск товаров"
        Me.Name = "frm_goodsSearch"
        CType(Me.dg_goods, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt_search As System.Windows.Forms.TextBox
    Friend WithEvents cmd_search As System.Windows.Forms.Button
    Friend WithEvents dg_goods As System.Windows.Forms.DataGridView
    Friend WithEvents cGoodId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodCategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodInPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodStock As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_found As System.Windows.Forms.Label
    Friend WithEvents cmd_add As System.Windows.Forms.Button
    Friend WithEvents cmd_close As System.Windows.Forms.Button
End Class
End Namespace
