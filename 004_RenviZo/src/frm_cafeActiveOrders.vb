Namespace RenviZo
''' <summary>
''' Open (not closed) cafe orders. "Открыть" loads the chosen order into the cafe window (the
''' default instance of Sens_main, which opens this list from cmd_add_to_old_Click) so it can be
''' added to, saved again and paid; merge and split are done by frm_connect and frm_disconnect.
''' </summary>
Public Class frm_cafeActiveOrders

    ''' <summary>
    ''' Items of every open order, read together with the list. An order is loaded from here, so
    ''' no query needs its number.
    ''' </summary>
    Private _items As DataTable

    Private Sub frm_cafeActiveOrders_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            locate.translateForm(Me, Nothing)
            cmd_connect.Text = locate.getStr(locate.strs.объединитьЗаказы)
            cmd_disconnect.Text = locate.getStr(locate.strs.разделитьЗаказ)

            Me.BackColor = CyvaZa.design.backColor
            formsDesign.setButtonStyle(cmd_open, cmd_cancel, New Button() {cmd_connect, cmd_disconnect}, Nothing)
            formsDesign.setFormSize(Me, dg_orders, Nothing, "")
            dg_orders.Font = New System.Drawing.Font("Microsoft Sans Serif", CyvaZa.design.fontSize)

            ' frm_connect and frm_disconnect write to this computer's database, which a client
            ' workstation does not use, so merge and split are offered on the server only.
            Dim isClient As Boolean = CyvaZa.netWork.state = CyvaZa.netWorkState.client
            cmd_connect.Visible = Not isClient
            cmd_disconnect.Visible = Not isClient
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки формы активных заказов", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' The list is read again every time the window is shown, because the default instance is
    ''' reused.
    ''' </summary>
    Private Sub frm_cafeActiveOrders_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then loadOrders()
    End Sub

    Private Sub frm_cafeActiveOrders_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        formsDesign.saveFormSize(Me, dg_orders, Nothing, "")
    End Sub

    Private Sub loadOrders()
        Try
            dg_orders.Rows.Clear()
            ' As in frm_connect, an order is listed with the goods it has; each line adds count ×
            ' (100 − discount)/100 × price.
            Dim ds As DataSet = SQL.SQLSelect("SELECT co.id as id, co.date_time_in as date_time, co.[table] as [table], IFNULL(co.peoples, 0) as peoples, IFNULL(co.client_id, -1) as client_id, IFNULL(co.comm, '') as comm, " &
                                              "TOTAL(coi.good_count*(100.0-coi.discount)/100.0*coi.good_price) as summ " &
                                              "FROM cafe_orders as co, cafe_order_items as coi, all_goods as g WHERE coi.good_id=g.id and co.id=coi.order_id and co.close=0 GROUP by co.id ORDER by co.id")
            Dim dsItems As DataSet = SQL.SQLSelect("SELECT coi.order_id as order_id, coi.good_id as good_id, g.name as name, IFNULL(coi.good_price, g.price) as price, coi.good_count as count, IFNULL(coi.discount, 0) as discount, " &
                                                   "g.goods_type as goods_type, g.digits as digits, IFNULL(coi.comment, '') as comment " &
                                                   "FROM cafe_orders as co, cafe_order_items as coi, all_goods as g WHERE coi.good_id=g.id and co.id=coi.order_id and co.close=0 ORDER by coi.id")
            ' Nothing means the database or the server did not answer; SQL has logged it.
            If IsNothing(ds) OrElse IsNothing(dsItems) Then
                MessageBox.Show("Не удалось загрузить список активных заказов.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            _items = dsItems.Tables(0)

            For Each r As DataRow In ds.Tables(0).Rows
                Dim id As Integer = CInt(r.Item("id"))
                Dim dateTime As Object = DBNull.Value
                If Not IsDBNull(r.Item("date_time")) Then dateTime = CDate(r.Item("date_time"))
                Dim row As Integer = dg_orders.Rows.Add(id, dateTime, CInt(r.Item("table")), CInt(r.Item("peoples")), CDec(r.Item("summ")), r.Item("comm").ToString)
                ' The client is kept with the row; loading the order needs it, the list does not
                ' show it.
                dg_orders.Rows(row).Tag = CInt(r.Item("client_id"))
            Next
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке списка активных заказов", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Number of the highlighted order, or -1 (with a message) when none is.
    ''' </summary>
    Private Function selectedOrderId() As Integer
        If dg_orders.SelectedRows.Count <> 1 Then
            MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End If
        Return CInt(dg_orders.SelectedRows(0).Cells(cOrderId.Index).Value)
    End Function

    ''' <summary>
    ''' Puts the order into the cafe window's basket as it was saved: the saved price of each line
    ''' stays (price tag "true", as Main.saleFromOrder does for orders), the discount is the floor
    ''' that Order_recalc may raise. The order is marked as not new, so the next save rewrites it and
    ''' the kitchen gets only what was added.
    ''' </summary>
    Public Function openOrder(orderId As Integer) As Boolean
        Try
            Dim orderRow As DataGridViewRow = Nothing
            For Each r As DataGridViewRow In dg_orders.Rows
                If CInt(r.Cells(cOrderId.Index).Value) = orderId Then orderRow = r
            Next
            If IsNothing(orderRow) OrElse IsNothing(_items) Then Return False

            PublicSub.Nlogger.Debug("Открываю заказ кафе " & orderId)
            With Sens_main
                .txt_nal.Text = "0"
                .dg_basket.Rows.Clear()
                For Each item As DataRow In _items.Rows
                    If CInt(item("order_id")) <> orderId Then Continue For
                    Dim n As Integer = .dg_basket.Rows.Add(New Object() {CInt(item("good_id")), item("name").ToString, CDec(item("price")), CDec(item("count")), CDec(item("discount")), 0, CInt(item("goods_type")), CInt(item("digits")), item("comment").ToString})
                    .dg_basket.Rows(n).Cells(.cGoodPrice.Index).Tag = "true"
                Next
                .lbl_order.Text = orderId.ToString
                .lbl_table.Text = orderRow.Cells(cTable.Index).Value.ToString
                .lbl_peoples.Text = orderRow.Cells(cPeoples.Index).Value.ToString
                ._clientId = CInt(orderRow.Tag)
                ._isNewOrder = False
                .loadClientInfo()
                .Order_recalc(False, False)
            End With
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке заказа кафе", ex, True)
            Return False
        End Try
    End Function

    Private Sub cmd_open_Click(sender As Object, e As EventArgs) Handles cmd_open.Click
        Dim orderId As Integer = selectedOrderId()
        If orderId = -1 Then Exit Sub
        If openOrder(orderId) Then Me.Close()
    End Sub

    Private Sub dg_orders_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_orders.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        cmd_open_Click(sender, e)
    End Sub

    Private Sub cmd_connect_Click(sender As Object, e As EventArgs) Handles cmd_connect.Click
        Dim f As New frm_connect
        f.ShowDialog()
        loadOrders()
    End Sub

    Private Sub cmd_disconnect_Click(sender As Object, e As EventArgs) Handles cmd_disconnect.Click
        Dim orderId As Integer = selectedOrderId()
        If orderId = -1 Then Exit Sub
        ' disconnect loads the order and shows the split window itself.
        Dim f As New frm_disconnect
        f.disconnect(orderId)
        loadOrders()
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub

End Class
End Namespace
