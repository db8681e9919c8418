Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_salary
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.cmd_saveSettings = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmo_user = New System.Windows.Forms.ComboBox()
        Me.cmo_month = New System.Windows.Forms.ComboBox()
        Me.num_year = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_forOneDay = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chk_forPercentFromSales = New System.Windows.Forms.CheckBox()
        Me.chk_forMonth = New System.Windows.Forms.CheckBox()
        Me.r_percentFromTotalSales = New System.Windows.Forms.RadioButton()
        Me.r_percentFromGroups = New System.Windows.Forms.RadioButton()
        Me.chk_plusSum = New System.Windows.Forms.CheckBox()
        Me.chk_minusSum = New System.Windows.Forms.CheckBox()
        Me.txt_minusSumm = New System.Windows.Forms.TextBox()
        Me.txt_plusSumm = New System.Windows.Forms.TextBox()
        Me.txt_forMonthSumm = New System.Windows.Forms.TextBox()
        Me.txt_summForOneDay = New System.Windows.Forms.TextBox()
        Me.num_percentOfTotalSales = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.num_year, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.num_percentOfTotalSales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmd_cancel)
        Me.Panel1.Controls.Add(Me.cmd_saveSettings)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 292)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(399, 99)
        Me.Panel1.TabIndex = 36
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
        Me.cmd_cancel.Location = New System.Drawing.Point(285, 41)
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
        Me.cmd_saveSettings.Text = "Сохранить"
        Me.cmd_saveSettings.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Сотрудник"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Период"
        '
        'cmo_user
        '
        Me.cmo_user.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_user.FormattingEnabled = True
        Me.cmo_user.Location = New System.Drawing.Point(88, 12)
        Me.cmo_user.Name = "cmo_user"
        Me.cmo_user.Size = New System.Drawing.Size(179, 21)
        Me.cmo_user.TabIndex = 38
        '
        'cmo_month
        '
        Me.cmo_month.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_month.FormattingEnabled = True
        Me.cmo_month.Location = New System.Drawing.Point(88, 39)
        Me.cmo_month.MaxDropDownItems = 12
        Me.cmo_month.Name = "cmo_month"
        Me.cmo_month.Size = New System.Drawing.Size(121, 21)
        Me.cmo_month.TabIndex = 39
        '
        'num_year
        '
        Me.num_year.Location = New System.Drawing.Point(215, 40)
        Me.num_year.Maximum = New Decimal(New Integer() {2100, 0, 0, 0})
        Me.num_year.Minimum = New Decimal(New Integer() {2015, 0, 0, 0})
        Me.num_year.Name = "num_year"
        Me.num_year.Size = New System.Drawing.Size(52, 20)
        Me.num_year.TabIndex = 40
        Me.num_year.Value = New Decimal(New Integer() {2015, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_summForOneDay)
        Me.GroupBox1.Controls.Add(Me.txt_forMonthSumm)
        Me.GroupBox1.Controls.Add(Me.txt_plusSumm)
        Me.GroupBox1.Controls.Add(Me.txt_minusSumm)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.chk_minusSum)
        Me.GroupBox1.Controls.Add(Me.chk_plusSum)
        Me.GroupBox1.Controls.Add(Me.chk_forMonth)
        Me.GroupBox1.Controls.Add(Me.chk_forOneDay)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 66)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(370, 201)
        Me.GroupBox1.TabIndex = 41
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Расчет ЗП"
        '
        'chk_forOneDay
        '
        Me.chk_forOneDay.AutoSize = True
        Me.chk_forOneDay.Location = New System.Drawing.Point(11, 19)
        Me.chk_forOneDay.Name = "chk_forOneDay"
        Me.chk_forOneDay.Size = New System.Drawing.Size(140, 17)
        Me.chk_forOneDay.TabIndex = 0
        Me.chk_forOneDay.Text = "за отработанный день"
        Me.chk_forOneDay.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.num_percentOfTotalSales)
        Me.GroupBox2.Controls.Add(Me.r_percentFromGroups)
        Me.GroupBox2.Controls.Add(Me.r_percentFromTotalSales)
        Me.GroupBox2.Controls.Add(Me.chk_forPercentFromSales)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 42)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(353, 71)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'chk_forPercentFromSales
        '
        Me.chk_forPercentFromSales.AutoSize = True
        Me.chk_forPercentFromSales.Location = New System.Drawing.Point(6, 0)
        Me.chk_forPercentFromSales.Name = "chk_forPercentFromSales"
        Me.chk_forPercentFromSales.Size = New System.Drawing.Size(126, 17)
        Me.chk_forPercentFromSales.TabIndex = 0
        Me.chk_forPercentFromSales.Text = "процент от выручки"
        Me.chk_forPercentFromSales.UseVisualStyleBackColor = True
        '
        'chk_forMonth
        '
        Me.chk_forMonth.AutoSize = True
        Me.chk_forMonth.Location = New System.Drawing.Point(11, 119)
        Me.chk_forMonth.Name = "chk_forMonth"
        Me.chk_forMonth.Size = New System.Drawing.Size(100, 17)
        Me.chk_forMonth.TabIndex = 0
        Me.chk_forMonth.Text = "оклад в месяц"
        Me.chk_forMonth.UseVisualStyleBackColor = True
        '
        'r_percentFromTotalSales
        '
        Me.r_percentFromTotalSales.AutoSize = True
        Me.r_percentFromTotalSales.Location = New System.Drawing.Point(6, 23)
        Me.r_percentFromTotalSales.Name = "r_percentFromTotalSales"
        Me.r_percentFromTotalSales.Size = New System.Drawing.Size(117, 17)
        Me.r_percentFromTotalSales.TabIndex = 1
        Me.r_percentFromTotalSales.TabStop = True
        Me.r_percentFromTotalSales.Text = "от общей выручки"
        Me.r_percentFromTotalSales.UseVisualStyleBackColor = True
        '
        'r_percentFromGroups
        '
        Me.r_percentFromGroups.AutoSize = True
        Me.r_percentFromGroups.Location = New System.Drawing.Point(6, 46)
        Me.r_percentFromGroups.Name = "r_percentFromGroups"
        Me.r_percentFromGroups.Size = New System.Drawing.Size(159, 17)
        Me.r_percentFromGroups.TabIndex = 1
        Me.r_percentFromGroups.TabStop = True
        Me.r_percentFromGroups.Text = "от выручки по категориям"
        Me.r_percentFromGroups.UseVisualStyleBackColor = True
        '
        'chk_plusSum
        '
        Me.chk_plusSum.AutoSize = True
        Me.chk_plusSum.Location = New System.Drawing.Point(11, 142)
        Me.chk_plusSum.Name = "chk_plusSum"
        Me.chk_plusSum.Size = New System.Drawing.Size(188, 17)
        Me.chk_plusSum.TabIndex = 0
        Me.chk_plusSum.Text = "надбавки (премия, больничный)"
        Me.chk_plusSum.UseVisualStyleBackColor = True
        '
        'chk_minusSum
        '
        Me.chk_minusSum.AutoSize = True
        Me.chk_minusSum.Location = New System.Drawing.Point(11, 165)
        Me.chk_minusSum.Name = "chk_minusSum"
        Me.chk_minusSum.Size = New System.Drawing.Size(147, 17)
        Me.chk_minusSum.TabIndex = 0
        Me.chk_minusSum.Text = "вычеты (налоги, штраф)"
        Me.chk_minusSum.UseVisualStyleBackColor = True
        '
        'txt_minusSumm
        '
        Me.txt_minusSumm.Location = New System.Drawing.Point(200, 163)
        Me.txt_minusSumm.Name = "txt_minusSumm"
        Me.txt_minusSumm.Size = New System.Drawing.Size(100, 20)
        Me.txt_minusSumm.TabIndex = 2
        '
        'txt_plusSumm
        '
        Me.txt_plusSumm.Location = New System.Drawing.Point(200, 140)
        Me.txt_plusSumm.Name = "txt_plusSumm"
        Me.txt_plusSumm.Size = New System.Drawing.Size(100, 20)
        Me.txt_plusSumm.TabIndex = 2
        '
        'txt_forMonthSumm
        '
        Me.txt_forMonthSumm.Location = New System.Drawing.Point(200, 117)
        Me.txt_forMonthSumm.Name = "txt_forMonthSumm"
        Me.txt_forMonthSumm.Size = New System.Drawing.Size(100, 20)
        Me.txt_forMonthSumm.TabIndex = 2
        '
        'txt_summForOneDay
        '
        Me.txt_summForOneDay.Location = New System.Drawing.Point(200, 17)
        Me.txt_summForOneDay.Name = "txt_summForOneDay"
        Me.txt_summForOneDay.Size = New System.Drawing.Size(100, 20)
        Me.txt_summForOneDay.TabIndex = 2
        '
        'num_percentOfTotalSales
        '
        Me.num_percentOfTotalSales.Location = New System.Drawing.Point(129, 23)
        Me.num_percentOfTotalSales.Name = "num_percentOfTotalSales"
        Me.num_percentOfTotalSales.Size = New System.Drawing.Size(45, 20)
        Me.num_percentOfTotalSales.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(180, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "%"
        '
        'frm_salary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(399, 391)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.num_year)
        Me.Controls.Add(Me.cmo_month)
        Me.Controls.Add(Me.cmo_user)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frm_salary"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Настройки заработной платы"
        Me.Panel1.ResumeLayout(False)
        CType(Me.num_year, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.num_percentOfTotalSales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents cmd_saveSettings As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmo_user As System.Windows.Forms.ComboBox
    Friend WithEvents cmo_month As System.Windows.Forms.ComboBox
    Friend WithEvents num_year As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_summForOneDay As System.Windows.Forms.TextBox
    Friend WithEvents txt_forMonthSumm As System.Windows.Forms.TextBox
    Friend WithEvents txt_plusSumm As System.Windows.Forms.TextBox
    Friend WithEvents txt_minusSumm As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents num_percentOfTotalSales As System.Windows.Forms.NumericUpDown
    Friend WithEvents r_percentFromGroups As System.Windows.Forms.RadioButton
    Friend WithEvents r_percentFromTotalSales As System.Windows.Forms.RadioButton
    Friend WithEvents chk_forPercentFromSales As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chk_minusSum As System.Windows.Forms.CheckBox
    Friend WithEvents chk_plusSum As System.Windows.Forms.CheckBox
    Friend WithEvents chk_forMonth As System.Windows.Forms.CheckBox
    Friend WithEvents chk_forOneDay As System.Windows.Forms.CheckBox
End Class
End Namespace
