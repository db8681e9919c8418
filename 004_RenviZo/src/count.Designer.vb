Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class count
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
        Me.lbl_name = New System.Windows.Forms.Label()
        Me.lbl_count = New System.Windows.Forms.Label()
        Me.txt_count = New System.Windows.Forms.TextBox()
        Me.cmd_weight = New System.Windows.Forms.Button()
        Me.lbl_price = New System.Windows.Forms.Label()
        Me.txt_price = New System.Windows.Forms.TextBox()
        Me.lbl_price2 = New System.Windows.Forms.Label()
        Me.txt_price2 = New System.Windows.Forms.TextBox()
        Me.lbl_summText = New System.Windows.Forms.Label()
        Me.lbl_summ = New System.Windows.Forms.Label()
        Me.cmd_ok = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_name
        '
        Me.lbl_name.BackColor = System.Drawing.Color.Transparent
        Me.lbl_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_name.Location = New System.Drawing.Point(12, 9)
        Me.lbl_name.Size = New System.Drawing.Size(360, 50)
        Me.lbl_name.Text = "Товар"
        Me.lbl_name.Name = "lbl_name"
        Me.lbl_name.TabIndex = 0
        '
        'lbl_count
        '
        Me.lbl_count.BackColor = System.Drawing.Color.Transparent
        Me.lbl_count.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_count.Location = New System.Drawing.Point(12, 72)
        Me.lbl_count.Size = New System.Drawing.Size(150, 30)
        Me.lbl_count.Text = "Количество"
        Me.lbl_count.Name = "lbl_count"
        Me.lbl_count.TabIndex = 1
        '
        'txt_count
        '
        Me.txt_count.Font = New System.Drawing.Font("Microsoft Sans Serif", 18!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_count.Location = New System.Drawing.Point(180, 66)
        Me.txt_count.Size = New System.Drawing.Size(140, 35)
        Me.txt_count.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_count.Name = "txt_count"
        Me.txt_count.TabIndex = 2
        '
        'cmd_weight
        '
        Me.cmd_weight.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_weight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_weight.BackgroundImage = My.Resources.ic_autorenew_black_48dp
        Me.cmd_weight.Location = New System.Drawing.Point(326, 66)
        Me.cmd_weight.Size = New System.Drawing.Size(46, 35)
        Me.cmd_weight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_weight.UseVisualStyleBackColor = False
        Me.cmd_weight.Name = "cmd_weight"
        Me.cmd_weight.TabIndex = 3
        '
        'lbl_price
        '
        Me.lbl_price.BackColor = System.Drawing.Color.Transparent
        Me.lbl_price.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_price.Location = New System.Drawing.Point(12, 117)
        Me.lbl_price.Size = New System.Drawing.Size(150, 30)
        Me.lbl_price.Text = "Цена"
        Me.lbl_price.Name = "lbl_price"
        Me.lbl_price.TabIndex = 4
        '
        'txt_price
        '
        Me.txt_price.Font = New System.Drawing.Font("Microsoft Sans Serif", 18!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_price.Location = New System.Drawing.Point(180, 111)
        Me.txt_price.Size = New System.Drawing.Size(170, 35)
        Me.txt_price.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_price.Name = "txt_price"
        Me.txt_price.TabIndex = 5
        '
        'lbl_price2
        '
        Me.lbl_price2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_price2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_price2.Location = New System.Drawing.Point(12, 162)
        Me.lbl_price2.Size = New System.Drawing.Size(150, 30)
        Me.lbl_price2.Text = "Розничная цена"
        Me.lbl_price2.Name = "lbl_price2"
        Me.lbl_price2.TabIndex = 6
        '
        'txt_price2
        '
        Me.txt_price2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_price2.Location = New System.Drawing.Point(180, 156)
        Me.txt_price2.Size = New System.Drawing.Size(170, 35)
        Me.txt_price2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_price2.Name = "txt_price2"
        Me.txt_price2.TabIndex = 7
        '
        'lbl_summText
        '
        Me.lbl_summText.BackColor = System.Drawing.Color.Transparent
        Me.lbl_summText.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_summText.Location = New System.Drawing.Point(12, 207)
        Me.lbl_summText.Size = New System.Drawing.Size(150, 30)
        Me.lbl_summText.Text = "Сумма"
        Me.lbl_summText.Name = "lbl_summText"
        Me.lbl_summText.TabIndex = 8
        '
        'lbl_summ
        '
        Me.lbl_summ.BackColor = System.Drawing.Color.Transparent
        Me.lbl_summ.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_summ.Location = New System.Drawing.Point(180, 207)
        Me.lbl_summ.Size = New System.Drawing.Size(170, 30)
        Me.lbl_summ.Text = "0,00"
        Me.lbl_summ.Name = "lbl_summ"
        Me.lbl_summ.TabIndex = 9
        '
        'cmd_ok
        '
        Me.cmd_ok.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_ok.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_ok.BackgroundImage = My.Resources.checkmark1
        Me.cmd_ok.ForeColor = System.Drawing.Color.White
        Me.cmd_ok.Location = New System.Drawing.Point(12, 250)
        Me.cmd_ok.Size = New System.Drawing.Size(116, 52)
        Me.cmd_ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_ok.UseVisualStyleBackColor = False
        Me.cmd_ok.Name = "cmd_ok"
        Me.cmd_ok.TabIndex = 10
        '
        'cmd_cancel
        '
        Me.cmd_cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_cancel.BackgroundImage = My.Resources.close1
        Me.cmd_cancel.ForeColor = System.Drawing.Color.White
        Me.cmd_cancel.Location = New System.Drawing.Point(297, 250)
        Me.cmd_cancel.Size = New System.Drawing.Size(75, 52)
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.UseVisualStyleBackColor = False
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.TabIndex = 11
        '
        'count
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Controls.Add(Me.cmd_cancel)
        Me.Controls.Add(Me.cmd_ok)
        Me.Controls.Add(Me.lbl_summ)
        Me.Controls.Add(Me.lbl_summText)
        Me.Controls.Add(Me.txt_price2)
        Me.Controls.Add(Me.lbl_price2)
        Me.Controls.Add(Me.txt_price)
        Me.Controls.Add(Me.lbl_price)
        Me.Controls.Add(Me.cmd_weight)
        Me.Controls.Add(Me.txt_count)
        Me.Controls.Add(Me.lbl_count)
        Me.Controls.Add(Me.lbl_name)
        Me.ClientSize = New System.Drawing.Size(384, 314)
        Me.ControlBox = False
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Количество"
        Me.Name = "count"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_name As System.Windows.Forms.Label
    Friend WithEvents lbl_count As System.Windows.Forms.Label
    Friend WithEvents txt_count As System.Windows.Forms.TextBox
    Friend WithEvents cmd_weight As System.Windows.Forms.Button
    Friend WithEvents lbl_price As System.Windows.Forms.Label
    Friend WithEvents txt_price As System.Windows.Forms.TextBox
    Friend WithEvents lbl_price2 As System.Windows.Forms.Label
    Friend WithEvents txt_price2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_summText As System.Windows.Forms.Label
    Friend WithEvents lbl_summ As System.Windows.Forms.Label
    Friend WithEvents cmd_ok As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
End Class
End Namespace
