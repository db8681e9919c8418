' Builds a summary report window for one day or a date range: sales, payments by method, money
' taken out and put in, returns, cash on hand and balance. Panel_Load checks the user's access
' level, records the opening in the action history and calls lbls_gen, the central routine that
' the date, menu and dialog handlers call again to refresh. lbls_gen does little counting itself:
' it gives other forms the same date range, has them build their lists, copies their label texts
' here and adds its own SQL totals over sales_payments. The two calendars and chk_period are the
' shared state that sets the range for every link handler. printReport reads the labels that
' lbls_gen fills, so it refreshes them first.
Namespace RenviZo
Public Class panel
    ''' <summary>
    ''' Set in Panel_Load from the access check and passed as the second argument of
    ''' doWithLevelAccess when the cash, balance or sections handlers ask for edit rights.
    ''' </summary>
    Private _autheredUserId As Integer
    ''' <summary>
    ''' Lets an authorised user set the main cash sum by hand. On a server the shown figure is a
    ''' total over sections, so editing is refused with a tip pointing to the per-section view.
    ''' Otherwise the old value is kept for the history comment, the new one is written to
    ''' moneyInBox(-1), an edit entry is saved and the label is updated.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_nal.LinkClicked
        Try
            ' A cancelled check returns defs.authUserId_cancel and ends the handler with nothing
            ' changed; any other value is the user recorded in the history entry below.
            Dim userId As Integer = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.reports_totalReport_edit, _autheredUserId, False)
            If userId = defs.authUserId_cancel Then Exit Sub

            If CyvaZa.netWork.state = CyvaZa.netWorkState.server Then
                showTip("Это общая сумма наличных", "Редактирование общей суммы недоступно. Нажмите ""Информация по отделам""" & vbCrLf & "и выберите необходимый отдел для редактирования.", lbl_nal, ToolTipIcon.Info, False, TipPosition.bottom)
            Else
                Dim newSumm As Decimal = CyvaZa.main.moneyInBox(-1)
                Dim oldSumm As Decimal = newSumm
                ' newSumm is read back only when the dialog returns True; on False nothing is
                ' written or logged.
                If frm_moneyInsert._show(newSumm) Then
                    CyvaZa.main.moneyInBox(-1) = newSumm

                    'записать в журнал действий
                    Dim action1 As New tellavel.db.actionsHystory.action()
                    action1.actionType = tellavel.db.actionsHystory.action.actionsTypes.edit
                    action1.subjectType = tellavel.db.actionsHystory.action.subjectTypes.money
                    action1.userId = userId
                    action1.comment = "Сумма наличных в кассе изменена с " & oldSumm.ToString("N2") & " на " & newSumm.ToString("N2")
                    action1.save()
                    lbl_nal.Text = newSumm.ToString("N2")
                End If
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при изменении суммы в кассе", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the money-out log for the calendar range: with chk_period off, both ends are
    ''' calend_1's selected day; with it on, the range runs to Calend_2's selection end. The list is
    ''' generated before Show, so the form opens already filled.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_outs.LinkClicked
        Try
            With frm_OutMoneyLog
                .date_1.Value = calend_1.SelectionStart
                If chk_period.Checked Then
                    .date_2.Value = Calend_2.SelectionEnd
                Else
                    .date_2.Value = calend_1.SelectionStart
                End If
                .out_list_generate()
                .Show()
            End With
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при просмотре снятий", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Same range rule as the money-out link, but the log form is shown modally.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        With frm_checkMoneyLog
            .date_1.Value = calend_1.SelectionStart
            If chk_period.Checked Then
                .date_2.Value = Calend_2.SelectionEnd
            Else
                .date_2.Value = calend_1.SelectionStart
            End If
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Recalculates the stored money through Check_money and then calls lbls_gen so the labels show
    ''' the result.
    ''' </summary>
    Private Sub moneyRecalc() Handles miMoneyRecalc.Click
        Check_money.reCalcMoney(True)
        lbls_gen()
    End Sub

    Public Sub Panel_Load() Handles MyBase.Load
        _autheredUserId = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.reports_totalReport, -1, False)
        ' If the access check is cancelled the form closes at once, before anything is logged or
        ' loaded.
        If _autheredUserId = defs.authUserId_cancel Then
            Me.Close()
            Exit Sub
        End If

        'записать в журнал действий
        Dim action1 As New tellavel.db.actionsHystory.actionHystory()
        action1.actionType = tellavel.db.actionsHystory.action.actionsTypes.open
        action1.subjectType = tellavel.db.actionsHystory.action.subjectTypes.totalOrder
        action1.userId = _autheredUserId
        action1.comment = ""
        action1.save()
        'Настраиваем основные параметры формы (фон, язык)
        Me.BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, lbl_balance)
        Try
            ' The labels for the register sum are shown only when the receipt printer's isKKm is
            ' True; lbl_kkmSumm itself is filled at the end of lbls_gen.
            Dim visKKM As Boolean = CyvaZa.devices.receiptPrinter.isKKm
            lbl_kkmSumm.Visible = visKKM
            lbl_kkmText.Visible = visKKM
            ' Starts in single-day mode with the second calendar hidden; this is set before
            ' lbls_gen so that its range logic reads an unchecked box.
            chk_period.Checked = False
            Calend_2.Visible = False
            ' The XML upload menu is shown only when the remote-control sync flag is set.
            mi_uploadToXml.Visible = CyvaZa.remoteControl.syncWith1C
            ' One timestamp is used for both ends, so start equals end and lbls_gen leaves
            ' chk_period unchecked: the report opens on today only.
            Dim loadTime As Date = Now
            lbls_gen(loadTime, loadTime)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке формы", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Shows Calend_2 only in period mode and recomputes, because every figure depends on whether
    ''' the end date comes from Calend_2 or calend_1.
    ''' </summary>
    Private Sub chk_period_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_period.CheckedChanged
        Calend_2.Visible = chk_period.Checked
        lbls_gen()
    End Sub
    ''' <summary>
    ''' Opens the sales form filtered by the same range rule as the other links. sales_Load is
    ''' invoked directly before the list is loaded, and the form is then shown through Main.showForm
    ''' with its sums visible.
    ''' </summary>
    Private Sub cmd_or_sales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_salesLog.LinkClicked
        'открыть форму продаж с отбором по выбранным датам          
        Try
            With frm_sales
                Call .sales_Load(Nothing, Nothing)
                Call ._loadSalesList(calend_1.SelectionStart, If(chk_period.Checked, Calend_2.SelectionEnd, calend_1.SelectionStart), -1, -1, -2, -2, True, -1)
                .summIsVisible = True
                Main.showForm(frm_sales, True, False)
            End With
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при открытии формы продаж", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes every figure on the form for the calendars' range. The 1/1/1900 default on either
    ''' parameter means keep the calendar as it is; only Panel_Load passes real dates. Most figures
    ''' come from driving other forms with the same range and copying their label texts, so values
    ''' travel as formatted text and are parsed back with CDec in the current culture.
    ''' </summary>
    Public Sub lbls_gen(Optional ByVal startPeriod As Date = #1/1/1900#, Optional ByVal endPeriod As Date = #1/1/1900#)
        Try
            'true - устанавливаем даты из входных параметров
            If startPeriod <> #1/1/1900# Then
                ' MaxDate is capped at the current time before the selection is set, so no future
                ' day can be chosen.
                calend_1.MaxDate = Now()
                calend_1.SelectionStart = startPeriod.Date
            End If
            If endPeriod <> #1/1/1900# Then
                Calend_2.MaxDate = Now()
                ' The end is clamped to now. With Load's call, start and end are the same instant,
                ' which is earlier than this Now(), so nothing is clamped.
                If endPeriod > Now() Then endPeriod = Now()
                Calend_2.SelectionEnd = endPeriod.Date
                ' This compares full date-time values, not just dates: a start at 10:00 and an end
                ' at 10:05 on the same day would still check the box. A change to Checked raises
                ' chk_period_CheckedChanged, which runs lbls_gen again with the defaults.
                chk_period.Checked = (endPeriod <> startPeriod)
            Else
                'false - устанавливаем даты по умолчанию

            End If

            'настраиваем форму для отображения
            'в зависимости от того, используется ли период            
            Dim startWorkTime As Date = CyvaZa.main.startWortTime
            Dim startDateTime As Date = calend_1.SelectionStart
            Dim endDateTime As Date
            ' In period mode the end is Calend_2's day with the time stripped; otherwise the range
            ' is the single day selected in calend_1.
            If chk_period.Checked Then
                endDateTime = Calend_2.SelectionEnd.Date
            Else
                endDateTime = startDateTime
            End If

            'сумма снятий за период
            With frm_OutMoneyLog
                ' The money-out sum for the range comes from frm_OutMoneyLog's own list; lbl_out
                ' copies the text of its total label.
                .date_1.Value = startDateTime
                .date_2.Value = endDateTime
                .out_list_generate()
                lbl_out.Text = .lbl_out_summ.Text
            End With

            'находим сумму БОНУСОВ за период, чтобы вычесть из прибыли
            Dim bonusSumm As Decimal = getPeyMethodSumm(startDateTime, endDateTime, -2).Where(Function(c) c.method = entity.paymentMerhods.bonus).First.summ

            'load sales for the selected period
            With frm_sales
                ' Count, goods, revenue and discount are copied from frm_sales after
                ' _loadSalesList fills it for the range.
                Call ._loadSalesList(startDateTime, endDateTime, -1, -1, -2, -2, Me.Visible, -1)

                lbl_sales_count.Text = .lbl_sale_count.Text
                lbl_goods_count.Text = .lbl_goods_count.Text
                lbl_goods_dohod.Text = .lbl_summ.Text
                lbl_discountSumm.Text = .discountSumm.ToString("N2")
                ' Profit is the sales form's profit minus the bonus payments for the same range,
                ' taken from getPeyMethodSumm with no section filter. For example, a profit of
                ' 3,000.00 with 250.00 paid in bonuses shows 2,750.00.
                lbl_pribl.Text = (CDec(.lbl_pribl.Text) - bonusSumm).ToString("N2")
            End With

            'get summ for all payments
            Dim summ As Decimal = SQL.SQLSelect("SELECT TOTAL(summ) FROM sales_payments WHERE date_time>=" & dateSQL(startDateTime.Date.AddHours(startWorkTime.Hour).AddMinutes(startWorkTime.Minute)) &
                                    " and date_time<" & dateSQL(endDateTime.Date.AddDays(1).AddHours(startWorkTime.Hour).AddMinutes(startWorkTime.Minute)) & " and is_deleted=0").Tables(0).Rows(0).Item(0)
            ' The payment window runs from the work start time on the first day to the same time
            ' after the last day, the start included and the end excluded. For example, with a start time of
            ' 08:30, a single day D covers D 08:30 to D+1 08:30. TOTAL returns 0.0 rather than
            ' NULL when nothing matches, so an empty period still converts.
            lbl_payedSumm.Text = summ.ToString("N2")

            'находим сумму по задолженностям, которые оплачены за установленный временной интервал
            Dim _SQL As String = "SELECT TOTAL(sp.summ) as summ FROM sales as s, sales_payments as sp WHERE s.id=sp.sale_id " &
                    "and julianday(sp.date_time)- julianday(s.date_time)>  0.01 and sp.summ>0 " &
                    "and sp.date_time>=" & dateSQL(startDateTime.Date.AddHours(startWorkTime.Hour).AddMinutes(startWorkTime.Minute)) &
            " and sp.date_time<" & dateSQL(endDateTime.Date.AddDays(1).AddHours(startWorkTime.Hour).AddMinutes(startWorkTime.Minute)) &
            " and s.is_deleted=0 and sp.is_deleted=0"
            ' Counts as paid-back debt each positive, non-deleted payment on a non-deleted sale
            ' made more than 0.01 day (14.4 minutes) after that sale, within the same work-time
            ' window as the total above. A sale at 10:00 paid at 10:20 counts; paid at 10:10 it
            ' does not.
            Dim res As DataSet = SQL.SQLSelect(_SQL)
            lbl_creditBackPayments.Text = CDec(res.Tables(0).Rows(0).Item(0)).ToString("N2")
            Dim SALESsumm As Decimal = CDec(lbl_goods_dohod.Text)
            'если сумма продаж и сумма платежей отличаются на 2 копейки или меньше
            'то выравниваем их так, чтобы сошлись
            If Math.Abs(SALESsumm - summ) < 0.02 Then
                ' The test is strictly below 0.02 and the payments total wins: revenue 1,000.01
                ' against payments 1,000.00 shows 1,000.00, while 1,000.02 is left unchanged.
                lbl_goods_dohod.Text = summ.ToString("N2")
            End If
            Dim profitSumm As Decimal = CDec(lbl_pribl.Text)
            ' The same alignment is applied to profit against the payments total, after the bonus
            ' deduction above.
            If Math.Abs(profitSumm - summ) < 0.02 Then
                lbl_pribl.Text = summ.ToString("N2")
            End If

            ' The money-in sum comes from frm_moneyInputLog's total label after it builds its
            ' table for the same range.
            With frm_moneyInputLog
                .date_1.Value = startDateTime
                .date_2.Value = endDateTime
                .generateTableOfInputMoney()
                lbl_inputSumm.Text = .lbl_totalSumm.Text
            End With

            ' The returns count and sum are copied from frm_ReturnsList after it generates its
            ' list for the same range.
            frm_ReturnsList.generateReturns(startDateTime, endDateTime)
            lbl_returnsCount.Text = frm_ReturnsList.lbl_returnsCount.Text
            lbl_returnsSumm.Text = frm_ReturnsList.lbl_returnsSumm.Text

            'вывод наличных и баланса
            Dim showTotals As Boolean = False
            ' Section totals are added on a server, or in home mode when at least one non-deleted
            ' section exists; otherwise only the main figures are shown.
            If CyvaZa.netWork.state = CyvaZa.netWorkState.server Then showTotals = True
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                Dim dt As DataTable = SQL.SQLSelect("SELECT id FROM sections WHERE is_deleted=0").Tables(0)
                If dt.Rows.Count > 0 Then showTotals = True
            End If

            If showTotals Then
                Dim dt As DataTable = SQL.SQLSelect("SELECT TOTAL(summ_in_box), TOTAL(balance) FROM sections WHERE is_deleted=0").Tables(0)
                ' Cash is the main box plus every non-deleted section's box: sections holding
                ' 1,500.00 in total and a main box of 200.00 show 1,700.00.
                lbl_nal.Text = (CDec(dt.Rows(0)(0)) + CyvaZa.main.moneyInBox(-1)).ToString("N2")
                ' The balance is combined the same way, from the main balance and the sections'
                ' TOTAL(balance).
                lbl_balance.Text = (CyvaZa.main.balance(-1) + CDec(dt.Rows(0)(1))).ToString("N2")
            Else
                lbl_nal.Text = CyvaZa.main.moneyInBox(-1).ToString("N2")
                lbl_balance.Text = CyvaZa.main.balance(-1).ToString("N2")
            End If

            ' Average cheque is revenue divided by the sales count, using the revenue after the
            ' alignment above; 1,000.00 over 4 sales shows 250.00. A zero count shows 0.00 instead
            ' of dividing.
            Dim salesCounter As Decimal = CDec(lbl_sales_count.Text)
            Dim totalSumm As Decimal = CDec(lbl_goods_dohod.Text)
            If salesCounter <> 0 Then
                lbl_avgCheque.Text = (totalSumm / salesCounter).ToString("N2")
            Else
                lbl_avgCheque.Text = 0.ToString("N2")
            End If


            ' The register sum is read only while the form is visible; otherwise the label keeps
            ' its previous text.
            If Me.Visible Then lbl_kkmSumm.Text = kkmPrinters.getSummInKKM.ToString("N2")
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке данных", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' A date picked in either calendar triggers a full refresh using the current selections.
    ''' </summary>
    Private Sub calend_1_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles Calend_2.DateSelected, calend_1.DateSelected
        lbls_gen()
    End Sub

    Private Sub lbl_log_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_log.LinkClicked
        Try
            frm_usersInOutJournal.date_1.Value = calend_1.SelectionStart
            If chk_period.Checked Then
                frm_usersInOutJournal.date_2.Value = Calend_2.SelectionEnd
            Else
                ' With the period off, the journal's end comes from calend_1.SelectionEnd, whereas
                ' the money-out and money-in links use SelectionStart for both ends.
                frm_usersInOutJournal.date_2.Value = calend_1.SelectionEnd
            End If
            frm_usersInOutJournal.LogShow()
            frm_usersInOutJournal.Show()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при просмотре журнала", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the returns list for the calendar range without refreshing the panel.
    ''' </summary>
    Private Sub lbl_goodsReturn_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_goodsReturnLog.LinkClicked
        frm_ReturnsList.generateReturns(calend_1.SelectionStart, If(chk_period.Checked, Calend_2.SelectionEnd, calend_1.SelectionStart))
        frm_ReturnsList.Show()
    End Sub

    Private Sub calend_1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles calend_1.DateChanged
        ' Only a change whose start is today's date refreshes from this event.
        If e.Start = Now.Date Then
            lbls_gen()
        End If
    End Sub

    Private Sub Calend_2_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles Calend_2.DateChanged
        If e.Start = Now.Date Then
            lbls_gen()
        End If
    End Sub

    ''' <summary>
    ''' Same access and server rules as the cash edit. The new value goes to balance(-1) and the
    ''' label is updated; this path saves no history entry.
    ''' </summary>
    Private Sub lbl_balance_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_balance.LinkClicked
        Dim userId As Integer = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.reports_totalReport_edit, _autheredUserId, False)
        If userId = defs.authUserId_cancel Then Exit Sub

        If CyvaZa.netWork.state = CyvaZa.netWorkState.server Then
            showTip("Это общая сумма баланса", "Редактирование общей суммы недоступно. Нажмите ""Информация по отделам""" & vbCrLf & "и выберите необходимый отдел для редактирования.", lbl_balance, ToolTipIcon.Info, False, TipPosition.bottom)
        Else
            Dim newSumm As Decimal = CyvaZa.main.balance(-1)
            If frm_moneyInsert._show(newSumm) Then
                CyvaZa.main.balance(-1) = newSumm
                lbl_balance.Text = newSumm.ToString("N2")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Возвращает список из 5 элементов (платежей, один для каждого из способов оплаты "payment")
    ''' в порядке от 0 (нал) до 4 (сертификаты)
    ''' </summary>
    Public Function getPeyMethodSumm(ByVal startDate As Date, ByVal endDate As Date, Optional ByVal sectionId As Integer = -2) As List(Of entity.payment)
        ' Each business day runs from the work start time to the same time the next day. One
        ' millisecond is taken off the end, and the start is included, so a payment exactly at
        ' the work start time counts in the day that it opens.
        Try
            ' Only the hour and minute of startWortTime are used to shift both bounds.
            Dim startWorkTime As Date = CyvaZa.main.startWortTime
            startDate = startDate.Date.AddHours(startWorkTime.Hour).AddMinutes(startWorkTime.Minute)
            endDate = endDate.Date.AddDays(1).AddHours(startWorkTime.Hour).AddMinutes(startWorkTime.Minute)
            ' For a start time of 08:30 and an endDate of the 7th, the bound becomes the 8th at
            ' 08:29:59.999, and the query keeps payments strictly before it.
            endDate = endDate.AddMilliseconds(-1)
            ' A sectionId of -2 skips the section filter; any other value limits the sums to that
            ' section_id. The text ends at "method=" so the loop can append the digit.
            Dim _SQL As String = "SELECT TOTAL(summ) as summ FROM sales_payments WHERE date_time>=" & dateSQL(startDate) & " and date_time<" & dateSQL(endDate) &
                                    If(sectionId <> -2, " and section_id=" & sectionId, "") & "  and is_deleted=0 and method="
            Dim list As New List(Of entity.payment)
            ' Five queries run, one for each method 0 to 4. TOTAL gives 0.0 when nothing matches,
            ' so on success the list always holds five items, even for methods with no payments.
            For i As Integer = 0 To 4
                Dim res As New entity.payment
                Dim dr As DataRow = SQL.SQLSelect(_SQL & i).Tables(0).Rows(0)
                ' method is the loop index, so a caller's lookup by an entity.paymentMerhods
                ' member finds a row only if that member's value is between 0 and 4.
                res.method = i
                res.summ = dr("summ")
                list.Add(res)
            Next
            Return list
        Catch ex As Exception
            frm_errorMsg.error("Ошибка получения сумм по способам оплаты", ex, True)
            ' On failure the error is shown and an empty list is returned; a caller's First then
            ' throws inside its own Try, and that caller's handler reports it.
            Return New List(Of entity.payment)
        End Try
    End Function

    ''' <summary>
    ''' Shows the split of payments by method for the calendar range in a modal list, with a bold
    ''' grey total row.
    ''' </summary>
    Private Sub lbl_payMethodsSumm_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_payMethodsSumm.LinkClicked
        Try
            Dim startDate As Date = calend_1.SelectionStart
            ' The end follows the same rule as printReport: Calend_2.SelectionEnd in period mode,
            ' otherwise calend_1.SelectionEnd.
            Dim endDate As Date = If(chk_period.Checked, Calend_2.SelectionEnd, calend_1.SelectionEnd)
            Dim res As List(Of entity.payment) = getPeyMethodSumm(startDate, endDate, -2)
            Dim cashPayment As Decimal = res.Where(Function(c) c.method = entity.paymentMerhods.cash).First.summ
            Dim cardPayment As Decimal = res.Where(Function(c) c.method = entity.paymentMerhods.card).First.summ
            Dim nonCashPayment As Decimal = res.Where(Function(c) c.method = entity.paymentMerhods.nonCash).First.summ
            Dim bonusPayment As Decimal = res.Where(Function(c) c.method = entity.paymentMerhods.bonus).First.summ
            Dim ceritificatePayment As Decimal = res.Where(Function(c) c.method = entity.paymentMerhods.ceritificate).First.summ
            ' The total is the sum of all five methods: 600.00 cash, 300.00 card and 100.00 bonus
            ' give 1,000.00.
            Dim totalSumm As Decimal = res.Sum(Function(c) c.summ)

            With frm_payMethodsSumms.list_payMethods
                ' The six rows are cleared and rebuilt on each click. The first column holds a key
                ' text, and the name and amount are added as subitems in that order, so the rows
                ' must exist before SubItems are filled.
                .Items.Clear()
                .Items.Add("0")
                .Items.Add("1")
                .Items.Add("2")
                .Items.Add("3")
                .Items.Add("4")
                .Items.Add("t")
                .Items(0).SubItems.Add(locate.getStr(locate.strs.наличные))
                .Items(0).SubItems.Add(cashPayment.ToString("N2"))
                .Items(1).SubItems.Add(locate.getStr(locate.strs.банковскаяКарта))
                .Items(1).SubItems.Add(cardPayment.ToString("N2"))
                .Items(2).SubItems.Add(locate.getStr(locate.strs.безналичныйРасчет))
                .Items(2).SubItems.Add(nonCashPayment.ToString("N2"))
                .Items(3).SubItems.Add(locate.getStr(locate.strs.баллы))
                .Items(3).SubItems.Add(bonusPayment.ToString("N2"))
                .Items(4).SubItems.Add(locate.getStr(locate.strs.сертификат))
                .Items(4).SubItems.Add(ceritificatePayment.ToString("N2"))
                .Items(5).SubItems.Add(locate.getStr(locate.strs.итого))
                .Items(5).SubItems.Add(totalSumm.ToString("N2"))
                .Items(5).BackColor = Color.LightGray
                .Items(5).Font = New Drawing.Font("Microsoft Sans Serif", 8.25, Drawing.FontStyle.Bold)
            End With

            frm_payMethodsSumms.ShowDialog()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при просмотре способов оплаты", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' After the modal money-out dialog closes, lbls_gen runs so the new amount appears in the
    ''' figures.
    ''' </summary>
    Private Sub outMoney() Handles miMoneyOut.Click
        out_money.ShowDialog()
        lbls_gen()
    End Sub
    ''' <summary>
    ''' After the modal money-in dialog closes, lbls_gen runs so the new amount appears in the
    ''' figures.
    ''' </summary>
    Private Sub cmd_inputMoney_Click() Handles miMoneyIn.Click
        frm_moneyInput.ShowDialog()
        lbls_gen()
    End Sub
    ''' <summary>
    ''' Opens the money-in log using the same range rule as the money-out log, with the table built
    ''' before the form is shown.
    ''' </summary>
    Private Sub lbl_inputLog_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_inputLog.LinkClicked
        Try
            With frm_moneyInputLog
                .date_1.Value = calend_1.SelectionStart
                If chk_period.Checked Then
                    .date_2.Value = Calend_2.SelectionEnd
                Else
                    .date_2.Value = calend_1.SelectionStart
                End If
                .generateTableOfInputMoney()
                .Show()
            End With
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при просмотре внесений", ex, True)
        End Try
    End Sub
    Private Sub printReport() Handles ПечататьToolStripMenuItem.Click
        Try
            ' The refresh runs first because the report parameters below are read from the label
            ' texts that lbls_gen fills.
            lbls_gen()

            Dim dateStart As Date = calend_1.SelectionStart
            Dim dateEnd As Date = If(chk_period.Checked, Calend_2.SelectionEnd, calend_1.SelectionEnd)
            Dim payedList As List(Of entity.payment) = getPeyMethodSumm(dateStart, dateEnd, -2)
            Dim payedSummNal As Decimal = payedList.Where(Function(c) c.method = entity.paymentMerhods.cash).First.summ
            Dim payedSummCard As Decimal = payedList.Where(Function(c) c.method = entity.paymentMerhods.card).First.summ
            Dim payedSummNonNal As Decimal = payedList.Where(Function(c) c.method = entity.paymentMerhods.nonCash).First.summ
            Dim payedSummBonuses As Decimal = payedList.Where(Function(c) c.method = entity.paymentMerhods.bonus).First.summ
            Dim payedSummCertificates As Decimal = payedList.Where(Function(c) c.method = entity.paymentMerhods.ceritificate).First.summ

            ' Настраиваем отчет
            Dim frSets As New FastReport.EnvironmentSettings
            With frSets.PreviewSettings
                .Buttons = FastReport.PreviewButtons.Print Or FastReport.PreviewButtons.Save Or FastReport.PreviewButtons.PageSetup
                .ShowInTaskbar = True
            End With

            ' Загружаем выбранный шаблон отчета
            Using report As New FastReport.Report
            ' The report is disposed by the Using block, including on the early Exit Sub when no
            ' template is chosen.
            Dim reportPath As String = Funcs.Paths.AppDataPath & "\TemplatesFR\Сводный отчет\"
            Dim reportFile As String = frm_selectFRtemplate._show(reportPath, False)
            ' An empty file name from the template picker means the user chose nothing, so no
            ' report is shown.
            If reportFile.Length = 0 Then Exit Sub
            With report
                .Load(reportPath & "\" & reportFile)

                ' Передаем значения параметров в отчет
                .SetParameterValue("CompanyName", CyvaZa.company.name)
                .SetParameterValue("CompanyInfo", CyvaZa.company.Info)
                .SetParameterValue("pointName", CyvaZa.company.pointName)
                .SetParameterValue("dateStart", calend_1.SelectionStart)
                If chk_period.Checked Then
                    .SetParameterValue("dateEnd", Calend_2.SelectionEnd)
                Else
                    .SetParameterValue("dateEnd", calend_1.SelectionEnd)
                End If

                ' These parameter names must match those defined in the chosen template. The
                ' values are parsed back from the labels, so the counts must be whole numbers for
                ' CInt.
                .SetParameterValue("totalSales", CInt(lbl_sales_count.Text))
                .SetParameterValue("totalGoods", CDec(lbl_goods_count.Text))
                .SetParameterValue("totalReturns", CInt(lbl_returnsCount.Text))
                .SetParameterValue("returnsSumm", CDec(lbl_returnsSumm.Text))
                .SetParameterValue("totalSumm", CDec(lbl_goods_dohod.Text))
                .SetParameterValue("totalPayedSumm", CDec(lbl_payedSumm.Text))
                .SetParameterValue("payedSummNal", payedSummNal)
                .SetParameterValue("payedSummCard", payedSummCard)
                .SetParameterValue("payedSummNonNal", payedSummNonNal)
                .SetParameterValue("payedSummBonuses", payedSummBonuses)
                .SetParameterValue("payedSummCertificates", payedSummCertificates)
                .SetParameterValue("revenueSumm", CDec(lbl_pribl.Text))
                .SetParameterValue("discountsSumm", CDec(lbl_discountSumm.Text))
                .SetParameterValue("summInBox", CDec(lbl_nal.Text))
                .SetParameterValue("balanceSumm", CDec(lbl_balance.Text))
                .SetParameterValue("moneyOutcomeSumm", CDec(lbl_out.Text))
                .SetParameterValue("moneyIncomeSumm", CDec(lbl_inputSumm.Text))

                .Show()
            End With
            End Using
        Catch ex As Exception
            frm_errorMsg.error("Ошибка печати сводного отчета", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Decides on each activation whether the sections link is shown: in home mode when at least
    ''' one non-deleted section exists, otherwise only on a server. In read-only mode the
    ''' ДействияToolStripMenuItem menu is hidden.
    ''' </summary>
    Private Sub panel_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                Dim dt As DataTable = SQL.SQLSelect("SELECT id FROM sections WHERE is_deleted=0").Tables(0)
                lbl_sections.Visible = dt.Rows.Count > 0
            Else
                lbl_sections.Visible = CyvaZa.netWork.state = CyvaZa.netWorkState.server
            End If

            If Main.readOnlyMode Then ДействияToolStripMenuItem.Visible = False

        Catch ex As Exception
            frm_errorMsg.error("Ошибка активации сводного отчета", ex, True)
        End Try
    End Sub

    Private Sub lbl_sections_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_sections.LinkClicked
        ' Editing sections needs the same edit right as the cash and balance edits; after the
        ' dialog closes, the figures are recomputed because section totals feed the cash and
        ' balance labels.
        If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.reports_totalReport_edit, _autheredUserId, False) = defs.authUserId_cancel Then Exit Sub
        frm_sections.ShowDialog()
        lbls_gen()
    End Sub

    Private Sub lbl_userStatistic_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_userStatistic.LinkClicked
        frm_userStatistic.ShowDialog()
    End Sub

    ''' <summary>
    ''' Manual refresh using the current calendar selections.
    ''' </summary>
    Private Sub refreshPanel() Handles miRefresh.Click
        lbls_gen()
    End Sub

    Private Sub lbl_pribl_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_pribl.MouseHover
        showTip("Ориентировочное значение", "Ориентировочное значение прибыли", lbl_pribl, ToolTipIcon.Info, False, TipPosition.bottom)
    End Sub

    Private Sub ВПапкуОбменаToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ВПапкуОбменаToolStripMenuItem.Click
        ' Uploads the range's sales with no folder given; the notification appears only when
        ' uploadSales returns True.
        Dim uploaded As Boolean = syncXml.uploadSales("", calend_1.SelectionStart, If(chk_period.Checked, Calend_2.SelectionEnd, calend_1.SelectionEnd))
        If uploaded Then showNotification("Выгрузка завершена", "Продажи успешно выгружены в XML в папку обмена", 10, False)
    End Sub

    Private Sub ВыбратьПапкуToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ВыбратьПапкуToolStripMenuItem.Click
        Dim folderDialog As New FolderBrowserDialog
        folderDialog.RootFolder = Environment.SpecialFolder.Desktop
        folderDialog.Description = "Выберите папку для сохранения файлов"
        ' The dialog's result is not checked. A new dialog's SelectedPath stays empty when it is
        ' cancelled, so the length test below skips the upload.
        folderDialog.ShowDialog()
        If folderDialog.SelectedPath.Length > 0 Then
            Dim uploaded As Boolean = syncXml.uploadSales(folderDialog.SelectedPath, calend_1.SelectionStart, If(chk_period.Checked, Calend_2.SelectionEnd, calend_1.SelectionEnd))
            If uploaded Then showNotification("Выгрузка завершена", "Продажи успешно выгружены в XML в указанную папку", 10, False)
        End If
    End Sub
End Class
End Namespace
