Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_goodComment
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
        Me.txt_comment = New System.Windows.Forms.TextBox()
        Me.lbl_hint = New System.Windows.Forms.Label()
        Me.cmd_keyboard = New System.Windows.Forms.Button()
        Me.cmd_ok = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_name
        '
        Me.lbl_name.BackColor = System.Drawing.Color.Transparent
        Me.lbl_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_name.Location = New System.Drawing.Point(12, 9)
        Me.lbl_name.Size = New System.Drawing.Size(560, 40)
        Me.lbl_name.Text = "Товар"
        Me.lbl_name.Name = "lbl_name"
        Me.lbl_name.TabIndex = 0
        '
        'txt_comment
        '
        Me.txt_comment.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_comment.Location = New System.Drawing.Point(12, 52)
        Me.txt_comment.Size = New System.Drawing.Size(560, 60)
        Me.txt_comment.Multiline = True
        Me.txt_comment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_comment.Name = "txt_comment"
        Me.txt_comment.TabIndex = 1
        '
        'lbl_hint
        '
        Me.lbl_hint.BackColor = System.Drawing.Color.Transparent
        Me.lbl_hint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_hint.Location = New System.Drawing.Point(12, 116)
        Me.lbl_hint.Size = New System.Drawing.Size(480, 18)
        Me.lbl_hint.Text = "Ввод в английской раскладке"
        Me.lbl_hint.Visible = False
        Me.lbl_hint.Name = "lbl_hint"
        Me.lbl_hint.TabIndex = 2
        '
        'cmd_keyboard
        '
        Me.cmd_keyboard.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_keyboard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_keyboard.BackgroundImage = My.Resources.ic_keyboard_control_black_36dp
        Me.cmd_keyboard.Location = New System.Drawing.Point(512, 116)
        Me.cmd_keyboard.Size = New System.Drawing.Size(60, 30)
        Me.cmd_keyboard.Visible = False
        Me.cmd_keyboard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_keyboard.UseVisualStyleBackColor = False
        Me.cmd_keyboard.Name = "cmd_keyboard"
        Me.cmd_keyboard.TabIndex = 3
        '
        'cmd_ok
        '
        Me.cmd_ok.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_ok.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_ok.BackgroundImage = My.Resources.checkmark1
        Me.cmd_ok.ForeColor = System.Drawing.Color.White
        Me.cmd_ok.Location = New System.Drawing.Point(12, 152)
        Me.cmd_ok.Size = New System.Drawing.Size(116, 52)
        Me.cmd_ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_ok.UseVisualStyleBackColor = False
        Me.cmd_ok.Name = "cmd_ok"
        Me.cmd_ok.TabIndex = 4
        '
        'cmd_cancel
        '
        Me.cmd_cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_cancel.BackgroundImage = My.Resources.close1
        Me.cmd_cancel.ForeColor = System.Drawing.Color.White
        Me.cmd_cancel.Location = New System.Drawing.Point(497, 152)
        Me.cmd_cancel.Size = New System.Drawing.Size(75, 52)
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.UseVisualStyleBackColor = False
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.TabIndex = 5
        '
        'frm_goodComment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Controls.Add(Me.cmd_cancel)
        Me.Controls.Add(Me.cmd_ok)
        Me.Controls.Add(Me.cmd_keyboard)
        Me.Controls.Add(Me.lbl_hint)
        Me.Controls.Add(Me.txt_comment)
        Me.Controls.Add(Me.lbl_name)
        Me.ClientSize = New System.Drawing.Size(584, 216)
        Me.ControlBox = False
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.Text = "Комментарий к товару"
        Me.Name = "frm_goodComment"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_name As System.Windows.Forms.Label
    Friend WithEvents txt_comment As System.Windows.Forms.TextBox
    Friend WithEvents lbl_hint As System.Windows.Forms.Label
    Friend WithEvents cmd_keyboard As System.Windows.Forms.Button
    Friend WithEvents cmd_ok As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
End Class
End Namespace
