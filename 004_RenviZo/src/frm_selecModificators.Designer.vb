Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_selecModificators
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
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.cmd_ok = New System.Windows.Forms.Button()
        Me.dg_modifications = New System.Windows.Forms.DataGridView()
        Me.cModId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cModName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cModStock = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_name = New System.Windows.Forms.Label()
        Me.group_filter = New System.Windows.Forms.GroupBox()
        Me.cmd_clearSearch = New System.Windows.Forms.Button()
        Me.txt_searchQuery = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        CType(Me.dg_modifications, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.group_filter.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmd_cancel)
        Me.Panel1.Controls.Add(Me.cmd_ok)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 374)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(421, 99)
        Me.Panel1.TabIndex = 40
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
        Me.cmd_cancel.Location = New System.Drawing.Point(308, 47)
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
        'dg_modifications
        '
        Me.dg_modifications.AllowUserToAddRows = False
        Me.dg_modifications.AllowUserToDeleteRows = False
        Me.dg_modifications.AllowUserToResizeRows = False
        Me.dg_modifications.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_modifications.BackgroundColor = System.Drawing.Color.White
        Me.dg_modifications.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg_modifications.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dg_modifications.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_modifications.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cModId, Me.cModName, Me.cModStock})
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_modifications.DefaultCellStyle = DataGridViewCellStyle20
        Me.dg_modifications.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_modifications.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_modifications.Location = New System.Drawing.Point(3, 130)
        Me.dg_modifications.MultiSelect = False
        Me.dg_modifications.Name = "dg_modifications"
        Me.dg_modifications.RowHeadersVisible = False
        Me.dg_modifications.RowHeadersWidth = 20
        Me.dg_modifications.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_modifications.ShowCellErrors = False
        Me.dg_modifications.ShowRowErrors = False
        Me.dg_modifications.Size = New System.Drawing.Size(394, 221)
        Me.dg_modifications.TabIndex = 39
        '
        'cModId
        '
        Me.cModId.HeaderText = "id"
        Me.cModId.Name = "cModId"
        Me.cModId.Visible = False
        '
        'cModName
        '
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cModName.DefaultCellStyle = DataGridViewCellStyle21
        Me.cModName.FillWeight = 450.0!
        Me.cModName.HeaderText = "Модификация"
        Me.cModName.Name = "cModName"
        Me.cModName.ReadOnly = True
        Me.cModName.Width = 300
        '
        'cModStock
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.NullValue = Nothing
        Me.cModStock.DefaultCellStyle = DataGridViewCellStyle22
        Me.cModStock.HeaderText = "Остаток"
        Me.cModStock.Name = "cModStock"
        Me.cModStock.ReadOnly = True
        Me.cModStock.Width = 70
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_name, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dg_modifications, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.group_filter, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel1.MaximumSize = New System.Drawing.Size(400, 500)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(400, 354)
        Me.TableLayoutPanel1.TabIndex = 41
        '
        'lbl_name
        '
        Me.lbl_name.AutoSize = True
        Me.lbl_name.BackColor = System.Drawing.Color.Transparent
        Me.lbl_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_name.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.lbl_name.Location = New System.Drawing.Point(5, 10)
        Me.lbl_name.Margin = New System.Windows.Forms.Padding(5, 10, 30, 10)
        Me.lbl_name.MaximumSize = New System.Drawing.Size(360, 600)
        Me.lbl_name.Name = "lbl_name"
        Me.lbl_name.Size = New System.Drawing.Size(290, 31)
        Me.lbl_name.TabIndex = 40
        Me.lbl_name.Text = "наименование товара"
        '
        'group_filter
        '
        Me.group_filter.AutoSize = True
        Me.group_filter.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.group_filter.Controls.Add(Me.cmd_clearSearch)
        Me.group_filter.Controls.Add(Me.txt_searchQuery)
        Me.group_filter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.group_filter.Location = New System.Drawing.Point(3, 54)
        Me.group_filter.Name = "group_filter"
        Me.group_filter.Padding = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.group_filter.Size = New System.Drawing.Size(394, 70)
        Me.group_filter.TabIndex = 41
        Me.group_filter.TabStop = False
        Me.group_filter.Text = "Фильтр"
        '
        'cmd_clearSearch
        '
        Me.cmd_clearSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_clearSearch.BackgroundImage = Global.My.Resources.Resources.ic_close_black_48dp
        Me.cmd_clearSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_clearSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_clearSearch.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_clearSearch.FlatAppearance.BorderSize = 0
        Me.cmd_clearSearch.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_clearSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_clearSearch.Location = New System.Drawing.Point(307, 21)
        Me.cmd_clearSearch.Margin = New System.Windows.Forms.Padding(5, 5, 5, 0)
        Me.cmd_clearSearch.Name = "cmd_clearSearch"
        Me.cmd_clearSearch.Size = New System.Drawing.Size(34, 34)
        Me.cmd_clearSearch.TabIndex = 61
        Me.cmd_clearSearch.UseVisualStyleBackColor = False
        '
        'txt_searchQuery
        '
        Me.txt_searchQuery.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_searchQuery.Location = New System.Drawing.Point(6, 19)
        Me.txt_searchQuery.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.txt_searchQuery.Name = "txt_searchQuery"
        Me.txt_searchQuery.Size = New System.Drawing.Size(337, 38)
        Me.txt_searchQuery.TabIndex = 60
        '
        'frm_selecModificators
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(421, 473)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_selecModificators"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Выберите модификацию товара"
        Me.Panel1.ResumeLayout(False)
        CType(Me.dg_modifications, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.group_filter.ResumeLayout(False)
        Me.group_filter.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents cmd_ok As System.Windows.Forms.Button
    Friend WithEvents dg_modifications As System.Windows.Forms.DataGridView
    Friend WithEvents cModId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cModName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cModStock As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl_name As System.Windows.Forms.Label
    Friend WithEvents group_filter As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_clearSearch As System.Windows.Forms.Button
    Public WithEvents txt_searchQuery As System.Windows.Forms.TextBox
End Class
End Namespace
