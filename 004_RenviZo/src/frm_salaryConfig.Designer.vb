Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_salaryConfig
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
        Me.cmo_users = New System.Windows.Forms.ComboBox()
        Me.group_fromSaleSumm = New System.Windows.Forms.GroupBox()
        Me.chk_salesSum = New System.Windows.Forms.CheckBox()
        Me.panel_fromSaleSum = New System.Windows.Forms.Panel()
        Me.cmd_bonusConfig = New System.Windows.Forms.Button()
        Me.cmd_groupConfig = New System.Windows.Forms.Button()
        Me.num_defaultSalePercent = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.group_fromWorkDays = New System.Windows.Forms.GroupBox()
        Me.chk_workDays = New System.Windows.Forms.CheckBox()
        Me.panel_fromDays = New System.Windows.Forms.Panel()
        Me.txt_sumForSay = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.group_fixedSumm = New System.Windows.Forms.GroupBox()
        Me.chk_fixedSum = New System.Windows.Forms.CheckBox()
        Me.panel_fixedSum = New System.Windows.Forms.Panel()
        Me.txt_fixedSum = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.cmd_save = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.group_fromSaleSumm.SuspendLayout()
        Me.panel_fromSaleSum.SuspendLayout()
        CType(Me.num_defaultSalePercent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.group_fromWorkDays.SuspendLayout()
        Me.panel_fromDays.SuspendLayout()
        Me.group_fixedSumm.SuspendLayout()
        Me.panel_fixedSum.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Сотрудник"
        '
        'cmo_users
        '
        Me.cmo_users.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_users.FormattingEnabled = True
        Me.cmo_users.Location = New System.Drawing.Point(128, 6)
        Me.cmo_users.Name = "cmo_users"
        Me.cmo_users.Size = New System.Drawing.Size(196, 21)
        Me.cmo_users.TabIndex = 1
        '
        'group_fromSaleSumm
        '
        Me.group_fromSaleSumm.Controls.Add(Me.chk_salesSum)
        Me.group_fromSaleSumm.Controls.Add(Me.panel_fromSaleSum)
        Me.group_fromSaleSumm.Location = New System.Drawing.Point(9, 35)
        Me.group_fromSaleSumm.Name = "group_fromSaleSumm"
        Me.group_fromSaleSumm.Size = New System.Drawing.Size(318, 124)
        Me.group_fromSaleSumm.TabIndex = 2
        Me.group_fromSaleSumm.TabStop = False
        '
        'chk_salesSum
        '
        Me.chk_salesSum.AutoSize = True
        Me.chk_salesSum.Location = New System.Drawing.Point(16, 0)
        Me.chk_salesSum.Name = "chk_salesSum"
        Me.chk_salesSum.Size = New System.Drawing.Size(117, 17)
        Me.chk_salesSum.TabIndex = 3
        Me.chk_salesSum.Text = "По сумме продаж"
        Me.chk_salesSum.UseVisualStyleBackColor = True
        '
        'panel_fromSaleSum
        '
        Me.panel_fromSaleSum.Controls.Add(Me.cmd_bonusConfig)
        Me.panel_fromSaleSum.Controls.Add(Me.cmd_groupConfig)
        Me.panel_fromSaleSum.Controls.Add(Me.num_defaultSalePercent)
        Me.panel_fromSaleSum.Controls.Add(Me.Label3)
        Me.panel_fromSaleSum.Controls.Add(Me.Label2)
        Me.panel_fromSaleSum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_fromSaleSum.Location = New System.Drawing.Point(3, 16)
        Me.panel_fromSaleSum.Name = "panel_fromSaleSum"
        Me.panel_fromSaleSum.Size = New System.Drawing.Size(312, 105)
        Me.panel_fromSaleSum.TabIndex = 0
        '
        'cmd_bonusConfig
        '
        Me.cmd_bonusConfig.Location = New System.Drawing.Point(13, 67)
        Me.cmd_bonusConfig.Name = "cmd_bonusConfig"
        Me.cmd_bonusConfig.Size = New System.Drawing.Size(162, 23)
        Me.cmd_bonusConfig.TabIndex = 3
        Me.cmd_bonusConfig.Text = "Настройка премиальных"
        Me.cmd_bonusConfig.UseVisualStyleBackColor = True
        '
        'cmd_groupConfig
        '
        Me.cmd_groupConfig.Location = New System.Drawing.Point(13, 38)
        Me.cmd_groupConfig.Name = "cmd_groupConfig"
        Me.cmd_groupConfig.Size = New System.Drawing.Size(162, 23)
        Me.cmd_groupConfig.TabIndex = 3
        Me.cmd_groupConfig.Text = "Настройка категорий"
        Me.cmd_groupConfig.UseVisualStyleBackColor = True
        '
        'num_defaultSalePercent
        '
        Me.num_defaultSalePercent.DecimalPlaces = 2
        Me.num_defaultSalePercent.Location = New System.Drawing.Point(116, 12)
        Me.num_defaultSalePercent.Name = "num_defaultSalePercent"
        Me.num_defaultSalePercent.Size = New System.Drawing.Size(59, 20)
        Me.num_defaultSalePercent.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(181, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "%"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "По умолчанию"
        '
        'group_fromWorkDays
        '
        Me.group_fromWorkDays.Controls.Add(Me.chk_workDays)
        Me.group_fromWorkDays.Controls.Add(Me.panel_fromDays)
        Me.group_fromWorkDays.Location = New System.Drawing.Point(9, 165)
        Me.group_fromWorkDays.Name = "group_fromWorkDays"
        Me.group_fromWorkDays.Size = New System.Drawing.Size(318, 54)
        Me.group_fromWorkDays.TabIndex = 2
        Me.group_fromWorkDays.TabStop = False
        '
        'chk_workDays
        '
        Me.chk_workDays.AutoSize = True
        Me.chk_workDays.Location = New System.Drawing.Point(16, 0)
        Me.chk_workDays.Name = "chk_workDays"
        Me.chk_workDays.Size = New System.Drawing.Size(176, 17)
        Me.chk_workDays.TabIndex = 3
        Me.chk_workDays.Text = "По кол-ву отработанных дней"
        Me.chk_workDays.UseVisualStyleBackColor = True
        '
        'panel_fromDays
        '
        Me.panel_fromDays.Controls.Add(Me.txt_sumForSay)
        Me.panel_fromDays.Controls.Add(Me.Label4)
        Me.panel_fromDays.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_fromDays.Location = New System.Drawing.Point(3, 16)
        Me.panel_fromDays.Name = "panel_fromDays"
        Me.panel_fromDays.Size = New System.Drawing.Size(312, 35)
        Me.panel_fromDays.TabIndex = 0
        '
        'txt_sumForSay
        '
        Me.txt_sumForSay.Location = New System.Drawing.Point(113, 7)
        Me.txt_sumForSay.Name = "txt_sumForSay"
        Me.txt_sumForSay.Size = New System.Drawing.Size(100, 20)
        Me.txt_sumForSay.TabIndex = 3
        Me.txt_sumForSay.Text = "0.00"
        Me.txt_sumForSay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Ставка за день"
        '
        'group_fixedSumm
        '
        Me.group_fixedSumm.Controls.Add(Me.chk_fixedSum)
        Me.group_fixedSumm.Controls.Add(Me.panel_fixedSum)
        Me.group_fixedSumm.Location = New System.Drawing.Point(9, 227)
        Me.group_fixedSumm.Name = "group_fixedSumm"
        Me.group_fixedSumm.Size = New System.Drawing.Size(318, 57)
        Me.group_fixedSumm.TabIndex = 2
        Me.group_fixedSumm.TabStop = False
        '
        'chk_fixedSum
        '
        Me.chk_fixedSum.AutoSize = True
        Me.chk_fixedSum.Location = New System.Drawing.Point(16, 0)
        Me.chk_fixedSum.Name = "chk_fixedSum"
        Me.chk_fixedSum.Size = New System.Drawing.Size(144, 17)
        Me.chk_fixedSum.TabIndex = 3
        Me.chk_fixedSum.Text = "Фиксированный оклад"
        Me.chk_fixedSum.UseVisualStyleBackColor = True
        '
        'panel_fixedSum
        '
        Me.panel_fixedSum.Controls.Add(Me.txt_fixedSum)
        Me.panel_fixedSum.Controls.Add(Me.Label6)
        Me.panel_fixedSum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_fixedSum.Location = New System.Drawing.Point(3, 16)
        Me.panel_fixedSum.Name = "panel_fixedSum"
        Me.panel_fixedSum.Size = New System.Drawing.Size(312, 38)
        Me.panel_fixedSum.TabIndex = 0
        '
        'txt_fixedSum
        '
        Me.txt_fixedSum.Location = New System.Drawing.Point(110, 7)
        Me.txt_fixedSum.Name = "txt_fixedSum"
        Me.txt_fixedSum.Size = New System.Drawing.Size(100, 20)
        Me.txt_fixedSum.TabIndex = 3
        Me.txt_fixedSum.Text = "0.00"
        Me.txt_fixedSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Месячный оклад"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(353, 394)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel5.Controls.Add(Me.cmd_save)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 307)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(353, 87)
        Me.Panel5.TabIndex = 12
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
        Me.cmd_save.Location = New System.Drawing.Point(90, 8)
        Me.cmd_save.Name = "cmd_save"
        Me.cmd_save.Size = New System.Drawing.Size(170, 70)
        Me.cmd_save.TabIndex = 7
        Me.cmd_save.Text = "Сохранить"
        Me.cmd_save.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.AutoSize = True
        Me.Panel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.group_fixedSumm)
        Me.Panel4.Controls.Add(Me.cmo_users)
        Me.Panel4.Controls.Add(Me.group_fromWorkDays)
        Me.Panel4.Controls.Add(Me.group_fromSaleSumm)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(353, 287)
        Me.Panel4.TabIndex = 0
        '
        'frm_salaryConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(353, 394)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_salaryConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Настройка заработной платы"
        Me.group_fromSaleSumm.ResumeLayout(False)
        Me.group_fromSaleSumm.PerformLayout()
        Me.panel_fromSaleSum.ResumeLayout(False)
        Me.panel_fromSaleSum.PerformLayout()
        CType(Me.num_defaultSalePercent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.group_fromWorkDays.ResumeLayout(False)
        Me.group_fromWorkDays.PerformLayout()
        Me.panel_fromDays.ResumeLayout(False)
        Me.panel_fromDays.PerformLayout()
        Me.group_fixedSumm.ResumeLayout(False)
        Me.group_fixedSumm.PerformLayout()
        Me.panel_fixedSum.ResumeLayout(False)
        Me.panel_fixedSum.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmo_users As System.Windows.Forms.ComboBox
    Friend WithEvents group_fromSaleSumm As System.Windows.Forms.GroupBox
    Friend WithEvents chk_salesSum As System.Windows.Forms.CheckBox
    Friend WithEvents panel_fromSaleSum As System.Windows.Forms.Panel
    Friend WithEvents cmd_groupConfig As System.Windows.Forms.Button
    Friend WithEvents num_defaultSalePercent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents group_fromWorkDays As System.Windows.Forms.GroupBox
    Friend WithEvents chk_workDays As System.Windows.Forms.CheckBox
    Friend WithEvents panel_fromDays As System.Windows.Forms.Panel
    Friend WithEvents txt_sumForSay As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents group_fixedSumm As System.Windows.Forms.GroupBox
    Friend WithEvents chk_fixedSum As System.Windows.Forms.CheckBox
    Friend WithEvents panel_fixedSum As System.Windows.Forms.Panel
    Friend WithEvents txt_fixedSum As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmd_bonusConfig As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents cmd_save As System.Windows.Forms.Button
End Class
End Namespace
