Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ticket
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_client = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_name = New System.Windows.Forms.TextBox()
        Me.txt_phone = New System.Windows.Forms.TextBox()
        Me.cmo_performer = New System.Windows.Forms.ComboBox()
        Me.dater_1 = New System.Windows.Forms.DateTimePicker()
        Me.chk_quick = New System.Windows.Forms.CheckBox()
        Me.txt_comment = New System.Windows.Forms.TextBox()
        Me.txt_things = New System.Windows.Forms.TextBox()
        Me.txt_subject = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbl_number = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.cmd_saveSettings = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl_client)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txt_name)
        Me.GroupBox1.Controls.Add(Me.txt_phone)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(319, 74)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Клиент"
        '
        'lbl_client
        '
        Me.lbl_client.AutoSize = True
        Me.lbl_client.Location = New System.Drawing.Point(222, 19)
        Me.lbl_client.Name = "lbl_client"
        Me.lbl_client.Size = New System.Drawing.Size(82, 13)
        Me.lbl_client.TabIndex = 3
        Me.lbl_client.TabStop = True
        Me.lbl_client.Text = "Другой клиент"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Тел.:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "ФИО:"
        '
        'txt_name
        '
        Me.txt_name.Location = New System.Drawing.Point(115, 41)
        Me.txt_name.Name = "txt_name"
        Me.txt_name.ReadOnly = True
        Me.txt_name.Size = New System.Drawing.Size(190, 20)
        Me.txt_name.TabIndex = 1
        '
        'txt_phone
        '
        Me.txt_phone.Location = New System.Drawing.Point(115, 16)
        Me.txt_phone.Name = "txt_phone"
        Me.txt_phone.ReadOnly = True
        Me.txt_phone.Size = New System.Drawing.Size(100, 20)
        Me.txt_phone.TabIndex = 0
        '
        'cmo_performer
        '
        Me.cmo_performer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_performer.FormattingEnabled = True
        Me.cmo_performer.Location = New System.Drawing.Point(126, 298)
        Me.cmo_performer.Name = "cmo_performer"
        Me.cmo_performer.Size = New System.Drawing.Size(136, 21)
        Me.cmo_performer.TabIndex = 22
        '
        'dater_1
        '
        Me.dater_1.Enabled = False
        Me.dater_1.Location = New System.Drawing.Point(126, 272)
        Me.dater_1.Name = "dater_1"
        Me.dater_1.Size = New System.Drawing.Size(136, 20)
        Me.dater_1.TabIndex = 21
        '
        'chk_quick
        '
        Me.chk_quick.AutoSize = True
        Me.chk_quick.Location = New System.Drawing.Point(21, 275)
        Me.chk_quick.Name = "chk_quick"
        Me.chk_quick.Size = New System.Drawing.Size(66, 17)
        Me.chk_quick.TabIndex = 19
        Me.chk_quick.TabStop = False
        Me.chk_quick.Text = "Срок до"
        Me.chk_quick.UseVisualStyleBackColor = True
        '
        'txt_comment
        '
        Me.txt_comment.Location = New System.Drawing.Point(127, 185)
        Me.txt_comment.Multiline = True
        Me.txt_comment.Name = "txt_comment"
        Me.txt_comment.Size = New System.Drawing.Size(190, 81)
        Me.txt_comment.TabIndex = 20
        '
        'txt_things
        '
        Me.txt_things.Location = New System.Drawing.Point(126, 133)
        Me.txt_things.Name = "txt_things"
        Me.txt_things.Size = New System.Drawing.Size(190, 20)
        Me.txt_things.TabIndex = 12
        '
        'txt_subject
        '
        Me.txt_subject.Location = New System.Drawing.Point(127, 159)
        Me.txt_subject.Name = "txt_subject"
        Me.txt_subject.Size = New System.Drawing.Size(190, 20)
        Me.txt_subject.TabIndex = 18
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 301)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Исполнитель"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 188)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Комментарий"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Принято: "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 162)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Тема:"
        '
        'lbl_number
        '
        Me.lbl_number.AutoSize = True
        Me.lbl_number.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_number.Location = New System.Drawing.Point(160, 15)
        Me.lbl_number.Name = "lbl_number"
        Me.lbl_number.Size = New System.Drawing.Size(84, 31)
        Me.lbl_number.TabIndex = 11
        Me.lbl_number.Text = "G193"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 31)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Тикет #"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmd_cancel)
        Me.Panel1.Controls.Add(Me.cmd_saveSettings)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 347)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(351, 99)
        Me.Panel1.TabIndex = 36
        '
        'cmd_cancel
        '
        Me.cmd_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_cancel.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_cancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_cancel.ForeColor = System.Drawing.Color.White
        Me.cmd_cancel.Location = New System.Drawing.Point(231, 41)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 40)
        Me.cmd_cancel.TabIndex = 10
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'cmd_saveSettings
        '
        Me.cmd_saveSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_saveSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_saveSettings.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_saveSettings.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_saveSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_saveSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_saveSettings.ForeColor = System.Drawing.Color.White
        Me.cmd_saveSettings.Location = New System.Drawing.Point(26, 11)
        Me.cmd_saveSettings.Name = "cmd_saveSettings"
        Me.cmd_saveSettings.Size = New System.Drawing.Size(170, 70)
        Me.cmd_saveSettings.TabIndex = 1
        Me.cmd_saveSettings.Text = "Готово"
        Me.cmd_saveSettings.UseVisualStyleBackColor = False
        '
        'Ticket
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(351, 446)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmo_performer)
        Me.Controls.Add(Me.dater_1)
        Me.Controls.Add(Me.chk_quick)
        Me.Controls.Add(Me.txt_comment)
        Me.Controls.Add(Me.txt_things)
        Me.Controls.Add(Me.txt_subject)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbl_number)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "Ticket"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Новый тикет"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_client As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_name As System.Windows.Forms.TextBox
    Friend WithEvents txt_phone As System.Windows.Forms.TextBox
    Friend WithEvents cmo_performer As System.Windows.Forms.ComboBox
    Friend WithEvents dater_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents chk_quick As System.Windows.Forms.CheckBox
    Friend WithEvents txt_comment As System.Windows.Forms.TextBox
    Friend WithEvents txt_things As System.Windows.Forms.TextBox
    Friend WithEvents txt_subject As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbl_number As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents cmd_saveSettings As System.Windows.Forms.Button
End Class
End Namespace
