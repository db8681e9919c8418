' Creates or edits a customer order: its goods grid, payment journal, status, client, actual date
' and reserve flag. Whether _orderId is set before the form loads decides the mode; for an
' existing order frm_orderCard_Load calls loadOrder, which fills the goods grid and then calls
' loadPayments and reCalcList. Each goods row added to dg_goodsList passes through
' dg_goodsList_RowsAdded, which fills catalog data, expands bundles and recalculates totals.
' Removing goods or payments only hides grid rows. On save, checkData and then saveOrder run:
' saveOrder validates, writes the order, calls savePayments, stores every item row (hidden ones as
' deleted) and moves stock for reservation changes, and an order saved at status index 4 with
' goods is handed to Main.saleFromOrder.
Namespace RenviZo
Public Class frm_orderCard
    ''' <summary>
    ''' -1 marks a new order; the caller sets this before the form loads, and frm_orderCard_Load,
    ''' saveOrder, loadOrder and the status handler all branch on it.
    ''' </summary>
    Public _orderId As Integer = -1
    ''' <summary>
    ''' -1 means no client is chosen, which checkData refuses; it is reset on load, read back by
    ''' loadOrder and set by the client link.
    ''' </summary>
    Private _clientId As Integer = -1
    ''' <summary>
    ''' The position of each label is the status code, because cmo_status.SelectedIndex is written
    ''' to and read from orders.status directly; the code treats indexes 3 and 4 as closing statuses
    ''' and index 4 as the one that triggers a sale.
    ''' </summary>
    Public stats() As String = {locate.getStr(locate.strs.новый), locate.getStr(locate.strs.вРаботе), locate.getStr(locate.strs.вОжидании), locate.getStr(locate.strs.отмененЗакрыт), locate.getStr(locate.strs.выполненЗакрыт)}

    ''' <summary>
    ''' Проверка на удалённые товары в заказе
    ''' </summary>
    ''' <returns>TRUE - удаленных товаров не обнаружено</returns>
    Private Function checkToDeletedGoods() As Boolean
        Dim r As Boolean
        Try
            ' Only visible rows are checked, so goods the user has already removed from the list
            ' do not block saving; the deletion flag is read from the database for each row, and
            ' the loop stops at the first deleted good.
            For Each row As DataGridViewRow In dg_goodsList.Rows
                If row.Visible = True Then
                    Dim gid As Integer = row.Cells(cGoodId.Index).Value
                    ' Rows(0) assumes the good id exists in goods; a missing id throws and ends in
                    ' the Catch, which also returns False.
                    Dim delMark As Integer = SQL.SQLSelect("SELECT is_deleted FROM goods WHERE id=" & gid).Tables(0).Rows(0).Item(0)
                    If delMark = 1 Then
                        r = False
                        GoTo result
                    End If
                End If
            Next

            r = True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка проверки удаленных товаров в заказе", ex, True)
            r = False
        End Try

result:
        Return r
    End Function

    ''' <summary>
    ''' Проверка на достаточность остатка для всех товаров в заказе
    ''' </summary>
    ''' <returns></returns>
    Private Function checkToStock() As Boolean
        Dim r As Boolean
        Try
            ' When sales with zero stock are allowed, the whole check is skipped and no cells are
            ' recoloured.
            If CyvaZa.main.allowSalesWithZero = True Then
                r = True
                GoTo result
            End If

            Dim prCnt As Integer = 0 'счетчик проблемных элементов
            For Each row As DataGridViewRow In dg_goodsList.Rows
                If row.Visible = True Then
                    Dim gid As Integer = row.Cells(cGoodId.Index).Value
                    Dim count As Decimal = row.Cells(cGoodCount.Index).Value
                    Dim gtype As Integer = row.Cells(cGoodType.Index).Value
                    ' Stock is read from active_goods at save time, not taken from the stock
                    ' column that was filled when the row was added.
                    Dim stock As Decimal = SQL.SQLSelect("SELECT stock FROM active_goods WHERE id=" & gid).Tables(0).Rows(0).Item(0)

                    ' Service-type goods never count as short. Example: a count of 5 against stock
                    ' 3 turns the count cell red and sets a tooltip showing 3.00; a count of 2
                    ' against stock 3 sets the cell back to white, clearing red left by an earlier
                    ' check.
                    If count > stock And gtype <> tellavel.db.goodsAndCategories.goodsTypes.service Then
                        prCnt += 1
                        row.Cells(cGoodCount.Index).Style.BackColor = Color.Red
                        row.Cells(cGoodCount.Index).ToolTipText = "Товара на остатке: " & stock.ToString("N2")
                    Else
                        row.Cells(cGoodCount.Index).Style.BackColor = Color.White
                    End If
                End If
            Next

            ' Yes lets the save go on despite the shortage; No returns False, so saveOrder stops
            ' before authorisation and before any database write.
            If prCnt > 0 Then
                Dim answer As DialogResult = MessageBox.Show("Некоторых товаров недостаточно для закрытия заказа. Такие товары отмечены красным цветом." & vbCrLf & vbCrLf & "Нажмите ДА, чтобы выполнить продажу (количество товаров в чеке будет уменьшено до максимально возможного)." & vbCrLf & vbCrLf & "Нажмите НЕТ, чтобы проверить содержимое заказа.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                If answer = Windows.Forms.DialogResult.Yes Then
                    r = True
                Else
                    r = False
                End If
                GoTo result
            End If

            r = True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка проверки остаток для товаров в заказе", ex, True)
            r = False
        End Try

result:
        Return r
    End Function

    ''' <summary>
    ''' Сохранение заказа
    ''' </summary>
    ''' <returns></returns>
    Private Function saveOrder() As Boolean
        Dim r As Boolean

        Try
            ' The checks run in this order: deleted goods, then stock (only for status 4), then
            ' authorisation and the basket check. All of them come before SQLbegin, so a refusal
            ' leaves the database untouched.
            If checkToDeletedGoods() = False Then
                MessageBox.Show("Заказ не может быть сохранен, т.к. в списке есть товары, которые удалены из каталога, они отмечены красным цветом." & vbCrLf & vbCrLf & "Удалите такие товары и повторите попытку.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                r = False
                GoTo result
            End If

            ' The combo index is used directly as the stored status code.
            Dim status As Integer = cmo_status.SelectedIndex
            If status = 4 Then
                If checkToStock() = False Then
                    r = False
                    GoTo result
                End If
            End If

            'авторизация пользователя
            Auth_user.doAuth(0, "unknown")
            ' doAuth is called with fixed arguments and its outcome is read afterwards from
            ' authSuccess and authUserId; that user id is written as user_id of a new order.
            If Auth_user.authSuccess = False Then
                Nlogger.Debug("Авторизация не пройдена")
                r = False
                GoTo result
            End If
            Dim userId As Integer = Auth_user.authUserId

            'проверяем не в продаже ли корзина
            If status = 4 And Main.dg_basket.Rows.Count > 0 Then
                ' A status-4 save is refused while Main.dg_basket has any rows, because a
                ' successful save at that status ends in Main.saleFromOrder.
                MessageBox.Show("В корзине есть товары, поэтому нельзя произвести продажу товаров по данному заказу. Сохраните заказ с другим статусом, очистите корзину и попробуйте еще раз.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                r = False
                GoTo result
            End If

            'считываем данные
            Dim setDate As Date = "2001.01.01"
            ' Both dates default to a fixed sentinel that loadOrder recognises as "no actual
            ' date". date_actual is replaced only when chk_actual is ticked, and date_close only
            ' for the two closing statuses.
            Dim closeDate As Date = "2001.01.01"
            If chk_actual.Checked = True Then setDate = date_actual.Value.Date
            If status = 3 Or status = 4 Then closeDate = Now

            ' The order, payment and item writes below all happen between SQLbegin and SQlcommit,
            ' and the Catch calls SQLrollback.
            SQL.SQLbegin()

            ' wasReserved stays 0 for a new order, so stock moves only when the new order is saved
            ' as reserved.
            Dim wasReserved As Integer = 0
            Dim isReserved As Integer = If(chk_reserved.Checked = True, 1, 0)
            Dim isSavePrice As Integer = If(chk_savePrices.Checked = True, 1, 0)

            ' A new order takes the INSERT branch and an existing one the UPDATE branch. In the
            ' UPDATE branch the previous is_reserved is read before the row is overwritten,
            ' because the stock adjustment below depends on the old value.
            If _orderId = -1 Then
                'это новая запись

                'сохраняем запись в БД
                SQL.SQLInsertUpdate("INSERT INTO orders (date_create, date_close, date_actual, status, client_id, user_id, comment, is_deleted, is_reserved, is_save_price) VALUES (" & Funcs.dateSQL(Now) & "," & Funcs.dateSQL(closeDate) & "," & Funcs.dateSQL(setDate) & "," & status & "," & _clientId & "," & userId & ",'" & Funcs.TextSQL(txt_comment.Text) & "', 0, " & isReserved & ", " & isSavePrice & ")", True)

            Else
                'запись редактируется
                wasReserved = SQL.SQLSelect("SELECT is_reserved FROM orders WHERE id=" & _orderId).Tables(0).Rows(0)("is_reserved")

                'сохраняем запись в БД
                SQL.SQLInsertUpdate("UPDATE orders SET date_actual=" & Funcs.dateSQL(setDate) & ", status=" & status & ", comment='" & Funcs.TextSQL(txt_comment.Text) & "',  date_close=" & Funcs.dateSQL(closeDate) & ", client_id='" & _clientId & "', is_reserved=" & isReserved & ", is_save_price=" & isSavePrice & " WHERE id=" & _orderId, True)
            End If

            'определяем id документа
            Dim _fixOrderId As Integer = _orderId
            ' For a new order the id is taken as the highest id in orders, which relies on the row
            ' inserted just above being the latest one.
            If _fixOrderId = -1 Then _fixOrderId = SQL.SQLSelect("SELECT id FROM orders ORDER by id DESC LIMIT 1").Tables(0).Rows(0)(0)

            'сохраняем платежи
            If savePayments(_fixOrderId) = False Then
                ' savePayments already calls SQLrollback when it fails, so this path exits without
                ' a second rollback.
                r = False
                GoTo result
            End If

            ' Hidden rows are written too. A hidden row that came from the order is updated to
            ' count 0 with is_deleted=1, and a hidden row that was never saved is inserted already
            ' marked deleted.
            For Each row As DataGridViewRow In dg_goodsList.Rows 'перебираем позиции в заказе
                Dim isDeleted As Boolean = Not (row.Visible)
                Dim gid As Integer = row.Cells(cGoodId.Index).Value
                Dim gcount As Decimal = If(isDeleted = True, 0, row.Cells(cGoodCount.Index).Value)
                Dim gprice As Decimal = row.Cells(cGoodPrice.Index).Value
                Dim gdiscount As Decimal = row.Cells(cGoodDiscount.Index).Value
                Dim oldCount As Decimal = 0
                Dim newCount As Decimal = If(isDeleted = True, 0, gcount)

                ' cIdFromOrder is filled only for rows loaded from the order, so an empty value
                ' means an item added in this session. For a loaded item, the previous good_count
                ' is read before the update so the reserve logic can use it.
                If IsNothing(row.Cells(cIdFromOrder.Index).Value) Then
                    SQL.SQLInsertUpdate("INSERT INTO order_items (order_id, good_id, good_count, is_deleted, good_price, good_discount) VALUES (" & _fixOrderId & "," & gid & "," & Funcs.SummSQL(gcount) & "," & If(isDeleted, 1, 0) & ", " & Funcs.SummSQL(gprice) & ", " & Funcs.SummSQL(gdiscount) & ")", True)
                    oldCount = 0
                Else
                    oldCount = SQL.SQLSelect("SELECT good_count as count FROM order_items WHERE id=" & CInt(row.Cells(cIdFromOrder.Index).Value)).Tables(0).Rows(0)("count")
                    SQL.SQLInsertUpdate("UPDATE order_items SET good_count=" & Funcs.SummSQL(gcount) & ", good_price=" & Funcs.SummSQL(gprice) & ", good_discount=" & Funcs.SummSQL(gdiscount) & ", is_deleted=" & If(isDeleted, 1, 0) & " WHERE id=" & CInt(row.Cells(cIdFromOrder.Index).Value), True)
                End If

                Debug.WriteLine("Товар: " & gid & " в заказе")
                ' Stock moves only when the order is or was reserved. Example: reserved before and
                ' after, with an old count of 5 and a new count of 3, gives a change of -2 and
                ' AddToGoodStock(+2). A new row (old 0) with a new count of 4 gives -4. A removed
                ' row has a new count of 0, so its whole old count goes back to stock.
                If wasReserved = 0 Then
                    'товар не резерве
                    If isReserved = 0 Then
                        'товар не в резерве, не меняем остаток
                        Debug.WriteLine("0. Не меняем остаток")
                    Else
                        'товар переводится в резерв - уменьшаем остаток
                        Debug.WriteLine("1. Уменьшаем остаток на: " & newCount)
                        ' Turning reservation on takes the full new count off stock, whatever the
                        ' old count was.
                        Funcs.AddToGoodStock(gid, -newCount, Funcs.parentAtionsType.unknown, -1, -1)
                    End If
                Else
                    'товар в резерве
                    If isReserved = 0 Then
                        'товар уходит из резерва - увеличиваем остаток
                        Debug.WriteLine("2. Увеличиваем остаток на " & oldCount)
                        ' Turning reservation off returns the previously stored count, not the
                        ' count now shown in the grid.
                        Funcs.AddToGoodStock(gid, oldCount, Funcs.parentAtionsType.unknown, -1, -1)
                    Else
                        'товарв резерве, просто исправили
                        Dim change As Decimal = newCount - oldCount
                        Debug.WriteLine("3. Уменьшаем остаток на " & change)
                        ' The sign is flipped because a larger count must lower free stock.
                        Funcs.AddToGoodStock(gid, -change, Funcs.parentAtionsType.unknown, -1, -1)
                    End If
                End If
            Next

            SQL.SQlcommit()

            'проверяем, не является ли заказ отложенной продажей
            Dim sale As Boolean = False
            ' This is the same test cmo_status_SelectedIndexChanged uses for the button caption:
            ' status 4 with a positive total visible count makes the order a sale, while status 4
            ' with no goods is only saved.
            Dim count As Decimal = 0
            For Each row As DataGridViewRow In dg_goodsList.Rows
                If row.Visible = True Then
                    count += row.Cells(cGoodCount.Index).Value
                End If
            Next
            If count > 0 And status = 4 Then sale = True

            If sale = True Then
                ' This runs after the commit: the order's stored status is rewritten to index 2
                ' before Main.saleFromOrder receives its id.
                SQL.SQLInsertUpdate("UPDATE orders SET status=2 WHERE id=" & _fixOrderId, True)
                Main.saleFromOrder(_fixOrderId)
            End If

            r = True
        Catch ex As Exception
            ' Any exception in the save rolls back the pending writes before the error is shown.
            SQL.SQLrollback()
            frm_errorMsg.error("Ошибка сохранения заказа от покупателя", ex, True)
            r = False
        End Try

result:
        Return r
    End Function

    Private Function DoFfdPrePaymnetCheck(sum As Decimal, method As Integer, userId As Integer) As Boolean
        Dim payments As New List(Of tellavel.devices.kkm.chequePayment)
        Return True
    End Function

    ''' <summary>
    ''' Only the client is validated here; the goods, stock and authorisation checks are in
    ''' saveOrder.
    ''' </summary>
    Private Function checkData() As Boolean
        Dim r As Boolean

        Try
            'проверяем не выбран ли покупатель
            If _clientId = -1 Then
                ' The tip is anchored to the client link, where a client is picked.
                Funcs.showTip("Не выбран покупатель", "Для сохранения заказа необходимо выбрать покупателя", lbl_client, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom)
                r = False
                GoTo result
            End If

            r = True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при проверке данных по заказу", ex, True)
            r = False
        End Try

result:
        Return r
    End Function

    ''' <summary>
    ''' Loads the order row, client, items and payments for _orderId into the controls. A False
    ''' result makes frm_orderCard_Load close the form.
    ''' </summary>
    Private Function loadOrder() As Boolean
        Dim r As Boolean

        Try
            ' Processes pending window messages before the queries start.
            Application.DoEvents()

            'считываем основные данные
            Dim orderTable As DataRow = SQL.SQLSelect("SELECT o.date_actual as date_actual, o.status as status, o.client_id as client_id, o.comment as comment, o.is_reserved as is_reserved, o.is_save_price as is_save_price FROM orders as o WHERE o.id=" & _orderId).Tables(0).Rows(0)
            ' A NULL date or the sentinel date unticks chk_actual; only the sentinel case also
            ' resets the picker to today.
            If IsDBNull(orderTable("date_actual")) Then
                chk_actual.Checked = False
            Else
                Dim da As Date = orderTable("date_actual")

                If da = #1/1/2001# Then
                    chk_actual.Checked = False
                    date_actual.Value = Now.Date
                Else
                    chk_actual.Checked = True
                    date_actual.Value = da
                End If
            End If

            ' Setting SelectedIndex raises cmo_status_SelectedIndexChanged, which unticks and
            ' disables chk_reserved for index 3 or 4. chk_reserved is then set from the database
            ' further down, so its final state follows the stored flag.
            cmo_status.SelectedIndex = orderTable("status")
            txt_comment.Text = orderTable("comment").ToString
            _clientId = orderTable("client_id")

            'считываем данные о покупателе
            Dim clientTable As DataTable = SQL.SQLSelect("SELECT name as name, phone as phone FROM Clients WHERE id='" & _clientId & "'").Tables(0)
            ' Rows(0) throws if the client row is missing; the Catch then returns False and the
            ' form closes.
            lbl_clientInfo.Text = clientTable.Rows(0)("name").ToString & "(" & clientTable.Rows(0)("phone").ToString & ")"

            'читаем актуален ли заказ в запасе
            Dim isReserved As Integer = orderTable("is_reserved")
            chk_reserved.Checked = (isReserved = 1)

            'Сохраняет ли заказ цены на товары
            Dim getSavePrice As Integer = orderTable("is_save_price")
            chk_savePrices.Checked = (getSavePrice = 1)

            'читаем товары
            Dim orderItems As DataTable = SQL.SQLSelect("SELECT oi.id as id, oi.good_id as good_id, oi.good_count as good_count, oi.good_price as good_price, oi.good_discount as good_discount, ag.goods_type, gc.is_freePrice FROM orders as o, order_items as oi, all_goods as ag, goodsCategories as gc WHERE gc.id=ag.group_id and ag.id=oi.good_id and oi.is_deleted=0 and oi.order_id=o.id and o.id=" & _orderId).Tables(0)
            ' The query joins each item to its good and category and skips items with
            ' is_deleted=1, so lines removed earlier are not reloaded; count and discount come
            ' from the stored item.
            For Each row As DataRow In orderItems.Rows
                Dim gid As Integer = row("good_id")
                Dim gcount As Decimal = row("good_count")
                Dim ioid As Integer = row("id")
                Dim oPrice As Object = row("good_price")
                Dim oDiscount As Decimal = row("good_discount")
                Dim gType As Integer = row("goods_type")
                Dim isFreePrice As Integer = row("is_freePrice")

                Funcs.addFilledRow(dg_goodsList, gid, ioid, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, gcount, oDiscount) 'добавляем строкув грид-заказ

                ' The stored price replaces the row's price only when prices are saved for this
                ' order, the category has a free price or the good is a service, and only when the
                ' stored price is not NULL; otherwise the price already in the row stays.
                If (getSavePrice = 1 Or isFreePrice = 1 Or gType = tellavel.db.goodsAndCategories.goodsTypes.service) And IsDBNull(oPrice) = False Then     'добавляем цену
                    dg_goodsList.Rows(dg_goodsList.Rows.Count - 1).Cells(cGoodPrice.Index).Value = CDec(oPrice)
                End If
            Next


            'читаем журнал платежей
            loadPayments()

            ' Totals are recalculated once both grids are filled.
            reCalcList()

            'проверяем состояние заказа, выкл. редактирование если выполнен или закрыт
            If cmo_status.SelectedIndex = 3 Or cmo_status.SelectedIndex = 4 Then
                ' A closed order (index 3 or 4) becomes read-only: the status combo and the save
                ' button are disabled, so nothing can reach saveOrder.
                cmo_status.Enabled = False
                MessageBox.Show("Выбранный закрыт и доступен только для просмотра. Внесенные изменения НЕ БУДУТ сохранены!", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                cmd_save.Enabled = False
            End If

            r = True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки информации о заказе от покупателя", ex, True)
            r = False
        End Try

        Return r
    End Function

    Private Sub cmd_save_Click(sender As System.Object, e As System.EventArgs) Handles cmd_save.Click
        ' checkData runs first. The form closes only when saveOrder reports success, so a failed
        ' or refused save keeps the user's edits on screen.
        If checkData() = False Then Exit Sub
        If saveOrder() = False Then Exit Sub
        Me.Close()
    End Sub

    Private Sub frm_orderCard_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'задаем дизайн
        Me.BackColor = CyvaZa.design.backColor
        formsDesign.setButtonStyle(cmd_save, cmd_cancel, Nothing, {cmd_add, cmd_edit, cmd_delete, cmd_addPayment, cmd_editPayment, cmd_deletePayment, cmd_discount})

        'переводим форму
        locate.translateForm(Me, Nothing)

        'задаем размер формы
        formsDesign.setFormSize(Me, dg_goodsList, Nothing, "")

        'очищаем интерфейс
        cmo_status.Items.Clear()
        ' Filling the combo and selecting index 0 fires the status handler, which sets the button
        ' caption and the reserve checkbox state.
        cmo_status.Items.AddRange(stats)
        cmo_status.SelectedIndex = 0
        Me.dg_goodsList.Rows.Clear()
        chk_actual.Checked = False
        date_actual.Enabled = False
        ' The client is reset here, before loadOrder reads it back from the order.
        _clientId = -1
        lbl_clientInfo.Text = locate.getStr(locate.strs.выберитеКлиента)
        txt_comment.Clear()

        'выставляем в нужный вид кнопку добавления/сохранения
        If _orderId = -1 Then
            cmd_save.Text = locate.getStr(locate.strs.добавить)
        Else
            cmd_save.Text = locate.getStr(locate.strs.сохранить)

            'параметры редактирования заказа
            If loadOrder() = False Then
                ' A failed load closes the form instead of leaving a half-filled order on screen.
                Me.Close()
            End If
        End If
    End Sub

    Private Sub chk_actual_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_actual.CheckedChanged
        ' The date picker can be used only while chk_actual is ticked; saveOrder also ignores the
        ' picker's value otherwise.
        date_actual.Enabled = chk_actual.Checked
    End Sub

    Private Sub lbl_client_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_client.LinkClicked
        ' A -1 result clears _clientId even if a client was chosen before.
        Dim clientId As Integer = frm_clentsSearch.getClientId()
        _clientId = clientId

        If clientId = -1 Then
            'не выбрали пользователя
            lbl_clientInfo.Text = locate.getStr(locate.strs.выберитеКлиента)
        Else
            'выбрали пользователя
            Dim client As tellavel.db.clientsAndGroups.client = tellavel.db.clientsAndGroups.client.getClientById(clientId)

            'выводим номер телефона если он есть, либо данные из карты
            lbl_clientInfo.Text = client.name & " (" & client.phone & ")"
        End If
    End Sub

    Private Sub cmd_cancel_Click(sender As System.Object, e As System.EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub

    Private Sub cmd_add_Click(sender As System.Object, e As System.EventArgs) Handles cmd_add.Click
        frm_goodsSearch._showMe(dg_goodsList, "", True, False, True, False, False, True, cGoodCount.Index, {5, 7})
    End Sub

    ''' <summary>
    ''' Recomputes line sums and totals from visible rows only, so hidden (removed) rows and bundle
    ''' parent rows drop out of every figure.
    ''' </summary>
    Private Sub reCalcList()
        Try
            Dim totalCount As Decimal = 0
            Dim totalPoss As Integer = 0
            Dim totalSumm As Decimal = 0
            For Each row As DataGridViewRow In dg_goodsList.Rows
                If row.Visible = True Then
                    Dim price As Decimal = row.Cells(cGoodPrice.Index).Value
                    Dim count As Decimal = row.Cells(cGoodCount.Index).Value
                    Dim discount As Decimal = row.Cells(cGoodDiscount.Index).Value
                    ' The discount is a percentage. The gross amount and the discount are each
                    ' rounded to 2 places away from zero. Example: price 12.50, count 3 and
                    ' discount 10 give 37.50 minus 3.75, so the row sum is 33.75.
                    Dim discountSumm As Decimal = Math.Round(price * count * discount / 100, 2, MidpointRounding.AwayFromZero)
                    Dim rowSumm As Decimal = Math.Round(price * count, 2, MidpointRounding.AwayFromZero) - discountSumm

                    row.Cells(cGoodSumm.Index).Value = rowSumm

                    totalPoss += 1
                    totalCount += count
                    totalSumm += rowSumm
                End If
            Next

            ' The totals show both the number of visible positions and the summed quantity.
            lbl_names.Text = totalPoss.ToString("# ##0")
            lbl_goods.Text = totalCount.ToString("# ##0.###")
            lbl_summ.Text = totalSumm.ToString("N2")

            'ведем расчет журнала
            Dim pTotalPoss As Integer = 0
            Dim pTotalSumm As Decimal = 0
            ' Payment totals count visible rows only, which matches what savePayments keeps.
            For Each row As DataGridViewRow In dg_payments.Rows
                If row.Visible = True Then
                    pTotalPoss += 1
                    pTotalSumm += row.Cells(cPaymentSumm.Index).Value
                End If
            Next
            lbl_totalPayments.Text = pTotalPoss.ToString("N0")
            lbl_paymentsSumm.Text = pTotalSumm.ToString("N2")

        Catch ex As Exception
            frm_errorMsg.error("Ошибка пересчета заказа от покупателя", ex, True)
        End Try
    End Sub

    Private Sub dg_goodsList_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dg_goodsList.RowsAdded
        Try
            ' The handler reads the last row rather than e.RowIndex, so it assumes rows are always
            ' appended at the end of the grid.
            Dim ri As Integer = dg_goodsList.Rows.Count - 1
            Dim row As DataGridViewRow = dg_goodsList.Rows(ri)

            'Новая строка добавляется ПРЯМО-ТАКИ внутри грида
            'Обходимся без сторонних форм и немодальности окон :-)

            'получаем основные данные о товаре
            Dim gid As Integer = row.Cells(cGoodId.Index).Value
            ' The Rows(0) reads below assume the good exists in goods, goodsCategories and
            ' all_goods; if it does not, the exception is reported by the Catch.
            Dim gi As DataTable = SQL.SQLSelect("Select g.name As name, g.barcode As barcode, gc.name As g_name, g.price As price, g.set_status As set_status, gc.digits As digits, ag.stock As stock, g.is_deleted as is_deleted, gc.goods_type as goods_type, g.ext1 as ext1, g.ext2 as ext2, g.ext3 as ext3, g.ext4 as ext4, g.ext5 as ext5 FROM goods As g, goodsCategories As gc, all_goods As ag WHERE ag.id= g.id And g.group_id = GC.id And g.id = " & gid).Tables(0)

            'вывод отладки
            Debug.WriteLine("row count" & gi.Rows.Count & " goodID:  " & gid)

            'запоминаем основные данные
            Dim setStatus As Integer = gi.Rows(0)("set_status")
            ' An assortment good is hidden and a notification is shown, but the code below still
            ' fills its cells.
            If setStatus = tellavel.db.goodsAndCategories.goodsSetStatuses.Assortiment Then
                'товары с модификаторами в заказ не добавляются
                dg_goodsList.Rows(ri).Visible = False
                Funcs.showNotification("Недоступно", "Добавление в заказ товаров с модификаторами сейчас недоступно", 10, False)
            End If
            Dim name As String = gi.Rows(0)("name").ToString
            Dim price As Decimal = gi.Rows(0)("price")
            Dim digits As Integer = gi.Rows(0)("digits")
            Dim barcode As String = gi.Rows(0)("barcode")
            Dim [group] As String = gi.Rows(0)("g_name").ToString
            Dim stock As Decimal = gi.Rows(0)("stock")
            Dim gType As Integer = gi.Rows(0)("goods_type")
            Dim isDelMark As Integer = gi.Rows(0)("is_deleted")

            ' The ext1 to ext5 values go into a dictionary keyed 1 to 5; ToString turns a NULL
            ' into an empty string.
            Dim exts As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String)
            For i As Integer = 1 To 5
                exts.Add(i, gi.Rows(0)("ext" & i).ToString)
            Next

            'заполняем основные данные
            With row
                ' A bundle row is hidden and replaced by one row per active component. Each added
                ' row fires this handler again and is filled as an ordinary good.
                If setStatus = tellavel.db.goodsAndCategories.goodsSetStatuses.Bundle Then
                    'составной товар - заменяем его строками входящих в набор товаров
                    Dim setCount As Decimal = .Cells(cGoodCount.Index).Value
                    .Visible = False
                    Dim setItems As DataTable = SQL.SQLSelect("SELECT good_id, count, discount FROM good_sets WHERE parent_id=" & gid & " and is_deleted = 0").Tables(0)
                    For Each setItem As DataRow In setItems.Rows
                        Dim itemId As Integer = setItem(0)
                        ' The component count is multiplied by the bundle count, or by 1 when that
                        ' count is 0 or empty. Example: 2 per bundle with a bundle count of 3
                        ' gives 6.
                        Dim itemCount As Decimal = CDec(setItem(1)) * If(setCount <> 0, setCount, 1D)
                        Dim itemDiscount As Decimal = setItem(2)
                        Funcs.addFilledRow(dg_goodsList, itemId, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, itemCount, itemDiscount)
                        Debug.WriteLine("discount: " & itemDiscount)
                        Debug.WriteLine("dis:" & dg_goodsList.Rows(dg_goodsList.RowCount - 1).Cells(cGoodDiscount.Index).Value)
                    Next
                Else
                    'для обычных товаров
                    .Cells(cGoodName.Index).Value = name
                    .Cells(cGoodPrice.Index).Value = price
                    .Cells(cGoodBarcode.Index).Value = barcode
                    .Cells(cGoodCategory.Index).Value = [group]
                    .Cells(cDigits.Index).Value = digits
                    .Cells(cGoodType.Index).Value = gType
                    .Cells(cGoodExt1.Index).Value = exts(1)
                    .Cells(cGoodExt2.Index).Value = exts(2)
                    .Cells(cGoodExt3.Index).Value = exts(3)
                    .Cells(cGoodExt4.Index).Value = exts(4)
                    .Cells(cGoodExt5.Index).Value = exts(5)

                    ' An empty discount cell becomes 0, so reCalcList always gets a number for the
                    ' discount.
                    If .Cells(cGoodDiscount.Index).Value Is Nothing Then .Cells(cGoodDiscount.Index).Value = 0 'затычка для галки по-умолчанию

                    ' Only a row with no count and no order item id is treated as a fresh manual
                    ' add. It is selected and given a count of 1, and when requestCountInReserv is
                    ' on, editItem opens; a False result from editItem hides the row.
                    If IsNothing(.Cells(cGoodCount.Index).Value) Then
                        If IsNothing(.Cells(cIdFromOrder.Index).Value) Then
                            dg_goodsList.ClearSelection()
                            ' The row is selected because editItem works on the single selected
                            ' row.
                            .Selected = True

                            If .Cells(cGoodCount.Index).Value Is Nothing Then .Cells(cGoodCount.Index).Value = 1
                            If CyvaZa.ext.requestCountInReserv = True Then If editItem() = False Then row.Visible = False  'затычка, т.к. строка добавляется сразу в грид
                        End If

                    End If

                    .Cells(cGoodCount.Index).Style.Format = Funcs.countFormat(digits)
                    .Cells(cGoodStock.Index).Value = stock
                    .Cells(cGoodStock.Index).Style.Format = Funcs.countFormat(digits)
                    ' The sum starts at the unit price and is replaced by reCalcList right after.
                    .Cells(cGoodSumm.Index).Value = price

                    'проверяем, не удаленный ли товар
                    If isDelMark = 1 Then
                        'удаленный товар
                        'помечаем ячейки
                        For Each cell As DataGridViewCell In row.Cells
                            cell.Style.BackColor = Color.Red
                            cell.ToolTipText = "Товар был удален из каталога"
                        Next
                    End If
                End If
            End With

            reCalcList()

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при добавлении строки в заказ от покупателя", ex, True)
        End Try
    End Sub

    Private Sub cmd_delete_Click(sender As System.Object, e As System.EventArgs) Handles cmd_delete.Click
        ' Removal only hides rows. saveOrder writes hidden rows with is_deleted=1, and nothing
        ' reaches the database until the order is saved.
        If dg_goodsList.SelectedRows.Count = 0 Then
            MessageBox.Show("Необходимо выбрать один или несколько товаров для удаления", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim needDelete As Boolean
        If MessageBox.Show("Уверены, что хотите удалить выбранные товары из списка?", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            needDelete = True
        Else
            needDelete = False
        End If

        If needDelete = True Then
            For Each row As DataGridViewRow In dg_goodsList.SelectedRows
                ' Rows are deselected because editItem and the next delete act on SelectedRows.
                row.Visible = False
                row.Selected = False
            Next
        End If

        reCalcList()
    End Sub

    ''' <summary>
    ''' Looks up the free-price flag of the selected good's category and passes the flag and its
    ''' negation to count._setCount. Callers treat a False result as no change.
    ''' </summary>
    Private Function editItem() As Boolean
        'выбираем категорию данного товара
        Dim isFreePrice As Boolean = False
        ' With zero or several rows selected, isFreePrice stays False.
        If dg_goodsList.SelectedRows.Count = 1 Then
            Dim gid As Integer = dg_goodsList.SelectedRows(0).Cells(cGoodId.Index).Value
            Dim tgid As DataSet = SQL.SQLSelect("SELECT gc.is_freePrice FROM goods as g, goodscategories as gc WHERE g.group_id=gc.id and g.id = " & gid)
            ' A Nothing result is only logged, leaving isFreePrice False.
            If IsNothing(tgid) Then
                Nlogger.Error("Не удалось получить значение опции ""свободная цена"" для категории, т.к. получены пустые данные")
            Else
                isFreePrice = (CInt(tgid.Tables(0).Rows(0).Item(0)) = 1)
            End If
        End If

        'изменяем параметры товара
        Return My.Forms.count._setCount(dg_goodsList, cGoodName.Index, cGoodCount.Index, cGoodPrice.Index, cDigits.Index, cGoodType.Index, "", "", isFreePrice, "", False, -1, Not isFreePrice, True)
    End Function

    Private Sub cmd_edit_Click(sender As System.Object, e As System.EventArgs) Handles cmd_edit.Click
        ' Totals are recalculated only when the count dialog reports a change.
        If editItem() = True Then
            reCalcList()
        End If
    End Sub

    Private Sub cmo_status_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmo_status.SelectedIndexChanged
        'проверяем чтобы при выплнении заказ НЕ БЫЛ В РЕЗЕРВЕ !!!! ОПАСНО !!!!!
        If cmo_status.SelectedIndex = 3 Or cmo_status.SelectedIndex = 4 Then
            ' Closing statuses force the reserve flag off and lock it, showing the tip only when
            ' it was ticked. saveOrder then sees isReserved as 0 and, for an order that was
            ' reserved, returns the stored counts to stock.
            If chk_reserved.Checked = True Then Funcs.showTip("Резервирование отменено", "При закрытии заказа товары будут сняты с резерва.", chk_reserved, ToolTipIcon.Info, False, Funcs.TipPosition.bottom)
            chk_reserved.Checked = False
            chk_reserved.Enabled = False
        Else
            ' The checkbox is re-enabled here only for a new order, so leaving a closing status on
            ' an existing order does not unlock it.
            If _orderId = -1 Then chk_reserved.Enabled = True
        End If

        'проверяем, не является ли заказ отложенной продажей
        Dim count As Decimal = 0
        For Each row As DataGridViewRow In dg_goodsList.Rows
            If row.Visible = True Then
                count += row.Cells(cGoodCount.Index).Value
            End If
        Next
        ' The caption follows the same rule as the sale test in saveOrder.
        If cmo_status.SelectedIndex = 4 And count > 0 Then
            cmd_save.Text = "В продажу"
        Else
            If _orderId = -1 Then
                cmd_save.Text = locate.getStr(locate.strs.добавить)
            Else
                cmd_save.Text = locate.getStr(locate.strs.сохранить)
            End If
        End If
    End Sub

    Private Sub chk_reserved_MouseHover(sender As Object, e As System.EventArgs) Handles chk_reserved.MouseHover
    End Sub

    Private Sub cmd_addPayment_Click(sender As System.Object, e As System.EventArgs) Handles cmd_addPayment.Click
        ' A new payment is recognised by the grid having grown while the dialog was open; only
        ' then is the last row read.
        Dim openCount As Integer = dg_payments.RowCount
        frm_orderPayment._show(dg_payments, True, {"Наличные", "Карта", "Безнал"}, cPaymentSumm.Index, cPaymentMethod.Index, cPaymentComment.Index)
        If CyvaZa.devices.receiptPrinter.isOnlineKkm = True Then
            If openCount < dg_payments.RowCount Then
                Dim row As DataGridViewRow = dg_payments.Rows(dg_payments.RowCount - 1)
                Dim summ As Decimal = row.Cells(cPaymentSumm.Index).Value
                ' The method number is kept in the cell's Tag, while the cell value holds its
                ' label.
                Dim method As Integer = row.Cells(cPaymentMethod.Index).Tag
                DoFfdPrePaymnetCheck(summ, method, -1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes every payment row for orderId and keeps CyvaZa.main.moneyInBox(-1) in step with
    ''' changes to cash payments (method 0). It runs inside saveOrder's SQLbegin/SQlcommit span and
    ''' calls SQLrollback itself on error.
    ''' </summary>
    Private Function savePayments(orderId As Integer) As Boolean
        Dim r As Boolean

        Try
            For Each row As DataGridViewRow In dg_payments.Rows
                Dim pid As Integer = row.Cells(cPaymentId.Index).Value
                Dim paydate As Date = row.Cells(cPaymentDataTime.Index).Value
                Dim paysumm As Decimal = row.Cells(cPaymentSumm.Index).Value
                Dim paymethod As Integer = row.Cells(cPaymentMethod.Index).Tag
                Dim paycomment As String = row.Cells(cPaymentComment.Index).Value
                Dim payuser As Integer = row.Cells(cPaymentUser.Index).Tag

                ' An id of -1 marks a payment not yet stored. A new visible cash payment adds its
                ' sum to the box only when the sum is positive, and a new hidden payment is
                ' dropped without any write.
                If pid = -1 Then
                    'новая платежка
                    If row.Visible = True Then
                        'не удаленная платежка
                        SQL.SQLInsertUpdate("INSERT INTO order_payments (date_time, order_id, summ, pay_method, comment, user_id, is_deleted) VALUES (" & Funcs.dateSQL(paydate) & ", " & orderId & ", " & Funcs.SummSQL(paysumm) & ", " & paymethod & ", '" & Funcs.TextSQL(paycomment) & "', " & payuser & ", 0)", True)

                        'меняем деньги в кассе по наличным
                        If paymethod = 0 And paysumm > 0 Then CyvaZa.main.moneyInBox(-1) = CyvaZa.main.moneyInBox(-1) + paysumm
                    Else
                        'удаленная новая платежка - можно ничего не делать
                    End If
                Else
                    'платежка существует
                    Dim oldTable As DataRow = SQL.SQLSelect("SELECT summ, pay_method FROM order_payments WHERE id=" & pid).Tables(0).Rows(0)
                    ' The stored method and sum are read before the update, because the cash-box
                    ' correction works from the old values.
                    Dim oldPayMethod As Integer = oldTable("pay_method")
                    Dim oldSumm As Decimal = oldTable("summ")

                    If row.Visible = True Then
                        'существующая платежка не на удаление
                        SQL.SQLInsertUpdate("UPDATE order_payments SET summ=" & Funcs.SummSQL(paysumm) & ", pay_method=" & paymethod & ", comment='" & Funcs.TextSQL(paycomment) & "' WHERE id=" & pid, True)

                        'если способ был наличными
                        If oldPayMethod = 0 Then
                            ' Example: cash 100 edited to cash 150 adds 50; cash 100 changed to
                            ' card subtracts 100; card 80 changed to cash adds 80; card changed to
                            ' another non-cash method leaves the box unchanged.
                            If paymethod = 0 Then
                                'остался наличными - меняем сумму в кассе на разницу
                                CyvaZa.main.moneyInBox(-1) = CyvaZa.main.moneyInBox(-1) + (paysumm - oldSumm)
                            Else
                                'поменяли на безнал - деньги были обналичены, поэтому отнимаем из кассы
                                CyvaZa.main.moneyInBox(-1) = CyvaZa.main.moneyInBox(-1) - oldSumm
                            End If
                        Else
                            If paymethod = 0 Then
                                'было не наличкой - стало нал - добавляем это сумму в кассу
                                CyvaZa.main.moneyInBox(-1) = CyvaZa.main.moneyInBox(-1) + paysumm
                            Else
                                'было не наличкой, стало НЕналичка - ничего с сумой в кассе не делаем
                            End If
                        End If
                    Else
                        'существующий платеж оказался удалённым - помечаем в бд как удаленный
                        SQL.SQLInsertUpdate("UPDATE order_payments SET is_deleted=1 WHERE id=" & pid, True)

                        'если платеж был наличными - отнимаем из кассы сумму
                        If oldPayMethod = 0 Then
                            ' Deleting a stored cash payment takes its old sum back out of the
                            ' box; deleting a non-cash payment only flags the row.
                            CyvaZa.main.moneyInBox(-1) = CyvaZa.main.moneyInBox(-1) - oldSumm
                        End If
                    End If
                End If
            Next

            r = True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка сохранения списка платежей по заказу", ex, True)
            SQL.SQLrollback()
            r = False
        End Try

        Return r
    End Function

    Private Function loadPayments() As Boolean
        Dim r As Boolean

        Try
            ' The grid is cleared first so that a reload does not duplicate rows.
            dg_payments.Rows.Clear()

            'читаем журнал платежей
            Dim payments As DataTable = SQL.SQLSelect("SELECT id, date_time, summ, pay_method, comment, user_id FROM order_payments WHERE is_deleted=0 and order_id=" & _orderId).Tables(0)
            ' Only non-deleted payments of this order are loaded, so flagged rows never come back
            ' into the grid.
            For Each payment As DataRow In payments.Rows
                Dim pid As Integer = payment("id")
                Dim pDate As Date = payment("date_time")
                Dim pSumm As Decimal = payment("summ")
                Dim pMethod As Integer = payment("pay_method")
                Dim pComment As String = payment("comment")
                Dim pUser As Integer = payment("user_id")

                'расшифровываем способ оплаты
                Dim pays As String = String.Empty
                ' Codes other than 0, 1 and 2 leave the label empty; the code itself is stored in
                ' Tag, where savePayments reads it.
                Select Case pMethod
                    Case 0 : pays = "Наличные"
                    Case 1 : pays = "Карта"
                    Case 2 : pays = "Безнал"
                End Select

                'вставляем строку в грид-платежи
                dg_payments.Rows.Add(pid, pDate, pSumm, pays, pComment, "-")

                'вставляем в способ оплаты сам номер способа
                dg_payments.Rows(dg_payments.RowCount - 1).Cells(cPaymentMethod.Index).Tag = pMethod
            Next

            r = True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке платежей по заказу", ex, True)
            r = False
        End Try

        Return r
    End Function

    Private Sub cmd_editPayment_Click(sender As System.Object, e As System.EventArgs) Handles cmd_editPayment.Click
        ' Edits a payment in the grid only; the change is written when the order is saved, and
        ' totals refresh when the tab changes.
        frm_orderPayment._show(dg_payments, False, {"Наличные", "Карта", "Безнал"}, cPaymentSumm.Index, cPaymentMethod.Index, cPaymentComment.Index)
    End Sub

    Private Sub cmd_deletePayment_Click(sender As System.Object, e As System.EventArgs) Handles cmd_deletePayment.Click
        Dim selCount As Integer = dg_payments.SelectedRows.Count
        If selCount = 0 Then
            MessageBox.Show("Необходимо выбрать хотя бы одну запись", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' As with goods, payments are only hidden here; savePayments flags stored ones as deleted
        ' and skips unsaved ones.
        If MessageBox.Show("Уверены, что хотите удалить " & selCount & " записей о платежах?", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            For Each row As DataGridViewRow In dg_payments.SelectedRows
                row.Visible = False
            Next

            dg_payments.ClearSelection()
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Switching tabs is what refreshes the payment totals after an add, edit or delete, since
        ' those handlers do not call reCalcList.
        reCalcList()
    End Sub

    Private Sub cmd_discount_Click(sender As System.Object, e As System.EventArgs) Handles cmd_discount.Click
        ' The discount dialog edits the discount cells, and reCalcList then refreshes the row sums
        ' and totals.
        frm_goodDiscount._setDiscount(dg_goodsList, cGoodName.Index, cGoodPrice.Index, cGoodDiscount.Index, cGoodCount.Index)
        reCalcList()
    End Sub

    Private Sub frm_orderCard_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'сохраняем размер формы
        formsDesign.saveFormSize(Me, dg_goodsList, Nothing, "")
    End Sub

    Private Sub dg_goodsList_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dg_goodsList.ColumnHeaderMouseClick
        myDesign.DGViews.createDGCollumnsMenu(sender, e, dg_goodsList, Me, {cGoodBarcode, cGoodCategory, cGoodStock}, "")
    End Sub
End Class
End Namespace
