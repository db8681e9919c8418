Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_salerReport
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.calend_1 = New System.Windows.Forms.MonthCalendar()
        Me.panel_sales = New System.Windows.Forms.Panel()
        Me.lbl_salesSumm = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_salesCount = New System.Windows.Forms.Label()
        Me.lbl_saleJournal = New System.Windows.Forms.LinkLabel()
        Me.panel_returns = New System.Windows.Forms.Panel()
        Me.lbl_returnsCount = New System.Windows.Forms.Label()
        Me.lbl_returnsJournal = New System.Windows.Forms.LinkLabel()
        Me.panel_outs = New System.Windows.Forms.Panel()
        Me.lbl_outMoneySumm = New System.Windows.Forms.Label()
        Me.lbl_outMoneyJournal = New System.Windows.Forms.LinkLabel()
        Me.panel_summInBox = New System.Windows.Forms.Panel()
        Me.lbl_summInBox = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.panel_inputs = New System.Windows.Forms.Panel()
        Me.lbl_inputMoneySumm = New System.Windows.Forms.Label()
        Me.lbl_inputMoneyJournal = New System.Windows.Forms.LinkLabel()
        Me.panel_balance = New System.Windows.Forms.Panel()
        Me.lbl_balanceSumm = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.panel_payment = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_totalPaymentSumm = New System.Windows.Forms.Label()
        Me.panel_paymentByMethod = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbl_paymentsByCash = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbl_paymentByCard = New System.Windows.Forms.Label()
        Me.lbl_paymentByNonCash = New System.Windows.Forms.Label()
        Me.lbl_paymentByBonus = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.panel_sales.SuspendLayout()
        Me.panel_returns.SuspendLayout()
        Me.panel_outs.SuspendLayout()
        Me.panel_summInBox.SuspendLayout()
        Me.panel_inputs.SuspendLayout()
        Me.panel_balance.SuspendLayout()
        Me.panel_payment.SuspendLayout()
        Me.panel_paymentByMethod.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.calend_1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.panel_sales, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.panel_returns, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.panel_outs, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.panel_summInBox, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.panel_inputs, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.panel_balance, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.panel_payment, 1, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(-2, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(475, 349)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'calend_1
        '
        Me.calend_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.calend_1.Location = New System.Drawing.Point(9, 9)
        Me.calend_1.Name = "calend_1"
        Me.TableLayoutPanel1.SetRowSpan(Me.calend_1, 7)
        Me.calend_1.TabIndex = 1
        '
        'panel_sales
        '
        Me.panel_sales.AutoSize = True
        Me.panel_sales.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_sales.Controls.Add(Me.lbl_salesSumm)
        Me.panel_sales.Controls.Add(Me.Label2)
        Me.panel_sales.Controls.Add(Me.lbl_salesCount)
        Me.panel_sales.Controls.Add(Me.lbl_saleJournal)
        Me.panel_sales.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.panel_sales.Location = New System.Drawing.Point(185, 3)
        Me.panel_sales.Name = "panel_sales"
        Me.panel_sales.Size = New System.Drawing.Size(284, 57)
        Me.panel_sales.TabIndex = 2
        '
        'lbl_salesSumm
        '
        Me.lbl_salesSumm.Location = New System.Drawing.Point(151, 37)
        Me.lbl_salesSumm.Name = "lbl_salesSumm"
        Me.lbl_salesSumm.Size = New System.Drawing.Size(130, 20)
        Me.lbl_salesSumm.TabIndex = 2
        Me.lbl_salesSumm.Text = "0"
        Me.lbl_salesSumm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "На сумму"
        '
        'lbl_salesCount
        '
        Me.lbl_salesCount.Location = New System.Drawing.Point(151, 6)
        Me.lbl_salesCount.Name = "lbl_salesCount"
        Me.lbl_salesCount.Size = New System.Drawing.Size(130, 20)
        Me.lbl_salesCount.TabIndex = 1
        Me.lbl_salesCount.Text = "0"
        Me.lbl_salesCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_saleJournal
        '
        Me.lbl_saleJournal.AutoSize = True
        Me.lbl_saleJournal.Location = New System.Drawing.Point(3, 6)
        Me.lbl_saleJournal.Name = "lbl_saleJournal"
        Me.lbl_saleJournal.Size = New System.Drawing.Size(115, 20)
        Me.lbl_saleJournal.TabIndex = 0
        Me.lbl_saleJournal.TabStop = True
        Me.lbl_saleJournal.Text = "Всего продаж"
        '
        'panel_returns
        '
        Me.panel_returns.AutoSize = True
        Me.panel_returns.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_returns.Controls.Add(Me.lbl_returnsCount)
        Me.panel_returns.Controls.Add(Me.lbl_returnsJournal)
        Me.panel_returns.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.panel_returns.Location = New System.Drawing.Point(185, 194)
        Me.panel_returns.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.panel_returns.Name = "panel_returns"
        Me.panel_returns.Size = New System.Drawing.Size(284, 20)
        Me.panel_returns.TabIndex = 3
        '
        'lbl_returnsCount
        '
        Me.lbl_returnsCount.Location = New System.Drawing.Point(151, 0)
        Me.lbl_returnsCount.Name = "lbl_returnsCount"
        Me.lbl_returnsCount.Size = New System.Drawing.Size(130, 20)
        Me.lbl_returnsCount.TabIndex = 4
        Me.lbl_returnsCount.Text = "0"
        Me.lbl_returnsCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_returnsJournal
        '
        Me.lbl_returnsJournal.AutoSize = True
        Me.lbl_returnsJournal.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lbl_returnsJournal.LinkColor = System.Drawing.Color.Black
        Me.lbl_returnsJournal.Location = New System.Drawing.Point(3, 0)
        Me.lbl_returnsJournal.Name = "lbl_returnsJournal"
        Me.lbl_returnsJournal.Size = New System.Drawing.Size(84, 20)
        Me.lbl_returnsJournal.TabIndex = 3
        Me.lbl_returnsJournal.TabStop = True
        Me.lbl_returnsJournal.Text = "Возвраты"
        '
        'panel_outs
        '
        Me.panel_outs.AutoSize = True
        Me.panel_outs.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_outs.Controls.Add(Me.lbl_outMoneySumm)
        Me.panel_outs.Controls.Add(Me.lbl_outMoneyJournal)
        Me.panel_outs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.panel_outs.Location = New System.Drawing.Point(185, 227)
        Me.panel_outs.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.panel_outs.Name = "panel_outs"
        Me.panel_outs.Size = New System.Drawing.Size(284, 20)
        Me.panel_outs.TabIndex = 5
        '
        'lbl_outMoneySumm
        '
        Me.lbl_outMoneySumm.Location = New System.Drawing.Point(151, 0)
        Me.lbl_outMoneySumm.Name = "lbl_outMoneySumm"
        Me.lbl_outMoneySumm.Size = New System.Drawing.Size(130, 20)
        Me.lbl_outMoneySumm.TabIndex = 4
        Me.lbl_outMoneySumm.Text = "0"
        Me.lbl_outMoneySumm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_outMoneyJournal
        '
        Me.lbl_outMoneyJournal.AutoSize = True
        Me.lbl_outMoneyJournal.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lbl_outMoneyJournal.LinkColor = System.Drawing.Color.Black
        Me.lbl_outMoneyJournal.Location = New System.Drawing.Point(3, 0)
        Me.lbl_outMoneyJournal.Name = "lbl_outMoneyJournal"
        Me.lbl_outMoneyJournal.Size = New System.Drawing.Size(56, 20)
        Me.lbl_outMoneyJournal.TabIndex = 3
        Me.lbl_outMoneyJournal.TabStop = True
        Me.lbl_outMoneyJournal.Text = "Снято"
        '
        'panel_summInBox
        '
        Me.panel_summInBox.AutoSize = True
        Me.panel_summInBox.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_summInBox.Controls.Add(Me.lbl_summInBox)
        Me.panel_summInBox.Controls.Add(Me.Label5)
        Me.panel_summInBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.panel_summInBox.Location = New System.Drawing.Point(185, 293)
        Me.panel_summInBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.panel_summInBox.Name = "panel_summInBox"
        Me.panel_summInBox.Size = New System.Drawing.Size(284, 20)
        Me.panel_summInBox.TabIndex = 4
        '
        'lbl_summInBox
        '
        Me.lbl_summInBox.Location = New System.Drawing.Point(151, 0)
        Me.lbl_summInBox.Name = "lbl_summInBox"
        Me.lbl_summInBox.Size = New System.Drawing.Size(130, 20)
        Me.lbl_summInBox.TabIndex = 0
        Me.lbl_summInBox.Text = "0"
        Me.lbl_summInBox.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 20)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Сумма в кассе"
        '
        'panel_inputs
        '
        Me.panel_inputs.AutoSize = True
        Me.panel_inputs.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_inputs.Controls.Add(Me.lbl_inputMoneySumm)
        Me.panel_inputs.Controls.Add(Me.lbl_inputMoneyJournal)
        Me.panel_inputs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.panel_inputs.Location = New System.Drawing.Point(185, 260)
        Me.panel_inputs.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.panel_inputs.Name = "panel_inputs"
        Me.panel_inputs.Size = New System.Drawing.Size(284, 20)
        Me.panel_inputs.TabIndex = 6
        '
        'lbl_inputMoneySumm
        '
        Me.lbl_inputMoneySumm.Location = New System.Drawing.Point(151, 0)
        Me.lbl_inputMoneySumm.Name = "lbl_inputMoneySumm"
        Me.lbl_inputMoneySumm.Size = New System.Drawing.Size(130, 20)
        Me.lbl_inputMoneySumm.TabIndex = 4
        Me.lbl_inputMoneySumm.Text = "0"
        Me.lbl_inputMoneySumm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_inputMoneyJournal
        '
        Me.lbl_inputMoneyJournal.AutoSize = True
        Me.lbl_inputMoneyJournal.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lbl_inputMoneyJournal.LinkColor = System.Drawing.Color.Black
        Me.lbl_inputMoneyJournal.Location = New System.Drawing.Point(3, 0)
        Me.lbl_inputMoneyJournal.Name = "lbl_inputMoneyJournal"
        Me.lbl_inputMoneyJournal.Size = New System.Drawing.Size(73, 20)
        Me.lbl_inputMoneyJournal.TabIndex = 3
        Me.lbl_inputMoneyJournal.TabStop = True
        Me.lbl_inputMoneyJournal.Text = "Внесено"
        '
        'panel_balance
        '
        Me.panel_balance.AutoSize = True
        Me.panel_balance.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_balance.Controls.Add(Me.lbl_balanceSumm)
        Me.panel_balance.Controls.Add(Me.Label10)
        Me.panel_balance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.panel_balance.Location = New System.Drawing.Point(185, 326)
        Me.panel_balance.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.panel_balance.Name = "panel_balance"
        Me.panel_balance.Size = New System.Drawing.Size(284, 20)
        Me.panel_balance.TabIndex = 7
        '
        'lbl_balanceSumm
        '
        Me.lbl_balanceSumm.Location = New System.Drawing.Point(151, 0)
        Me.lbl_balanceSumm.Name = "lbl_balanceSumm"
        Me.lbl_balanceSumm.Size = New System.Drawing.Size(130, 20)
        Me.lbl_balanceSumm.TabIndex = 0
        Me.lbl_balanceSumm.Text = "0"
        Me.lbl_balanceSumm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 20)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Баланс"
        '
        'panel_payment
        '
        Me.panel_payment.AutoSize = True
        Me.panel_payment.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_payment.Controls.Add(Me.panel_paymentByMethod)
        Me.panel_payment.Controls.Add(Me.lbl_totalPaymentSumm)
        Me.panel_payment.Controls.Add(Me.Label1)
        Me.panel_payment.Location = New System.Drawing.Point(185, 66)
        Me.panel_payment.Name = "panel_payment"
        Me.panel_payment.Size = New System.Drawing.Size(287, 115)
        Me.panel_payment.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Оплачено"
        '
        'lbl_totalPaymentSumm
        '
        Me.lbl_totalPaymentSumm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_totalPaymentSumm.Location = New System.Drawing.Point(155, 9)
        Me.lbl_totalPaymentSumm.Name = "lbl_totalPaymentSumm"
        Me.lbl_totalPaymentSumm.Size = New System.Drawing.Size(126, 20)
        Me.lbl_totalPaymentSumm.TabIndex = 3
        Me.lbl_totalPaymentSumm.Text = "0"
        Me.lbl_totalPaymentSumm.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'panel_paymentByMethod
        '
        Me.panel_paymentByMethod.AutoSize = True
        Me.panel_paymentByMethod.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panel_paymentByMethod.Controls.Add(Me.Label9)
        Me.panel_paymentByMethod.Controls.Add(Me.Label8)
        Me.panel_paymentByMethod.Controls.Add(Me.Label7)
        Me.panel_paymentByMethod.Controls.Add(Me.Label4)
        Me.panel_paymentByMethod.Controls.Add(Me.lbl_paymentByBonus)
        Me.panel_paymentByMethod.Controls.Add(Me.lbl_paymentByNonCash)
        Me.panel_paymentByMethod.Controls.Add(Me.lbl_paymentByCard)
        Me.panel_paymentByMethod.Controls.Add(Me.lbl_paymentsByCash)
        Me.panel_paymentByMethod.Location = New System.Drawing.Point(7, 32)
        Me.panel_paymentByMethod.Name = "panel_paymentByMethod"
        Me.panel_paymentByMethod.Size = New System.Drawing.Size(277, 80)
        Me.panel_paymentByMethod.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(25, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 20)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Наличными"
        '
        'lbl_paymentsByCash
        '
        Me.lbl_paymentsByCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_paymentsByCash.Location = New System.Drawing.Point(148, 0)
        Me.lbl_paymentsByCash.Name = "lbl_paymentsByCash"
        Me.lbl_paymentsByCash.Size = New System.Drawing.Size(126, 20)
        Me.lbl_paymentsByCash.TabIndex = 3
        Me.lbl_paymentsByCash.Text = "0"
        Me.lbl_paymentsByCash.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(25, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 20)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Картой"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.Location = New System.Drawing.Point(25, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 20)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Безнал"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(25, 60)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 20)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Баллами"
        '
        'lbl_paymentByCard
        '
        Me.lbl_paymentByCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_paymentByCard.Location = New System.Drawing.Point(148, 20)
        Me.lbl_paymentByCard.Name = "lbl_paymentByCard"
        Me.lbl_paymentByCard.Size = New System.Drawing.Size(126, 20)
        Me.lbl_paymentByCard.TabIndex = 3
        Me.lbl_paymentByCard.Text = "0"
        Me.lbl_paymentByCard.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_paymentByNonCash
        '
        Me.lbl_paymentByNonCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_paymentByNonCash.Location = New System.Drawing.Point(148, 40)
        Me.lbl_paymentByNonCash.Name = "lbl_paymentByNonCash"
        Me.lbl_paymentByNonCash.Size = New System.Drawing.Size(126, 20)
        Me.lbl_paymentByNonCash.TabIndex = 3
        Me.lbl_paymentByNonCash.Text = "0"
        Me.lbl_paymentByNonCash.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_paymentByBonus
        '
        Me.lbl_paymentByBonus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbl_paymentByBonus.Location = New System.Drawing.Point(148, 60)
        Me.lbl_paymentByBonus.Name = "lbl_paymentByBonus"
        Me.lbl_paymentByBonus.Size = New System.Drawing.Size(126, 20)
        Me.lbl_paymentByBonus.TabIndex = 3
        Me.lbl_paymentByBonus.Text = "0"
        Me.lbl_paymentByBonus.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frm_salerReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(491, 381)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_salerReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Отчет продавца"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.panel_sales.ResumeLayout(False)
        Me.panel_sales.PerformLayout()
        Me.panel_returns.ResumeLayout(False)
        Me.panel_returns.PerformLayout()
        Me.panel_outs.ResumeLayout(False)
        Me.panel_outs.PerformLayout()
        Me.panel_summInBox.ResumeLayout(False)
        Me.panel_summInBox.PerformLayout()
        Me.panel_inputs.ResumeLayout(False)
        Me.panel_inputs.PerformLayout()
        Me.panel_balance.ResumeLayout(False)
        Me.panel_balance.PerformLayout()
        Me.panel_payment.ResumeLayout(False)
        Me.panel_payment.PerformLayout()
        Me.panel_paymentByMethod.ResumeLayout(False)
        Me.panel_paymentByMethod.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents calend_1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents panel_sales As System.Windows.Forms.Panel
    Friend WithEvents lbl_salesSumm As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl_salesCount As System.Windows.Forms.Label
    Friend WithEvents lbl_saleJournal As System.Windows.Forms.LinkLabel
    Friend WithEvents panel_returns As System.Windows.Forms.Panel
    Friend WithEvents lbl_returnsCount As System.Windows.Forms.Label
    Friend WithEvents lbl_returnsJournal As System.Windows.Forms.LinkLabel
    Friend WithEvents panel_summInBox As System.Windows.Forms.Panel
    Friend WithEvents lbl_summInBox As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents panel_inputs As System.Windows.Forms.Panel
    Friend WithEvents lbl_inputMoneySumm As System.Windows.Forms.Label
    Friend WithEvents lbl_inputMoneyJournal As System.Windows.Forms.LinkLabel
    Friend WithEvents panel_outs As System.Windows.Forms.Panel
    Friend WithEvents lbl_outMoneySumm As System.Windows.Forms.Label
    Friend WithEvents lbl_outMoneyJournal As System.Windows.Forms.LinkLabel
    Friend WithEvents panel_balance As System.Windows.Forms.Panel
    Friend WithEvents lbl_balanceSumm As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents panel_payment As System.Windows.Forms.Panel
    Friend WithEvents panel_paymentByMethod As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbl_paymentByBonus As System.Windows.Forms.Label
    Friend WithEvents lbl_paymentByNonCash As System.Windows.Forms.Label
    Friend WithEvents lbl_paymentByCard As System.Windows.Forms.Label
    Friend WithEvents lbl_paymentsByCash As System.Windows.Forms.Label
    Friend WithEvents lbl_totalPaymentSumm As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
