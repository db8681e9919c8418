Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_helpMsg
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
        Me.chk_hideHelp = New System.Windows.Forms.CheckBox()
        Me.cmd_close = New System.Windows.Forms.Button()
        Me.lbl_title = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.img_down = New System.Windows.Forms.PictureBox()
        Me.lbl_msg = New System.Windows.Forms.Label()
        Me.img_up = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.img_down, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_up, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chk_hideHelp
        '
        Me.chk_hideHelp.AutoSize = True
        Me.chk_hideHelp.BackColor = System.Drawing.Color.Transparent
        Me.chk_hideHelp.ForeColor = System.Drawing.Color.White
        Me.chk_hideHelp.Location = New System.Drawing.Point(74, 28)
        Me.chk_hideHelp.Name = "chk_hideHelp"
        Me.chk_hideHelp.Size = New System.Drawing.Size(138, 17)
        Me.chk_hideHelp.TabIndex = 0
        Me.chk_hideHelp.Text = "Отключить подсказки"
        Me.chk_hideHelp.UseVisualStyleBackColor = False
        '
        'cmd_close
        '
        Me.cmd_close.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_close.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_close.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_close.ForeColor = System.Drawing.Color.White
        Me.cmd_close.Location = New System.Drawing.Point(304, 15)
        Me.cmd_close.Name = "cmd_close"
        Me.cmd_close.Size = New System.Drawing.Size(98, 30)
        Me.cmd_close.TabIndex = 1
        Me.cmd_close.Text = "Ок"
        Me.cmd_close.UseVisualStyleBackColor = False
        '
        'lbl_title
        '
        Me.lbl_title.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_title.ForeColor = System.Drawing.Color.White
        Me.lbl_title.Location = New System.Drawing.Point(70, 0)
        Me.lbl_title.Name = "lbl_title"
        Me.lbl_title.Size = New System.Drawing.Size(332, 48)
        Me.lbl_title.TabIndex = 2
        Me.lbl_title.Text = "Заголовок подсказки"
        Me.lbl_title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.Controls.Add(Me.img_down)
        Me.Panel1.Controls.Add(Me.chk_hideHelp)
        Me.Panel1.Controls.Add(Me.cmd_close)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 156)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(414, 57)
        Me.Panel1.TabIndex = 3
        '
        'img_down
        '
        Me.img_down.Location = New System.Drawing.Point(0, 0)
        Me.img_down.Name = "img_down"
        Me.img_down.Size = New System.Drawing.Size(64, 57)
        Me.img_down.TabIndex = 0
        Me.img_down.TabStop = False
        '
        'lbl_msg
        '
        Me.lbl_msg.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_msg.ForeColor = System.Drawing.Color.White
        Me.lbl_msg.Location = New System.Drawing.Point(12, 51)
        Me.lbl_msg.Name = "lbl_msg"
        Me.lbl_msg.Size = New System.Drawing.Size(394, 102)
        Me.lbl_msg.TabIndex = 4
        Me.lbl_msg.Text = "Текст подсказки здесь" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Вторая строка подсказки" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "А здесь вы м" & _
    "ожете увидеть третью строку окно подсказки" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'img_up
        '
        Me.img_up.Location = New System.Drawing.Point(0, 0)
        Me.img_up.Name = "img_up"
        Me.img_up.Size = New System.Drawing.Size(64, 50)
        Me.img_up.TabIndex = 0
        Me.img_up.TabStop = False
        '
        'Timer1
        '
        '
        'frm_helpMsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(414, 213)
        Me.Controls.Add(Me.img_up)
        Me.Controls.Add(Me.lbl_msg)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbl_title)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_helpMsg"
        Me.Opacity = 0.9R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Form1"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.img_down, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_up, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chk_hideHelp As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_close As System.Windows.Forms.Button
    Friend WithEvents lbl_title As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbl_msg As System.Windows.Forms.Label
    Friend WithEvents img_up As System.Windows.Forms.PictureBox
    Friend WithEvents img_down As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
End Namespace
