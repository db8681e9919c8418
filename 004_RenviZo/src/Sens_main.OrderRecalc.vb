' Recalculates the cafe basket in dg_basket: it loads each row's price from the client's price
' column, picks each row's discount from the cheque, client or user source up to a per-good cap,
' and then fills in the row sums, the rounded total, the change from the cash field and the state
' of the OK button. The handlers around it change the grid or the shared fields _clientId and
' _clientDiscount, then call Order_recalc, so every total shown comes from that one method. After
' a client change, loadClientInfo must run first, because Order_recalc reads _clientDiscount and
' _clientId. The remaining handlers cover the menu, search, cash input, layout, and saving the
' basket width on close.
#Region "Imports"
Imports System.Drawing.Printing
Imports System.Data.SQLite
Imports System.Threading
Imports RenviZo.tellavel
Imports RenviZo.tellavel.db
Imports RenviZo.tellavel.db.clientsAndGroups
Imports RenviZo.tellavel.db.clientsAndGroupsSQL
Imports RenviZo.tellavel.db.actionsHystory
Imports RenviZo.tellavel.db.salesAndGoods
Imports RenviZo.tellavel.db.salesAndGoodsSQL
Imports RenviZo.tellavel.db.users
#End Region
Namespace RenviZo
    Partial Public Class Sens_main
        Inherits System.Windows.Forms.Form
        '====================================================================================================
        ' ВНИМАНИЕ!!! КОД ЭТОГО КЛАССА РАСПОЛОЖЕН В ЧАСТЯХ
        ' - Sens.vb - основная часть;
        ' - Sens_order.vb - методы заказа
        ' - Sens_sales.vb - основные события связанные с продажами (нажатие кнопки печать и т.д.)
        ' - Sens_StartUpChech.vb - процедура стартовой проверки вынесена в отдельную часть
        ' - Sens_ch.vb - вывод информации на второй монитор
        ' - Sens_EkasBoxes.vb - работы с подключенным оборудованием
        ' - Sens_Ext.vb - дополнительный функционал
        ' - Sens_design.vb - дизайн, темы
        ' - Sens_repairItems.vb - методы работы с ремонтами вынесены в отдельную часть
        '====================================================================================================

        Public Sub Order_recalc(Optional alertMaxDiscount As Boolean = True, Optional recalcAllPrices As Boolean = False)
            ' The outer Catch closes the splash screen before it reports the error, so a failed
            ' pass never leaves the wait window open.
            Try
                Nlogger.Debug("Начат пересчет заказа")
                ' The discount settings are read once per call and are reused if the pass restarts
                ' after a zero-count row is removed.
                Dim maxDiscountValue As Decimal = CyvaZa.discount.maxDiscount
                Dim disableDiscountOverProfit = CyvaZa.discount.disableDiscountOverProfit
                ' The splash screen is shown on a background thread only for baskets of more than
                ' 20 rows. CloseSplashScreen is called on both the normal path and the error path.
                If dg_basket.Rows.Count > 20 Then
                    Dim EventHandle As New Thread(AddressOf wait.ShowSplashScreen) With {.IsBackground = True}
                    EventHandle.Start()
                End If
                'Пересчёт суммы заказа 
