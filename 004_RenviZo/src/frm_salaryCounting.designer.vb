Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_salaryCounting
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
        Me.cmo_users = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmd_periodNext = New System.Windows.Forms.Button()
        Me.cmd_periodPrev = New System.Windows.Forms.Button()
        Me.num_year = New System.Windows.Forms.NumericUpDown()
        Me.cmo_month = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbl_fixedSum = New System.Windows.Forms.Label()
        Me.lbl_sumForDays = New System.Windows.Forms.Label()
        Me.lbl_bonusFromSales = New System.Windows.Forms.Label()
        Me.lbl_saleSum = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_totalSum = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txt_tax = New System.Windows.Forms.TextBox()
        Me.txt_bonus = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txt_comment = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1.SuspendLayout()
        CType(Me.num_year, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Сотрудник"
        '
        'cmo_users
        '
        Me.cmo_users.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_users.FormattingEnabled = True
        Me.cmo_users.Location = New System.Drawing.Point(87, 10)
        Me.cmo_users.Name = "cmo_users"
        Me.cmo_users.Size = New System.Drawing.Size(197, 21)
        Me.cmo_users.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmd_periodNext)
        Me.GroupBox1.Controls.Add(Me.cmd_periodPrev)
        Me.GroupBox1.Controls.Add(Me.num_year)
        Me.GroupBox1.Controls.Add(Me.cmo_month)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(285, 52)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Период"
        '
        'cmd_periodNext
        '
        Me.cmd_periodNext.Location = New System.Drawing.Point(240, 21)
        Me.cmd_periodNext.Name = "cmd_periodNext"
        Me.cmd_periodNext.Size = New System.Drawing.Size(35, 21)
        Me.cmd_periodNext.TabIndex = 3
        Me.cmd_periodNext.Text = ">"
        Me.cmd_periodNext.UseVisualStyleBackColor = True
        '
        'cmd_periodPrev
        '
        Me.cmd_periodPrev.Location = New System.Drawing.Point(6, 21)
        Me.cmd_periodPrev.Name = "cmd_periodPrev"
        Me.cmd_periodPrev.Size = New System.Drawing.Size(35, 21)
        Me.cmd_periodPrev.TabIndex = 3
        Me.cmd_periodPrev.Text = "<"
        Me.cmd_periodPrev.UseVisualStyleBackColor = True
        '
        'num_year
        '
        Me.num_year.Location = New System.Drawing.Point(174, 21)
        Me.num_year.Maximum = New Decimal(New Integer() {2099, 0, 0, 0})
        Me.num_year.Minimum = New Decimal(New Integer() {2018, 0, 0, 0})
        Me.num_year.Name = "num_year"
        Me.num_year.Size = New System.Drawing.Size(60, 20)
        Me.num_year.TabIndex = 3
        Me.num_year.Value = New Decimal(New Integer() {2018, 0, 0, 0})
        '
        'cmo_month
        '
        Me.cmo_month.FormattingEnabled = True
        Me.cmo_month.Location = New System.Drawing.Point(47, 21)
        Me.cmo_month.Name = "cmo_month"
        Me.cmo_month.Size = New System.Drawing.Size(121, 21)
        Me.cmo_month.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbl_fixedSum)
        Me.GroupBox2.Controls.Add(Me.lbl_sumForDays)
        Me.GroupBox2.Controls.Add(Me.lbl_bonusFromSales)
        Me.GroupBox2.Controls.Add(Me.lbl_saleSum)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 98)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(285, 97)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Расчет"
        '
        'lbl_fixedSum
        '
        Me.lbl_fixedSum.AutoSize = True
        Me.lbl_fixedSum.Location = New System.Drawing.Point(244, 73)
        Me.lbl_fixedSum.Margin = New System.Windows.Forms.Padding(3)
        Me.lbl_fixedSum.Name = "lbl_fixedSum"
        Me.lbl_fixedSum.Size = New System.Drawing.Size(28, 13)
        Me.lbl_fixedSum.TabIndex = 4
        Me.lbl_fixedSum.Text = "0,00"
        Me.lbl_fixedSum.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_sumForDays
        '
        Me.lbl_sumForDays.AutoSize = True
        Me.lbl_sumForDays.Location = New System.Drawing.Point(244, 54)
        Me.lbl_sumForDays.Margin = New System.Windows.Forms.Padding(3)
        Me.lbl_sumForDays.Name = "lbl_sumForDays"
        Me.lbl_sumForDays.Size = New System.Drawing.Size(28, 13)
        Me.lbl_sumForDays.TabIndex = 4
        Me.lbl_sumForDays.Text = "0,00"
        Me.lbl_sumForDays.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_bonusFromSales
        '
        Me.lbl_bonusFromSales.AutoSize = True
        Me.lbl_bonusFromSales.Location = New System.Drawing.Point(244, 35)
        Me.lbl_bonusFromSales.Margin = New System.Windows.Forms.Padding(3)
        Me.lbl_bonusFromSales.Name = "lbl_bonusFromSales"
        Me.lbl_bonusFromSales.Size = New System.Drawing.Size(28, 13)
        Me.lbl_bonusFromSales.TabIndex = 4
        Me.lbl_bonusFromSales.Text = "0,00"
        Me.lbl_bonusFromSales.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_saleSum
        '
        Me.lbl_saleSum.AutoSize = True
        Me.lbl_saleSum.Location = New System.Drawing.Point(244, 16)
        Me.lbl_saleSum.Margin = New System.Windows.Forms.Padding(3)
        Me.lbl_saleSum.Name = "lbl_saleSum"
        Me.lbl_saleSum.Size = New System.Drawing.Size(28, 13)
        Me.lbl_saleSum.TabIndex = 4
        Me.lbl_saleSum.Text = "0,00"
        Me.lbl_saleSum.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 73)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Фиксированный оклад:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 35)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Премиальные:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 54)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "По кол-ву дней:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "По сумме продаж:"
        '
        'lbl_totalSum
        '
        Me.lbl_totalSum.AutoSize = True
        Me.lbl_totalSum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_totalSum.Location = New System.Drawing.Point(237, 16)
        Me.lbl_totalSum.Name = "lbl_totalSum"
        Me.lbl_totalSum.Size = New System.Drawing.Size(32, 13)
        Me.lbl_totalSum.TabIndex = 4
        Me.lbl_totalSum.Text = "0,00"
        Me.lbl_totalSum.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "ИТОГО:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txt_tax)
        Me.GroupBox3.Controls.Add(Me.txt_bonus)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 201)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(285, 77)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Начисления"
        '
        'txt_tax
        '
        Me.txt_tax.Location = New System.Drawing.Point(172, 45)
        Me.txt_tax.Name = "txt_tax"
        Me.txt_tax.Size = New System.Drawing.Size(100, 20)
        Me.txt_tax.TabIndex = 5
        '
        'txt_bonus
        '
        Me.txt_bonus.Location = New System.Drawing.Point(172, 19)
        Me.txt_bonus.Name = "txt_bonus"
        Me.txt_bonus.Size = New System.Drawing.Size(100, 20)
        Me.txt_bonus.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Штраф"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Премия"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txt_comment)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 334)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(285, 113)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Комментарий"
        '
        'txt_comment
        '
        Me.txt_comment.Location = New System.Drawing.Point(9, 19)
        Me.txt_comment.Multiline = True
        Me.txt_comment.Name = "txt_comment"
        Me.txt_comment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_comment.Size = New System.Drawing.Size(261, 83)
        Me.txt_comment.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lbl_totalSum)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Location = New System.Drawing.Point(9, 284)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(285, 44)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Итог"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 80.38194!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 19.61806!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(321, 576)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmo_users)
        Me.Panel1.Controls.Add(Me.GroupBox5)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(315, 456)
        Me.Panel1.TabIndex = 0
        '
        'frm_salaryCounting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(321, 576)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frm_salaryCounting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Расчет ЗП"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.num_year, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmo_users As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmd_periodPrev As System.Windows.Forms.Button
    Friend WithEvents num_year As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmo_month As System.Windows.Forms.ComboBox
    Friend WithEvents cmd_periodNext As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_totalSum As System.Windows.Forms.Label
    Friend WithEvents lbl_fixedSum As System.Windows.Forms.Label
    Friend WithEvents lbl_sumForDays As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbl_saleSum As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_tax As System.Windows.Forms.TextBox
    Friend WithEvents txt_bonus As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_comment As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbl_bonusFromSales As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
End Namespace
