' Turns the basket grid of the cafe form into stored orders, kitchen tickets, sales and closed
' orders. The OK handler chooses between the quick-work dialog and the full path: saveOrder, then
' Saling when the button is tagged for sale, then NewOrder. saveOrder sends the order to the
' server when this machine is a network client, and otherwise writes it locally through
' writeOrderToBase. Saling hands the basket to Main._salingGoods and then closes the order through
' closeOrder. The methods share the dg_basket rows, the lbl_order, lbl_table, lbl_peoples and
' lbl_summ labels, txt_nal, _isNewOrder and _clientId. Saling reads the order number that
' saveOrder has just written into lbl_order, so the save must come first.
Imports System.Windows.Forms

Imports System.Timers
Imports RenviZo.SQL

Namespace RenviZo
Partial Public Class Sens_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing happens if the server ping fails or the basket is empty; both exits come before
    ''' blockForms(False). After forms are blocked, every exit path, including a failed save, a
    ''' failed sale and an exception, calls blockForms(True) again.
    ''' </summary>
    Private Sub cmd_ok_click() Handles cmd_OK.Click
        Try
            If TellavelClient.sendPingToServer(False, 3) = False Then
                MessageBox.Show("Действие невозможно выполнить. т.к. нет связи с сервером.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If dg_basket.RowCount = 0 Then Exit Sub

            Main.blockForms(False)


            ' In quick-work mode nothing is saved or sold here. The dialog gets the sum, the cash
            ' entry, the table and the people count, and is shown modally.
            If CyvaZa.cafe.quickWork Then
                Dim disableTableAndPerson As Boolean = CyvaZa.cafe.disableTableAndPerson

                Dim q As New frm_quickWork


                With q
                    .panel_tablesAndPerson.Visible = Not disableTableAndPerson
                    .lbl_summ.Text = lbl_summ.Text
                    .txt_nal.Text = txt_nal.Text
                    ' A "-" label means no table or people count has been chosen yet, and the
                    ' dialog gets the defaults instead: table "0" and 1 person.
                    .txt_table.Text = If(lbl_table.Text = "-", "0", lbl_table.Text)
                    .txt_people.Text = If(lbl_peoples.Text = "-", "1", lbl_peoples.Text)
                    .ShowDialog(Me)
                    Debug.WriteLine("is modal: " & .Modal)
                    Debug.WriteLine("Идем дальше...")
                End With
            Else
                ' The labels must hold numbers before saveOrder runs, because it converts them
                ' with CInt and "-" would throw. This sets the fixed values 0 and 1 when tables
                ' and people are switched off.
                If CyvaZa.cafe.disableTableAndPerson Then
                    lbl_table.Text = "0"
                    lbl_peoples.Text = "1"
                Else
                    ' Only the missing values are prefilled in the Tables dialog. A chosen table
                    ' keeps its value, and the dialog opens only when at least one label is still
                    ' "-".
                    If lbl_table.Text = "-" Or lbl_peoples.Text = "-" Then
                        If lbl_table.Text = "-" Then Tables.txt_table.Text = "0"
                        If lbl_peoples.Text = "-" Then Tables.txt_peoples.Text = "1"
                        Tables.ShowDialog()
                    End If
                End If

                ' A failed save keeps the basket and the order as they were, with nothing printed
                ' or paid.
                If Not saveOrder() Then
                    Main.blockForms(True)
                    Exit Sub
                End If
                ' From here on saveOrder passes the real order number instead of -1, so a second
                ' save updates this order rather than creating a new one.
                _isNewOrder = False

                ' A "saling" tag makes OK also take payment. NewOrder runs only after a successful
                ' sale, so a failed payment leaves the saved order on screen.
                If cmd_OK.Tag.ToString = "saling" Then
                    If Saling(True) = True Then
                        NewOrder()
                    End If
                Else
                    NewOrder()
                End If

            End If

            Debug.WriteLine("Вышли из события")

            Main.blockForms(True)
        Catch ex As Exception
            Main.blockForms(True)
            frm_errorMsg.error("Ошибка при нажатии кнопки ОК", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Закрытие заказа с сохраниением продажи
    ''' </summary>
    ''' <param name="orderId">номер заказа</param>
    ''' <param name="saleId">номер продажи, по которой закрыли заказ</param>
    Public Function closeOrder(ByVal orderId As Integer, ByVal saleId As Integer, ByVal summIn As Decimal) As Boolean
        ' A network client asks the server to close the order, and a refusal returns False with
        ' the order still open. Otherwise the local row gets close=1, the paid sum, the exit time
        ' and the sale id. The lock is the same Main.lockObj that writeOrderToBase holds.
        Try
            Nlogger.Debug("Закрываю заказ " & orderId & " в связи с продажей " & saleId & ", внесена сумма: " & summIn)

            SyncLock Main.lockObj
                If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                    If TellavelClient.sendCloseCafeOrderToServer(orderId, saleId, summIn) = False Then
                        Nlogger.Debug("Заказ не был закрыт на сервере, возможно из-за ошибки")
                        'НЕ ИЗМЕНЯЕМ ФЛАГ ОПЛАЧЕН
                        Return False
                    End If
                Else
                    SQL.SQLInsertUpdate("UPDATE cafe_Orders SET [close]=1, summ_in=" & SummSQL(summIn) & ", date_time_out = " & dateSQL(Now) & ", sale_id=" & saleId & " WHERE id = " & orderId, True)
                End If

                Return True
            End SyncLock
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при закрытии заказа в кафе", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The order header and all its items are written in one transaction under Main.lockObj. The
    ''' method returns the order id on success and -1 on any failure. An orderId of -1 asks for a
    ''' new number.
    ''' </summary>
    Public Function writeOrderToBase(ByVal orderId As Integer, ByVal tableNum As Integer, ByVal peopleCount As Integer, ByVal goods As DataTable, ByVal clientId As Integer) As Integer
        Try
            SyncLock Main.lockObj

                SQL.SQLbegin()

                If orderId = -1 Then
                    'получаем самый последний Id  в базе
                    'прибавляем 1 и его и используем в качестве номера нового заказа
                    Dim dAllOrders = SQLSelect("SELECT  id  FROM cafe_orders ORDER by id DESC LIMIT 1")

                    ' An empty table starts numbering at 1. Otherwise the highest id plus one is
                    ' used, so a last id of 41 gives 42.
                    If dAllOrders.Tables(0).Rows.Count = 0 Then
                        orderId = 1
                    Else
                        orderId = CInt(dAllOrders.Tables(0).Rows(0).Item(0)) + 1
                    End If
                End If

                ' The existence check decides between insert and update, because a given orderId
                ' may already be stored or may just have been allocated.
                Dim d As DataSet = SQL.SQLSelect("SELECT id FROM cafe_orders WHERE id='" & orderId & "'")

                Dim now1 As DateTime = Now

                Dim written As Boolean
                If d.Tables(0).Rows.Count = 0 Then
                    ' A new header starts with a paid sum of 0 and close=0. The update branch
                    ' changes only table, people and client, so date_time_in keeps its first
                    ' value.
                    written = SQL.SQLInsertUpdate("INSERT INTO cafe_orders (id, date_time_in, [Table], Summ_in, [close], client_id ,peoples) VALUES ('" & orderId & "'," & dateSQL(now1) & ", '" & tableNum & "','0', '0','" & clientId & "','" & peopleCount & "') ", True)
                Else
                    written = SQL.SQLInsertUpdate("UPDATE cafe_orders SET [table]='" & tableNum & "', peoples='" & peopleCount & "', client_id='" & clientId & "'  WHERE id='" & orderId & "'", True)
                End If

                'и его позиции
                written = written AndAlso SQL.SQLInsertUpdate("DELETE FROM cafe_order_items WHERE order_id='" & orderId & "'", True)

                ' The goods table must have the id, count, discount, price and comment columns
                ' that saveOrder builds. Every item gets the same timestamp, now1.
                For Each r As DataRow In goods.Rows
                    Dim goodId As Integer = r.Item("id")
                    Dim goodCount As Decimal = r.Item("count")
                    Dim goodDiscount As Decimal = r.Item("discount")
                    Dim goodPrice As Decimal = r.Item("price")
                    ' A DBNull comment turns into an empty string here, while a missing value
                    ' stays Nothing.
                    Dim goodComment As String = r.Item("comment")?.ToString

                    written = written AndAlso SQL.SQLInsertUpdate("INSERT INTO cafe_order_items  (order_id, date_time, Good_id, Good_count, Discount, good_price, comment) VALUES ('" & orderId & "'," & dateSQL(now1) & ",'" & goodId & "', '" & SummSQL(goodCount) & "','" & SummSQL(goodDiscount) & "', " & SummSQL(goodPrice) & ", '" & TextSQL(goodComment) & "') ", True)
                Next

                ' Commit happens only after the header and every item are written. A failed write or
                ' any exception rolls back and returns -1, which callers treat as not saved.
                If Not written Then Throw New DataException("Заказ не записан в базу данных")
                SQL.SQlcommit()

                Return orderId
            End SyncLock
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при записи информации о заказе в базу данных", ex, True)
            SQL.SQLrollback()
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the order was stored and the kitchen print was requested. A table or
    ''' people label that is not numeric makes CInt throw, and that ends in the catch with False.
    ''' </summary>
    Public Function saveOrder() As Boolean
        Try
            'current order
            Dim orderId As Integer = CInt(lbl_order.Text)
            Dim peoplesCount As Integer = CInt(lbl_peoples.Text)
            Dim tableNum As Integer = CInt(lbl_table.Text)


            If _isNewOrder = True Then
                orderId = -1
            End If

            'а это уже сохранённые позиции заказа
            Dim savedOrderItems As New DataTable

            If _isNewOrder = False Then
                ' The earlier saved quantities are read before anything is overwritten, totalled
                ' per good. Two stored rows of one good with counts 1 and 2 become a single row
                ' with count 3.
                savedOrderItems = SQL.SQLSelect("SELECT good_id as goodId, TOTAL(good_count) as count FROM cafe_order_items WHERE order_id=" & orderId & " GROUP by goodId").Tables(0)
            Else
                ' A new order has nothing saved yet, so it gets an empty table with the same two
                ' columns.
                savedOrderItems.Columns.Add("goodId", GetType(Integer))
                savedOrderItems.Columns.Add("count", GetType(Decimal))
            End If

            'это новый заказ, который сохраняем
            Dim newOrder As New DataTable

            newOrder.Columns.Add("id", GetType(Integer))
            newOrder.Columns.Add("count", GetType(Decimal))
            newOrder.Columns.Add("discount", GetType(Decimal))
            newOrder.Columns.Add("price", GetType(Decimal))
            newOrder.Columns.Add("comment", GetType(String))

            'толкаем сюда
            For Each row As DataGridViewRow In dg_basket.Rows
                Dim goodId As Integer = CInt(row.Cells(cGoodId.Index).Value)
                Dim goodCount As Decimal = CDec(row.Cells(cGoodCount.Index).Value)
                Dim goodDiscount As Decimal = CDec(row.Cells(cGoodDiscount.Index).Value)
                Dim goodPrice As Decimal = CDec(row.Cells(cGoodPrice.Index).Value)
                Dim goodComment As String = row.Cells(c_comment.Index).Value?.ToString

                newOrder.Rows.Add(goodId, goodCount, goodDiscount, goodPrice, goodComment)
            Next

            ' On a network client the server assigns or keeps the number, and any result of 0 or
            ' less counts as a failure. Otherwise writeOrderToBase does the same locally.
            If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                Dim oId As Integer = TellavelClient.sendSaveOrderToServer(newOrder, orderId, tableNum, peoplesCount, _clientId)

                If oId > 0 Then
                    lbl_order.Text = oId.ToString
                    orderId = oId

                    Funcs.showNotification("Действие выполнено", "Заказ успешно сохранен на сервере под номером " & oId, 10, False)

                Else
                    MessageBox.Show("Не удалось сохранить заказ на сервере.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            Else
                Dim orderId_ As Integer = writeOrderToBase(orderId, tableNum, peoplesCount, newOrder, _clientId)
                Nlogger.Debug("Заказ сохранен под номером" & orderId_)
                If orderId_ > 0 Then
                    orderId = orderId_
                    lbl_order.Text = orderId_.ToString
                Else
                    Return False
                End If
            End If

            ' The kitchen print follows only a successful save. It receives the earlier quantities
            ' and whether the order was new.
            printCheckToKitchen(savedOrderItems, _isNewOrder)
            Return True
        Catch ex As Exception
            SQL.SQLrollback()
            Dim msg As String = "Ошибка при сохранении заказа"
            frm_errorMsg.error(msg, ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a five-column print table from the basket and works out how far lbl_summ is below the
    ''' line total, then passes that difference as the cheque discount.
    ''' </summary>
    Private Sub sendToPrint()
        Try
            'сейчас по нажатию на кнопку ПЕЧАТЬ будем печатать информацию о том, что нужно приготовить...
            'создадим таблицу для отправки на печать
            Dim goodsForPrint As New DataTable
            Dim i As Integer
            For i = 0 To 4
                goodsForPrint.Columns.Add(i.ToString)
            Next

            Dim totalCost As Decimal = 0

            Dim isKKm As Boolean = CyvaZa.devices.receiptPrinter.isKKm

            For Each row As DataGridViewRow In dg_basket.Rows
                Dim goodId As Integer = CInt(row.Cells(cGoodId.Index).Value)
                Dim goodCount As Decimal = CDec(row.Cells(cGoodCount.Index).Value)
                Dim goodPrice As Decimal = CDec(row.Cells(cGoodPrice.Index).Value)
                Dim goodDiscount As Decimal = CDec(row.Cells(cGoodDiscount.Index).Value)

                goodsForPrint.Rows.Add(goodId, goodCount, goodPrice, goodDiscount, "")

                'counting total summ
                Dim sum As Decimal = 0
                ' A KKM printer rounds each line's discount to cents before subtracting it, while
                ' other printers keep full precision. At price 9.99, count 1 and 7%, that gives
                ' 9.29 against 9.2907.
                If isKKm Then
                    Dim discount As Decimal = (goodPrice * goodCount * goodDiscount) / 100
                    discount = Math.Round(discount, 2)
                    sum = goodPrice * goodCount - discount
                Else
                    sum = (goodPrice * goodCount * (100 - goodDiscount)) / 100
                End If

                totalCost = totalCost + sum
            Next

            Dim tableNum As Integer = 0

            ' A table label that is not numeric, such as "-", prints as table 0.
            If IsNumeric(lbl_table.Text) Then tableNum = lbl_table.Text

            Dim chequeDiscount As Decimal = totalCost - lbl_summ.Text

            Dim p As New printDocs
            p.printShopCheck(goodsForPrint, lbl_order.Text, New Decimal() {1, txt_nal.Text, 0, 0, 0, 0}, 1, chequeDiscount, tableNum, -1, False, False, #1/1/2001#, Nothing, "", 0)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка отправки на печать", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Sells the basket through Main._salingGoods and closes the order when the sale id is not
    ''' negative. It returns False when payment did not happen.
    ''' </summary>
    Public Function Saling(Optional printDoc As Boolean = True) As Boolean
        Try
            Nlogger.Debug("Начинаю продажу из режима КАФЕ")

            'толкаем сюда
            Dim newGoods As New DataTable

            ' Six generic columns are used. Each row fills them with id, count, price, discount,
            ' comment and a trailing -1.
            For i = 0 To 5
                newGoods.Columns.Add("col" & i)
            Next

            Dim totalSumWithoutDiscount As Decimal = 0


            For Each row As DataGridViewRow In dg_basket.Rows
                Dim goodId As Integer = CInt(row.Cells(cGoodId.Index).Value)
                Dim goodCount As Decimal = CDec(row.Cells(cGoodCount.Index).Value)
                Dim goodPrice As Decimal = CDec(row.Cells(cGoodPrice.Index).Value)
                Dim goodDiscount As Decimal = CDec(row.Cells(cGoodDiscount.Index).Value)
                Dim goodComment As String = row.Cells(c_comment.Index).Value?.ToString

                If goodComment Is Nothing Then goodComment = String.Empty

                newGoods.Rows.Add(goodId, goodCount, goodPrice, goodDiscount, goodComment, -1)

                ' Both the gross amount and the discount are rounded to cents away from zero on
                ' each line. At price 0.125, count 1 and 0%, the line adds 0.13. The sum collected
                ' is therefore after line discounts, whatever the variable name says.
                Dim sumDiscount = Math.Round((goodPrice * goodCount * goodDiscount) / 100, 2, MidpointRounding.AwayFromZero)
                Dim sum = Math.Round(goodPrice * goodCount, 2, MidpointRounding.AwayFromZero) - sumDiscount
                totalSumWithoutDiscount = totalSumWithoutDiscount + sum
            Next

            Dim summIn As Decimal = lbl_summ.Text


            Dim nal As Decimal = txt_nal.Text

            ' A cash entry of zero is passed on as -1.
            If nal = 0 Then
                nal = -1
            End If

            Dim tableNum As Integer = 0

            If IsNumeric(lbl_table.Text) Then tableNum = lbl_table.Text

            Dim orderId As Integer = lbl_order.Text

            ' The gap between the rounded line total and the label sum is passed as an extra
            ' discount. For example, 105.00 against 100.00 gives 5.00. The order number comes from
            ' lbl_order, so the order must already be saved.
            Dim sale_id As Integer = Main._salingGoods(newGoods, _clientId, printDoc, nal, totalSumWithoutDiscount - summIn, {orderId, tableNum}, Nothing)

            Nlogger.Debug("Для заказа " & orderId & " создана продажа " & sale_id)

            ' A negative sale id leaves the order open and unpaid.
            If sale_id < 0 Then
                'оплата не прошла
                Nlogger.Warn("Оплата не произошла")
                Return False
            End If

            closeOrder(orderId, sale_id, lbl_summ.Text)

            Me.Enabled = False
            Me.Enabled = True

            Return True
        Catch ex As Exception
            Me.Enabled = True
            Dim msg As String = "Ошибка при оплате заказа"
            frm_errorMsg.error(msg, ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs on mouse-up. It opens the active-orders list only with a server connection and an empty
    ''' basket. If the basket is still empty after the modal list closes, a fresh order is started.
    ''' </summary>
    Private Sub cmd_add_to_old_Click(sender As Object, e As EventArgs) Handles cmd_active_orders.MouseUp
        'если есть связь с сервером -- открываем список активных столиков
        If TellavelClient.sendPingToServer(False, 3) = False Then
            MessageBox.Show("Действие невозможно выполнить. т.к. нет связи с сервером.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'если есть товары в корзине --> новый заказ оформлять нельзя
        If dg_basket.RowCount > 0 Then
            MessageBox.Show(locate.getMsg(locate.stringsForMsgs.действиеНельзяВыполнитьТКвКорзинеЕстьТовары), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        frm_cafeActiveOrders.ShowDialog()

        If dg_basket.RowCount = 0 Then
            NewOrder()
        End If
    End Sub

    ''' <summary>
    ''' Returns the discount of the type-1 rule with the highest start sum that does not exceed the
    ''' gross basket total. Only visible rows count, and line discounts are ignored. With rules at
    ''' 1000→5 and 3000→10, a basket of 2500 gives 5. No matching rule gives 0.
    ''' </summary>
    Public Function getChequeDiscount() As Decimal
        Try
            'select the most discount based on total summ of order
            'get basket summ
            Dim basketSumm As Decimal = 0
            For Each row As DataGridViewRow In dg_basket.Rows
                If row.Visible Then
                    Dim goodCount As Decimal = CDec(row.Cells(cGoodCount.Index).Value)
                    Dim goodPrice As Decimal = CDec(row.Cells(cGoodPrice.Index).Value)

                    basketSumm = basketSumm + goodCount * goodPrice
                End If
            Next
            Debug.WriteLine("total cheque summ without discount: " & basketSumm)
            Dim disc = SQL.SQLSelect("SELECT discount FROM config_discountrules WHERE type=1 and startSumm<=" & Funcs.SummSQL(basketSumm) & " ORDER by startSumm DESC LIMIT 1").Tables(0)

            Dim discount As Decimal = 0
            If disc.Rows.Count > 0 Then
                discount = disc.Rows(0).Item(0)
            End If

            Debug.WriteLine("discount on cheque " & discount)

            Return discount
        Catch ex As Exception
            frm_errorMsg.error("Ошибка определения скидки по чеку", ex, False)
            ' Nothing converts to 0 for Decimal, so an error gives no cheque discount.
            Return Nothing
        End Try
    End Function
End Class
End Namespace