start:
                ' Every accumulator is declared after the start label, so a restart begins from
                ' zero and rows summed before a removal are not counted twice.
                Dim goodsSumm As Decimal = 0D
                Dim cutDiscountRows As Integer = 0
                Dim nalSumm As Decimal = 0
                Dim clientGroupDiscount As Decimal = 0
                Dim summDiscountOnSale As Decimal = 0
                Dim totalCount As Decimal = 0
                Dim clientPriceColumn As Integer = -1
                ' _clientId -1 means no client, so clientPriceColumn stays -1 and base prices are
                ' used. Otherwise the client's group supplies the column number, and the code
                ' assumes the query returns one row.
                If _clientId <> -1 Then
                    Dim clientPriceColumnTable As DataTable = SQLSelect("SELECT cg.priceColumn FROM clients_groups as cg, clients as c WHERE  cg.id=c.group_id and c.id=" & _clientId).Tables(0)
                    clientPriceColumn = clientPriceColumnTable.Rows(0)(0)
                End If
                Dim isKkmMode As Boolean = CyvaZa.devices.receiptPrinter.isKKm
                ' The cheque discount is fetched once per pass and compared with every row's
                ' discount below.
                Dim chequeDiscount As Decimal = getChequeDiscount()

                'Перебираем все строки и пересчитываем сумму

                'выбираем данные о товарах
                Dim parsedPosition As Integer = 0
                ' The ids of all rows are collected so that all prices come from a single goods
                ' query instead of one query per row.
                Dim goodsIds As New List(Of Integer)
                For Each row As DataGridViewRow In dg_basket.Rows
                    goodsIds.Add(row.Cells(cGoodId.Index).Value)
                Next

                Dim goodsIdsPhrase As String = String.Empty
                ' For a single id 7 the filter is "id = 7". For ids 3 and 5 the loop builds " 3,
                ' 5", giving "id IN ( 3, 5)". Duplicate ids are kept, which IN tolerates.
                If goodsIds.Count = 1 Then
                    goodsIdsPhrase = "id = " & goodsIds.First
                Else
                    For Each good As Integer In goodsIds
                        goodsIdsPhrase += If(goodsIdsPhrase.Length > 0, ", ", " ") & good
                    Next
                    goodsIdsPhrase = "id IN (" & goodsIdsPhrase & ")"
                End If

                Dim goodsData As New DataTable
                ' With an empty basket, no query is made and goodsData stays an empty table, and
                ' the loop below does not run.
                If goodsIds.Count > 0 Then goodsData = SQLSelect("SELECT id, price, price1, price2, price3, price4, price5 FROM goods WHERE " & goodsIdsPhrase).Tables(0)
                'пересчёт
                For Each row As DataGridViewRow In dg_basket.Rows
                    parsedPosition += 1
                    Dim goodId As Integer = row.Cells(cGoodId.Index).Value
                    Dim goodCount As Decimal = row.Cells(cGoodCount.Index).Value
                    ' In KKM mode the count is rounded to 3 decimals and written back, so the grid
                    ' shows the count that is used in the sums. For example, 1.23456 becomes
                    ' 1.235.
                    If isKkmMode Then
                        goodCount = Math.Round(goodCount, 3, MidpointRounding.AwayFromZero)
                        row.Cells(cGoodCount.Index).Value = goodCount
                    End If

                    Dim goodDiscount As Decimal = row.Cells(cGoodDiscount.Index).Value
                    Dim goodDigits As Integer = row.Cells(cDigits.Index).Value

                    'Проверяем признак что цена введена вручную есть или нет. Если нет то загружаем цену из таблицы товаров
                    Dim manualPrice As Boolean = False
                    ' A Tag whose text is "true" (case ignored) marks a price the user typed. A
                    ' cell with no Tag counts as not manual.
                    If Not IsNothing(row.Cells(cGoodPrice.Index).Tag) Then
                        manualPrice = row.Cells(cGoodPrice.Index).Tag.ToString.ToLower = "true"
                    End If

                    Dim goodPrice As Decimal
                    ' A manual price is kept unless recalcAllPrices is set. The client button sets
                    ' it so that every row is repriced for the new client's column.
                    If manualPrice = False Or recalcAllPrices = True Then
                        'узнаем розничную цену из базы по коду товара
                        If clientPriceColumn > 0 Then
                            Dim newPrice As Decimal = 0D

                            ' The column name is built from the group's number, so priceColumn 3
                            ' reads "price3". A value of zero or less leaves the current cell
                            ' price unchanged.
                            newPrice = goodsData.Select("id=" & goodId)(0)("price" & clientPriceColumn)
                            If newPrice > 0D Then row.Cells(cGoodPrice.Index).Value = newPrice
                        Else
                            ' When there is no client or the group's column is 0, the base "price"
                            ' column is used.
                            row.Cells(cGoodPrice.Index).Value = CDec(goodsData.Select("id=" & goodId)(0)("price"))
                        End If

                    End If
                    'заполняем цену товара (из ячейки или из базы)
                    row.Cells(cGoodPrice.Index).Value = Math.Round(CDec(row.Cells(cGoodPrice.Index).Value), 2, MidpointRounding.AwayFromZero)
                    ' The price is rounded half away from zero to 2 decimals before any sum, so
                    ' 12.345 becomes 12.35.
                    goodPrice = row.Cells(cGoodPrice.Index).Value

                    ' Removing a row changes the collection being enumerated, so the pass jumps
                    ' back to the start label and recomputes every remaining row with fresh
                    ' totals.
                    If goodCount = 0 Then
                        dg_basket.Rows.Remove(row)
                        GoTo start
                    End If

                    'определяем тип значения в ячейке "скидка"
                    Dim discountSource As String = row.Cells(cGoodDiscount.Index).Tag
                    ' A cheque or client discount is recomputed on every pass. Resetting it to zero
                    ' first means a lowered or cleared one replaces the old one instead of keeping
                    ' the higher value.
                    If discountSource = "cheque" Or discountSource = "client" Then
                        row.Cells(cGoodDiscount.Index).Value = 0
                        goodDiscount = 0
                    End If

                    'Если не вручную, то пересчитываем скидку
                    If discountSource <> "user" Then
                        'никакая скидка не должна быть больше чем скидка на чек
                        If chequeDiscount > goodDiscount Then
                            ' With a cheque discount of 5% and a client discount of 10%, this
                            ' first sets 5 tagged "cheque", then the next block replaces it with
                            ' 10 tagged "client". A row tagged "user" skips both blocks.
                            row.Cells(cGoodDiscount.Index).Value = chequeDiscount
                            row.Cells(cGoodDiscount.Index).Tag = "cheque"
                            goodDiscount = chequeDiscount
                        End If
                        ' The client discount wins only when it is larger than the cheque discount.
                        If _clientDiscount > goodDiscount Then
                            row.Cells(cGoodDiscount.Index).Value = _clientDiscount
                            row.Cells(cGoodDiscount.Index).Tag = "client"
                            goodDiscount = _clientDiscount
                        End If
                    End If
                    '-----------------------------------------------
                    If goodDiscount > 0 Then
                        ' goodMaxDiscount is the cap returned for this good at its current price
                        ' and under the profit setting. Any discount above it is lowered and
                        ' counted for the alert.
                        Dim goodMaxDiscount As Decimal = maxDiscount(goodId, maxDiscountValue, disableDiscountOverProfit, goodPrice)
                        'обрезаем скидку если она выше разрешённой по настройкам
                        If goodDiscount > goodMaxDiscount Then
                            cutDiscountRows += 1
                            goodDiscount = goodMaxDiscount
                        End If
                        ' The value is written back so the grid shows the capped discount. The
                        ' source Tag is left as it was.
                        row.Cells(cGoodDiscount.Index).Value = goodDiscount
                    End If
                    'А уже теперь надо пересчитать стоимость по актуальной цене

                    Dim discountSumm As Decimal = Math.Round(goodPrice * goodCount * goodDiscount / 100, 2, MidpointRounding.AwayFromZero)
                    ' The discount is rounded separately from the gross amount. Price 12.35 × 3 =
                    ' 37.05, a 10% discount is 3.705 → 3.71, so the row sum is 33.34.
                    Dim goodRowSumm As Decimal = Math.Round(goodPrice * goodCount, 2, MidpointRounding.AwayFromZero) - discountSumm
                    row.Cells(cGoodSumm.Index).Value = goodRowSumm
                    goodsSumm += (goodRowSumm)
                    totalCount += goodCount
                    ' The discount total is not rounded per row, so the discount label can differ
                    ' by a cent from the sum of the rounded row discounts.
                    summDiscountOnSale += (goodCount * goodPrice) * goodDiscount / 100

                    ' The progress text is the share of rows done, for example row 5 of 40 shows
                    ' "12.5%".
                    wait.UdpateStatusText("Пересчет заказа " & ((parsedPosition / dg_basket.Rows.Count) * 100).ToString("N1") & "%")

                Next
                ' The message appears only when the caller allows it, at least one discount was
                ' cut, and the setting is on. Deleting a row and typing cash pass False to stay
                ' silent.
                If alertMaxDiscount AndAlso cutDiscountRows > 0 And CyvaZa.main.alertOnBigDiscount Then
                    Nlogger.Debug("Для нескольких товаров скидка уменьшена, т.к. есть ограничение  по скидке")
                    MessageBox.Show($"Для {cutDiscountRows} товаров скидка уменьшена, т.к. установлено ограничение на размер максимальной скидки.", "TELLAVEL.Market",
                                     MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' The goods label shows the sum of quantities, not the number of rows.
                lbl_goods.Text = totalCount.ToString("N2")
                Dim minus = 0D
                Dim roundToRoubles As Decimal = CyvaZa.main.roundSummsToRouble
                ' The total is rounded to 4 decimals before it is compared with the rounding step.
                goodsSumm = Math.Round(goodsSumm, 4)
                ' When RoundSumm returns a value above the total, the charged amount becomes that
                ' value minus one step. If RoundSumm(123.40, 1) gave 124, minus = (123.40 − 124) +
                ' 1 = 0.40 and the total shown is 123.00. Totals not above the step are never
                ' rounded.
                If roundToRoubles > 0 And goodsSumm > roundToRoubles And (goodsSumm - Funcs.RoundSumm(goodsSumm, roundToRoubles) < 0) Then
                    minus = (goodsSumm - Funcs.RoundSumm(goodsSumm, roundToRoubles)) + roundToRoubles
                End If

                ' The rounding amount is shown as extra discount and taken off the total, so the
                ' two labels still add up to the gross amount.
                lbl_discountOnSale.Text = (summDiscountOnSale + minus).ToString("N2")
                lbl_summ.Text = (goodsSumm - minus).ToString("N2")
                ' Empty or non-numeric cash counts as 0. Numeric text is converted implicitly to
                ' Decimal.
                If txt_nal.TextLength > 0 And IsNumeric(txt_nal.Text) Then
                    nalSumm = txt_nal.Text
                Else
                    nalSumm = 0D
                End If

                ' A negative change means the cash does not yet cover the rounded total.
                Dim changeSumm As Decimal = nalSumm - (goodsSumm - minus)
                lbl_minus.Text = changeSumm.ToString("N2")
                Try
                    ' The Tag is cleared first so that only the paying state carries "saling". The
                    ' states are: pay when the cash covers a non-empty basket, save when the cash
                    ' is short, and a blank button when the basket is empty.
                    cmd_OK.Tag = String.Empty
                    If changeSumm >= 0 And dg_basket.RowCount > 0 Then
                        cmd_OK.Tag = "saling"
                        cmd_OK.Text = locate.getStr(locate.strs.оплатить).ToUpper
                        cmd_OK.Enabled = True
                        setButtonStyle(Nothing, cmd_OK, Nothing, Nothing)
                    Else
                        If dg_basket.RowCount > 0 Then
                            cmd_OK.Text = locate.getStr(locate.strs.сохранить).ToUpper
                            cmd_OK.Enabled = True
                            setButtonStyle(cmd_OK, Nothing, Nothing, Nothing)
                        Else
                            cmd_OK.Text = " "
                            setButtonStyle(Nothing, Nothing, {cmd_OK}, Nothing)
                            cmd_OK.Cursor = Cursors.No
                        End If
                    End If
                Catch ex As Exception

                End Try
                ' The second monitor is refreshed only after all labels hold the new values.
                frm_secondMonitor.updateInfo()
                wait.CloseSplashScreen()
                Nlogger.Debug("Персчет заказа завершен")
            Catch ex As Exception
                wait.CloseSplashScreen()
                frm_errorMsg.error("Ошибка при пересчете заказа", ex, True)
            End Try
        End Sub

        ''' <summary>
        ''' Wired to MouseUp. Exactly one row must be selected, and the user must pass the
        ''' basket_countDown access check. Unless the setting turns it off, a reason is requested.
        ''' The deletion is logged, the row is removed, and the basket is recalculated without the
        ''' discount-cap message.
        ''' </summary>
        Private Sub cmd_del_Click(sender As Object, e As EventArgs) Handles cmd_del.MouseUp
            Try
                If dg_basket.SelectedRows.Count <> 1 Then
                    MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись),
                                "TELLAVEL.Market - " & Me.Text,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' doWithLevelAccess returns the acting user's id, or defs.authUserId_cancel when
                ' access is refused or cancelled.
                Dim userId As Integer = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.basket_countDown, -1, False)
                If userId = defs.authUserId_cancel Then Exit Sub
                'требует ввести причину 
                Dim delPrichina As String = String.Empty
                Dim isCancelDelReason As Boolean = False
                If CyvaZa.cafe.NotAskReasonOnDeleteGood = False Then
                    ' Touch screens use the on-screen keyboard, whose isCancel flag records a
                    ' cancel. Other screens use the InputBox loop below.
                    If CyvaZa.cafe.isTouchScreen Then
                        Dim kbrd = New keyboard
                        delPrichina = kbrd.TextFromKeyboard("Укажите причину удаления товара из заказа", "", 5)
                        isCancelDelReason = kbrd.isCancel
                    Else
                        ' A reason shorter than 5 characters asks Retry or Cancel. Retry jumps to
                        ' the retry label at the loop end, so the While asks again. Cancel sets
                        ' the flag and leaves. A long enough reason leaves directly through Exit
                        ' While.
                        While 0 = 0
                            delPrichina = InputBox("Укажите причину удаления товара из заказа")
                            If delPrichina.Length < 5 Then
                                Dim dres As DialogResult = MessageBox.Show($"Слишком короткая причина удаления.",
                                    "TELLAVEL.Market - " & Me.Text,
                                    MessageBoxButtons.RetryCancel,
                                    MessageBoxIcon.Warning)
                                If dres = Windows.Forms.DialogResult.Retry Then
                                    GoTo retry
                                Else
                                    isCancelDelReason = True
                                End If

                            End If
                            Exit While
