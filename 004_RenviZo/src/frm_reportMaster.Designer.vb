Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_reportMaster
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
        Me.lbl_period = New System.Windows.Forms.Label()
        Me.dt_from = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dt_to = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmo_groupBy = New System.Windows.Forms.ComboBox()
        Me.chk_revenue = New System.Windows.Forms.CheckBox()
        Me.chk_profit = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmd_report = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_period
        '
        Me.lbl_period.AutoSize = True
        Me.lbl_period.BackColor = System.Drawing.Color.Transparent
        Me.lbl_period.Location = New System.Drawing.Point(12, 18)
        Me.lbl_period.Name = "lbl_period"
        Me.lbl_period.Size = New System.Drawing.Size(45, 13)
        Me.lbl_period.TabIndex = 0
        Me.lbl_period.Text = "Период"
        '
        'dt_from
        '
        Me.dt_from.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dt_from.Location = New System.Drawing.Point(130, 14)
        Me.dt_from.Name = "dt_from"
        Me.dt_from.Size = New System.Drawing.Size(100, 20)
        Me.dt_from.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(236, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "-"
        '
        'dt_to
        '
        Me.dt_to.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dt_to.Location = New System.Drawing.Point(252, 14)
        Me.dt_to.Name = "dt_to"
        Me.dt_to.Size = New System.Drawing.Size(100, 20)
        Me.dt_to.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Группировать по:"
        '
        'cmo_groupBy
        '
        Me.cmo_groupBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmo_groupBy.FormattingEnabled = True
        Me.cmo_groupBy.Location = New System.Drawing.Point(130, 46)
        Me.cmo_groupBy.Name = "cmo_groupBy"
        Me.cmo_groupBy.Size = New System.Drawing.Size(222, 21)
        Me.cmo_groupBy.TabIndex = 5
        '
        'chk_revenue
        '
        Me.chk_revenue.AutoSize = True
        Me.chk_revenue.BackColor = System.Drawing.Color.Transparent
        Me.chk_revenue.Checked = True
        Me.chk_revenue.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_revenue.Location = New System.Drawing.Point(130, 80)
        Me.chk_revenue.Name = "chk_revenue"
        Me.chk_revenue.Size = New System.Drawing.Size(70, 17)
        Me.chk_revenue.TabIndex = 6
        Me.chk_revenue.Text = "Выручка"
        Me.chk_revenue.UseVisualStyleBackColor = False
        '
        'chk_profit
        '
        Me.chk_profit.AutoSize = True
        Me.chk_profit.BackColor = System.Drawing.Color.Transparent
        Me.chk_profit.Checked = True
        Me.chk_profit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_profit.Location = New System.Drawing.Point(252, 80)
        Me.chk_profit.Name = "chk_profit"
        Me.chk_profit.Size = New System.Drawing.Size(71, 17)
        Me.chk_profit.TabIndex = 7
        Me.chk_profit.Text = "Прибыль"
        Me.chk_profit.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmd_report)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 112)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(370, 100)
        Me.Panel1.TabIndex = 8
        '
        'cmd_report
        '
        Me.cmd_report.BackColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.cmd_report.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_report.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_report.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_report.ForeColor = System.Drawing.Color.White
        Me.cmd_report.Location = New System.Drawing.Point(75, 15)
        Me.cmd_report.Name = "cmd_report"
        Me.cmd_report.Size = New System.Drawing.Size(220, 70)
        Me.cmd_report.TabIndex = 9
        Me.cmd_report.Text = "Сформировать"
        Me.cmd_report.UseVisualStyleBackColor = False
        '
        'frm_reportMaster
        '
        Me.AcceptButton = Me.cmd_report
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(370, 212)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chk_profit)
        Me.Controls.Add(Me.chk_revenue)
        Me.Controls.Add(Me.cmo_groupBy)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dt_to)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dt_from)
        Me.Controls.Add(Me.lbl_period)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_reportMaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Мастер отчетов"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_period As System.Windows.Forms.Label
    Friend WithEvents dt_from As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dt_to As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmo_groupBy As System.Windows.Forms.ComboBox
    Friend WithEvents chk_revenue As System.Windows.Forms.CheckBox
    Friend WithEvents chk_profit As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmd_report As System.Windows.Forms.Button
End Class
End Namespace
