Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_MobilePaysSetup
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_valetNumber = New System.Windows.Forms.TextBox()
        Me.txt_login = New System.Windows.Forms.TextBox()
        Me.txt_pass = New System.Windows.Forms.TextBox()
        Me.txt_payPass = New System.Windows.Forms.TextBox()
        Me.cmd_save = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Номер счета"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Логин"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Пароль"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Платежный пароль"
        '
        'txt_valetNumber
        '
        Me.txt_valetNumber.Location = New System.Drawing.Point(180, 6)
        Me.txt_valetNumber.Name = "txt_valetNumber"
        Me.txt_valetNumber.Size = New System.Drawing.Size(173, 20)
        Me.txt_valetNumber.TabIndex = 1
        '
        'txt_login
        '
        Me.txt_login.Location = New System.Drawing.Point(180, 35)
        Me.txt_login.Name = "txt_login"
        Me.txt_login.Size = New System.Drawing.Size(173, 20)
        Me.txt_login.TabIndex = 1
        '
        'txt_pass
        '
        Me.txt_pass.Location = New System.Drawing.Point(180, 66)
        Me.txt_pass.Name = "txt_pass"
        Me.txt_pass.Size = New System.Drawing.Size(173, 20)
        Me.txt_pass.TabIndex = 1
        '
        'txt_payPass
        '
        Me.txt_payPass.Location = New System.Drawing.Point(180, 97)
        Me.txt_payPass.Name = "txt_payPass"
        Me.txt_payPass.Size = New System.Drawing.Size(173, 20)
        Me.txt_payPass.TabIndex = 1
        '
        'cmd_save
        '
        Me.cmd_save.Location = New System.Drawing.Point(120, 142)
        Me.cmd_save.Name = "cmd_save"
        Me.cmd_save.Size = New System.Drawing.Size(163, 46)
        Me.cmd_save.TabIndex = 2
        Me.cmd_save.Text = "Сохранить"
        Me.cmd_save.UseVisualStyleBackColor = True
        '
        'frm_MobilePaysSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(377, 200)
        Me.Controls.Add(Me.cmd_save)
        Me.Controls.Add(Me.txt_payPass)
        Me.Controls.Add(Me.txt_pass)
        Me.Controls.Add(Me.txt_login)
        Me.Controls.Add(Me.txt_valetNumber)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_MobilePaysSetup"
        Me.Text = "Настройки"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_valetNumber As System.Windows.Forms.TextBox
    Friend WithEvents txt_login As System.Windows.Forms.TextBox
    Friend WithEvents txt_pass As System.Windows.Forms.TextBox
    Friend WithEvents txt_payPass As System.Windows.Forms.TextBox
    Friend WithEvents cmd_save As System.Windows.Forms.Button
End Class
End Namespace