retry:
                        End While
                    End If
                End If

                ' A cancelled reason removes nothing and only shows a notification.
                If isCancelDelReason Then
                    showNotification("Действие отменено!", "Выбранные товары не были удалены из заказа.", 10, False)
                Else

                    'логируем процесс удаления из заказа
                    Dim act As New actionHystory With {
                        .actionType = action.actionsTypes.delete,
                        .subjectType = action.subjectTypes.cafeOrderItem,
                        .userId = userId,
                        .comment = "Из заказа № " & lbl_order.Text & " Удален:" & dg_basket.SelectedRows(0).Cells(cGoodName.Index).Value.ToString & " Причина:" & delPrichina
                    }
                    ' The history entry is saved before removal because its comment reads the
                    ' selected row's name.
                    act.save()
                    dg_basket.Rows.Remove(dg_basket.SelectedRows(0))
                    ' False suppresses the discount-cap message after a deletion.
                    Order_recalc(False)
                End If
                txt_search.Select()


            Catch ex As Exception
                frm_errorMsg.error("Ошибка нажатия кнопки удалить", ex, True)
            End Try
        End Sub

        ''' <summary>
        ''' The access check runs before the selection check here. The discount dialog edits the
        ''' selected row through the column indexes it receives, and the recalculation then applies
        ''' the cap with the message enabled.
        ''' </summary>
        Private Sub cmd_sale_Click(sender As Object, e As EventArgs) Handles cmd_discount.Click
            'освобождаем скидку если метод отработал и ответ был Да
            Dim userId As Integer = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.basket_setDiscount, -1, True)
            If userId = defs.authUserId_cancel Then
                Debug.WriteLine("Отменена операции, недостаточно прав")
                Exit Sub
            End If

            If dg_basket.SelectedRows.Count <> 1 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись),
                                "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            frm_goodDiscount._setDiscount(dg_basket, cGoodName.Index, cGoodPrice.Index, cGoodDiscount.Index, cGoodCount.Index)
            Order_recalc(, False)
            txt_search.Select()
        End Sub
        Private Sub print() Handles cmd_print.Click
            Nlogger.Debug("Нажатие кнопки ПЕЧАТЬ на главной форме КАФЕ")
            ' Printing is delegated to sendToPrint after the button press is logged.
            sendToPrint()
        End Sub


        Private Sub cmd_out_money_Click(sender As Object, e As EventArgs) Handles cmd_more.Click
            ' The menu opens at the position returned by bottomLeftCorner for cmd_more.
            menu_more.Show(bottomLeftCorner(cmd_more))
        End Sub

        Private Sub cmd_mini_Click_1(sender As Object, e As EventArgs) Handles cmd_mini.Click
            ' The form closes only with an empty basket, and a notification says F2 reopens it.
            If dg_basket.RowCount > 0 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.действиеНельзяВыполнитьТКвКорзинеЕстьТовары),
                                "TELLAVEL.Market - " & Me.Text,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
            Else
                showNotification("Нажмите F2, чтобы вернуться", "Чтобы запустить интерфейс КАФЕ в TELLAVEL.Market, нажмите клавишу F2 на клавиатуре.", 5, False)
                Me.Close()
            End If
        End Sub

        ''' <summary>
        ''' Every row gets the same discount tagged "user". Order_recalc then leaves those rows out
        ''' of cheque and client replacement but still caps them.
        ''' </summary>
        Private Sub cmd_percentes_Click(sender As Object, e As EventArgs) Handles cmd_AllDiscount.Click
            'освобождаем скидку если метод отработал и ответ был Да
            Try
                Dim iserId As Integer = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.basket_setDiscount, -1, True)
                If iserId = defs.authUserId_cancel Then
                    Debug.WriteLine("Отменена операции, недостаточно прав")
                    Exit Sub
                Else
                    numboard.ShowBoard(locate.getStr(locate.strs.скидка), False)
                    ' An empty entry on the number board cancels without changes. The text is
                    ' converted implicitly to Single.
                    If numboard.txt_pass.TextLength = 0 Then Exit Sub
                    Dim disc As Single = numboard.txt_pass.Text
                    If disc > 100 Then
                        MsgBox("Скидка не может быть больше 100%")
                        Exit Sub
                    End If
                    'устанавливаем значение скидки в процентах
                    For Each row As DataGridViewRow In dg_basket.Rows
                        row.Cells(cGoodDiscount.Index).Value = disc
                        row.Cells(cGoodDiscount.Index).Tag = "user"
                    Next
                    Order_recalc()
                    txt_search.Select()
                End If
            Catch ex As Exception
                frm_errorMsg.error("Ошибка при установке скидки", ex, True)
            End Try
        End Sub

        Private Sub GroupBox2_MouseUp(sender As Object, e As MouseEventArgs) Handles g_tablesAndPersons.MouseUp, Label5.MouseUp, Label6.MouseUp, lbl_peoples.MouseUp, lbl_table.MouseUp
            ' A "-" label means not set, so the tables dialog opens with 1 person and table 0.
            If lbl_peoples.Text = "-" Then
                Tables.txt_peoples.Text = "1"
            Else
                Tables.txt_peoples.Text = lbl_peoples.Text
            End If
            If lbl_table.Text = "-" Then
                Tables.txt_table.Text = "0"
            Else
                Tables.txt_table.Text = lbl_table.Text
            End If
            Tables.ShowDialog()

        End Sub


#Region "быстрый поиск"
        Private Sub txt_search_TextChanged(sender As Object, e As EventArgs) Handles txt_search.TextChanged
            ' Typing more than 2 characters stores the time in _downTime.
            If txt_search.TextLength > 2 Then _downTime = Now
            'Начинаем искать товар, если входит 13 символов
            If txt_search.TextLength = 13 AndAlso CyvaZa.ext.fastSearchEan13 AndAlso barcodes.isCorrectBarcode(txt_search.Text) Then
                Console.WriteLine("быстрый поиск по ШК")
                Timer1_Tick(Nothing, Nothing)
            End If
        End Sub

#End Region

        Private Sub txt_search_MouseUp(sender As Object, e As MouseEventArgs) Handles txt_search.MouseUp
            ' On touch screens the keyboard dialog's text replaces the search text.
            If CyvaZa.cafe.isTouchScreen Then txt_search.Text = keyboard.TextFromKeyboard(locate.getStr(locate.strs.поиск), "", 0)
        End Sub

        Private Sub txt_nal_TextChanged(sender As Object, e As EventArgs) Handles txt_nal.TextChanged
            Debug.WriteLine("cafe visible: " & Me.Visible)
            ' Cash changes recalculate only while the form is visible, and without the
            ' discount-cap message.
            If Me.Visible Then Order_recalc(False)
        End Sub

        Private Sub txt_nal_GotFocus(sender As Object, e As EventArgs) Handles txt_nal.GotFocus
            ' A "0" is cleared on focus so typing starts from empty. Other text is selected so it
            ' is overwritten. Losing focus with empty text restores "0".
            If txt_nal.Text = "0" Then
                txt_nal.Clear()
            Else
                txt_nal.SelectAll()
            End If
        End Sub

        Private Sub txt_nal_LostFocus(sender As Object, e As EventArgs) Handles txt_nal.LostFocus
            If txt_nal.TextLength = 0 Then txt_nal.Text = "0"
        End Sub
        Private Sub mi_OutMoney_Click(sender As Object, e As EventArgs) Handles mi_OutMoney.Click
            out_money.ShowDialog()
        End Sub

        Private Sub mi_InputMoney_Click(sender As Object, e As EventArgs) Handles mi_InputMoney.Click
            frm_moneyInput.ShowDialog()
        End Sub
        Private Sub mi_GetXReport_Click(sender As Object, e As EventArgs) Handles mi_GetXReport.Click
            ' X and Z reports are delegated to kkmPrinters.
            kkmPrinters.getXreport()
        End Sub

        Private Sub mi_getZreport_Click(sender As Object, e As EventArgs) Handles mi_getZreport.Click
            kkmPrinters.getZreport()
        End Sub

        Private Sub Sens_main_Activated(sender As Object, e As EventArgs) Handles Me.Activated
            ' Activation points Main.curBarcodeField at the search box so barcode input lands
            ' there.
            Main.curBarcodeField = txt_search
        End Sub
        ''' <summary>
        ''' With no client, the labels are reset and _clientDiscount becomes 0. Otherwise
        ''' _clientDiscount ends as the largest of three values: the group discount, the
        ''' accumulated-sales rule discount, and the birthday discount.
        ''' </summary>
        Public Sub loadClientInfo()
            Try
                If _clientId = -1 Then
                    lbl_clientName.Text = locate.getStr(locate.strs.выберитеКлиента)
                    lbl_clientSumm.Text = 0.ToString("N2")
                    _clientDiscount = 0D
                    lbl_discount.Text = "0 %"
                    lbl_deposit.Text = "0"
                    panel_clientInfo.Enabled = False
                    cmd_client.BackgroundImage = My.Resources.ic_person_outline_black_48dp

                Else
                    'получаем данные по имени клиента
                    Dim oClient = client.getClientById(_clientId)
                    Dim summs As client.clientSumms = oClient.getSumms(client.clientSumms.sourses.both)
                    lbl_clientSumm.Text = summs.salesSumm.ToString("N2")
                    lbl_deposit.Text = summs.depositSum.ToString("N2")
                    lbl_clientName.Text = oClient.name & " (" & oClient.phone & ")"


                    'ЗДЕСЬ АНАЛИЗИРУЕМ НАКОПИВШУЮСЯ СУММУ НАВСЕ ПОКУПКИ
                    'Берем из таблицы правил то правило по которому можем получить скидку
                    ' Если скидка выше чем задана для группы, то берем эту скидку, не меняем группу
                    '----------------------------------------------------------
                    _clientDiscount = oClient.getGroup.discount

                    ' It takes the type 0 rule with the highest startSumm not above the client's
                    ' sales. With rules at 1000 → 3% and 5000 → 5%, sales of 6200 give 5%.
                    Dim ratesTable As DataTable = SQLSelect("SELECT discount FROM config_discountrules " & _
                                 "WHERE type=0 and startSumm<=" & SummSQL(summs.salesSumm) & " " & _
                                 "ORDER by startSumm DESC LIMIT 1").Tables(0)

                    Dim clientSummDiscount As Decimal = 0D
                    ' When no rule matches, the rule discount is 0 and the group discount stands.
                    If ratesTable.Rows.Count > 0 Then clientSummDiscount = ratesTable.Rows(0)(0)
                    Nlogger.Debug("discount by rule: " & CStr(clientSummDiscount))

                    If clientSummDiscount > _clientDiscount Then
                        _clientDiscount = clientSummDiscount
                    End If
                    '---------------------------------------------------------
                    'Скидка в день рождения
                    Dim dateOfBirth As Date = oClient.birthday
                    Dim birthdayDiscount As Decimal = 0D
                    ' A birth year of 1900 or earlier is treated as no birthday recorded.
                    If dateOfBirth.Year() > 1900 Then
                        If CyvaZa.discount.birthdayDiscount > 0D Then
                            ' The birthday is moved to the current year, or to the adjacent year
                            ' when that is nearer to today. A day that does not exist
                            ' that year is clamped, so 29 February becomes 28 February in a
                            ' non-leap year.
                            dateOfBirth = New Date(Now.Year, dateOfBirth.Month, Math.Min(dateOfBirth.Day, Date.DaysInMonth(Now.Year, dateOfBirth.Month)))
                            ' The birthday is shifted to whichever year lies within six months of
                            ' today. On 10 January, 20 December of this year is more than six
                            ' months ahead, so the previous year's 20 December is used.
                            If dateOfBirth < Now.Date.AddMonths(-6) Then
                                dateOfBirth = dateOfBirth.AddYears(1)
                            ElseIf dateOfBirth > Now.Date.AddMonths(6) Then
                                dateOfBirth = dateOfBirth.AddYears(-1)
                            End If
                            ' The window is inclusive on both sides. With a period of 3 and a
                            ' birthday on 20 December, the discount applies from 17 to 23
                            ' December.
                            If dateOfBirth.AddDays(CyvaZa.discount.birthdayPeriod).Date >= Now.Date _
                                AndAlso dateOfBirth.AddDays(-CyvaZa.discount.birthdayPeriod).Date <= Now.Date Then
                                birthdayDiscount = CyvaZa.discount.birthdayDiscount
                            End If
                        End If
                    End If

                    ' The notification appears only when the birthday discount beats both the
                    ' group and rule discounts.
                    If birthdayDiscount > _clientDiscount Then
                        showNotification("Скидка в день рождения",
                                     "У покупателя день рождения " & dateOfBirth.ToString("dd MMMM") & ". Предоставлена скидка " & birthdayDiscount.ToString() & "%",
                                     10, False)
                        _clientDiscount = birthdayDiscount
                    End If

                    lbl_discount.Text = _clientDiscount & " %"
                    panel_clientInfo.Enabled = True
                    cmd_client.BackgroundImage = My.Resources.ic_person_black_48dp
                End If
            Catch ex As Exception
                frm_errorMsg.error("Ошибка при загрузке данных о клиенте", ex, True)
            End Try
        End Sub

        Private Sub Sens_main_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
            ' The stored width is the basket panel width plus the splitter. For a width of 1200, a
            ' splitter distance of 800 and a splitter width of 4, it saves 404 under
            ' cafe/basketWidth in Design.xml.
            Dim w = SplitContainer1.Width - SplitContainer1.SplitterDistance + SplitContainer1.SplitterWidth
            CyvaZa.setSetup("cafe", "basketWidth", w.ToString, "Design.xml", True)
        End Sub

        Private Sub FlowLayoutPanel1_SizeChanged(sender As Object, e As EventArgs) Handles FlowLayoutPanel1.SizeChanged
            recalcBasketSize()
        End Sub

        Private Sub GroupBox1_SizeChanged(sender As Object, e As EventArgs) Handles GroupBox1.SizeChanged
            recalcBasketSize()
        End Sub
        Private Sub recalcBasketSize()
            ' The grid fills GroupBox1, leaving room for FlowLayoutPanel1 plus a 25-pixel margin
            ' and 50 pixels of height. Both size events call this so either change resizes it.
            dg_basket.Width = GroupBox1.Width - FlowLayoutPanel1.Width - 25
            dg_basket.Height = GroupBox1.Height - 50
        End Sub
        Private Sub lbl_order_Click(sender As Object, e As EventArgs) Handles lbl_order.Click

        End Sub

        Private Sub mi_users_Click(sender As Object, e As EventArgs) Handles mi_users.Click
            ' canClose is set False before the logon dialog is shown.
            LogOn.canClose = False
            LogOn.ShowDialog()

        End Sub

        ''' <summary>
        ''' The button toggles the client. With no client, a basket_selectClient access check and a
        ''' search pick one. With a client, it is cleared. loadClientInfo runs before the
        ''' recalculation, which reprices every row, including manual prices, for the new price
        ''' column.
        ''' </summary>
        Private Sub cmd_client_MouseUp(sender As Object, e As MouseEventArgs) Handles cmd_client.MouseUp
            Dim oldValue As Integer = _clientId
            If _clientId = -1 Then
                Dim userId = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.basket_selectClient, -1, True)
                If userId = defs.authUserId_cancel Then
                    Debug.WriteLine("Отменена операции, недостаточно прав")
                    _clientId = -1
                Else
                    _clientId = frm_clentsSearch.getClientId
                End If
            Else
                _clientId = -1
            End If
            loadClientInfo()
            Order_recalc(True, recalcAllPrices:=True)
            txt_search.Select()
        End Sub
    End Class
End Namespace
