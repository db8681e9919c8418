Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_CategoryCard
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_name = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmo_parent = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmo_goodsType = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_units = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.num_digits = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.num_maxDiscount = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.num_salaryPercent = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmo_taxType = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmo_taxSystem = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.num_section = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmo_ffdGoodType = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmo_marked = New System.Windows.Forms.ComboBox()
        Me.chk_needComment = New System.Windows.Forms.CheckBox()
        Me.chk_freePrice = New System.Windows.Forms.CheckBox()
        Me.chk_nonFiscal = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmd_ok = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.num_digits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_maxDiscount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_salaryPercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_section, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Название"
        '
        'txt_name
        '
        Me.txt_name.MaxLength = 100
        Me.txt_name.Location = New System.Drawing.Point(210, 15)
        Me.txt_name.Name = "txt_name"
        Me.txt_name.Size = New System.Drawing.Size(220, 20)
        Me.txt_name.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Родительская категория"
        '
        'cmo_parent
        '
        Me.cmo_parent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_parent.Location = New System.Drawing.Point(210, 45)
        Me.cmo_parent.Name = "cmo_parent"
        Me.cmo_parent.Size = New System.Drawing.Size(220, 21)
        Me.cmo_parent.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(12, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Тип товаров"
        '
        'cmo_goodsType
        '
        Me.cmo_goodsType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_goodsType.Location = New System.Drawing.Point(210, 75)
        Me.cmo_goodsType.Name = "cmo_goodsType"
        Me.cmo_goodsType.Size = New System.Drawing.Size(220, 21)
        Me.cmo_goodsType.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(12, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Единицы измерения"
        '
        'txt_units
        '
        Me.txt_units.MaxLength = 10
        Me.txt_units.Location = New System.Drawing.Point(210, 105)
        Me.txt_units.Name = "txt_units"
        Me.txt_units.Size = New System.Drawing.Size(80, 20)
        Me.txt_units.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(12, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Знаков после запятой"
        '
        'num_digits
        '
        Me.num_digits.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.num_digits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num_digits.Location = New System.Drawing.Point(210, 135)
        Me.num_digits.Name = "num_digits"
        Me.num_digits.Size = New System.Drawing.Size(80, 21)
        Me.num_digits.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(12, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Максимальная скидка, %"
        '
        'num_maxDiscount
        '
        Me.num_maxDiscount.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.num_maxDiscount.DecimalPlaces = 2
        Me.num_maxDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num_maxDiscount.Location = New System.Drawing.Point(210, 165)
        Me.num_maxDiscount.Name = "num_maxDiscount"
        Me.num_maxDiscount.Size = New System.Drawing.Size(80, 21)
        Me.num_maxDiscount.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(12, 198)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Процент с продаж, %"
        '
        'num_salaryPercent
        '
        Me.num_salaryPercent.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.num_salaryPercent.DecimalPlaces = 2
        Me.num_salaryPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num_salaryPercent.Location = New System.Drawing.Point(210, 195)
        Me.num_salaryPercent.Name = "num_salaryPercent"
        Me.num_salaryPercent.Size = New System.Drawing.Size(80, 21)
        Me.num_salaryPercent.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(12, 228)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(150, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Ставка НДС"
        '
        'cmo_taxType
        '
        Me.cmo_taxType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_taxType.Location = New System.Drawing.Point(210, 225)
        Me.cmo_taxType.Name = "cmo_taxType"
        Me.cmo_taxType.Size = New System.Drawing.Size(220, 21)
        Me.cmo_taxType.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(12, 258)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(150, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Система налогообложения"
        '
        'cmo_taxSystem
        '
        Me.cmo_taxSystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_taxSystem.Location = New System.Drawing.Point(210, 255)
        Me.cmo_taxSystem.Name = "cmo_taxSystem"
        Me.cmo_taxSystem.Size = New System.Drawing.Size(220, 21)
        Me.cmo_taxSystem.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(12, 288)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(150, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Номер отдела ККМ"
        '
        'num_section
        '
        Me.num_section.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.num_section.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.num_section.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.num_section.Location = New System.Drawing.Point(210, 285)
        Me.num_section.Name = "num_section"
        Me.num_section.Size = New System.Drawing.Size(80, 21)
        Me.num_section.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(12, 318)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(150, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Признак предмета расчета"
        '
        'cmo_ffdGoodType
        '
        Me.cmo_ffdGoodType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_ffdGoodType.Location = New System.Drawing.Point(210, 315)
        Me.cmo_ffdGoodType.Name = "cmo_ffdGoodType"
        Me.cmo_ffdGoodType.Size = New System.Drawing.Size(220, 21)
        Me.cmo_ffdGoodType.TabIndex = 21
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(12, 348)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(150, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Маркировка"
        '
        'cmo_marked
        '
        Me.cmo_marked.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_marked.Location = New System.Drawing.Point(210, 345)
        Me.cmo_marked.Name = "cmo_marked"
        Me.cmo_marked.Size = New System.Drawing.Size(220, 21)
        Me.cmo_marked.TabIndex = 23
        '
        'chk_needComment
        '
        Me.chk_needComment.UseVisualStyleBackColor = True
        Me.chk_needComment.AutoSize = True
        Me.chk_needComment.Location = New System.Drawing.Point(12, 380)
        Me.chk_needComment.Name = "chk_needComment"
        Me.chk_needComment.Size = New System.Drawing.Size(220, 21)
        Me.chk_needComment.TabIndex = 24
        Me.chk_needComment.Text = "Запрашивать комментарий при продаже"
        '
        'chk_freePrice
        '
        Me.chk_freePrice.UseVisualStyleBackColor = True
        Me.chk_freePrice.AutoSize = True
        Me.chk_freePrice.Location = New System.Drawing.Point(12, 400)
        Me.chk_freePrice.Name = "chk_freePrice"
        Me.chk_freePrice.Size = New System.Drawing.Size(220, 21)
        Me.chk_freePrice.TabIndex = 25
        Me.chk_freePrice.Text = "Свободная цена при продаже"
        '
        'chk_nonFiscal
        '
        Me.chk_nonFiscal.UseVisualStyleBackColor = True
        Me.chk_nonFiscal.AutoSize = True
        Me.chk_nonFiscal.Location = New System.Drawing.Point(12, 425)
        Me.chk_nonFiscal.Name = "chk_nonFiscal"
        Me.chk_nonFiscal.Size = New System.Drawing.Size(220, 21)
        Me.chk_nonFiscal.TabIndex = 26
        Me.chk_nonFiscal.Text = "Не фиксировать продажи в ККМ"
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmd_ok)
        Me.Panel1.Controls.Add(Me.cmd_cancel)
        Me.Panel1.Location = New System.Drawing.Point(0, 465)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(450, 99)
        Me.Panel1.TabIndex = 27
        '
        'cmd_ok
        '
        Me.cmd_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_ok.UseVisualStyleBackColor = False
        Me.cmd_ok.Location = New System.Drawing.Point(12, 17)
        Me.cmd_ok.Name = "cmd_ok"
        Me.cmd_ok.Size = New System.Drawing.Size(170, 70)
        Me.cmd_ok.TabIndex = 28
        Me.cmd_ok.Text = "Готово"
        '
        'cmd_cancel
        '
        Me.cmd_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_cancel.UseVisualStyleBackColor = False
        Me.cmd_cancel.Location = New System.Drawing.Point(338, 47)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 40)
        Me.cmd_cancel.TabIndex = 29
        Me.cmd_cancel.Text = "Отмена"
        '
        'frm_CategoryCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 564)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_name)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmo_parent)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmo_goodsType)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_units)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.num_digits)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.num_maxDiscount)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.num_salaryPercent)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmo_taxType)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmo_taxSystem)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.num_section)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cmo_ffdGoodType)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmo_marked)
        Me.Controls.Add(Me.chk_needComment)
        Me.Controls.Add(Me.chk_freePrice)
        Me.Controls.Add(Me.chk_nonFiscal)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_CategoryCard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Карточка категории товаров"
        CType(Me.num_digits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_maxDiscount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_salaryPercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_section, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_name As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmo_parent As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmo_goodsType As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_units As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents num_digits As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents num_maxDiscount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents num_salaryPercent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmo_taxType As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmo_taxSystem As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents num_section As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmo_ffdGoodType As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmo_marked As System.Windows.Forms.ComboBox
    Friend WithEvents chk_needComment As System.Windows.Forms.CheckBox
    Friend WithEvents chk_freePrice As System.Windows.Forms.CheckBox
    Friend WithEvents chk_nonFiscal As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmd_ok As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
End Class
End Namespace
