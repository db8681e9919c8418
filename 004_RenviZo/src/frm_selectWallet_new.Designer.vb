Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_selectWallet_new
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
        Me.lbl_totalText = New System.Windows.Forms.Label()
        Me.lbl_total = New System.Windows.Forms.Label()
        Me.lbl_prepaidText = New System.Windows.Forms.Label()
        Me.lbl_prepaid = New System.Windows.Forms.Label()
        Me.lbl_certsText = New System.Windows.Forms.Label()
        Me.lbl_certs = New System.Windows.Forms.Label()
        Me.lbl_cash = New System.Windows.Forms.Label()
        Me.txt_cash = New System.Windows.Forms.TextBox()
        Me.lbl_card = New System.Windows.Forms.Label()
        Me.txt_card = New System.Windows.Forms.TextBox()
        Me.lbl_nonCash = New System.Windows.Forms.Label()
        Me.txt_nonCash = New System.Windows.Forms.TextBox()
        Me.lbl_bonus = New System.Windows.Forms.Label()
        Me.txt_bonus = New System.Windows.Forms.TextBox()
        Me.lbl_bonusAvailable = New System.Windows.Forms.Label()
        Me.lbl_restText = New System.Windows.Forms.Label()
        Me.lbl_rest = New System.Windows.Forms.Label()
        Me.cmd_ok = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_totalText
        '
        Me.lbl_totalText.BackColor = System.Drawing.Color.Transparent
        Me.lbl_totalText.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_totalText.Location = New System.Drawing.Point(12, 12)
        Me.lbl_totalText.Size = New System.Drawing.Size(200, 28)
        Me.lbl_totalText.Text = "К оплате"
        Me.lbl_totalText.Name = "lbl_totalText"
        Me.lbl_totalText.TabIndex = 0
        '
        'lbl_total
        '
        Me.lbl_total.BackColor = System.Drawing.Color.Transparent
        Me.lbl_total.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_total.Location = New System.Drawing.Point(222, 12)
        Me.lbl_total.Size = New System.Drawing.Size(160, 28)
        Me.lbl_total.Text = "0,00"
        Me.lbl_total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_total.Name = "lbl_total"
        Me.lbl_total.TabIndex = 1
        '
        'lbl_prepaidText
        '
        Me.lbl_prepaidText.BackColor = System.Drawing.Color.Transparent
        Me.lbl_prepaidText.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_prepaidText.Location = New System.Drawing.Point(12, 44)
        Me.lbl_prepaidText.Size = New System.Drawing.Size(200, 28)
        Me.lbl_prepaidText.Text = "Предоплата по заказу"
        Me.lbl_prepaidText.Name = "lbl_prepaidText"
        Me.lbl_prepaidText.TabIndex = 2
        '
        'lbl_prepaid
        '
        Me.lbl_prepaid.BackColor = System.Drawing.Color.Transparent
        Me.lbl_prepaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_prepaid.Location = New System.Drawing.Point(222, 44)
        Me.lbl_prepaid.Size = New System.Drawing.Size(160, 28)
        Me.lbl_prepaid.Text = "0,00"
        Me.lbl_prepaid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_prepaid.Name = "lbl_prepaid"
        Me.lbl_prepaid.TabIndex = 3
        '
        'lbl_certsText
        '
        Me.lbl_certsText.BackColor = System.Drawing.Color.Transparent
        Me.lbl_certsText.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_certsText.Location = New System.Drawing.Point(12, 76)
        Me.lbl_certsText.Size = New System.Drawing.Size(200, 28)
        Me.lbl_certsText.Text = "Подарочные сертификаты"
        Me.lbl_certsText.Name = "lbl_certsText"
        Me.lbl_certsText.TabIndex = 4
        '
        'lbl_certs
        '
        Me.lbl_certs.BackColor = System.Drawing.Color.Transparent
        Me.lbl_certs.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_certs.Location = New System.Drawing.Point(222, 76)
        Me.lbl_certs.Size = New System.Drawing.Size(160, 28)
        Me.lbl_certs.Text = "0,00"
        Me.lbl_certs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_certs.Name = "lbl_certs"
        Me.lbl_certs.TabIndex = 5
        '
        'lbl_cash
        '
        Me.lbl_cash.BackColor = System.Drawing.Color.Transparent
        Me.lbl_cash.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_cash.Location = New System.Drawing.Point(12, 122)
        Me.lbl_cash.Size = New System.Drawing.Size(200, 28)
        Me.lbl_cash.Text = "Наличные"
        Me.lbl_cash.Name = "lbl_cash"
        Me.lbl_cash.TabIndex = 6
        '
        'txt_cash
        '
        Me.txt_cash.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_cash.Location = New System.Drawing.Point(222, 118)
        Me.txt_cash.Size = New System.Drawing.Size(160, 31)
        Me.txt_cash.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_cash.Name = "txt_cash"
        Me.txt_cash.TabIndex = 7
        '
        'lbl_card
        '
        Me.lbl_card.BackColor = System.Drawing.Color.Transparent
        Me.lbl_card.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_card.Location = New System.Drawing.Point(12, 160)
        Me.lbl_card.Size = New System.Drawing.Size(200, 28)
        Me.lbl_card.Text = "Банковская карта"
        Me.lbl_card.Name = "lbl_card"
        Me.lbl_card.TabIndex = 8
        '
        'txt_card
        '
        Me.txt_card.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_card.Location = New System.Drawing.Point(222, 156)
        Me.txt_card.Size = New System.Drawing.Size(160, 31)
        Me.txt_card.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_card.Name = "txt_card"
        Me.txt_card.TabIndex = 9
        '
        'lbl_nonCash
        '
        Me.lbl_nonCash.BackColor = System.Drawing.Color.Transparent
        Me.lbl_nonCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_nonCash.Location = New System.Drawing.Point(12, 198)
        Me.lbl_nonCash.Size = New System.Drawing.Size(200, 28)
        Me.lbl_nonCash.Text = "Безналичный расчет"
        Me.lbl_nonCash.Name = "lbl_nonCash"
        Me.lbl_nonCash.TabIndex = 10
        '
        'txt_nonCash
        '
        Me.txt_nonCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_nonCash.Location = New System.Drawing.Point(222, 194)
        Me.txt_nonCash.Size = New System.Drawing.Size(160, 31)
        Me.txt_nonCash.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_nonCash.Name = "txt_nonCash"
        Me.txt_nonCash.TabIndex = 11
        '
        'lbl_bonus
        '
        Me.lbl_bonus.BackColor = System.Drawing.Color.Transparent
        Me.lbl_bonus.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_bonus.Location = New System.Drawing.Point(12, 236)
        Me.lbl_bonus.Size = New System.Drawing.Size(200, 28)
        Me.lbl_bonus.Text = "Баллы"
        Me.lbl_bonus.Name = "lbl_bonus"
        Me.lbl_bonus.TabIndex = 12
        '
        'txt_bonus
        '
        Me.txt_bonus.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_bonus.Location = New System.Drawing.Point(222, 232)
        Me.txt_bonus.Size = New System.Drawing.Size(160, 31)
        Me.txt_bonus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_bonus.Name = "txt_bonus"
        Me.txt_bonus.TabIndex = 13
        '
        'lbl_bonusAvailable
        '
        Me.lbl_bonusAvailable.BackColor = System.Drawing.Color.Transparent
        Me.lbl_bonusAvailable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_bonusAvailable.Location = New System.Drawing.Point(12, 266)
        Me.lbl_bonusAvailable.Size = New System.Drawing.Size(370, 28)
        Me.lbl_bonusAvailable.Text = ""
        Me.lbl_bonusAvailable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_bonusAvailable.Name = "lbl_bonusAvailable"
        Me.lbl_bonusAvailable.TabIndex = 14
        '
        'lbl_restText
        '
        Me.lbl_restText.BackColor = System.Drawing.Color.Transparent
        Me.lbl_restText.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_restText.Location = New System.Drawing.Point(12, 300)
        Me.lbl_restText.Size = New System.Drawing.Size(200, 28)
        Me.lbl_restText.Text = "Сдача"
        Me.lbl_restText.Name = "lbl_restText"
        Me.lbl_restText.TabIndex = 15
        '
        'lbl_rest
        '
        Me.lbl_rest.BackColor = System.Drawing.Color.Transparent
        Me.lbl_rest.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_rest.Location = New System.Drawing.Point(222, 300)
        Me.lbl_rest.Size = New System.Drawing.Size(160, 28)
        Me.lbl_rest.Text = "0,00"
        Me.lbl_rest.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_rest.Name = "lbl_rest"
        Me.lbl_rest.TabIndex = 16
        '
        'cmd_ok
        '
        Me.cmd_ok.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_ok.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_ok.BackgroundImage = My.Resources.checkmark1
        Me.cmd_ok.ForeColor = System.Drawing.Color.White
        Me.cmd_ok.Location = New System.Drawing.Point(12, 344)
        Me.cmd_ok.Size = New System.Drawing.Size(116, 52)
        Me.cmd_ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_ok.UseVisualStyleBackColor = False
        Me.cmd_ok.Name = "cmd_ok"
        Me.cmd_ok.TabIndex = 17
        '
        'cmd_cancel
        '
        Me.cmd_cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_cancel.BackgroundImage = My.Resources.close1
        Me.cmd_cancel.ForeColor = System.Drawing.Color.White
        Me.cmd_cancel.Location = New System.Drawing.Point(307, 344)
        Me.cmd_cancel.Size = New System.Drawing.Size(75, 52)
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.UseVisualStyleBackColor = False
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.TabIndex = 18
        '
        'frm_selectWallet_new
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Controls.Add(Me.cmd_cancel)
        Me.Controls.Add(Me.cmd_ok)
        Me.Controls.Add(Me.lbl_rest)
        Me.Controls.Add(Me.lbl_restText)
        Me.Controls.Add(Me.lbl_bonusAvailable)
        Me.Controls.Add(Me.txt_bonus)
        Me.Controls.Add(Me.lbl_bonus)
        Me.Controls.Add(Me.txt_nonCash)
        Me.Controls.Add(Me.lbl_nonCash)
        Me.Controls.Add(Me.txt_card)
        Me.Controls.Add(Me.lbl_card)
        Me.Controls.Add(Me.txt_cash)
        Me.Controls.Add(Me.lbl_cash)
        Me.Controls.Add(Me.lbl_certs)
        Me.Controls.Add(Me.lbl_certsText)
        Me.Controls.Add(Me.lbl_prepaid)
        Me.Controls.Add(Me.lbl_prepaidText)
        Me.Controls.Add(Me.lbl_total)
        Me.Controls.Add(Me.lbl_totalText)
        Me.ClientSize = New System.Drawing.Size(394, 408)
        Me.ControlBox = False
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Оплата"
        Me.Name = "frm_selectWallet_new"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_totalText As System.Windows.Forms.Label
    Friend WithEvents lbl_total As System.Windows.Forms.Label
    Friend WithEvents lbl_prepaidText As System.Windows.Forms.Label
    Friend WithEvents lbl_prepaid As System.Windows.Forms.Label
    Friend WithEvents lbl_certsText As System.Windows.Forms.Label
    Friend WithEvents lbl_certs As System.Windows.Forms.Label
    Friend WithEvents lbl_cash As System.Windows.Forms.Label
    Friend WithEvents txt_cash As System.Windows.Forms.TextBox
    Friend WithEvents lbl_card As System.Windows.Forms.Label
    Friend WithEvents txt_card As System.Windows.Forms.TextBox
    Friend WithEvents lbl_nonCash As System.Windows.Forms.Label
    Friend WithEvents txt_nonCash As System.Windows.Forms.TextBox
    Friend WithEvents lbl_bonus As System.Windows.Forms.Label
    Friend WithEvents txt_bonus As System.Windows.Forms.TextBox
    Friend WithEvents lbl_bonusAvailable As System.Windows.Forms.Label
    Friend WithEvents lbl_restText As System.Windows.Forms.Label
    Friend WithEvents lbl_rest As System.Windows.Forms.Label
    Friend WithEvents cmd_ok As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
End Class
End Namespace
