Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_configSalerOrder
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
        Me.panel_mainConfigs = New System.Windows.Forms.Panel()
        Me.chk_showPaymentSumm = New System.Windows.Forms.CheckBox()
        Me.chk_showPaymentsWithMethods = New System.Windows.Forms.CheckBox()
        Me.chk_showReturns = New System.Windows.Forms.CheckBox()
        Me.chk_showOuts = New System.Windows.Forms.CheckBox()
        Me.chk_showInputs = New System.Windows.Forms.CheckBox()
        Me.chk_showSummInBox = New System.Windows.Forms.CheckBox()
        Me.chk_showBalance = New System.Windows.Forms.CheckBox()
        Me.chk_showCalendar = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmd_save = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.panel_mainConfigs.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'panel_mainConfigs
        '
        Me.panel_mainConfigs.Controls.Add(Me.chk_showCalendar)
        Me.panel_mainConfigs.Controls.Add(Me.chk_showBalance)
        Me.panel_mainConfigs.Controls.Add(Me.chk_showSummInBox)
        Me.panel_mainConfigs.Controls.Add(Me.chk_showInputs)
        Me.panel_mainConfigs.Controls.Add(Me.chk_showOuts)
        Me.panel_mainConfigs.Controls.Add(Me.chk_showReturns)
        Me.panel_mainConfigs.Controls.Add(Me.chk_showPaymentsWithMethods)
        Me.panel_mainConfigs.Controls.Add(Me.chk_showPaymentSumm)
        Me.panel_mainConfigs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_mainConfigs.Location = New System.Drawing.Point(0, 0)
        Me.panel_mainConfigs.Name = "panel_mainConfigs"
        Me.panel_mainConfigs.Size = New System.Drawing.Size(380, 220)
        Me.panel_mainConfigs.TabIndex = 0
        '
        'chk_showPaymentSumm
        '
        Me.chk_showPaymentSumm.AutoSize = True
        Me.chk_showPaymentSumm.BackColor = System.Drawing.Color.Transparent
        Me.chk_showPaymentSumm.Location = New System.Drawing.Point(12, 8)
        Me.chk_showPaymentSumm.Name = "chk_showPaymentSumm"
        Me.chk_showPaymentSumm.Size = New System.Drawing.Size(300, 17)
        Me.chk_showPaymentSumm.TabIndex = 0
        Me.chk_showPaymentSumm.Text = "Оплачено (итог)"
        Me.chk_showPaymentSumm.UseVisualStyleBackColor = False
        '
        'chk_showPaymentsWithMethods
        '
        Me.chk_showPaymentsWithMethods.AutoSize = True
        Me.chk_showPaymentsWithMethods.BackColor = System.Drawing.Color.Transparent
        Me.chk_showPaymentsWithMethods.Location = New System.Drawing.Point(12, 34)
        Me.chk_showPaymentsWithMethods.Name = "chk_showPaymentsWithMethods"
        Me.chk_showPaymentsWithMethods.Size = New System.Drawing.Size(300, 17)
        Me.chk_showPaymentsWithMethods.TabIndex = 1
        Me.chk_showPaymentsWithMethods.Text = "Оплаты по способам (наличными, картой, безнал, баллами)"
        Me.chk_showPaymentsWithMethods.UseVisualStyleBackColor = False
        '
        'chk_showReturns
        '
        Me.chk_showReturns.AutoSize = True
        Me.chk_showReturns.BackColor = System.Drawing.Color.Transparent
        Me.chk_showReturns.Location = New System.Drawing.Point(12, 60)
        Me.chk_showReturns.Name = "chk_showReturns"
        Me.chk_showReturns.Size = New System.Drawing.Size(300, 17)
        Me.chk_showReturns.TabIndex = 2
        Me.chk_showReturns.Text = "Возвраты"
        Me.chk_showReturns.UseVisualStyleBackColor = False
        '
        'chk_showOuts
        '
        Me.chk_showOuts.AutoSize = True
        Me.chk_showOuts.BackColor = System.Drawing.Color.Transparent
        Me.chk_showOuts.Location = New System.Drawing.Point(12, 86)
        Me.chk_showOuts.Name = "chk_showOuts"
        Me.chk_showOuts.Size = New System.Drawing.Size(300, 17)
        Me.chk_showOuts.TabIndex = 3
        Me.chk_showOuts.Text = "Снято из кассы"
        Me.chk_showOuts.UseVisualStyleBackColor = False
        '
        'chk_showInputs
        '
        Me.chk_showInputs.AutoSize = True
        Me.chk_showInputs.BackColor = System.Drawing.Color.Transparent
        Me.chk_showInputs.Location = New System.Drawing.Point(12, 112)
        Me.chk_showInputs.Name = "chk_showInputs"
        Me.chk_showInputs.Size = New System.Drawing.Size(300, 17)
        Me.chk_showInputs.TabIndex = 4
        Me.chk_showInputs.Text = "Внесено в кассу"
        Me.chk_showInputs.UseVisualStyleBackColor = False
        '
        'chk_showSummInBox
        '
        Me.chk_showSummInBox.AutoSize = True
        Me.chk_showSummInBox.BackColor = System.Drawing.Color.Transparent
        Me.chk_showSummInBox.Location = New System.Drawing.Point(12, 138)
        Me.chk_showSummInBox.Name = "chk_showSummInBox"
        Me.chk_showSummInBox.Size = New System.Drawing.Size(300, 17)
        Me.chk_showSummInBox.TabIndex = 5
        Me.chk_showSummInBox.Text = "Сумма в кассе"
        Me.chk_showSummInBox.UseVisualStyleBackColor = False
        '
        'chk_showBalance
        '
        Me.chk_showBalance.AutoSize = True
        Me.chk_showBalance.BackColor = System.Drawing.Color.Transparent
        Me.chk_showBalance.Location = New System.Drawing.Point(12, 164)
        Me.chk_showBalance.Name = "chk_showBalance"
        Me.chk_showBalance.Size = New System.Drawing.Size(300, 17)
        Me.chk_showBalance.TabIndex = 6
        Me.chk_showBalance.Text = "Баланс"
        Me.chk_showBalance.UseVisualStyleBackColor = False
        '
        'chk_showCalendar
        '
        Me.chk_showCalendar.AutoSize = True
        Me.chk_showCalendar.BackColor = System.Drawing.Color.Transparent
        Me.chk_showCalendar.Location = New System.Drawing.Point(12, 190)
        Me.chk_showCalendar.Name = "chk_showCalendar"
        Me.chk_showCalendar.Size = New System.Drawing.Size(300, 17)
        Me.chk_showCalendar.TabIndex = 7
        Me.chk_showCalendar.Text = "Календарь (отчет за выбранный день)"
        Me.chk_showCalendar.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmd_save)
        Me.Panel1.Controls.Add(Me.cmd_cancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 220)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(380, 100)
        Me.Panel1.TabIndex = 20
        '
        'cmd_save
        '
        Me.cmd_save.BackColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.cmd_save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_save.ForeColor = System.Drawing.Color.White
        Me.cmd_save.Location = New System.Drawing.Point(25, 15)
        Me.cmd_save.Name = "cmd_save"
        Me.cmd_save.Size = New System.Drawing.Size(190, 70)
        Me.cmd_save.TabIndex = 21
        Me.cmd_save.Text = "Сохранить"
        Me.cmd_save.UseVisualStyleBackColor = False
        '
        'cmd_cancel
        '
        Me.cmd_cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmd_cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmd_cancel.ForeColor = System.Drawing.Color.White
        Me.cmd_cancel.Location = New System.Drawing.Point(260, 45)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(100, 40)
        Me.cmd_cancel.TabIndex = 22
        Me.cmd_cancel.Text = "Отмена"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'frm_configSalerOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_cancel
        Me.ClientSize = New System.Drawing.Size(380, 320)
        Me.Controls.Add(Me.panel_mainConfigs)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_configSalerOrder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Настройка отчета продавца"
        Me.panel_mainConfigs.ResumeLayout(False)
        Me.panel_mainConfigs.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panel_mainConfigs As System.Windows.Forms.Panel
    Friend WithEvents chk_showPaymentSumm As System.Windows.Forms.CheckBox
    Friend WithEvents chk_showPaymentsWithMethods As System.Windows.Forms.CheckBox
    Friend WithEvents chk_showReturns As System.Windows.Forms.CheckBox
    Friend WithEvents chk_showOuts As System.Windows.Forms.CheckBox
    Friend WithEvents chk_showInputs As System.Windows.Forms.CheckBox
    Friend WithEvents chk_showSummInBox As System.Windows.Forms.CheckBox
    Friend WithEvents chk_showBalance As System.Windows.Forms.CheckBox
    Friend WithEvents chk_showCalendar As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmd_save As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
End Class
End Namespace
