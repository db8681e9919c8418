Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Mobile_pay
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
        Me.txt_phone = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_summ = New System.Windows.Forms.TextBox()
        Me.cmd_ok = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_to = New System.Windows.Forms.Label()
        Me.cmd_close = New System.Windows.Forms.Button()
        Me.group1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmo_provider = New System.Windows.Forms.ComboBox()
        Me.lbl_setup = New System.Windows.Forms.LinkLabel()
        Me.cmd_auth = New System.Windows.Forms.Button()
        Me.group1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_phone
        '
        Me.txt_phone.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_phone.Location = New System.Drawing.Point(129, 13)
        Me.txt_phone.Mask = "a000000"
        Me.txt_phone.Name = "txt_phone"
        Me.txt_phone.Size = New System.Drawing.Size(229, 38)
        Me.txt_phone.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 31)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Номер:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 31)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Сумма:"
        '
        'txt_summ
        '
        Me.txt_summ.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_summ.Location = New System.Drawing.Point(129, 58)
        Me.txt_summ.Name = "txt_summ"
        Me.txt_summ.Size = New System.Drawing.Size(100, 38)
        Me.txt_summ.TabIndex = 2
        '
        'cmd_ok
        '
        Me.cmd_ok.Location = New System.Drawing.Point(92, 231)
        Me.cmd_ok.Name = "cmd_ok"
        Me.cmd_ok.Size = New System.Drawing.Size(211, 63)
        Me.cmd_ok.TabIndex = 3
        Me.cmd_ok.Text = "ПРОВЕСТИ"
        Me.cmd_ok.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 113)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 31)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "На счет:"
        '
        'lbl_to
        '
        Me.lbl_to.AutoSize = True
        Me.lbl_to.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_to.Location = New System.Drawing.Point(123, 113)
        Me.lbl_to.Name = "lbl_to"
        Me.lbl_to.Size = New System.Drawing.Size(29, 31)
        Me.lbl_to.TabIndex = 1
        Me.lbl_to.Text = "0"
        '
        'cmd_close
        '
        Me.cmd_close.Location = New System.Drawing.Point(92, 300)
        Me.cmd_close.Name = "cmd_close"
        Me.cmd_close.Size = New System.Drawing.Size(211, 68)
        Me.cmd_close.TabIndex = 4
        Me.cmd_close.Text = "ЗАКРЫТЬ"
        Me.cmd_close.UseVisualStyleBackColor = True
        '
        'group1
        '
        Me.group1.Controls.Add(Me.cmd_auth)
        Me.group1.Controls.Add(Me.Label1)
        Me.group1.Controls.Add(Me.txt_phone)
        Me.group1.Controls.Add(Me.Label2)
        Me.group1.Controls.Add(Me.cmd_close)
        Me.group1.Controls.Add(Me.Label3)
        Me.group1.Controls.Add(Me.Button1)
        Me.group1.Controls.Add(Me.cmd_ok)
        Me.group1.Controls.Add(Me.lbl_to)
        Me.group1.Controls.Add(Me.txt_summ)
        Me.group1.Enabled = False
        Me.group1.Location = New System.Drawing.Point(12, 53)
        Me.group1.Name = "group1"
        Me.group1.Size = New System.Drawing.Size(358, 432)
        Me.group1.TabIndex = 6
        Me.group1.TabStop = False
        Me.group1.Text = "Оплата"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(92, 162)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(211, 63)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "ПЕЧАТЬ ЧЕКА"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmo_provider
        '
        Me.cmo_provider.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_provider.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmo_provider.FormattingEnabled = True
        Me.cmo_provider.Items.AddRange(New Object() {"Сотовая связь", "X-trim", "QIWI", "WOT", "другое"})
        Me.cmo_provider.Location = New System.Drawing.Point(12, 12)
        Me.cmo_provider.Name = "cmo_provider"
        Me.cmo_provider.Size = New System.Drawing.Size(358, 39)
        Me.cmo_provider.TabIndex = 7
        '
        'lbl_setup
        '
        Me.lbl_setup.AutoSize = True
        Me.lbl_setup.Location = New System.Drawing.Point(12, 488)
        Me.lbl_setup.Name = "lbl_setup"
        Me.lbl_setup.Size = New System.Drawing.Size(62, 13)
        Me.lbl_setup.TabIndex = 5
        Me.lbl_setup.TabStop = True
        Me.lbl_setup.Text = "Настройки"
        '
        'cmd_auth
        '
        Me.cmd_auth.Location = New System.Drawing.Point(149, 403)
        Me.cmd_auth.Name = "cmd_auth"
        Me.cmd_auth.Size = New System.Drawing.Size(105, 23)
        Me.cmd_auth.TabIndex = 5
        Me.cmd_auth.Text = "Авторизация"
        Me.cmd_auth.UseVisualStyleBackColor = True
        '
        'Mobile_pay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(382, 510)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_setup)
        Me.Controls.Add(Me.cmo_provider)
        Me.Controls.Add(Me.group1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Mobile_pay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ОПЛАТА УСЛУГ"
        Me.group1.ResumeLayout(False)
        Me.group1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt_phone As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_summ As System.Windows.Forms.TextBox
    Friend WithEvents cmd_ok As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_to As System.Windows.Forms.Label
    Friend WithEvents cmd_close As System.Windows.Forms.Button
    Friend WithEvents group1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmo_provider As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lbl_setup As System.Windows.Forms.LinkLabel
    Friend WithEvents cmd_auth As System.Windows.Forms.Button
End Class
End Namespace
