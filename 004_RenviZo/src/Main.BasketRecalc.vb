' Recalculates the sales basket grid. It re-reads the stock, type, base price and optional client
' price column of every listed good from the database. It then walks the visible rows to choose
' each row's price and discount, cap discounts, apply certificate rules and stock limits, and
' compute line sums. Totals go into Main's labels with optional sum rounding, and the customer
' display and second monitor are refreshed. The sale is reset when an order-based sale loses all
' its rows. State is shared through Main's grid, client fields and settings objects, and several
' branches call reCalc again so the grid is recomputed after a row is hidden.
Imports RenviZo
Imports System.Data.SqlClient
Imports FastReport
Imports FastReport.Data
Imports System.Text.RegularExpressions
Imports System.Linq
Imports NLog

Namespace RenviZo
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Partial Public Structure basket

#Region "Пересчет корзины"
        ''' <summary>
        ''' Works on Main's grid in place: cell values and Tags are both input and output. Hidden
        ''' rows are skipped in the totals but stay in the grid and in the id query.
        ''' </summary>
        Public Shared Sub reCalc()
        PublicSub.Nlogger.Debug("Начинаю пересчет корзины")

        '----Небольшая дифрагментация---
        goodsDefrag()
        '------

        While True
            Dim tStart = Now
            Try
                Dim totalSumm As Decimal = 0
                Dim totalItemsCount As Decimal = 0
                Dim totalDiscountedItems As Decimal = 0
                Dim totalNames As Integer = 0

                Dim zeroForSale As String() = New String() {}
                Dim clientPriceColumnId = -1

                ' The client's price column is looked up only when a client is set and prices are
                ' not being kept from an order. Otherwise it stays -1, which means the base price
                ' is used.
                If Main._clientId <> -1 And Not Main.savePriceFromOrder Then
                    Dim c = tellavel.db.clientsAndGroups.client.getClientById(Main._clientId)
                    Dim g = If(IsNothing(c), Nothing, tellavel.db.clientsAndGroups.group.getGroupById(c.groupId))

                    If IsNothing(c) Or IsNothing(g) Then
                        If MessageBox.Show("Не удалось получить данные с сервера, попробуйте еще раз или проверьте связь.", "TELLAVEL.Market", MessageBoxButtons.RetryCancel, MessageBoxIcon.Warning) = DialogResult.Retry Then Continue While
                        Exit While
                    End If

                    clientPriceColumnId = g.priceColumn
                End If
                ' In this payment mode, column 1 is used even when no client is chosen.
                If KazanRepay = KazanPay.cash Then clientPriceColumnId = 1

                Dim _priceGetLine = If(clientPriceColumnId <= 0, "", ", ag.Price" & clientPriceColumnId & " as Price" & clientPriceColumnId & " ")
                Dim _idLine As String = String.Empty

                ' Ids come from all rows, including hidden ones, so the IN list matches everything
                ' still in the grid.
                For Each row As DataGridViewRow In Main.dg_basket.Rows
                    Dim id As Integer = row.Cells(Main.cGoodId.Index).Value
                    _idLine &= If(_idLine.Length > 0, ", ", "") & id
                Next

                Dim dtp As New DataTable

                ' An empty grid skips the query, since an empty IN () list would be invalid SQL.
                ' dtp then stays an empty table.
                If Main.dg_basket.RowCount > 0 Then
                    Dim dt = SQLSelect("SELECT ag.id as id, ag.stock as stock, ag.goods_type as goods_type, ag.price as price " & _priceGetLine & ", gc.is_freePrice FROM active_goods as ag, goodsCategories as gc WHERE gc.id=ag.group_id and ag.id IN (" & _idLine & ")")
                    If IsNothing(dt) Then
                        If MessageBox.Show("Не удалось получить данные с сервера, попробуйте еще раз или проверьте связь.", "TELLAVEL.Market", MessageBoxButtons.RetryCancel, MessageBoxIcon.Warning) = DialogResult.Retry Then Continue While
                        Exit While
                    End If
                    dtp = dt.Tables(0)
                End If

                '---Исправляем скидки---
                Dim countOfTooBigDisount = 0
                Dim allowSales As Boolean = CyvaZa.main.allowSalesWithZero
                Dim maxDiscount As Decimal = CyvaZa.discount.maxDiscount
                Dim stockDraftBeerInDal As Boolean = CyvaZa.main.egais.stockDraftBeerInDal
                Dim isKkmForGrammsAlert As Boolean = CyvaZa.devices.receiptPrinter.isKKm

                Dim chequeDiscountMaxDiscount = getChequeDiscount()

                For Each row As DataGridViewRow In Main.dg_basket.Rows
                    If row.Visible Then
                        Dim id As Integer = row.Cells(Main.cGoodId.Index).Value

                        ' A DataTable filter expression. It finds no row if the good is no longer
                        ' returned by the active goods query.
                        Dim dr = dtp.Select("id=" & id).ToList()

                        If dr.Count = 0 Then
                            frm_errorMsg.warning("Ошибка добавления товара в корзину. Ид товара: " & _idLine & ", всего в запросе товаров: " & dtp.Rows.Count, "Ошибка добавления товара в корзину")
                            MessageBox.Show("Ошибка при получении данных о товаре. Товар не будет добавлен в корзину.", "TELLAVEL.Market - " & Main.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

                            ' The unknown good is hidden rather than removed, so it drops out of
                            ' totals but keeps its grid position.
                            row.Visible = False

                            Continue For
                        End If

                        Dim r = dr(0)

                        Dim stock As Decimal = r("stock")
                        Dim goodsType As Integer = r("goods_type")
                        Dim freePrice As Decimal = r("price")
                        Dim isFreePrice As Integer = r("is_freePrice")
                        Dim itemsCount As Decimal = row.Cells(Main.cGoodCount.Index).Value

                        ' For this printer setting, quantities are rounded to 3 decimals and
                        ' written back. For example, 1.23456 becomes 1.235.
                        If isKkmForGrammsAlert Then
                            itemsCount = Math.Round(itemsCount, 3, MidpointRounding.AwayFromZero)
                            row.Cells(Main.cGoodCount.Index).Value = itemsCount
                        End If

                        Dim discountTag As String = row.Cells(Main.cGoodDiscount.Index).Tag

                        ' A "cheque" discount is reset each pass so the current cheque discount is
                        ' applied afresh below. Rows tagged "user" keep their value here.
                        If discountTag = "cheque" Then
                            row.Cells(Main.cGoodDiscount.Index).Value = 0
                        End If

                        ' The tag is read before these changes. A row already tagged "client"
                        ' always takes the current client discount, even when it is now smaller.
                        ' Example: with a cheque discount of 5, a client discount of 3 and a row
                        ' value of 0, the row becomes 5 tagged "cheque". The client check then
                        ' fails because 3 is not above 5.
                        If discountTag <> "user" Then
                            Dim userDiscountSize As Decimal = row.Cells(Main.cGoodDiscount.Index).Value
                            ' проверяем, чтобы скидка была не меньше скидки по чеку
                            If chequeDiscountMaxDiscount > userDiscountSize Then
                                userDiscountSize = chequeDiscountMaxDiscount
                                row.Cells(Main.cGoodDiscount.Index).Value = userDiscountSize
                                row.Cells(Main.cGoodDiscount.Index).Tag = "cheque"
                            End If

                            ' проверяем, чтобы прямая клиентская скидка была больше, чем скидка по чеку
                            If (Main._clientDiscount > userDiscountSize) _
                                Or discountTag = "client" Then
                                row.Cells(Main.cGoodDiscount.Index).Value = Main._clientDiscount
                                row.Cells(Main.cGoodDiscount.Index).Tag = "client"
                            End If
                        End If

                        ' A Tag of "true" marks a manually changed price, which is never replaced
                        ' by a catalogue price.
                        Dim tagPriceChanged As Boolean = False
                        If Not IsNothing(row.Cells(Main.cGoodPrice.Index).Tag) Then
                            tagPriceChanged = row.Cells(Main.cGoodPrice.Index).Tag.ToString.ToLower = "true"
                        End If

                        Dim priceWithColumn As Decimal = If(clientPriceColumnId <= 0, 0, r("price" & clientPriceColumnId))

                        ' Services and goods in free-price categories keep whatever price the grid
                        ' holds.
                        If goodsType <> tellavel.db.goodsAndCategories.goodsTypes.service And isFreePrice <> 1 Then

                            If Not tagPriceChanged Then
                                If priceWithColumn > 0 Then
                                    row.Cells(Main.cGoodPrice.Index).Value = priceWithColumn
                                Else
                                    row.Cells(Main.cGoodPrice.Index).Value = freePrice
                                End If

                                ' Without a client and outside the cash mode, the base price wins
                                ' even if a column price was found.
                                If Main._clientId = -1 And KazanRepay <> KazanPay.cash Then
                                    row.Cells(Main.cGoodPrice.Index).Value = freePrice
                                End If
                            End If
                        End If

                        ' Уменьшаем скидку до максимально возможной, если пользователь указал скидку больше :
                        Dim userDiscount As Decimal = row.Cells(Main.cGoodDiscount.Index).Value

                        ' The cap comes from Funcs.maxDiscount for this good at the row's current
                        ' price, with the configured maximum passed in. User-tagged discounts are
                        ' capped too. Every lowered row is counted for the later notice.
                        If userDiscount > 0 Then
                            Dim freePriceWrk As Decimal = row.Cells(Main.cGoodPrice.Index).Value
                            Dim mDiscount = Funcs.maxDiscount(id, maxDiscount, False, freePriceWrk)
                            If userDiscount > mDiscount Then
                                countOfTooBigDisount += 1
                                row.Cells(Main.cGoodDiscount.Index).Value = mDiscount
                            End If
                        End If

                        ' добавление продажи сертификата в корзину
                        Dim discount As Decimal = row.Cells(Main.cGoodDiscount.Index).Value

                        ' For certificates, each branch that hides a row calls reCalc again. That
                        ' nested pass recomputes the whole grid without the row. The outer pass
                        ' then resumes with the remaining rows, and its labels are written after
                        ' the nested pass's labels.
                        If goodsType = tellavel.db.goodsAndCategories.goodsTypes.certificates Then
                            If Not IsNothing(Main.clientOrder) Then
                                row.Visible = False
                                MessageBox.Show("Продажа создана из заказа\резерва и не может быть оплачена подарочным сертификатом.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                reCalc()
                                Continue For
                            End If

                            ' The status stays -1 when the query fails. That falls to Case Else,
                            ' which zeroes and hides the row.
                            Dim cStatus As Integer = -1
                            ' Exactly one certificates row must match the good. Zero or several
                            ' rows means it is treated as not a certificate.
                            Dim certificateStatus = SQLSelect("SELECT status FROM certificates WHERE good_id=" & id)
                            If IsNothing(certificateStatus) Then
                                row.Visible = False
                                reCalc()
                            Else
                                Dim c = certificateStatus.Tables(0)
                                If c.Rows.Count <> 1 Then
                                    row.Visible = False
                                    MessageBox.Show("Данный товар не является сертификатом.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    reCalc()
                                    Continue For
                                Else
                                    cStatus = c.Rows(0)("status")
                                End If
                            End If

                            Select Case cStatus
                                Case 0
                                    ' A status 0 certificate can be sold only one at a time. A
                                    ' larger quantity is forced down to 1.
                                    If itemsCount > 1 Then
                                        MessageBox.Show("Подарочный сертификат может быть продан только в количестве 1 шт. " & vbNewLine & vbNewLine & "Если необходимо продать несколько сертификатов, добавьте сертификат с другим ШК.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        row.Cells(Main.cGoodCount.Index).Value = 1
                                        itemsCount = 1

                                        reCalc()
                                    End If
                                Case 1
                                    ' certificatesInBasket prevents the nominal notification from
                                    ' repeating on later passes for the same certificate.
                                    If Not Main.certificatesInBasket.Contains(id) Then
                                        Dim nominalData = SQLSelect("SELECT nominal FROM certificates WHERE good_id=" & id)
                                        If Not IsNothing(nominalData) Then
                                            Main.certificatesInBasket.Add(id)
                                            Dim nominal As Decimal = nominalData.Tables(0).Rows(0)(0)
                                            showNotification("Активирован сертификат", "Для оплаты товаров активирован сертификат на сумму: " & nominal.ToString("N2"), 10, False)
                                        End If
                                    End If
                                    ' An activated certificate is not sold. Its row is zeroed and
                                    ' hidden, and renting_gen is called afterwards.
                                    row.Cells(Main.cGoodPrice.Index).Value = 0
                                    row.Visible = False
                                    itemsCount = 0
                                    reCalc()

                                    Main.renting_gen()
                                Case Else
                                    row.Cells(Main.cGoodPrice.Index).Value = 0
                                    row.Visible = False
                                    itemsCount = 0
                                    MessageBox.Show("Данный сертификат не может быть активирован или продан.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                                    reCalc()
                            End Select
                        End If

                        ' Пересчет товаров в корзине ...
                        If Not allowSales Then
                            Dim goodsName As String = row.Cells(Main.cGoodName.Index).Value.ToString

                            ' When this setting is on, stock for this goods type is scaled by 10
                            ' before comparing. For example, stock 2.5 is compared as 25.
                            If goodsType = tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv And stockDraftBeerInDal Then
                                stock *= 10
                            End If

                            ' Example: a count of 5 against a stock of 3 records "name (5 -> 3)"
                            ' and sets the count to 3. A negative stock clamps the count to 0,
                            ' which hides and deselects the row.
                            If (itemsCount > stock) And goodsType <> tellavel.db.goodsAndCategories.goodsTypes.service Then
                                ' The array grows by one slot per clamped row.
                                ReDim Preserve zeroForSale(zeroForSale.Length)
                                zeroForSale(zeroForSale.Length - 1) = goodsName & " (" & itemsCount.ToString("# ##0.###") & " -> " &
                                    If(stock < 0, 0, stock).ToString("# ##0.###") & ")"

                                row.Cells(Main.cGoodCount.Index).Value = If(stock < 0, 0, stock)
                                If row.Cells(Main.cGoodCount.Index).Value = 0 Then
                                    row.Visible = False
                                    row.Selected = False
                                End If
                            End If
                        End If

                        ' Применяем настройки округления (на всякий случай)
                        itemsCount = row.Cells(Main.cGoodCount.Index).Value()
                        row.Cells(Main.cGoodPrice.Index).Value = Math.Round(CDec(row.Cells(Main.cGoodPrice.Index).Value), 2, MidpointRounding.AwayFromZero)

                        Dim price As Decimal = row.Cells(Main.cGoodPrice.Index).Value
                        ' Discount and line sum are both rounded to cents. Example: price 100,
                        ' count 3 and discount 10 give a discount of 30.00 and a sum of 300.00 -
                        ' 30.00 = 270.00.
                        Dim discountSummOneItem As Decimal = Math.Round(price * itemsCount * discount / 100,
                                                                        2, MidpointRounding.AwayFromZero)
                        Dim summ As Decimal = Math.Round(price * itemsCount, 2, MidpointRounding.AwayFromZero) -
                            discountSummOneItem
                        row.Cells(Main.cGoodDiscount.Index).Value = discount

                        row.Cells(Main.cGoodSumm.Index).Value = summ

                        totalSumm += summ
                        totalItemsCount += itemsCount
                        totalDiscountedItems += discountSummOneItem

                        totalNames += 1
                    End If
                Next

                If zeroForSale.Length > 0 Then
                    Dim msgText = String.Empty

                    ' At most 11 entries are listed, followed by "...". The message header still
                    ' uses the full count.
                    For i = 0 To zeroForSale.Length - 1
                        msgText &= i + 1 & ". " & zeroForSale(i) & vbNewLine
                        If i = 10 Then
                            msgText &= "..."
                            Exit For
                        End If
                    Next
                    PublicSub.Nlogger.Warn("Для нескольких товаров количество уменьшено до имеющегося в базе")
                    MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.для0ТоваровВКорзинеКоличествоБылоУменьшеноДоИмеющегосяВБазеТКБылоУказаноБолееЧемЕстьВНаличии), zeroForSale.Length) & ":" & vbNewLine & msgText, "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

                If countOfTooBigDisount > 0 And CyvaZa.main.alertOnBigDiscount Then
                    PublicSub.Nlogger.Debug("Для нескольких товаров скидка уменьшена, т.к. есть ограничение  по скидке")
                    MessageBox.Show(String.Format("Для {0} товаров скидка уменьшена, т.к. установлено ограничение на размер максимальной скидки.", countOfTooBigDisount), "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                With Main
                    .lbl_basket_names.Text = totalNames.ToString("N0")
                    .lbl_basket_goods.Text = totalItemsCount.ToString("# ##0.####")
                    Dim roundingAdd As Decimal = 0D
                    Dim roundingTo As Decimal = CyvaZa.main.roundSummsToRouble

                    totalSumm = Math.Round(totalSumm, 2, MidpointRounding.AwayFromZero)
                    ' Rounding applies only when a step is configured, the total exceeds it, and
                    ' the difference from RoundSumm is negative. roundingAdd is subtracted from
                    ' the shown total and added to the shown discount, so their sum is unchanged.
                    ' Example: with a total of 1234.56 and a step of 1, if RoundSumm returned 1235
                    ' the difference is -0.44 and roundingAdd is 0.56. The total then shows
                    ' 1234.00.
                    If roundingTo > 0 And totalSumm > roundingTo And (totalSumm - RoundSumm(totalSumm, roundingTo)) < 0 Then
                        roundingAdd = (totalSumm - RoundSumm(totalSumm, roundingTo)) + roundingTo
                    End If

                    roundingAdd = Math.Round(roundingAdd, 2)
                    .lbl_total_summ.Text = (totalSumm - roundingAdd).ToString("N2")
                    .lbl_basketDicountSumm.Text = (totalDiscountedItems + roundingAdd).ToString("N2")
                    Dim rentingSumm As Decimal = .lbl_renting.Text
                    Dim nalSumm As Decimal = If(IsNumeric(.txt_nal_summ.Text), CDec(.txt_nal_summ.Text), 0D)

                    ' Change and rent figures are regenerated only when cash has been entered or a
                    ' rent value is already shown.
                    If nalSumm > 0 Or rentingSumm <> 0 Then
                        Main.renting_gen()
                    End If

                    .txt_shtrih.Focus()
                End With

                ' Показываем последнюю строчку корзины на дисплее покупателя
                If Main.dg_basket.Rows.Count > 0 Then
                    ' The customer display shows the selected row, or else the last row, and only
                    ' if that row is visible. Example: price 100, discount 10 and count 3 display
                    ' "90.00x3=270.00".
                    Dim r = Main.dg_basket.Rows(Main.dg_basket.RowCount - 1)
                    If Main.dg_basket.SelectedRows.Count > 0 Then r = Main.dg_basket.SelectedRows(0)

                    If r.Visible Then
                        Dim nm As String = r.Cells(Main.cGoodName.Index).Value.ToString
                        Dim price As Decimal = r.Cells(Main.cGoodPrice.Index).Value
                        Dim count As Decimal = r.Cells(Main.cGoodCount.Index).Value
                        Dim disc As Decimal = r.Cells(Main.cGoodDiscount.Index).Value

                        displays.sendText({nm, (price * (100 - disc) / 100).ToString("F2") & "x" & count.ToString("#####0.###") & "=" & (price * count * (100 - disc) / 100).ToString("F2")})
                    End If
                Else
                    displays.sendText({"ДОБРО ПОЖАЛОВАТЬ!", ""})
                End If

                frm_secondMonitor.updateInfo()

                ' Applies only when the sale came from an order, the main form is active, and no
                ' visible rows remain. The sale is then reset.
                If Not IsNothing(clientOrder) And Form.ActiveForm Is My.Forms.m_Main And
                        Main.dg_basket.Rows.GetRowCount(DataGridViewElementStates.Visible) = 0 Then
                    MessageBox.Show("Продажа была создана из заказа № " & clientOrder.id & ", но все товара из списка были удалены. " & vbNewLine & vbNewLine & "Заказу присвоен статус ""В ожидании"".", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    resetSale()
                End If
                PublicSub.Nlogger.Debug("Завершаю пересчет корзины. Затрачено времени: " & (Now - tStart).TotalSeconds.ToString("N4") & " сек.")
            Catch ex As Exception
                ' Any exception is reported and the loop is then left, so a failed pass is not
                ' retried.
                frm_errorMsg.error("Ошибка при пересчете корзины", ex, True)
            End Try
            Exit While
        End While
    End Sub
    #End Region
    End Structure
End Class
End Namespace
