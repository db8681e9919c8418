' Lists sales that still have an unpaid balance within a date range, optionally for one client,
' and records payments against them. loadCreditList builds the grid from a query of open sale
' balances, subtracts each sale's returns, and reloads whenever a filter changes or a payment
' finishes. doPayment checks the selection and amount, asks for a payment method and
' authorization, then for each selected row either sends the payment to the server or calls
' writeCreditPaymentToDB. writeCreditPaymentToDB holds Main.lockObj while it first passes the
' payment to the receipt device through sendCreditPaymentToKkm, then inserts the payment row and
' updates the cash-box tally. sendCreditPaymentToKkm chooses between a fiscal credit-payment
' cheque built by DoFfd105CreditPayment and a plain cash input.
Namespace RenviZo
Public Class frm_Credits

    Private Sub loadCreditList()
        ' The splash thread is a background thread, so it cannot keep the process alive, and it is
        ' closed after the Try block, so it also closes when loading fails.
        Dim waitTread As New System.Threading.Thread(AddressOf wait.ShowSplashScreen) With {.IsBackground = True} : waitTread.Start()
        wait.UdpateStatusText("Загрузка списка должников")
        Try
            Dim sWatch As New Stopwatch : sWatch.Start()
            ' Widens the pickers to whole days, from midnight of the first date to 23:59:59 of the
            ' second. The query keeps both bounds, so a sale at midnight or in the last second counts.
            Dim date1 As Date = CDate(date_1.Value.Date & " 0:00:00"), date2 As Date = CDate(date_2.Value.Date & " 23:59:59")
            ' A value of -1 means no client is selected, and the query then covers every client.
            Dim clientCriteria As String = If(_clientId = -1, "", " and sw.client_id=" & _clientId)
            ' The dolg alias filters out sales whose sale sum minus paid sum is below 0.01 before
            ' returns are considered. The upper bound is strict and one second past date2, which
            ' is the next midnight. Rows are ordered by sale id, descending when descOrderSotr is
            ' set.
            Dim QueryString As String = "select  sw.id, sw.date_time, c.name,  sw.saleSumm-sw.payedSumm as dolg, sw.comment, (case WHEN sw.user_id is null THEN -1 ELSE sw.user_id END) as user_id, c.id as clientId FROM sales_with_payment_summ as sw, clients as c WHERE c.id=sw.client_id and dolg>=0.01 and sw.date_time>=" & dateSQL(date1) & " and sw.date_time<" & dateSQL(date2.AddSeconds(1)) & clientCriteria & " order by sw.id" & If(CyvaZa.design.descOrderSotr, " DESC", "")
            Dim creditList As DataTable = SQLSelect(QueryString).Tables(0)
            Console.WriteLine("1: " & sWatch.ElapsedMilliseconds / 1000)
            Dim rowsCount As Integer = creditList.Rows.Count, totalOstatok As Decimal = 0
            dg_credits.Rows.Clear()
            ' The array is sized for every fetched row because some rows drop out after returns
            ' are subtracted. The unused tail is trimmed before the rows are added to the grid.
            Dim dg_rows(rowsCount - 1) As DataGridViewRow, addedRowsCount As Integer = 0
            For Each row As DataRow In creditList.Rows
                Dim ost As Decimal = row(3), saleId As Integer = row(0)
                ' One query runs per sale. TOTAL gives 0.0 rather than NULL when a sale has no
                ' returns, so the read below always gets a number. Deleted returns and deleted
                ' return items are ignored. For example, 2 returned units at price 50 with a 10%
                ' discount give 2 × 0.9 × 50 = 90.
                Dim returnSummQueryString As String = "SELECT TOTAL( sri.count * (100.0-si.discount)/100.0 * si.price) FROM sale_return_items as sri, sale_returns as sr, sales as s, sale_items as si WHERE sri.return_id=sr.id and sr.is_deleted=0 and sri.is_deleted=0 and sri.sale_item_id=si.id and si.sale_id=s.id and s.id={0}"
                Dim returnSummDT As DataTable = SQLSelect(String.Format(returnSummQueryString, saleId)).Tables(0)
                Dim returnSumm As Decimal = returnSummDT.Rows(0)(0)
                ost = ost - returnSumm
                ' The threshold is inclusive here, while the query uses >= 0.01. A debt of 100.00
                ' with 99.99 returned leaves 0.01, so the sale is hidden.
                If Convert.ToDouble(ost) <= 0.01 Then Continue For
                dg_rows(addedRowsCount) = New DataGridViewRow
                ' Column 5 is already -1 when the sale has no user, because the query maps a null
                ' user_id to -1.
                Dim dateV As Date = row(1), clientN As String = row(2).ToString(), comm As String = row(4).ToString(), userL As String = userAlias(row(5))
                ' The cell values must follow the grid's column order: sale id, date, client,
                ' remainder, comment, user.
                dg_rows(addedRowsCount).CreateCells(dg_credits, saleId, dateV, clientN, ost, comm, userL)
                addedRowsCount += 1
                totalOstatok += ost
            Next
            Console.WriteLine("2: " & sWatch.ElapsedMilliseconds / 1000)
            ' When no rows are kept, this becomes ReDim to -1, which gives an empty array, and
            ' AddRange then adds nothing.
            ReDim Preserve dg_rows(addedRowsCount - 1)
            dg_credits.Rows.AddRange(dg_rows)
            lbl_entries.Text = dg_credits.RowCount.ToString("N0") : lbl_totalOstatok.Text = totalOstatok.ToString("N2")
            Console.WriteLine("3: " & sWatch.ElapsedMilliseconds / 1000)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при подготовке списка долгов", ex, True)
        End Try
        wait.CloseSplashScreen()
    End Sub

    Private Sub frm_Credits_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.BackColor = CyvaZa.design.backColor
            translateForm(Me, lbl_clientName, lbl_entries, lbl_totalOstatok, lbl_totalSumm)
            setButtonStyle(Nothing, Nothing, {cmd_delete, cmd_info, cmd_menu, cmd_open, cmd_payment}, Nothing)

            ' The default range runs from three years ago to today.
            date_1.Value = Now().AddYears(-3) : date_2.Value = Now()
            ' The client filter is reset before the first load so the list starts unfiltered.
            _clientId = -1 : lbl_clientName.Text = getStr(strs.выберитеКлиента) : chk_client.Checked = False : panel_client.Enabled = False
            chk_showClosed.Checked = False
            loadCreditList()
            ' The payment button is hidden only after the list loads, so read-only users can still
            ' view debts.
            If Main.readOnlyMode Then cmd_payment.Visible = False
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки формы должников", ex, True)
        End Try
    End Sub

    Private Sub chk_onlyOpen_CheckedChanged(sender As Object, e As EventArgs) Handles chk_showClosed.CheckedChanged
        loadCreditList()
    End Sub

    ''' <summary>
    ''' The list reloads only when a picker's drop-down calendar closes. Typing a date into a picker
    ''' does not reload by itself.
    ''' </summary>
    Private Sub date_1_CloseUp(sender As Object, e As EventArgs) Handles date_1.CloseUp, date_2.CloseUp
        loadCreditList()
    End Sub

    Private Sub lbl_client_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_client.LinkClicked
        getClient()
    End Sub

    ''' <summary>
    ''' Holds the client filter used by loadCreditList, where -1 means no client.
    ''' </summary>
    Private _clientId As Integer = -1
    Private Sub getClient()
        Try
            ' If the search returns -1, the field stays at -1 and the list is not reloaded, while
            ' the checkbox remains checked.
            _clientId = frm_clentsSearch.getClientId
            If _clientId = -1 Then
                MsgBox("Необходимо выбрать или добавить клиента в базу") : Exit Sub
            End If
            Dim client As DataTable = SQLSelect(String.Format("SELECT name, phone FROM Clients WHERE id={0}", _clientId)).Tables(0)
            lbl_clientName.Text = client.Rows(0)("name").ToString() & " (" & client.Rows(0)("phone").ToString() & ")"
            loadCreditList()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при получении данных о покупателе", ex, True)
        End Try
    End Sub

    Private Sub chk_client_CheckedChanged(sender As Object, e As EventArgs) Handles chk_client.CheckedChanged
        ' The client panel is enabled only while the client filter checkbox is checked.
        panel_client.Enabled = chk_client.Checked
        If chk_client.Checked Then
            getClient()
        Else
            ' Unchecking clears the filter back to -1 and reloads the full list.
            _clientId = -1 : lbl_clientName.Text = getStr(strs.выберитеКлиента) : loadCreditList()
        End If
    End Sub

    Private Sub doPayment() Handles cmd_payment.Click
        Try
            ' Payments are refused outright in home or office work mode.
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                MessageBox.Show("Выполнение данного действия недопустимо в режиме Дом\Офис", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If TellavelClient.sendPingToServer(False, 3) = False Then
                MessageBox.Show("Внесение платежа по задолженности недоступно, т.к. нет связи с сервером.", "TELLAVEL.Market - внесение платежа по задолженности", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
            End If
            Dim dgSelRowsCount As Integer = dg_credits.SelectedRows.Count
            If dgSelRowsCount = 0 Then
                MessageBox.Show(getMsg(stringsForMsgs.необходимоВыбратьХотяБыОднуЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
            End If

            Dim selectedCount As Integer = dg_credits.SelectedRows.Count
            Dim ostSumm As Decimal = 0
            For Each dgRow As DataGridViewRow In dg_credits.SelectedRows
                ' The remainders are read from the displayed text and converted to Decimal. For
                ' example, rows showing 120.50 and 79.50 give 200.00.
                ostSumm += dgRow.Cells(cOstSumm.Index).FormattedValue
            Next


            ' For one row, the amount dialog starts at 0. For several rows, it is preset to the
            ' combined remainder, and the checks below treat defSumm as the amount entered.
            Dim defSumm As Decimal = If(selectedCount = 1, 0, ostSumm)
            If selectedCount > 1 Then
                If MessageBox.Show(String.Format("Уверены, что хотите внести платеж сразу по {0} задолженностям?", selectedCount), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
            End If

            If frm_moneyInsert._show(defSumm) = False Then Exit Sub
            If selectedCount > 1 Then
                ' Several debts can only be paid off in full together: the entered amount must
                ' equal the combined remainder exactly.
                If ostSumm <> defSumm Then
                    MessageBox.Show("При внесении платежа за несколько задолженностей сумма платежа должна быть равна сумме остатка по всем выбранным задолженностям.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Else
                ' A single debt may be paid in part, but never for more than its remainder.
                If defSumm > ostSumm Then
                    MessageBox.Show("Сумма платежа по задолженности не может превышать остаток платежа.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
                End If
            End If


            ' Cash is the default. The wallet dialog is shown only when extended methods are
            ' enabled, and its -1 means the user cancelled.
            Dim payMethod As Integer = entity.paymentMerhods.cash
            If CyvaZa.main.useExtPayMethods Then
                payMethod = frm_WalletSelect._getPayMethod : If payMethod = -1 Then Exit Sub
            End If

            ' The authorized user's id, not the logged-in user's, is stored with each payment.
            Auth_user.doAuth(0, "unknown") : If Not Auth_user.authSuccess Then Exit Sub
            Dim creditUserId As Integer = Auth_user.authUserId
            For Each dgRow As DataGridViewRow In dg_credits.SelectedRows
                Dim saleId As Integer = dgRow.Cells(cSaleID.Index).Value

                ' With several rows, each row is paid its own remainder. So 120.50 and 79.50 are
                ' written as two payments, which together match the validated 200.00.
                If selectedCount > 1 Then defSumm = dgRow.Cells(cOstSumm.Index).FormattedValue

                ' In client state the server records the payment, otherwise it is written locally.
                ' A failure on one row shows a message but the loop goes on with the remaining
                ' rows.
                If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                    If TellavelClient.sendCreditPaymentToServer(saleId, defSumm, payMethod, creditUserId) = False Then
                        MessageBox.Show("Не удалось передать информацию о платеже по задолженности на сервер", "TELLAVEL.Market - внесение платежа по задолженности", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    If writeCreditPaymentToDB(saleId, defSumm, payMethod, creditUserId, -1) = False Then
                        MessageBox.Show("Не удалось записать информацию о платеже по задолженности в базу данных", "TELLAVEL.Market - внесение платежа по задолженности", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            Next
            ' The list reloads so fully paid sales drop out and partly paid ones show their new
            ' remainder.
            loadCreditList()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка добавления платежа по задолженности", ex, True)
        End Try
    End Sub

    Public Sub sendCreditPaymentToKkm(ByVal saleId As Integer, ByVal inputSumm As Decimal, ByVal payMethod As Integer, userId As Integer)
        Try
            Dim transType As CyvaZa.devices.receiptPrinter.types = CyvaZa.devices.receiptPrinter.type
            Dim isKkmProsessing As Boolean = True
            ' The fiscal credit-payment cheque is used only for FFD versions above 1 on the four
            ' listed printer types, and only when the device connects and reports itself online.
            ' Otherwise this branch prints nothing.
            If CyvaZa.devices.receiptPrinter.FfdVersion > 1 AndAlso (transType = CyvaZa.devices.receiptPrinter.types.atolKKM Or transType = CyvaZa.devices.receiptPrinter.types.vikiPrintKkm Or transType = CyvaZa.devices.receiptPrinter.types.atol10Kkm Or transType = CyvaZa.devices.receiptPrinter.types.shtrihMKKM) Then
                Using kkm As New tellavel.devices.kkm.baseKkm(tellavel.devices.kkm.baseKkm.kkmTypes.notSet)
                    If kkm.connect(False).result = tellavel.devices.kkm.actionResult.results.done AndAlso kkm.isOnlineKkm Then
                        DoFfd105CreditPayment(saleId, inputSumm, payMethod, userId) : isKkmProsessing = False
                    End If
                End Using
            Else
                ' For other printer types, only cash payments are entered into the device as a
                ' money input. Non-cash payments are not sent to it.
                If payMethod = entity.paymentMerhods.cash Then
                    If isKkmProsessing = True AndAlso frm_moneyInput.inputMoneyInKKM(inputSumm) = False Then MessageBox.Show("Платеж  не удалось зафиксировать в ККМ.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
            frm_errorMsg.error("Не удалось зафиксировать платеж по задолженности в ККМ", ex, True)
        End Try
    End Sub

    Public Function writeCreditPaymentToDB(ByVal saleId As Integer, ByVal summ As Decimal, ByVal payMethod As Integer, ByVal userId As Integer, Optional ByVal sectionId As Integer = -1) As Boolean
        Try
            SyncLock Main.lockObj
                ' The device step runs before the INSERT. Its errors are caught inside
                ' sendCreditPaymentToKkm, so the payment row is still written even if printing
                ' fails.
                If CyvaZa.netWork.state <> CyvaZa.netWorkState.client Then sendCreditPaymentToKkm(saleId, summ, payMethod, userId)
                ' A section_id of -1 is stored when no section is given.
                SQLInsertUpdate("INSERT INTO sales_payments (sale_id, date_time, summ, method, user_id, is_deleted, section_id) VALUES ({0}, {1}, {2}, {3}, {4}, 0, {5})".f(saleId, dateSQL(Now()), SummSQL(summ), payMethod, userId, sectionId), True)
                ' The in-memory cash tally for the section grows only for cash payments.
                If payMethod = entity.paymentMerhods.cash Then CyvaZa.main.moneyInBox(sectionId) += summ
                Return True
            End SyncLock
        Catch ex As Exception
            frm_errorMsg.error("Ошибка записи платежа в базу данных", ex, True)
            Return False
        End Try
    End Function

    Private Function DoFfd105CreditPayment(saleId As Integer, sum As Decimal, method As Integer, userId As Integer) As Boolean
        Try
            PublicSub.Nlogger.Debug("Начинаю формировть чек на оплату кредита по ФФД 105")
            Dim payments As New List(Of tellavel.devices.kkm.chequePayment)
            ' Single throws if the sale id is not found exactly once. That exception is caught
            ' below and the method returns False.
            Dim salesList As IEnumerable(Of tellavel.db.SalesAndReturns.Sales.Item) = tellavel.db.SalesAndReturns.Sales.GetList.Where(Function(x) x.id = saleId).Single.ItemsList
            Dim goodsList As List(Of tellavel.db.goodsAndCategories.goods.good) = tellavel.db.goodsAndCategories.goods.getGoodsList(False).ToList
            ' Sale items are paired with their goods by good id, and any item whose good is absent
            ' from the goods list is left off the cheque.
            Dim good_sale_list = From good In goodsList Join item In salesList On good.id Equals item.goodId Select New With {.good = good, .item = item}
            Dim groupsList As List(Of tellavel.db.goodsAndCategories.groups.group) = tellavel.db.goodsAndCategories.groups.getGroupsList
            ' A second join adds each good's group, which supplies its tax number and device
            ' section. Every line is marked as a credit payment.
            Dim genList As IEnumerable(Of tellavel.devices.kkm.chequeGood) = From good In good_sale_list
                                                                        Join group In groupsList
                                                                        On good.good.groupId Equals group.id
                                                                        Select New tellavel.devices.kkm.chequeGood With {.name = good.good.name,
                                                                                                                    .discount = good.item.discount,
                                                                                                                    .ffdGoodType = tellavel.db.goodsAndCategories.ffdGoodsTypes.payment,
                                                                                                                    .ffdPaymentMode = tellavel.devices.kkm.chequeGood.ffdPaymentModes.payCredit,
                                                                                                                    .quantity = good.item.quantity,
                                                                                                                    .price = good.item.price,
                                                                                                                    .taxNumber = group.taxNumber,
                                                                                                                    .kkmSectiona = group.section}
            Dim sale As tellavel.db.SalesAndReturns.Sales.Sale = tellavel.db.SalesAndReturns.Sales.GetList.Where(Function(s) s.id = saleId).Single
            ' Earlier non-deleted payments are summed as a prepayment. writeCreditPaymentToDB runs
            ' this step before its INSERT, so the current payment is not yet stored in
            ' sales_payments here.
            Dim prePaySum As Decimal = sale.PaymentsList.Where(Function(payment) payment.isDeleted = False).Sum(Function(payment) payment.Sum)
            ' For a sale with 600 already paid and 400 paid now, the cheque carries a 600
            ' prepayment plus 400 in the chosen method.
            payments.AddRange({New tellavel.devices.kkm.chequePayment With {.summ = prePaySum, .method = tellavel.devices.kkm.paymentTypes.prePayment},
                               New tellavel.devices.kkm.chequePayment With {.summ = sum, .method = method}})
            Dim chequeData As New tellavel.devices.kkm.chequeData With {.chequeDate = Now, .chequeType = tellavel.devices.kkm.chequeTypes.saleCheque, .fiscalType = tellavel.devices.kkm.chequeFiscalTypes.fiscalCheque,
                                                                   .payments = payments, .goodsList = genList.ToList, .userId = userId, .userName = userName(userId, True), .clientId = sale.clientId}
            Using kkm As New tellavel.devices.kkm.baseKkm(tellavel.devices.kkm.baseKkm.kkmTypes.notSet)
                kkm.printCheque(chequeData)
            End Using
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка платежа по кредиту в ККМ", ex, True)
            Return False
        End Try
    End Function

    Private Sub dg_credits_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_credits.CellContentDoubleClick
        ' Double-clicking any cell's content starts a payment for the whole current selection.
        doPayment()
    End Sub

    Private Sub cmd_info_Click(sender As Object, e As EventArgs) Handles cmd_info.Click
        ' The sale card needs exactly one selected row.
        If dg_credits.SelectedRows.Count <> 1 Then
            MessageBox.Show(getMsg(stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim selSaleId As Integer = dg_credits.SelectedRows.Item(0).Cells(cSaleID.Index).Value
        frm_saleCard._show(selSaleId)
    End Sub

    Private Sub СохранитьВExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СохранитьВExcelToolStripMenuItem.Click
        ' Exports the grid's current rows, so the active date and client filters shape the output.
        exportData.dataGridViewToFile(dg_credits)
    End Sub
End Class
End Namespace
