Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class revision_choice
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(revision_choice))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dg_goodsList = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.cmd_ok = New System.Windows.Forms.Button()
        Me.cId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodExt5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cModId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dg_goodsList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(279, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Найдено несколько товаров, выберите необходимый"
        '
        'dg_goodsList
        '
        Me.dg_goodsList.AllowUserToAddRows = False
        Me.dg_goodsList.AllowUserToDeleteRows = False
        Me.dg_goodsList.AllowUserToResizeRows = False
        Me.dg_goodsList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_goodsList.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_goodsList.BackgroundColor = System.Drawing.Color.White
        Me.dg_goodsList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg_goodsList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dg_goodsList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_goodsList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cId, Me.cGoodCategory, Me.cGoodName, Me.cGoodExt1, Me.cGoodExt2, Me.cGoodExt3, Me.cGoodExt4, Me.cGoodExt5, Me.cGoodCost, Me.cModId})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_goodsList.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg_goodsList.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_goodsList.Location = New System.Drawing.Point(12, 36)
        Me.dg_goodsList.Name = "dg_goodsList"
        Me.dg_goodsList.RowHeadersVisible = False
        Me.dg_goodsList.RowHeadersWidth = 20
        Me.dg_goodsList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_goodsList.ShowCellErrors = False
        Me.dg_goodsList.ShowRowErrors = False
        Me.dg_goodsList.Size = New System.Drawing.Size(504, 244)
        Me.dg_goodsList.TabIndex = 21
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmd_cancel)
        Me.Panel1.Controls.Add(Me.cmd_ok)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 299)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(528, 99)
        Me.Panel1.TabIndex = 37
        '
        'cmd_cancel
        '
        Me.cmd_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_cancel.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_cancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_cancel.ForeColor = System.Drawing.Color.White
        Me.cmd_cancel.Location = New System.Drawing.Point(415, 47)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 40)
        Me.cmd_cancel.TabIndex = 10
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'cmd_ok
        '
        Me.cmd_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_ok.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_ok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_ok.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_ok.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_ok.ForeColor = System.Drawing.Color.White
        Me.cmd_ok.Location = New System.Drawing.Point(12, 17)
        Me.cmd_ok.Name = "cmd_ok"
        Me.cmd_ok.Size = New System.Drawing.Size(170, 70)
        Me.cmd_ok.TabIndex = 1
        Me.cmd_ok.Text = "Готово"
        Me.cmd_ok.UseVisualStyleBackColor = False
        '
        'cId
        '
        Me.cId.HeaderText = "id"
        Me.cId.Name = "cId"
        Me.cId.Visible = False
        '
        'cGoodCategory
        '
        Me.cGoodCategory.HeaderText = "Категория"
        Me.cGoodCategory.Name = "cGoodCategory"
        Me.cGoodCategory.ReadOnly = True
        '
        'cGoodName
        '
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cGoodName.DefaultCellStyle = DataGridViewCellStyle6
        Me.cGoodName.FillWeight = 450.0!
        Me.cGoodName.HeaderText = "Наименование"
        Me.cGoodName.Name = "cGoodName"
        Me.cGoodName.ReadOnly = True
        Me.cGoodName.Width = 300
        '
        'cGoodExt1
        '
        Me.cGoodExt1.HeaderText = "ext1"
        Me.cGoodExt1.Name = "cGoodExt1"
        Me.cGoodExt1.ReadOnly = True
        Me.cGoodExt1.Visible = False
        '
        'cGoodExt2
        '
        Me.cGoodExt2.HeaderText = "ext2"
        Me.cGoodExt2.Name = "cGoodExt2"
        Me.cGoodExt2.ReadOnly = True
        Me.cGoodExt2.Visible = False
        '
        'cGoodExt3
        '
        Me.cGoodExt3.HeaderText = "ext3"
        Me.cGoodExt3.Name = "cGoodExt3"
        Me.cGoodExt3.ReadOnly = True
        Me.cGoodExt3.Visible = False
        '
        'cGoodExt4
        '
        Me.cGoodExt4.HeaderText = "ext4"
        Me.cGoodExt4.Name = "cGoodExt4"
        Me.cGoodExt4.Visible = False
        '
        'cGoodExt5
        '
        Me.cGoodExt5.HeaderText = "ext5"
        Me.cGoodExt5.Name = "cGoodExt5"
        Me.cGoodExt5.Visible = False
        '
        'cGoodCost
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N2"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.cGoodCost.DefaultCellStyle = DataGridViewCellStyle1
        Me.cGoodCost.HeaderText = "Цена"
        Me.cGoodCost.Name = "cGoodCost"
        Me.cGoodCost.ReadOnly = True
        Me.cGoodCost.Width = 70
        '
        'cModId
        '
        Me.cModId.HeaderText = "Column1"
        Me.cModId.Name = "cModId"
        Me.cModId.Visible = False
        '
        'revision_choice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(528, 398)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dg_goodsList)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(530, 400)
        Me.Name = "revision_choice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Выберите"
        CType(Me.dg_goodsList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dg_goodsList As DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmd_cancel As Button
    Friend WithEvents cmd_ok As Button
    Friend WithEvents cId As DataGridViewTextBoxColumn
    Friend WithEvents cGoodCategory As DataGridViewTextBoxColumn
    Friend WithEvents cGoodName As DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt1 As DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt2 As DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt3 As DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt4 As DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt5 As DataGridViewTextBoxColumn
    Friend WithEvents cGoodCost As DataGridViewTextBoxColumn
    Friend WithEvents cModId As DataGridViewTextBoxColumn
End Class
End Namespace
