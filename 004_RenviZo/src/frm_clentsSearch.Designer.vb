Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_clentsSearch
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
        Me.txt_search = New System.Windows.Forms.TextBox()
        Me.chk_inName = New System.Windows.Forms.CheckBox()
        Me.chk_inCard = New System.Windows.Forms.CheckBox()
        Me.chk_inPhone = New System.Windows.Forms.CheckBox()
        Me.clientsList = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmd_ok = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.cmd_add = New System.Windows.Forms.Button()
        Me.chk_inExtField = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_email = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_search
        '
        Me.txt_search.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txt_search.Location = New System.Drawing.Point(12, 12)
        Me.txt_search.Name = "txt_search"
        Me.txt_search.Size = New System.Drawing.Size(341, 38)
        Me.txt_search.TabIndex = 1
        '
        'chk_inName
        '
        Me.chk_inName.AutoSize = True
        Me.chk_inName.Checked = True
        Me.chk_inName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_inName.Location = New System.Drawing.Point(6, 19)
        Me.chk_inName.Name = "chk_inName"
        Me.chk_inName.Size = New System.Drawing.Size(53, 17)
        Me.chk_inName.TabIndex = 3
        Me.chk_inName.TabStop = False
        Me.chk_inName.Text = "ФИО"
        Me.chk_inName.UseVisualStyleBackColor = True
        '
        'chk_inCard
        '
        Me.chk_inCard.AutoSize = True
        Me.chk_inCard.Checked = True
        Me.chk_inCard.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_inCard.Location = New System.Drawing.Point(6, 42)
        Me.chk_inCard.Name = "chk_inCard"
        Me.chk_inCard.Size = New System.Drawing.Size(56, 17)
        Me.chk_inCard.TabIndex = 3
        Me.chk_inCard.TabStop = False
        Me.chk_inCard.Text = "Карта"
        Me.chk_inCard.UseVisualStyleBackColor = True
        '
        'chk_inPhone
        '
        Me.chk_inPhone.AutoSize = True
        Me.chk_inPhone.Checked = True
        Me.chk_inPhone.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_inPhone.Location = New System.Drawing.Point(126, 19)
        Me.chk_inPhone.Name = "chk_inPhone"
        Me.chk_inPhone.Size = New System.Drawing.Size(71, 17)
        Me.chk_inPhone.TabIndex = 3
        Me.chk_inPhone.TabStop = False
        Me.chk_inPhone.Text = "Телефон"
        Me.chk_inPhone.UseVisualStyleBackColor = True
        '
        'clientsList
        '
        Me.clientsList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clientsList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.clientsList.FullRowSelect = True
        Me.clientsList.Location = New System.Drawing.Point(12, 131)
        Me.clientsList.MultiSelect = False
        Me.clientsList.Name = "clientsList"
        Me.clientsList.Size = New System.Drawing.Size(346, 253)
        Me.clientsList.TabIndex = 4
        Me.clientsList.UseCompatibleStateImageBehavior = False
        Me.clientsList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "id"
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "ФИО"
        Me.ColumnHeader2.Width = 210
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Телефон"
        Me.ColumnHeader3.Width = 109
        '
        'cmd_ok
        '
        Me.cmd_ok.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_ok.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_ok.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_ok.ForeColor = System.Drawing.Color.Transparent
        Me.cmd_ok.Location = New System.Drawing.Point(15, 15)
        Me.cmd_ok.Name = "cmd_ok"
        Me.cmd_ok.Size = New System.Drawing.Size(170, 70)
        Me.cmd_ok.TabIndex = 5
        Me.cmd_ok.TabStop = False
        Me.cmd_ok.Text = "Выбрать"
        Me.cmd_ok.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmd_cancel)
        Me.Panel1.Controls.Add(Me.cmd_ok)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 399)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(429, 100)
        Me.Panel1.TabIndex = 7
        '
        'cmd_cancel
        '
        Me.cmd_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_cancel.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_cancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_cancel.ForeColor = System.Drawing.Color.White
        Me.cmd_cancel.Location = New System.Drawing.Point(317, 45)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 40)
        Me.cmd_cancel.TabIndex = 10
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'cmd_add
        '
        Me.cmd_add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_add.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmd_add.BackgroundImage = Global.My.Resources.Resources.ic_add_black_48dp
        Me.cmd_add.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_add.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_add.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmd_add.FlatAppearance.BorderSize = 2
        Me.cmd_add.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_add.Location = New System.Drawing.Point(367, 131)
        Me.cmd_add.Margin = New System.Windows.Forms.Padding(5)
        Me.cmd_add.Name = "cmd_add"
        Me.cmd_add.Size = New System.Drawing.Size(50, 50)
        Me.cmd_add.TabIndex = 25
        Me.cmd_add.UseVisualStyleBackColor = False
        '
        'chk_inExtField
        '
        Me.chk_inExtField.AutoSize = True
        Me.chk_inExtField.Checked = True
        Me.chk_inExtField.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_inExtField.Location = New System.Drawing.Point(258, 19)
        Me.chk_inExtField.Name = "chk_inExtField"
        Me.chk_inExtField.Size = New System.Drawing.Size(77, 17)
        Me.chk_inExtField.TabIndex = 26
        Me.chk_inExtField.Text = "Доп. поля"
        Me.chk_inExtField.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chk_email)
        Me.GroupBox1.Controls.Add(Me.chk_inName)
        Me.GroupBox1.Controls.Add(Me.chk_inExtField)
        Me.GroupBox1.Controls.Add(Me.chk_inCard)
        Me.GroupBox1.Controls.Add(Me.chk_inPhone)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(341, 69)
        Me.GroupBox1.TabIndex = 27
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Искать в"
        '
        'chk_email
        '
        Me.chk_email.AutoSize = True
        Me.chk_email.Checked = True
        Me.chk_email.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_email.Location = New System.Drawing.Point(126, 42)
        Me.chk_email.Name = "chk_email"
        Me.chk_email.Size = New System.Drawing.Size(54, 17)
        Me.chk_email.TabIndex = 27
        Me.chk_email.Text = "E-mail"
        Me.chk_email.UseVisualStyleBackColor = True
        '
        'frm_clentsSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(429, 499)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmd_add)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.clientsList)
        Me.Controls.Add(Me.txt_search)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frm_clentsSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Поиск контакта"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt_search As System.Windows.Forms.TextBox
    Friend WithEvents chk_inName As System.Windows.Forms.CheckBox
    Friend WithEvents chk_inCard As System.Windows.Forms.CheckBox
    Friend WithEvents chk_inPhone As System.Windows.Forms.CheckBox
    Friend WithEvents clientsList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmd_ok As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents cmd_add As System.Windows.Forms.Button
    Friend WithEvents chk_inExtField As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_email As System.Windows.Forms.CheckBox
End Class
End Namespace
