Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_secondMonitor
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg_basket = New System.Windows.Forms.DataGridView()
        Me.cGoodName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGoodSumm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_total_summ = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.panel_info = New System.Windows.Forms.Panel()
        Me.panel_bonuses = New System.Windows.Forms.Panel()
        Me.lbl_bonuses = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.dg_basket, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.panel_info.SuspendLayout()
        Me.panel_bonuses.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dg_basket
        '
        Me.dg_basket.AllowUserToAddRows = False
        Me.dg_basket.AllowUserToDeleteRows = False
        Me.dg_basket.AllowUserToOrderColumns = True
        Me.dg_basket.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg_basket.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg_basket.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_basket.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dg_basket.BackgroundColor = System.Drawing.Color.White
        Me.dg_basket.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_basket.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg_basket.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_basket.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cGoodName, Me.cGoodPrice, Me.cGoodCount, Me.cGoodDiscount, Me.cGoodSumm})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_basket.DefaultCellStyle = DataGridViewCellStyle3
        Me.dg_basket.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dg_basket.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dg_basket.Location = New System.Drawing.Point(9, 10)
        Me.dg_basket.Name = "dg_basket"
        Me.dg_basket.RowHeadersVisible = False
        Me.dg_basket.RowHeadersWidth = 20
        Me.dg_basket.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_basket.ShowCellErrors = False
        Me.dg_basket.ShowRowErrors = False
        Me.dg_basket.Size = New System.Drawing.Size(1033, 515)
        Me.dg_basket.TabIndex = 20
        '
        'cGoodName
        '
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cGoodName.DefaultCellStyle = DataGridViewCellStyle4
        Me.cGoodName.FillWeight = 450.0!
        Me.cGoodName.HeaderText = "Наименование"
        Me.cGoodName.Name = "cGoodName"
        Me.cGoodName.ReadOnly = True
        Me.cGoodName.Width = 545
        '
        'cGoodPrice
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.cGoodPrice.DefaultCellStyle = DataGridViewCellStyle5
        Me.cGoodPrice.HeaderText = "Цена"
        Me.cGoodPrice.Name = "cGoodPrice"
        Me.cGoodPrice.ReadOnly = True
        Me.cGoodPrice.Width = 121
        '
        'cGoodCount
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "0.###"
        Me.cGoodCount.DefaultCellStyle = DataGridViewCellStyle6
        Me.cGoodCount.HeaderText = "Кол-во"
        Me.cGoodCount.Name = "cGoodCount"
        Me.cGoodCount.ReadOnly = True
        Me.cGoodCount.Width = 122
        '
        'cGoodDiscount
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "# ##0.##"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.cGoodDiscount.DefaultCellStyle = DataGridViewCellStyle7
        Me.cGoodDiscount.HeaderText = "Скидка, %"
        Me.cGoodDiscount.Name = "cGoodDiscount"
        Me.cGoodDiscount.ReadOnly = True
        Me.cGoodDiscount.Width = 121
        '
        'cGoodSumm
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.cGoodSumm.DefaultCellStyle = DataGridViewCellStyle8
        Me.cGoodSumm.HeaderText = "Сумма"
        Me.cGoodSumm.Name = "cGoodSumm"
        Me.cGoodSumm.ReadOnly = True
        Me.cGoodSumm.Width = 121
        '
        'lbl_total_summ
        '
        Me.lbl_total_summ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_total_summ.BackColor = System.Drawing.Color.Transparent
        Me.lbl_total_summ.Font = New System.Drawing.Font("Microsoft Sans Serif", 50.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_total_summ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.lbl_total_summ.Location = New System.Drawing.Point(599, 528)
        Me.lbl_total_summ.Name = "lbl_total_summ"
        Me.lbl_total_summ.Size = New System.Drawing.Size(393, 76)
        Me.lbl_total_summ.TabIndex = 22
        Me.lbl_total_summ.Text = "0"
        Me.lbl_total_summ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 50.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(340, 528)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(253, 76)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Сумма"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.panel_info, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1057, 672)
        Me.TableLayoutPanel1.TabIndex = 23
        '
        'panel_info
        '
        Me.panel_info.Controls.Add(Me.panel_bonuses)
        Me.panel_info.Controls.Add(Me.dg_basket)
        Me.panel_info.Controls.Add(Me.lbl_total_summ)
        Me.panel_info.Controls.Add(Me.Label1)
        Me.panel_info.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_info.Location = New System.Drawing.Point(3, 59)
        Me.panel_info.Name = "panel_info"
        Me.panel_info.Size = New System.Drawing.Size(1051, 610)
        Me.panel_info.TabIndex = 0
        '
        'panel_bonuses
        '
        Me.panel_bonuses.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panel_bonuses.Controls.Add(Me.lbl_bonuses)
        Me.panel_bonuses.Controls.Add(Me.Label2)
        Me.panel_bonuses.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.panel_bonuses.Location = New System.Drawing.Point(12, 531)
        Me.panel_bonuses.Name = "panel_bonuses"
        Me.panel_bonuses.Size = New System.Drawing.Size(287, 25)
        Me.panel_bonuses.TabIndex = 24
        '
        'lbl_bonuses
        '
        Me.lbl_bonuses.AutoSize = True
        Me.lbl_bonuses.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_bonuses.Location = New System.Drawing.Point(166, 0)
        Me.lbl_bonuses.Name = "lbl_bonuses"
        Me.lbl_bonuses.Size = New System.Drawing.Size(45, 26)
        Me.lbl_bonuses.TabIndex = 23
        Me.lbl_bonuses.Text = "0.0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(166, 26)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Ваши баллы: "
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1051, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Timer1
        '
        '
        'frm_secondMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1057, 672)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frm_secondMonitor"
        Me.ShowInTaskbar = False
        Me.Text = "TELLAVEL.Market: монитор покупателя"
        CType(Me.dg_basket, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.panel_info.ResumeLayout(False)
        Me.panel_info.PerformLayout()
        Me.panel_bonuses.ResumeLayout(False)
        Me.panel_bonuses.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dg_basket As System.Windows.Forms.DataGridView
    Friend WithEvents cGoodName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_total_summ As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents panel_info As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents panel_bonuses As System.Windows.Forms.Panel
    Friend WithEvents lbl_bonuses As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
End Namespace
