Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_kkmPayMethodConfig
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmd_save = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.num_nal = New System.Windows.Forms.NumericUpDown()
        Me.num_card = New System.Windows.Forms.NumericUpDown()
        Me.num_nonNal = New System.Windows.Forms.NumericUpDown()
        Me.num_credit = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_credit = New System.Windows.Forms.Label()
        Me.lbl_avans = New System.Windows.Forms.Label()
        Me.num_avans = New System.Windows.Forms.NumericUpDown()
        Me.Panel1.SuspendLayout()
        CType(Me.num_nal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_card, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_nonNal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_credit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_avans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmd_save)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 142)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(225, 100)
        Me.Panel1.TabIndex = 5
        '
        'cmd_save
        '
        Me.cmd_save.BackColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.cmd_save.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.cmd_save.FlatAppearance.BorderSize = 2
        Me.cmd_save.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.cmd_save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_save.ForeColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.cmd_save.Location = New System.Drawing.Point(24, 15)
        Me.cmd_save.Margin = New System.Windows.Forms.Padding(15)
        Me.cmd_save.Name = "cmd_save"
        Me.cmd_save.Size = New System.Drawing.Size(170, 70)
        Me.cmd_save.TabIndex = 3
        Me.cmd_save.Text = "Сохранить"
        Me.cmd_save.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Наличные"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Карта"
        '
        'num_nal
        '
        Me.num_nal.Location = New System.Drawing.Point(172, 7)
        Me.num_nal.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.num_nal.Name = "num_nal"
        Me.num_nal.Size = New System.Drawing.Size(40, 20)
        Me.num_nal.TabIndex = 7
        '
        'num_card
        '
        Me.num_card.Location = New System.Drawing.Point(172, 33)
        Me.num_card.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.num_card.Name = "num_card"
        Me.num_card.Size = New System.Drawing.Size(40, 20)
        Me.num_card.TabIndex = 7
        '
        'num_nonNal
        '
        Me.num_nonNal.Location = New System.Drawing.Point(172, 59)
        Me.num_nonNal.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.num_nonNal.Name = "num_nonNal"
        Me.num_nonNal.Size = New System.Drawing.Size(40, 20)
        Me.num_nonNal.TabIndex = 7
        '
        'num_credit
        '
        Me.num_credit.Location = New System.Drawing.Point(172, 85)
        Me.num_credit.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.num_credit.Name = "num_credit"
        Me.num_credit.Size = New System.Drawing.Size(40, 20)
        Me.num_credit.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Безнал"
        '
        'lbl_credit
        '
        Me.lbl_credit.AutoSize = True
        Me.lbl_credit.Location = New System.Drawing.Point(12, 87)
        Me.lbl_credit.Name = "lbl_credit"
        Me.lbl_credit.Size = New System.Drawing.Size(57, 13)
        Me.lbl_credit.TabIndex = 6
        Me.lbl_credit.Text = "Кредитом"
        '
        'lbl_avans
        '
        Me.lbl_avans.AutoSize = True
        Me.lbl_avans.Location = New System.Drawing.Point(12, 113)
        Me.lbl_avans.Name = "lbl_avans"
        Me.lbl_avans.Size = New System.Drawing.Size(52, 13)
        Me.lbl_avans.TabIndex = 6
        Me.lbl_avans.Text = "Авансом"
        '
        'num_avans
        '
        Me.num_avans.Location = New System.Drawing.Point(172, 111)
        Me.num_avans.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.num_avans.Name = "num_avans"
        Me.num_avans.Size = New System.Drawing.Size(40, 20)
        Me.num_avans.TabIndex = 7
        '
        'frm_kkmPayMethodConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(225, 242)
        Me.Controls.Add(Me.num_avans)
        Me.Controls.Add(Me.num_credit)
        Me.Controls.Add(Me.num_nonNal)
        Me.Controls.Add(Me.num_card)
        Me.Controls.Add(Me.lbl_avans)
        Me.Controls.Add(Me.num_nal)
        Me.Controls.Add(Me.lbl_credit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_kkmPayMethodConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Способы оплаты"
        Me.Panel1.ResumeLayout(False)
        CType(Me.num_nal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_card, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_nonNal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_credit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_avans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmd_save As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents num_nal As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_card As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_nonNal As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_credit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_credit As System.Windows.Forms.Label
    Friend WithEvents lbl_avans As System.Windows.Forms.Label
    Friend WithEvents num_avans As System.Windows.Forms.NumericUpDown
End Class
End Namespace
