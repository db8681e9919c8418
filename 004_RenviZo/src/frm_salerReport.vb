' Shows a one-day seller report: sales count and sum, cash in the box, balance, cash-outs,
' cash-ins, returns and payments split by method. Load applies the form colour and translation and
' limits the calendar to today or earlier. It then checks the server with a ping, sets panel
' visibility from the cyvaza2.salerOrder settings and fills the labels through getInfo. getInfo
' runs again when the calendar selection changes. In server or client mode it queries the database
' and a hidden sales list itself; otherwise it copies figures that panel has already computed.
Imports RenviZo.entity

Namespace RenviZo
Public Class frm_salerReport
    Private Sub frm_salerReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, Nothing)

        ' MaxDate at today keeps future days out of the calendar, and SelectionStart then picks
        ' today as the first report day.
        Me.calend_1.MaxDate = Now.Date
        Me.calend_1.SelectionStart = Now.Date

        'Проверяем соединение с сервером
        If TellavelClient.sendPingToServer(False, 3) = False Then
            ' If the server does not answer the ping, the form closes before loadConfig or getInfo
            ' run, so no label is filled.
            MessageBox.Show("Не удалось загрузить отчет продавца, т.к. нет связи с сервером.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Return
        End If

        ' Visibility is set before the data load, and getInfo still fills hidden labels, so a
        ' setting only hides a figure; it does not skip its query.
        loadConfig()
        getInfo()

    End Sub

    ''' <summary>
    ''' Each panel's visibility comes from one boolean in cyvaza2.salerOrder. The calendar can be
    ''' hidden too, and then the report stays on today.
    ''' </summary>
    Private Sub loadConfig()
        Me.calend_1.Visible = cyvaza2.salerOrder.showCalendar
        Me.panel_returns.Visible = cyvaza2.salerOrder.showReturns
        Me.panel_inputs.Visible = cyvaza2.salerOrder.showInputs
        Me.panel_outs.Visible = cyvaza2.salerOrder.showOuts
        Me.panel_summInBox.Visible = cyvaza2.salerOrder.showSummInBox
        Me.panel_balance.Visible = cyvaza2.salerOrder.showBalance

        Me.panel_payment.Visible = cyvaza2.salerOrder.showPaymentSumm
        Me.panel_paymentByMethod.Visible = cyvaza2.salerOrder.showPaymentsWithMethods
    End Sub

    ''' <summary>
    ''' This runs on Load, on DateSelected, and from DateChanged on every date change. It pings the
    ''' server again each time.
    ''' </summary>
    Private Sub getInfo() Handles calend_1.DateSelected
        Try
            Nlogger.Debug("Начинаю загрузку отчета продавца")
            'Проверяем соединение с сервером
            If TellavelClient.sendPingToServer(False, 3) = False Then
                ' A failed ping here also closes the form, even when getInfo was reached from a
                ' date change on a form that is already open.
                MessageBox.Show("Не удалось загрузить данные в отчет продавца, т.к. нет связи с сервером.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Return
            End If

            Select Case CyvaZa.netWork.state
                Case CyvaZa.netWorkState.server, CyvaZa.netWorkState.client
                    Nlogger.Debug("Начинаю получать данные в режиме с+к")
                    ' In server mode section1 is -1, and in client mode it is the section id
                    ' looked up from this machine's key. That one value filters every query and
                    ' total below.
                    Dim section1 As Integer
                    If CyvaZa.netWork.state = CyvaZa.netWorkState.server Then
                        section1 = -1
                    Else
                        section1 = tellavelServer.getSectionIdFromTELLAVEL(KEY.getTellavelID("key.tellavel"))
                    End If

                    ' This frm_sales instance is created only to run its list loading for the
                    ' single selected day and to read the count and sum from its labels; it is
                    ' never shown.
                    Dim tmp_sales As New frm_sales
                    With tmp_sales
                        ._loadSalesList(Me.calend_1.SelectionStart, Me.calend_1.SelectionStart, -1, -1, section1, -2, False, -1)
                        Me.lbl_salesCount.Text = .lbl_sale_count.Text
                        Me.lbl_salesSumm.Text = .lbl_summ.Text
                    End With
                    'Наличность в кассе
                    Nlogger.Debug("Получаю сумму наличности")
                    Me.lbl_summInBox.Text = CyvaZa.main.moneyInBox(section1).ToString("N2")

                    'Получаем баланс за выбранные сутки
                    Nlogger.Debug("Получаю сумму баланса")
                    Me.lbl_balanceSumm.Text = (CyvaZa.main.balance(section1)).ToString("N2")

                    Dim startTime = CyvaZa.main.startWortTime
                    ' The report day starts at the configured work start time, not at midnight.
                    ' For example, a start time of 08:30 on 5 March gives a window from 08:30 on 5
                    ' March to 08:30 on 6 March. A record stamped exactly at the start is counted
                    ' for this day; one stamped exactly at the end belongs to the next day.
                    Dim time_1 = Me.calend_1.SelectionStart.Date.AddHours(startTime.Hour).AddMinutes(startTime.Minute)
                    Dim time_2 = time_1.AddDays(1)
                    'Запрос данных о снятиях
                    Dim outysql As String = "SELECT TOTAL(summ) FROM outmoney_log WHERE is_deleted=0 and section_id=" & section1 & " and date_time>=" & Funcs.dateSQL(time_1) & " and date_time<" & Funcs.dateSQL(time_2)
                    Nlogger.Debug("Запрос данных о снятиях")
                    Dim dsout = SQL.SQLSelect(outysql)
                    ' If the select returns Nothing, the method logs and returns early, so the
                    ' returns and payment labels below keep their values from the previous date.
                    If IsNothing(dsout) Then
                        Nlogger.Error("Получены пустые данные при запросе снятий")
                        Return
                    End If
                    ' In SQLite, TOTAL yields 0.0 rather than NULL when no rows match, so CDec can
                    ' convert the single aggregate row even for an empty day.
                    If dsout.Tables(0).Rows.Count > 0 Then
                        Me.lbl_outMoneySumm.Text = CDec(dsout.Tables(0).Rows(0).Item(0)).ToString("N2")
                    End If

                    'Запрос данных о внесениях
                    Dim insysql As String = "SELECT TOTAL(summ) FROM inputmoney_log WHERE is_deleted=0 and section_id=" & section1 & " and date_time>=" & Funcs.dateSQL(time_1) & " and date_time<" & Funcs.dateSQL(time_2)
                    Nlogger.Debug("Запрос данных о внесениях")
                    Dim dsin = SQL.SQLSelect(insysql)
                    If IsNothing(dsin) Then
                        Nlogger.Error("Получены пустые данные в при запросе внесений")
                        Return
                    End If
                    If dsin.Tables(0).Rows.Count > 0 Then
                        Me.lbl_inputMoneySumm.Text = CDec(dsin.Tables(0).Rows(0).Item(0)).ToString("N2")
                    End If

                    Dim returnsSQL As String = "SELECT count(id) FROM sale_returns WHERE is_deleted=0 and section_id=" & section1 & " and date_time>=" & Funcs.dateSQL(time_1) & " and date_time<" & Funcs.dateSQL(time_2)
                    Dim returnsDS = SQL.SQLSelect(returnsSQL)
                    If IsNothing(returnsDS) Then
                        Nlogger.Error("Получены пустые данные в запросе возвратов")
                        Return
                    End If
                    ' count(id) always yields one row, so Rows(0) is read without a count check,
                    ' and a day with no returns shows 0.
                    Me.lbl_returnsCount.Text = returnsDS.Tables(0).Rows(0).Item(0).ToString()

                    Dim payResult = panel.getPeyMethodSumm(Me.calend_1.SelectionStart, Me.calend_1.SelectionStart, section1)
                    ' First throws if payResult has no entry for a method. That exception lands in
                    ' the Catch, and the payment labels are left unfilled.
                    Dim sumCash As Decimal = payResult.Where(Function(c) c.method = paymentMerhods.cash).First.summ
                    Dim sumCard As Decimal = payResult.Where(Function(c) c.method = paymentMerhods.card).First.summ
                    Dim sumNonCash As Decimal = payResult.Where(Function(c) c.method = paymentMerhods.nonCash).First.summ
                    Dim sumBonus As Decimal = payResult.Where(Function(c) c.method = paymentMerhods.bonus).First.summ
                    Dim sumCerticficate As Decimal = payResult.Where(Function(c) c.method = paymentMerhods.ceritificate).First.summ
                    ' The total adds every entry in payResult, certificates included. With cash
                    ' 100, card 50 and certificate 20, the total shows 170 while the method labels
                    ' shown add up to 150.
                    Dim totalSumm = payResult.Sum(Function(c) c.summ)

                    Me.lbl_totalPaymentSumm.Text = totalSumm.ToString("N2")
                    Me.lbl_paymentsByCash.Text = sumCash.ToString("N2")
                    Me.lbl_paymentByCard.Text = sumCard.ToString("N2")
                    Me.lbl_paymentByNonCash.Text = sumNonCash.ToString("N2")
                    Me.lbl_paymentByBonus.Text = sumBonus.ToString("N2")

                Case Else
                    ' In any other network state the figures come from panel: lbls_gen computes
                    ' them for the day, and its already formatted label texts are copied as they
                    ' are.
                    panel.lbls_gen(Me.calend_1.SelectionStart, Me.calend_1.SelectionStart)
                    Me.lbl_salesCount.Text = panel.lbl_sales_count.Text
                    Me.lbl_salesSumm.Text = panel.lbl_goods_dohod.Text
                    Me.lbl_returnsCount.Text = panel.lbl_returnsCount.Text
                    Me.lbl_summInBox.Text = panel.lbl_nal.Text
                    Me.lbl_balanceSumm.Text = panel.lbl_balance.Text
                    Me.lbl_outMoneySumm.Text = panel.lbl_out.Text
                    Me.lbl_inputMoneySumm.Text = panel.lbl_inputSumm.Text

                    ' The payment split here is requested with section -2, not the -1 or looked-up
                    ' section used in the branch above.
                    Dim payResult = panel.getPeyMethodSumm(Me.calend_1.SelectionStart, Me.calend_1.SelectionStart, -2)
                    Dim sumCash As Decimal = payResult.Where(Function(c) c.method = paymentMerhods.cash).First.summ
                    Dim sumCard As Decimal = payResult.Where(Function(c) c.method = paymentMerhods.card).First.summ
                    Dim sumNonCash As Decimal = payResult.Where(Function(c) c.method = paymentMerhods.nonCash).First.summ
                    Dim sumBonus As Decimal = payResult.Where(Function(c) c.method = paymentMerhods.bonus).First.summ
                    Dim sumCerticficate As Decimal = payResult.Where(Function(c) c.method = paymentMerhods.ceritificate).First.summ
                    Dim totalSumm = payResult.Sum(Function(c) c.summ)

                    Me.lbl_totalPaymentSumm.Text = totalSumm.ToString("N2")
                    Me.lbl_paymentsByCash.Text = sumCash.ToString("N2")
                    Me.lbl_paymentByCard.Text = sumCard.ToString("N2")
                    Me.lbl_paymentByNonCash.Text = sumNonCash.ToString("N2")
                    Me.lbl_paymentByBonus.Text = sumBonus.ToString("N2")
            End Select
            Nlogger.Debug("Завершаю загрузку отчета продавца")
        Catch ex As Exception
            ' Any exception in either path, including a missing payment method or a failed CDec,
            ' is reported through frm_errorMsg, and labels already set keep their new values.
            frm_errorMsg.error("Ошибка при загрузке данных в отчете продавца", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' The refresh runs only when the selection ends on or before today, and the MaxDate set in
    ''' Load keeps ordinary picks within that range.
    ''' </summary>
    Private Sub calend_1_DateChanged(sender As Object, e As DateRangeEventArgs) Handles calend_1.DateChanged
        ' Every change refreshes here, including keyboard moves that do not raise DateSelected.
        If calend_1.SelectionEnd.Date <= Now.Date Then
            'Можно соединиться и обновить данные
            getInfo()
        End If

    End Sub

    Private Sub lbl_saleJournal_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_saleJournal.LinkClicked
        With frm_sales
            ' This uses the default frm_sales instance, not a hidden one. It loads that instance
            ' with -2 as the section argument whatever the network state, then turns off its sums
            ' before showing it.
            ._loadSalesList(Me.calend_1.SelectionStart, Me.calend_1.SelectionStart, -1, -1, -2, -2, False, -1)
            .summIsVisible = False
            .Show()
        End With

    End Sub

    Private Sub lbl_returnsJournal_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_returnsJournal.LinkClicked

    End Sub

End Class
End Namespace
