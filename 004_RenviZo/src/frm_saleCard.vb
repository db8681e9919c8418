Namespace RenviZo
Public Class frm_saleCard
    ''' <summary>
    ''' Sale id for the card. `_show` sets it before any loader runs, and `loadReturns`,
    ''' `loadSales`, `loadPayments`, the print handlers and the payment handlers all read it.
    ''' </summary>
    Private _saleId As Int32
    ''' <summary>
    ''' Sale-level discount from the `sales` row. `loadSales` reads it for the discount and total
    ''' labels, so `_show` must store it before calling `loadSales`.
    ''' </summary>
    Private _discountBySale As Decimal
    ''' <summary>
    ''' Reads the sale header, fills the header labels, then runs `loadReturns`, `loadSales` and
    ''' `loadPayments` in that order. If any loader returns False, it shows a message and leaves
    ''' without opening the form. It opens the form modally only when all three succeed. If no sale
    ''' has that id, `Rows(0)` throws and the outer `Catch` reports the error.
    ''' </summary>
    Sub _show(ByVal saleId As Integer)
        Try
            Dim dt As DataSet
            Dim row As DataRow
            Dim datetime_ As DateTime
            Dim comment_ As String
            Dim clientId As Int32
            Dim userId As Int32
            Dim discountBySale As Decimal
            Dim isFiscal As Boolean

            ' Stored first because every loader called below builds its query from the field, not
            ' from the parameter.
            _saleId = saleId
            row = SQL.SQLSelect("SELECT date_time, comment, client_id, user_id, discount, is_Fiscal FROM sales WHERE id=" & saleId).Tables(0).Rows(0)
            datetime_ = CDate(row("date_time"))
            comment_ = row("comment").ToString
            clientId = CInt(row("client_id"))
            userId = CInt(row("user_id"))
            discountBySale = CDec(row("discount"))
            ' `is_Fiscal` is stored as an integer and only the value 1 counts as fiscal. Any other
            ' value, such as 0 or 2, gives the non-fiscal label.
            isFiscal = CInt(row("is_Fiscal")) = 1
            Debug.WriteLine("isFiscal: " & isFiscal)

            lbl_fiscalCheque.Text = If(isFiscal, "Фискальная продажа", "Нефискальная продажа")

            lbl_saleID.Text = saleId.ToString
            lbl_saleDateTime.Text = datetime_.ToString
            _discountBySale = discountBySale

            ' The deposit panel follows the same deposit-system switch that later decides whether
            ' a client's bonus amount is computed.
            panel_deposit.Visible = CyvaZa.discount.depositSystemOn

            ' An empty sale comment falls back to the comment of the first cafe order linked to
            ' this sale. If `SQLSelect` returns Nothing or no order row exists, the comment stays
            ' empty.
            If comment_.Length = 0 Then
                dt = SQL.SQLSelect("SELECT comm FROM cafe_orders WHERE sale_id=" & saleId)
                If Not IsNothing(dt) Then
                    If dt.Tables(0).Rows.Count > 0 Then
                        comment_ = dt.Tables(0).Rows(0)("comm").ToString
                    End If
                End If
            End If
            lbl_comment.Text = comment_

            ' Each loader already reports its own exception through `frm_errorMsg` and returns
            ' False. This adds a user-facing message, and `Exit Sub` skips `ShowDialog`, so a
            ' partly loaded card is never shown.
            If Not loadReturns() Then
                MessageBox.Show("Не удалось загрузить список возвратов для выбранной продажи.", "TELLAVEL.Market - Карточка продажи", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Not loadSales() Then
                MessageBox.Show("Не удалось загрузить список проданных товаров для выбранной продажи.", "TELLAVEL.Market - Карточка продажи", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Not loadPayments() Then
                MessageBox.Show("Не удалось загрузить список платежей для выбранной продажи.", "TELLAVEL.Market - Карточка продажи", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Defaults for a sale without a client, which is marked by `client_id` -1. They stay
            ' in place when the client's group does not use bonuses.
            lbl_client.Text = "----"
            lbl_depositSum.Text = 0.ToString("N2")
            If Not clientId = -1 Then
                Dim client As tellavel.db.clientsAndGroups.client
                client = tellavel.db.clientsAndGroups.client.getClientById(clientId)
                lbl_client.Text = client.name & If(client.phone.Length > 0, " (" & client.phone & ")", "")
                ' The bonus amount is shown only when the client's group allows bonuses and the
                ' deposit system is on. Otherwise the label keeps the 0.00 set above.
                If Not client.getGroup.nonUseBonus And CyvaZa.discount.depositSystemOn Then
                    lbl_depositSum.Text = bonusForSale(_saleId).ToString("N2")
                End If

            End If

            lbl_user.Text = userAlias(userId)

            ' Blocks until the card closes. The `Load` handler runs inside this call, after all
            ' labels and grids are already filled.
            Me.ShowDialog()

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке карточки продажи", ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the returns grid with one row per returned sale item, joining `sale_items`, `goods`,
    ''' `sale_returns` and `sale_return_items` for the current sale. A return covering two items
    ''' gives two grid rows with the same return id, so the count label counts return lines, not
    ''' distinct returns.
    ''' </summary>
    Private Function loadReturns() As Boolean
        Try
            dg_returns.Rows.Clear()

            Dim dt As DataTable
            Dim rowId As Int32
            Dim datetime_ As DateTime
            Dim name As String
            Dim count As Decimal
            Dim retCount As Decimal
            Dim userAlias_ As String


            dt = SQL.SQLSelect("SELECT sr.id as id, sr.date_time as date_time, " &
                               " g.name as goodName, si.count as count, sri.count as returnCount, sr.user_id as user_id" &
                               " FROM sale_items as si, goods as g, " &
                               " sale_returns as sr, sale_return_items as sri " &
                               " WHERE g.id=si.good_id and sr.id=sri.return_id and sri.sale_item_id=si.id and si.sale_id=" & _saleId).Tables(0)

            ' Running sum of returned quantities. For example, returns of 2 and 0.5 units show
            ' 2.50 in `lbl_returnedGoods`.
            Dim returnedGoodsCount As Decimal = 0@
            For Each row As DataRow In dt.Rows
                rowId = CInt(row("id"))
                datetime_ = CDate(row("date_time"))
                name = row("goodName").ToString
                count = CDec(row("count"))
                retCount = CDec(row("returnCount"))
                returnedGoodsCount += retCount
                userAlias_ = userAlias(CInt(row("user_id")))
                dg_returns.Rows.Add(New Object() {rowId, datetime_, name, count, retCount, userAlias_})
            Next

            lbl_returnsCount.Text = dg_returns.RowCount.ToString("N0")
            lbl_returnedGoods.Text = returnedGoodsCount.ToString("N2")

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке списка возвратов в карточке продажи", ex, False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Lists the sale's payments that are not soft-deleted and sums them into `lbl_payed`. Both
    ''' payment handlers call it again after changing `sales_payments`, which refreshes the grid and
    ''' the paid total.
    ''' </summary>
    Private Function loadPayments() As Boolean
        Try
            dg_payments.Rows.Clear()

            Dim dt As DataTable
            Dim rowId As Int32
            Dim datetime_ As DateTime
            Dim summ As Decimal
            Dim comment_ As String
            Dim userId As Int32
            Dim userAlias_ As String

            Dim payedSumm As Decimal = 0.00

            dt = SQL.SQLSelect("Select id, date_time, summ, method, comment, user_id FROM sales_payments " &
                               "WHERE is_deleted=0 and sale_id=" & _saleId).Tables(0)
            For Each row As DataRow In dt.Rows
                rowId = CInt(row("id"))
                datetime_ = CDate(row("date_time"))
                Dim paymentMethodId = CInt(row("method"))
                Dim paymentMethodString = String.Empty
                ' Maps the stored method id to display text. An id that matches none of the known
                ' methods still loads, with a fallback label, instead of failing the whole list.
                Select Case paymentMethodId
                    Case entity.paymentMerhods.cash
                        paymentMethodString = locate.getStr(locate.strs.наличные)
                    Case entity.paymentMerhods.card
                        paymentMethodString = locate.getStr(locate.strs.банковскаяКарта)
                    Case entity.paymentMerhods.nonCash
                        paymentMethodString = locate.getStr(locate.strs.безналичныйРасчет)
                    Case entity.paymentMerhods.bonus
                        paymentMethodString = locate.getStr(locate.strs.баллы)
                    Case entity.paymentMerhods.ceritificate
                        paymentMethodString = "Сертификат"
                    Case Else
                        paymentMethodString = "не определено"
                End Select
                summ = CDec(row("summ"))
                comment_ = row("comment").ToString
                userId = CInt(row("user_id"))
                userAlias_ = userAlias(userId)
                dg_payments.Rows.Add(New Object() {rowId, datetime_, summ, paymentMethodString, comment_, userAlias_})
                ' Sums every listed payment with its sign, so a negative payment row lowers the
                ' paid total.
                payedSumm += summ
            Next

            ' The F2 format has no group separators, which lets `cmd_addPayment_Click` convert
            ' this text back to a Decimal.
            lbl_payed.Text = payedSumm.ToString("F2")
            lbl_paymentsCount.Text = dg_payments.RowCount.ToString

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке платежей для продажи", ex, False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Lists sold items with quantities net of returns, using `sales_with_returns.returncount`. It
    ''' computes each line's discount and net sum, then fills the totals labels from the accumulated
    ''' sums, `_discountBySale` and the summed return amounts.
    ''' </summary>
    Private Function loadSales() As Boolean
        Try
            dg_saledGoods.Rows.Clear()

            Dim dt As DataTable
            Dim rowId As Int32
            Dim barcode As String
            Dim group As String
            Dim name As String
            Dim price As Decimal
            Dim discount As Decimal
            Dim count As Decimal
            Dim comment_ As String
            Dim discountSumm As Decimal
            Dim summWithoutDis As Decimal

            Dim ext1 As String
            Dim ext2 As String
            Dim ext3 As String
            Dim ext4 As String
            Dim ext5 As String

            Dim totalSum As Decimal = 0.00
            Dim totalDiscountSumm As Decimal = 0.00
            Dim goodsCountTotal As Decimal = 0@

            dt = SQL.SQLSelect("Select si.id As id, g.barcode As barcode, GC.name As groupName, " &
                               "g.name As goodName, si.price As price, si.discount As discount, (si.count-swr.returncount) As count, si.comment As comment, g.ext1, g.ext2, g.ext3, g.ext4, g.ext5, si.mod_id as mod_id FROM sale_items As si, goods As g, goodsCategories as gc, sales_with_returns as swr WHERE g.id=si.good_id and swr.id=si.id And gc.id=g.group_id And si.sale_id=" & _saleId).Tables(0)
            For Each row As DataRow In dt.Rows
                rowId = CInt(row("id"))
                barcode = row("barcode").ToString
                group = row("groupName").ToString
                name = row("goodName").ToString
                price = CDec(row("price"))
                discount = CDec(row("discount"))
                count = CDec(row("count"))
                ' The discount is rounded per line, away from zero. For example, price 99.99,
                ' count 3 and discount 10 give 299.97 × 10 / 100 = 29.997, which rounds to 30.00.
                ' The line sum is then 299.97 − 30.00 = 269.97.
                discountSumm = Math.Round(price * count * discount / 100, 2, MidpointRounding.AwayFromZero)
                summWithoutDis = Math.Round(price * count, 2, MidpointRounding.AwayFromZero) - discountSumm

                comment_ = row("comment").ToString
                ext1 = row("ext1").ToString
                ext2 = row("ext2").ToString
                ext3 = row("ext3").ToString
                ext4 = row("ext4").ToString
                ext5 = row("ext5").ToString
                Dim modId = CInt(row("mod_id"))
                ' `mod_id` -1 means the item has no modification. Otherwise one extra query per
                ' line appends the modification name in brackets. A missing modification row makes
                ' `Rows(0)` throw, and the `Catch` then returns False.
                If Not modId = -1 Then
                    Dim modName = SQL.SQLSelect("SELECT name FROM goods_modifications WHERE id=" & modId).Tables(0).Rows(0).Item(0).ToString
                    name = name & " [" & modName & "]"
                End If
                ' The array order must match the grid's column order. Empty strings fill the
                ' columns this method does not compute.
                dg_saledGoods.Rows.Add(New Object() {rowId, barcode, group, name, ext1, ext2, ext3, ext4, ext5, "", price, count, discount, summWithoutDis, "", "", comment_})
                totalSum += summWithoutDis
                totalDiscountSumm += discountSumm
                goodsCountTotal += count
            Next

            Dim ret_dt As DataTable
            ' With `group by s.id` and no return rows, the query yields no rows at all. That is
            ' why the sum is read only when exactly one row comes back, and otherwise stays 0.
            ret_dt = SQL.SQLSelect("SELECT s.id, TOTAL(sr.summ) as summ FROM sale_items as si, goods as g, " &
                               " sale_returns as sr, sale_return_items as sri, sales as s" &
                               " WHERE g.id=si.good_id and sr.id=sri.return_id and s.id=si.sale_id and sri.sale_item_id=si.id and s.id=" & _saleId & " group by s.id ").Tables(0)
            Dim returnedGoodsTotalSumm As Decimal = 0@
            If ret_dt.Rows.Count = 1 Then
                returnedGoodsTotalSumm = CDec(ret_dt.Rows(0).Item("summ"))

            End If
            ' The gross amount adds the item discounts back to the net item sum. For example,
            ' 269.97 + 30.00 shows 299.97.
            lbl_totalSummWithoutDiscount.Text = (totalSum + totalDiscountSumm).ToString("F2")
            ' The shown discount combines item discounts and the sale discount. The total
            ' subtracts only the sale discount, because item discounts are already taken out of
            ' `totalSum`. With a sale discount of 9.97, the example shows discount 39.97 and total
            ' 260.00.
            lbl_discount.Text = (totalDiscountSumm + _discountBySale).ToString("F2")
            lbl_returnSumm.Text = returnedGoodsTotalSumm.ToString("F2")
            lbl_total.Text = (totalSum - _discountBySale).ToString("F2")
            ' The format drops trailing zeros and keeps up to four decimals, so 3 shows as "3" and
            ' 2.5 as "2.5".
            lbl_goods.Text = goodsCountTotal.ToString("0.####")
            lbl_names.Text = dg_saledGoods.RowCount.ToString

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке списка проданных товаров в карточке продажи", ex, False)
            Return False
        End Try
    End Function

    Private Sub cmd_save_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Translates the listed labels, applies colours and button styles, and restores saved sizes
    ''' for the three grids. `FormClosed` saves sizes for the same three grids with the same
    ''' arguments, so the two lists must stay in step.
    ''' </summary>
    Private Sub frm_saleCard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        locate.translateForm(Me,
                             lbl_client, lbl_discount, lbl_goods, lbl_names, lbl_payed, lbl_paymentsCount, lbl_returnedGoods, lbl_returnsCount, lbl_returnSumm, lbl_saleDateTime, lbl_saleID, lbl_total, lbl_totalSummWithoutDiscount, lbl_user, lbl_comment)
        Me.BackColor = CyvaZa.design.backColor
        formsDesign.setButtonStyle(Nothing, Nothing,
                       New Button() {cmd_print},
                       New Button() {cmd_addPayment, cmd_deletePayment})
        formsDesign.setFormSize(Me, dg_saledGoods, Nothing, "")
        formsDesign.setFormSize(Me, dg_payments, Nothing, "")
        formsDesign.setFormSize(Me, dg_returns, Nothing, "")
    End Sub

    ''' <summary>
    ''' With extended documents enabled, a menu opens under the button and its two items pick the
    ''' document kind (False or True). Otherwise the False kind prints directly, the same as the
    ''' first menu item.
    ''' </summary>
    Private Sub cmd_print_Click(sender As Object, e As EventArgs) Handles cmd_print.Click
        If CyvaZa.main.printExtDocs Then
            menu_print.Show(bottomLeftCorner(cmd_print))
        Else
            printDocForSale(_saleId, False)
        End If
    End Sub

    Private Sub miPrintCashMemo_Click(sender As Object, e As EventArgs) Handles miPrintCashMemo.Click
        printDocForSale(_saleId, False)
    End Sub

    Private Sub miPrintDocument_Click(sender As Object, e As EventArgs) Handles miPrintDocument.Click
        printDocForSale(_saleId, True)
    End Sub

    Private Sub dg_saledGoods_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_saledGoods.CellContentClick

    End Sub

    Private Sub dg_saledGoods_MouseClick(sender As Object, e As MouseEventArgs) Handles dg_saledGoods.MouseClick

    End Sub

    Private Sub dg_saledGoods_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dg_saledGoods.ColumnHeaderMouseClick
        myDesign.DGViews.createDGCollumnsMenu(sender, e, dg_saledGoods, Me, New DataGridViewColumn() {cGoodBarcode, cComment}, "")
    End Sub

    ''' <summary>
    ''' Persists the grid layouts restored in the `Load` handler.
    ''' </summary>
    Private Sub frm_saleCard_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        formsDesign.saveFormSize(Me, dg_saledGoods, Nothing, "")
        formsDesign.saveFormSize(Me, dg_payments, Nothing, "")
        formsDesign.saveFormSize(Me, dg_returns, Nothing, "")
    End Sub

    ''' <summary>
    ''' Adds a payment toward the unpaid remainder. It is blocked in home mode and on a network
    ''' client. It requires an amount entry, an optional wallet choice and user authentication, then
    ''' writes the payment through `frm_Credits` and reloads the payments.
    ''' </summary>
    Private Sub cmd_addPayment_Click(sender As Object, e As EventArgs) Handles cmd_addPayment.Click
        If CyvaZa.main.workMode = CyvaZa.workModes.home Then
            MessageBox.Show("Функция недоступна в режиме Дом\Офис", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
            MessageBox.Show("Функция доступна только на 'сервере'", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Both labels are parsed back from their F2 text. For example, total 260.00 and paid
        ' 200.00 offer 60.00 as the amount.
        Dim totalSumm As Decimal = lbl_total.Text
        Dim payedSumm As Decimal = lbl_payed.Text
        Dim paySumm As Decimal = totalSumm - payedSumm
        If Not frm_moneyInsert._show(paySumm) Then Exit Sub
        ' Rejects an amount above the current remainder, for example 70.00 when 60.00 is unpaid.
        If paySumm > totalSumm - payedSumm Then
            MessageBox.Show("Внесение суммы большей, чем неоплаченный остаток недопустимо.",
                            "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Method 0 is used when extended pay methods are off. When they are on, -1 from the wallet
        ' selection means the user cancelled.
        Dim payMethodId As Int32 = 0
        If CyvaZa.main.useExtPayMethods Then
            payMethodId = frm_WalletSelect._getPayMethod()
            If payMethodId = -1 Then Exit Sub
        End If

        Auth_user.doAuth(0, "unknown")
        If Not Auth_user.authSuccess Then Exit Sub
        Dim userId = Auth_user.authUserId

        ' The paid label is refreshed by `loadPayments`. `lbl_total` does not depend on payments,
        ' so it is not reloaded.
        frm_Credits.writeCreditPaymentToDB(_saleId, paySumm, payMethodId, userId, -1)
        loadPayments()
    End Sub

    ''' <summary>
    ''' Removes a payment by flagging it deleted. It refuses negative sums and certificate or bonus
    ''' payments, then asks for confirmation and an access check before changing anything.
    ''' </summary>
    Private Sub cmd_deletePayment_Click(sender As Object, e As EventArgs) Handles cmd_deletePayment.Click
        If CyvaZa.main.workMode = CyvaZa.workModes.home Then
            MessageBox.Show("Функция недоступна в режиме Дом\Офис", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
            MessageBox.Show("Функция доступна только на 'сервере'", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Try
            If dg_payments.SelectedRows.Count <> 1 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Only the id comes from the selected grid row. Sum and method are re-read from the
            ' database for the checks below.
            Dim paymentId As Int32 = dg_payments.SelectedRows(0).Cells(cPayId.Index).Value
            Dim row As DataTable = SQL.SQLSelect("SELECT summ, method FROM sales_payments WHERE id=" & paymentId).Tables(0)
            Dim paymentSumm As Decimal = row.Rows(0)("summ")
            Dim paymentMethod As Int32 = row.Rows(0)("method")
            If paymentSumm < 0 Then
                MessageBox.Show("Удаление платежа с отрицательной суммой недоступно.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If paymentMethod = entity.paymentMerhods.ceritificate Or paymentMethod = entity.paymentMerhods.bonus Then
                MessageBox.Show("Удаление платежа с данным способом оплаты недоступно.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.выУвереныЧтоХотитеУдалить0Записей), 1), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub

            Dim authUserId As Int32 = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.sales_deletePayment, -1, False)
            ' The access check returns a cancel value when the user aborts or is refused, and
            ' nothing is changed in that case.
            If authUserId = defs.authUserId_cancel Then Exit Sub

            ' с наличных денегзаберем наличные
            If paymentMethod = entity.paymentMerhods.cash Then
                CyvaZa.main.moneyInBox(-1) = CyvaZa.main.moneyInBox(-1) - paymentSumm
            End If

            ' The row is kept with `is_deleted` = 1. The `loadPayments` query filters such rows
            ' out, so after the reload the payment disappears and the paid total drops by its sum.
            SQL.SQLInsertUpdate("UPDATE sales_payments SET is_deleted = 1 WHERE id=" & paymentId, True)

            loadPayments()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при удалении платежа", ex, True)
        End Try
    End Sub
End Class
End Namespace
