Imports System.Drawing.Printing
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Namespace RenviZo
Partial Public Class Main
    Inherits Form

    ''' <summary>
    ''' Pairs one sale's data with the two ways of storing it. The save result is the new sale id,
    ''' or -1 when storing failed.
    ''' </summary>
    Public Class sale
        ''' <summary>
        ''' Must be filled before save is called. writeToDb reads paymentsList slots 1 to 5, so
        ''' paymentsList needs at least six entries. The slot at index 0 is copied but never added
        ''' to any total or written.
        ''' </summary>
        Public data As saleData

        ''' <summary>
        ''' Client workstations hand the sale to the server through sendToServer and return whatever
        ''' id the server reports. Every other network state writes straight to the local database.
        ''' </summary>
        Public Function save() As Integer


            If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                Return sendToServer()
            Else
                Return writeToDb()
            End If
        End Function


        ''' <summary>
        ''' Runs every insert and update inside one SQL transaction, under lockObj. It returns the
        ''' new sale id, or -1 after SQLrollback when a stock change fails or any exception is
        ''' thrown before the commit.
        ''' </summary>
        Private Function writeToDb() As Integer
            ' The sale id and each sale item id are found by reading back the highest id right
            ' after the insert. Holding lockObj stops other callers that take the same lock from
            ' inserting rows in between.
            SyncLock lockObj


                Dim startDateTime = Now
                Nlogger.Debug("Начинаю запись продажи в базу данных")
                Try

                    SQLbegin()
                    ' The prepayment loops below index slots 0 to 2. An empty list therefore
                    ' becomes three zero entries, and a non-empty list must already hold at least
                    ' three.
                    If data.prePayments.Count = 0 Then
                        data.prePayments = New List(Of Decimal) From {0, 0, 0}
                    End If

                    Dim nowData = Now

                    Nlogger.Debug("Делаю запись в таблицу продаж")
                    SQLInsertUpdate("INSERT INTO sales (date_time, comment, client_id, is_deleted, user_id, discount, section_id, is_fiscal ) VALUES (" & dateSQL(nowData) & ", '" & TextSQL(data.comment) & "'," & data.clientId & ", 0, " & data.userId & "," & SummSQL(data.discountOnSale) & ", " & data.sectionId & ", " & If(data.isFiscal, "1", "0") & ")", True)
                    Dim saleId As Integer = SQLSelect("SELECT  id FROM sales WHERE section_id=" & data.sectionId & " ORDER by ID DESC LIMIT 1").Tables(0).Rows(0)(0)
                    Nlogger.Debug("Сделана запись продажи с ИД: " & saleId)

                    Dim currentClient As tellavel.db.clientsAndGroups.client = tellavel.db.clientsAndGroups.client.getClientById(data.clientId)
                    ' Bonus deposits are credited only when the deposit system is on and the
                    ' client's group does not have nonUseBonus set.
                    Dim useDeposit As Boolean = CyvaZa.discount.depositSystemOn And Not currentClient.getGroup.nonUseBonus
                    Dim stockDraftBeerInDal As Boolean = CyvaZa.main.egais.stockDraftBeerInDal
                    ' Chooses where each item's in_price comes from: FIFO uses getTrueGoodInPrice,
                    ' any other rule reads the active_goods_with_inPrice view.
                    Dim isFifo As Boolean = CyvaZa.ext.inpriceRule = CyvaZa.ext.inpriceTypes.fifo
                    ' A separate array lets the cash slot be rewritten below without changing
                    ' data.paymentsList.
                    Dim paymetsArray(data.paymentsList.Count - 1) As Decimal
                    Array.Copy(data.paymentsList.ToArray, paymetsArray, data.paymentsList.Count)
                    Dim totalPayment As Decimal = 0
                    ' Payment slots 1 to 5 plus the three prepayments form the total the customer
                    ' handed over.
                    For i = 1 To 5
                        totalPayment += paymetsArray(i)
                    Next
                    For i = 0 To 2
                        totalPayment += data.prePayments(i)
                    Next

                    'Вычисляем какую сумму получили после учета предоплат и тд.
                    Dim remainsFromSaleSumm = totalPayment - paymetsArray(1)
                    ' Cuts change out of the cash slot. With totalSumm 100, cash 120 and nothing
                    ' else, total is 120 and remains is 0, so cash becomes 100. With cash 50 and
                    ' card 70, total is 120 and remains is 70, so cash becomes 30. When total does
                    ' not exceed totalSumm, cash is left unchanged.
                    paymetsArray(1) = If(totalPayment > data.totalSumm, data.totalSumm, totalPayment) - remainsFromSaleSumm

                    ' Multiplier passed to setDeposit for every item. A value of 1 means full
                    ' bonus accrual.
                    Dim depositKoef As Decimal = 1
                    If CyvaZa.discount.bonusForSaleWithBonus > 0 Then
                        Nlogger.Debug("Рассчитываю коэфф для начисления баллов. Сумма оплаты баллами: " & paymetsArray(4) & ", общая сумма товаров: " & data.totalSumm & ", правило начисления: " & CyvaZa.discount.bonusForSaleWithBonus)
                        ' Slot 4 is the payment logged as paid in bonus points. With totalSumm 200
                        ' and 50 paid in points, the factor is 1 - 50/200 = 0.75. A zero total
                        ' keeps the factor at 1 rather than dividing by zero.
                        If data.totalSumm > 0 Then depositKoef = 1 - (paymetsArray(4) / data.totalSumm)
                        ' Rule value 2 disables accrual completely as soon as any amount was paid
                        ' from slot 4.
                        If CyvaZa.discount.bonusForSaleWithBonus = 2 And paymetsArray(4) > 0 Then
                            Nlogger.Debug("Баллы не будут начисляться, т.к. запрещено начисление баллов при оплате баллами")
                            depositKoef = 0
                        End If
                    End If

                    For Each obj As saleData.good In data.goodsList

                        ' Stays -1 when the non-FIFO lookup does not return exactly one row, and
                        ' is then stored as in_price2 = -1.
                        Dim inPrice As Decimal = -1
                        If isFifo Then
                            inPrice = getTrueGoodInPrice(obj.id, obj.count, -1)
                        Else
                            Dim tbl = SQLSelect("SELECT in_price FROM active_goods_with_inPrice WHERE id=" & obj.id).Tables(0)
                            If tbl.Rows.Count = 1 Then inPrice = tbl.Rows(0)("in_price")
                        End If


                        Dim stockCount As Decimal = obj.count
                        ' When draft beer is kept in dal, stock for draft beer goods drops by a
                        ' tenth of the sold count: 5 sold removes 0.5. The sale_items row still
                        ' records the full count.
                        If stockDraftBeerInDal Then
                            Dim goodType As Integer = SQLSelect("SELECT goods_type FROM all_goods WHERE id=" & obj.id).Tables(0).Rows(0)("goods_type")
                            If goodType = tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv Then
                                stockCount = obj.count / 10
                            End If
                        End If

                        SQLInsertUpdate("INSERT INTO sale_items (sale_id, good_id, count, discount, price, is_deleted, comment, mod_id, in_price2) VALUES(" & saleId & "," & obj.id & "," & SummSQL(obj.count) & "," & SummSQL(obj.discount) & "," & SummSQL(obj.price) & ", 0,'" & TextSQL(obj.comment) & "', '" & obj.modId & "', " & SummSQL(inPrice) & ")", True)
                        Dim saleitemId As Integer = SQLSelect("SELECT  id FROM sale_items WHERE sale_id=" & saleId & " ORDER by ID DESC LIMIT 1").Tables(0).Rows(0)(0)
                        ' A failed stock change rolls back the sale and every item written so far,
                        ' so nothing of this sale remains.
                        If AddToGoodStock(obj.id, -stockCount, parentAtionsType.sale, saleitemId, obj.modId) = False Then
                            Nlogger.Error("Не удалось изменить остаток товара в базе")
                            SQLrollback()
                            Return -1
                        End If

                        ' Once slot 2 holds a card payment, the factor becomes 0 for this item and
                        ' all later ones, because depositKoef is never reset inside the loop.
                        If CyvaZa.discount.notGiveBonusOnCardPayment Then
                            If paymetsArray(2) > 0 Then
                                depositKoef = 0
                                Nlogger.Debug("Бонусы не начисляем, т.к. запрещено начисление при оплате картой")
                            End If
                        End If

                        ' No deposit row is written when deposits are off for this client or the
                        ' factor has dropped to zero.
                        If Not useDeposit Then Continue For
                        If depositKoef <= 0 Then Continue For

                        setDeposit(saleitemId,
                                   depositKoef)


                    Next
                    Nlogger.Debug("Завершена обработка товаров в продаже")

                    Nlogger.Debug("Делаю запись в таблицу платежей по предоплатам заказа")
                    ' Each non-zero prepayment gets its own payment row, with its index 0 to 2 as
                    ' the method and a fixed comment.
                    For i = 0 To 2
                        Dim prePaymentSumm = data.prePayments(i)
                        If prePaymentSumm = 0 Then Continue For
                        SQLInsertUpdate("INSERT INTO sales_payments (sale_id, date_time, summ, method, user_id, is_deleted, comment, section_id) VALUES (" & saleId & ", " & dateSQL(Now) & ", " & SummSQL(prePaymentSumm) & ", " & i & ", " & data.userId & ", 0, 'Предоплата заказа', " & data.sectionId & ")", True)
                    Next

                    Nlogger.Debug("Делаю запись в таблицу платежей по продаже")

                    ' Slot i is stored as method i - 1, so cash in slot 1 becomes method 0 and
                    ' slot 5 becomes method 4. Slot 1 already holds the change-adjusted cash.
                    For i = 1 To 5
                        Dim method As Integer = i - 1
                        Dim summ As Decimal = paymetsArray(i)
                        Nlogger.Debug($"Метод платежа:{method}, Сумма: {summ}")
                        ' Zero amounts are skipped, except that a sale with no payment at all
                        ' still gets one zero-sum method 0 row.
                        If summ <> 0 Or (totalPayment = 0 And method = 0) Then
                            SQLInsertUpdate("INSERT INTO sales_payments (sale_id, date_time, summ, method, user_id, is_deleted, section_id) VALUES (" & saleId & ", " & dateSQL(Now) & ", " & SummSQL(summ) & ", " & method & ", " & data.userId & ", 0, " & data.sectionId & ")", True)
                        End If
                    Next

                    Nlogger.Debug("Вношу изменения в сертификаты")
                    ' Each listed certificate good is taken from certificates by good_id, and only
                    ' the first returned row is used. A reusable certificate goes back into stock
                    ' with status 0; any other one gets stock 0 and status 2. Both kinds get a
                    ' journal row with action 0 linked to this sale.
                    For Each goodId In data.certificates

                        Dim tbl As DataTable = SQLSelect("SELECT id, reusable FROM certificates WHERE good_id=" & goodId).Tables(0)
                        Dim reusable As Integer = tbl.Rows(0)("reusable")
                        If reusable = 1 Then
                            SQLInsertUpdate("UPDATE goods SET stock=(stock+1) WHERE id=" & goodId, True)
                            SQLInsertUpdate("UPDATE certificates SET status=0 WHERE good_id=" & goodId, True)
                        Else
                            SQLInsertUpdate("UPDATE goods SET stock=0 WHERE id=" & goodId, True)
                            SQLInsertUpdate("UPDATE certificates SET status=2 WHERE good_id=" & goodId, True)
                        End If

                        Dim certificateid As Integer = tbl.Rows(0)("id")
                        SQLInsertUpdate("INSERT INTO certificates_journal (certificate_id, date_time, action, sale_id) VALUES (" & certificateid & ", " & dateSQL(Now) & ", 0, " & saleId & ")", True)
                    Next

                    ' The commit comes before the cash box update, the email report and add_zip,
                    ' so those run only once the sale rows are stored.
                    SQlcommit()


                    ' The cash box of this section grows by the change-adjusted cash, not by the
                    ' amount handed over.
                    If Not paymetsArray(1) = 0 Then
                        Dim msg As String = $"Вношу наличные в кассу: {paymetsArray(1)}, т.к. оплата наличными"
                        Nlogger.Debug(msg)
                        CyvaZa.main.moneyInBox(data.sectionId) += paymetsArray(1)
                    End If


                    ' An email report goes out for a single sale only when email reports and
                    ' per-sale reports are both on and the sale total reaches the configured
                    ' threshold.
                    If CyvaZa.remoteControl.reportsToEmail Then
                        If data.totalSumm >= CyvaZa.remoteControl.emailReportsSaleSumm And CyvaZa.remoteControl.emailReportsBySale Then
                            E_mail.SendReport()
                        End If
                    End If

                    Main.add_zip(False, False)
                    Nlogger.Debug($"Запись о продаже в базу завершена, возвращаю ИД: {saleId}, за {(Now - startDateTime).TotalSeconds.ToString("0.####")} сек")

                    Return saleId

                Catch ex As Exception
                    SQLrollback()
                    frm_errorMsg.error("Ошибка записи продажи в базу данных", ex, True)
                    Return -1
                End Try
            End SyncLock
        End Function


        ''' <summary>
        ''' Wraps the whole saleData as the only element of the payload for the sendSale command,
        ''' passing 60 to sendData. A missing answer or any exception is logged and returns -1.
        ''' </summary>
        Private Function sendToServer() As Integer
            Nlogger.Debug("Отправка продажи на сервер")
            Try

                Dim netData As New networkData
                netData.command = TellavelClient.Commands.sendSale
                netData.data = {data}

                Dim answer = TellavelClient.sendData(netData, 60).data
                If IsNothing(answer) Then
                    Nlogger.Error("Не удалось отправить данные о продаже или ответ не получен от сервера.")

                    Return -1
                End If
                ' The server's first answer element is taken as the sale id, whatever the server
                ' placed there.
                Return CInt(answer(0))
            Catch ex As Exception
                Nlogger.Error(ex, "Ошибка при отправке продажи на сервер")
                ZidiumHelper.sendError(ex, "Ошибка при отправке продажи на сервер")
                Return -1
            End Try

        End Function


        ''' <summary>
        ''' Payment slots 1 to 5 of paymentsList map to methods 0 to 4. prePayments holds up to
        ''' three amounts whose indexes are their methods. An id of -1 means the value was not set.
        ''' </summary>
        Public Class saleData
            Public goodsList As New List(Of good)
            Public paymentsList As New List(Of Decimal)
            Public comment As String = String.Empty
            Public clientId As Integer = -1
            Public userId As Integer = -1
            Public totalSumm As Decimal
            Public sectionId As Integer = -1
            Public prePayments As New List(Of Decimal)
            Public isFiscal As Boolean = False
            Public certificates As New List(Of Integer)
            Public discountOnSale As Decimal = 0
            ''' <summary>
            ''' modId -1 means no modifier; rowsAdded sets the same -1 in the basket before a
            ''' modifier is chosen.
            ''' </summary>
            Public Class good
                Public id As Integer
                Public count As Decimal = 0
                Public price As Decimal = 0
                Public discount As Decimal = 0
                Public comment As String = String.Empty
                Public modId As Integer = -1
            End Class

        End Class

    End Class

    Partial Structure basket

        ''' <summary>
        ''' Completes the row just added at the end of the basket grid from the database. It expands
        ''' bundles into their parts, asks for a modifier on assortment goods, asks for a comment
        ''' where one is required, and optionally asks for a count. Any exception goes to the error
        ''' form.
        ''' </summary>
        Public Shared Sub rowsAdded()
            Try
                Dim added = Now


                ' Row additions made while Main.isChangeBasket is set are left as they are.
                If Main.isChangeBasket Then Return

                ' Only the last row is handled, on the assumption that the new row was appended at
                ' the end.
                Dim ind As Integer = Main.dg_basket.Rows.Count - 1
                Dim goodId As Integer = Main.dg_basket.Rows(ind).Cells(Main.cGoodId.Index).Value

                Dim dts = SQLSelect("SELECT g.name, g.barcode, gc.name, g.ext1, g.ext2, g.ext3, g.ext4, g.ext5, g.priceC, g.price, gc.digits, gc.goods_type, g.set_status, gc.needComment, ag.stock, gc.is_marked, gc.is_ukr_excise FROM goods as g, goodsCategories as gc, all_goods as ag WHERE ag.id=g.id and g.group_id=gc.id and g.id=" & goodId).Tables(0)
                ' Only a missing table is caught here; an empty result fails at Rows(0) and goes
                ' to the Catch.
                If IsNothing(dts) Then
                    MessageBox.Show("Не удалось получить данные о товаре для добавления в корзину.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Main.dg_basket.Rows.RemoveAt(ind)
                    Return
                End If

                Dim dr As DataRow = dts.Rows(0)

                Dim goodName = dr(0).ToString
                Dim goodBarcode = dr(1).ToString
                Dim categoryName = dr(2).ToString
                Dim ext1Name = dr(3).ToString
                Dim ext2Name = dr(4).ToString
                Dim ext3Name = dr(5).ToString
                Dim ext4Name = dr(6).ToString
                Dim ext5Name = dr(7).ToString
                Dim inPrice As Decimal = dr(8)
                Dim price As Decimal = dr(9)
                Dim count As Decimal = 1
                Dim Discount As Decimal = 0
                Dim digits As Integer = dr(10)
                Dim goodType As Integer = dr(11)
                ' Marked goods and goods with is_ukr_excise always require a comment, whatever the
                ' category's needComment value is.
                Dim needComment As Boolean = CInt(dr(13)) = 1
                Dim CommentValue As String = String.Empty
                Dim isMarked As Boolean = CInt(dr("is_marked")) > 0
                Dim isUkrExcise As Boolean = CInt(dr("is_ukr_excise")) = 1
                If isMarked Then needComment = True
                If isUkrExcise Then needComment = True
                Dim stock As Decimal = dr("stock")
                ' Weight goods start at count 0 instead of 1. A count already in the row replaces
                ' either default.
                If goodType = tellavel.db.goodsAndCategories.goodsTypes.weight Then count = 0


                Dim dgr As DataGridViewRow = Main.dg_basket.Rows(ind)
                If dgr.Cells(Main.cGoodCount.Index).Value Is Nothing Then
                Else
                    count = dgr.Cells(Main.cGoodCount.Index).Value
                End If

                If Not dgr.Cells(Main.cGoodDiscount.Index).Value Is Nothing Then
                    Discount = dgr.Cells(Main.cGoodDiscount.Index).Value
                End If

                Dim setStatus As Integer = dr(12)

                If Main.cGoodImage.Visible Then
                    Try
                        dgr.Cells(Main.cGoodImage.Index).Value = frm_goodImage.getGoodImage(goodId)
                    Catch ex As Exception
                        Nlogger.Debug(ex, "Не удалось добавить изображение из файла")
                    End Try
                End If

                dgr.Cells(Main.cModId.Index).Value = -1
                ' A bundle's own row is hidden and one row is added per active component. The
                ' component count is multiplied by the bundle count, so 2 per set times 3 sets
                ' gives 6. An empty or zero bundle count is treated as 1.
                If setStatus = tellavel.db.goodsAndCategories.goodsSetStatuses.Bundle Then
                    'Добавление состава набора
                    dgr.Visible = False

                    Dim setCount As Decimal = dgr.Cells(Main.cGoodCount.Index).Value
                    Dim setgoods As DataTable = SQLSelect("SELECT good_id, count, discount FROM good_sets WHERE parent_id=" & goodId & " and is_deleted = 0").Tables(0)
                    For Each obj As DataRow In setgoods.Rows
                        Dim good_id As Integer = obj(0)
                        Dim cnt As Decimal = CDec(obj(1)) * If(setCount = 0, 1, setCount)
                        Dim dis As Decimal = obj(2)
                        Funcs.addFilledRow(Main.dg_basket, good_id, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, cnt, dis)
                    Next
                Else
                    ' Cancelling the modifier dialog hides the row. Choosing one appends its name
                    ' in brackets and stores its id in cModId.
                    If setStatus = tellavel.db.goodsAndCategories.goodsSetStatuses.Assortiment Then
                        'добавление модификаторов
                        Dim frmSelectMdList As New frm_selecModificators
                        Dim selectedmodificator = frmSelectMdList._show(goodId)
                        If IsNothing(selectedmodificator) Then
                            dgr.Visible = False
                        Else
                            goodName = goodName + " [" & selectedmodificator.name & "]"
                            dgr.Cells(Main.cModId.Index).Value = selectedmodificator.id
                        End If
                    End If

                    ' Goods that need a comment are always counted as 1. For strong alcohol, a
                    ' check result of 0 hides the row and leaves the sub, 2 shows the comment
                    ' dialog again, and any other result accepts the comment. Other goods get the
                    ' dialog once.
                    If needComment Then
                        count = 1
                        Do
                            CommentValue = frm_goodComment._show("", goodName, True, -1, goodType = tellavel.db.goodsAndCategories.goodsTypes.strongAlcohol OrElse isMarked OrElse isUkrExcise, False)
                            If goodType = tellavel.db.goodsAndCategories.goodsTypes.strongAlcohol Then
                                Select Case Main.checkCommentForAlcohol(dgr, CommentValue)
                                    Case 0
                                        dgr.Visible = False
                                        Return
                                    Case 1
                                        Exit Do
                                    Case 2
                                    Case Else
                                        Exit Do
                                End Select
                            Else
                                Exit Do

                            End If
                        Loop
                        ' The cigarette check is called for marked goods, but neither of its
                        ' results changes anything here.
                        If isMarked Then
                            'Проверяем, не сигареты
                            Select Case Main.checkCommentForSigarets(dgr, CommentValue)
                                Case 0
                                Case 1
                            End Select
                        End If


                    End If

                    ' vals(k) goes to cell k + 1, and only empty cells are filled. Values already
                    ' placed in the row, such as a count or discount from a bundle, therefore win;
                    ' for example, count vals(10) lands in cell 11.
                    Dim vals(11) As Object
                    vals(0) = goodBarcode
                    vals(1) = categoryName
                    vals(2) = goodName
                    vals(3) = ext1Name
                    vals(4) = ext2Name
                    vals(5) = ext3Name
                    vals(6) = ext4Name
                    vals(7) = ext5Name
                    vals(8) = inPrice
                    vals(9) = price
                    vals(10) = count
                    vals(11) = Discount
                    For a = 1 To vals.Length
                        Dim dgc As DataGridViewCell = dgr.Cells(a)
                        If IsNothing(dgc.Value) Then dgc.Value = vals(a - 1)
                    Next
                    ' Cells 14 and 15 are addressed by fixed index rather than by column name.
                    dgr.Cells(14).Value = goodType
                    dgr.Cells(15).Value = digits

                    dgr.Cells(Main.cComment.Index).Value = CommentValue
                    dgr.Cells(Main.cComment.Index).Tag = needComment

                    ' Cell 11 is the count cell from the mapping above. It and the stock cell are
                    ' formatted with the category's number of digits.
                    dgr.Cells(11).Style.Format = countFormat(digits)
                    dgr.Cells(Main.cStock.Index).Value = stock
                    dgr.Cells(Main.cStock.Index).Style.Format = countFormat(digits)
                    Main.dg_basket.ClearSelection()
                    dgr.Selected = True

                    ' The count dialog opens for weight goods, or for every good when
                    ' requestCountForAllGoods is on. It never opens when a comment was required or
                    ' Main.notRequestCount is set.
                    If (goodType = tellavel.db.goodsAndCategories.goodsTypes.weight Or CyvaZa.main.requestCountForAllGoods) And Not needComment And Not Main.notRequestCount Then
                        ' The barcode field is detached while the dialog is open and set back to
                        ' txt_shtrih afterwards.
                        Main.curBarcodeField = Nothing
                        Beep()

                        Dim isFreePrice As Boolean = False
                        ' When this query returns nothing, the free-price flag stays False and the
                        ' fact is logged.
                        Dim dso As DataSet = SQLSelect("SELECT gc.is_freePrice FROM goods as g, goodscategories as gc WHERE g.group_id=gc.id and g.id = " & goodId)

                        If IsNothing(dso) Then
                            Nlogger.Error("Не удалось получить значение опции ""свободная цена"" для категории, т.к. получены пустые данные")
                        Else
                            isFreePrice = CInt(dso.Tables(0).Rows(0)(0)) = 1
                        End If

                        Dim cs As New count
                        ' Rows whose barcode begins with the scale's weight prefix pass False for
                        ' needDoubleCommaAsPoint; every other row passes True.
                        Dim needDoubleCommaAsPoint As Boolean = Not dgr.Cells(Main.cGoodBarcode.Index).Value.ToString.StartsWith(CyvaZa.devices.barcodeScaner.weightBarcodePrefix)
                        ' A cancelled count dialog leaves the row with count 0. Free-price goods
                        ' and services are passed the flag that allows the price to be set in the
                        ' dialog.
                        If Not cs._setCount(Main.dg_basket, Main.cGoodName.Index, Main.cGoodCount.Index, Main.cGoodPrice.Index, Main.cDigits.Index, Main.cGoodType.Index, "", "", isFreePrice Or goodType = tellavel.db.goodsAndCategories.goodsTypes.service, "", False, -1, False, needDoubleCommaAsPoint) Then
                            dgr.Cells(Main.cGoodCount.Index).Value = 0
                        End If
                        Main.curBarcodeField = Main.txt_shtrih
                    End If
                End If

                Nlogger.Debug("В корзину добавлен товар: " & goodName & ": " & price & ", за " & (Now - added).TotalSeconds.ToString("N4") & " сек.")
            Catch ex As Exception
                frm_errorMsg.error("Ошибка при добавлении товаров в корзину", ex, True)
            End Try

        End Sub


    End Structure

    ''' <summary>
    ''' Plain data shape grouping upload time, version, license, support, company, sales totals and
    ''' configuration values.
    ''' </summary>
    Private Class jsonInforation
        Public uploadDateTime As Date
        Public applicationVersion As String
        Public licenseInfo As licenseInformation
        Public supportInfo As supportInformation
        Public companyInfo As companyInformation
        Public salesInfo As salesInformation
        Public configs As configuration
        ''' <summary>
        ''' Holds the session start time as "HH:mm" text, defaulting to seven in the morning.
        ''' </summary>
        Public Class configuration
            Public sessionStartTime As String = "07:00"
        End Class
        Public Class salesInformation
            Public saleCount As Integer = 0
            Public saleSum As Decimal = 0
            Public cashSum As Decimal = 0
        End Class
        Public Class companyInformation
            ''' <summary>
            ''' These initializers copy the current company settings each time an instance is
            ''' created, so later changes to the settings do not reach an existing instance.
            ''' </summary>
            Public pointName As String = CyvaZa.company.pointName
            Public publicPointName As String = CyvaZa.company.publicPointName
            Public companyName As String = CyvaZa.company.name
        End Class

        Public Class licenseInformation
            Public tellavelId As String
            Public dateEnd As Date
            Public userName As String
            Public userEmail As String
            Public redirectUrl As String = "https://pos-vendor.example/cost"
        End Class
        Public Class supportInformation
            Public url As String = "https://pos-vendor.example"
            Public email As String = "support@pos-vendor.example"
            Public socialNetwork As New socialNetworkInformation
            Public shareText As String = "TELLAVEL.Market - автоматизация торговли. https://pos-vendor.example"
            Public Class socialNetworkInformation
                Public name As String = "Группа Вконтакте"
                Public url As String = "https://social.example/pos-vendor"
            End Class
        End Class
    End Class

    'Для информации о клиенте.
    Private Class clientInfo
        Public id As Integer
        Public name As String
        Public barcode As String
        Public phone As String
        Public discount As Decimal
        Public paymentSumm As Decimal
        Public depositSumm As Decimal
        Public creditSumm As Decimal
        Public email As String
        Public ext1 As String
        Public ext2 As String
        Public ext3 As String
        Public birthday As Date


    End Class

    Public Structure devices
        Public Shared shtrihMdisplay
        Public Shared shtrihMlabelScale
        Public Shared atolDisplay

        Public Structure kkm
            Public Shared impulsKkm
        End Structure
    End Structure

    ''' <summary>
    ''' Without explicit values, none, cash and card are 0, 1 and 2.
    ''' </summary>
    Enum KazanPay
        none
        cash
        card
    End Enum
End Class

''' <summary>
''' The two empty overrides stop the tool strip border and the overflow button background from being
''' drawn. All other drawing comes from ToolStripProfessionalRenderer.
''' </summary>
Public Class ToolStripOverride
    Inherits ToolStripProfessionalRenderer
    Protected Overrides Sub OnRenderToolStripBorder(e As ToolStripRenderEventArgs)
    End Sub
    Protected Overrides Sub OnRenderOverflowButtonBackground(e As ToolStripItemRenderEventArgs)
    End Sub
End Class
End Namespace
