Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_userCard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_name = New System.Windows.Forms.TextBox()
        Me.lbl_show_profile = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.date_start = New System.Windows.Forms.DateTimePicker()
        Me.date_end = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmo_rules = New System.Windows.Forms.ComboBox()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.cmd_save = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_pin = New System.Windows.Forms.TextBox()
        Me.chk_cick = New System.Windows.Forms.CheckBox()
        Me.lbl_pin_gen = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbl_alias = New System.Windows.Forms.Label()
        Me.txt_alias = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(10, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "ФИО"
        '
        'txt_name
        '
        Me.txt_name.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txt_name.Location = New System.Drawing.Point(104, 38)
        Me.txt_name.Name = "txt_name"
        Me.txt_name.ReadOnly = True
        Me.txt_name.Size = New System.Drawing.Size(252, 20)
        Me.txt_name.TabIndex = 1
        '
        'lbl_show_profile
        '
        Me.lbl_show_profile.AutoSize = True
        Me.lbl_show_profile.BackColor = System.Drawing.Color.Transparent
        Me.lbl_show_profile.Location = New System.Drawing.Point(362, 41)
        Me.lbl_show_profile.Name = "lbl_show_profile"
        Me.lbl_show_profile.Size = New System.Drawing.Size(51, 13)
        Me.lbl_show_profile.TabIndex = 2
        Me.lbl_show_profile.TabStop = True
        Me.lbl_show_profile.Text = "Выбрать"
        Me.lbl_show_profile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(10, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Принят"
        '
        'date_start
        '
        Me.date_start.Location = New System.Drawing.Point(104, 90)
        Me.date_start.Name = "date_start"
        Me.date_start.Size = New System.Drawing.Size(159, 20)
        Me.date_start.TabIndex = 3
        '
        'date_end
        '
        Me.date_end.Location = New System.Drawing.Point(104, 115)
        Me.date_end.Name = "date_end"
        Me.date_end.Size = New System.Drawing.Size(159, 20)
        Me.date_end.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(10, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Права доступа"
        '
        'cmo_rules
        '
        Me.cmo_rules.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_rules.FormattingEnabled = True
        Me.cmo_rules.Location = New System.Drawing.Point(104, 141)
        Me.cmo_rules.Name = "cmo_rules"
        Me.cmo_rules.Size = New System.Drawing.Size(159, 21)
        Me.cmo_rules.TabIndex = 5
        '
        'cmd_cancel
        '
        Me.cmd_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_cancel.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_cancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_cancel.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmd_cancel.Location = New System.Drawing.Point(314, 36)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(110, 45)
        Me.cmd_cancel.TabIndex = 6
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'cmd_save
        '
        Me.cmd_save.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_save.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_save.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_save.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.cmd_save.Location = New System.Drawing.Point(16, 11)
        Me.cmd_save.Name = "cmd_save"
        Me.cmd_save.Size = New System.Drawing.Size(170, 70)
        Me.cmd_save.TabIndex = 7
        Me.cmd_save.Text = "Сохранить"
        Me.cmd_save.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(10, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Пин-код"
        '
        'txt_pin
        '
        Me.txt_pin.Location = New System.Drawing.Point(104, 64)
        Me.txt_pin.Name = "txt_pin"
        Me.txt_pin.Size = New System.Drawing.Size(66, 20)
        Me.txt_pin.TabIndex = 8
        '
        'chk_cick
        '
        Me.chk_cick.AutoSize = True
        Me.chk_cick.BackColor = System.Drawing.Color.Transparent
        Me.chk_cick.Location = New System.Drawing.Point(13, 118)
        Me.chk_cick.Name = "chk_cick"
        Me.chk_cick.Size = New System.Drawing.Size(64, 17)
        Me.chk_cick.TabIndex = 9
        Me.chk_cick.Text = "Уволен"
        Me.chk_cick.UseVisualStyleBackColor = False
        '
        'lbl_pin_gen
        '
        Me.lbl_pin_gen.AutoSize = True
        Me.lbl_pin_gen.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pin_gen.Location = New System.Drawing.Point(176, 67)
        Me.lbl_pin_gen.Name = "lbl_pin_gen"
        Me.lbl_pin_gen.Size = New System.Drawing.Size(62, 13)
        Me.lbl_pin_gen.TabIndex = 10
        Me.lbl_pin_gen.TabStop = True
        Me.lbl_pin_gen.Text = "Случайный"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmd_save)
        Me.Panel1.Controls.Add(Me.cmd_cancel)
        Me.Panel1.Location = New System.Drawing.Point(-4, 215)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(442, 100)
        Me.Panel1.TabIndex = 11
        '
        'lbl_alias
        '
        Me.lbl_alias.AutoSize = True
        Me.lbl_alias.Location = New System.Drawing.Point(10, 15)
        Me.lbl_alias.Name = "lbl_alias"
        Me.lbl_alias.Size = New System.Drawing.Size(65, 13)
        Me.lbl_alias.TabIndex = 12
        Me.lbl_alias.Text = "Псевдоним"
        '
        'txt_alias
        '
        Me.txt_alias.Location = New System.Drawing.Point(104, 12)
        Me.txt_alias.Name = "txt_alias"
        Me.txt_alias.Size = New System.Drawing.Size(252, 20)
        Me.txt_alias.TabIndex = 13
        '
        'frm_userCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(432, 308)
        Me.Controls.Add(Me.txt_alias)
        Me.Controls.Add(Me.lbl_alias)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbl_pin_gen)
        Me.Controls.Add(Me.chk_cick)
        Me.Controls.Add(Me.txt_pin)
        Me.Controls.Add(Me.cmo_rules)
        Me.Controls.Add(Me.date_end)
        Me.Controls.Add(Me.date_start)
        Me.Controls.Add(Me.lbl_show_profile)
        Me.Controls.Add(Me.txt_name)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_userCard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Карточка сотрудника"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_name As System.Windows.Forms.TextBox
    Friend WithEvents lbl_show_profile As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents date_start As System.Windows.Forms.DateTimePicker
    Friend WithEvents date_end As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmo_rules As System.Windows.Forms.ComboBox
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents cmd_save As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_pin As System.Windows.Forms.TextBox
    Friend WithEvents chk_cick As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_pin_gen As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbl_alias As System.Windows.Forms.Label
    Friend WithEvents txt_alias As System.Windows.Forms.TextBox
End Class
End Namespace
