' Splits one cafe order into two new orders. disconnect loads the source order's table number and
' its items into the first grid, then shows the form modally. The user checks rows and moves them
' between the two grids with a pair of buttons, optionally moving only part of a quantity, and
' OrdersSummReCalc refreshes the line sums and totals after each change. Saving creates two orders
' with consecutive ids on the same table, copies each grid's items into one of them, and closes
' the source order, all in one transaction. old_order and old_table are set by disconnect and read
' by the save handler, so disconnect must run first.
Namespace RenviZo
Public Class frm_disconnect
    ''' <summary>
    ''' Id of the order being split; the save handler marks this order closed.
    ''' </summary>
    Dim old_order As Integer
    ''' <summary>
    ''' Table number of the source order, written into both new orders.
    ''' </summary>
    Dim old_table As Integer
    Public Sub disconnect(ByVal orderNum As Integer)
        Try
            ' Both grids are cleared so that rows from a previous split are not carried over when
            ' the form instance is reused.
            dg_list1.Rows.Clear()
            dg_list2.Rows.Clear()

            Dim dt As DataTable = SQL.SQLSelect("SELECT [table] FROM cafe_orders WHERE id=" & orderNum).Tables(0)
            old_order = orderNum
            ' If the order id does not exist, Rows(0) throws, the catch reports the error, and the
            ' form is never shown.
            old_table = dt.Rows(0).Item(0)

            ' The join with all_goods supplies the name and the digits value, which sets how many
            ' decimals the count shows. Ordering by coi.Id keeps the items in their original entry
            ' order.
            Dim query As String = "SELECT coi.Good_id as good_id, g.name as good_name, coi.good_price as good_price, coi.Good_count as good_count, coi.Discount as good_discount, g.digits as digits FROM cafe_order_items as coi, all_goods as g WHERE coi.good_id = g.id and coi.Order_id=" & orderNum & " order by coi.Id"
            Dim ds As DataSet = SQL.SQLSelect(query)

            For Each row As DataRow In ds.Tables(0).Rows
                Dim Good_id As Integer = row.Item("good_id")
                Dim Good_name As String = row.Item("good_name")
                Dim Good_price As Decimal = row.Item("good_price")
                Dim Good_count As Decimal = row.Item("good_count")
                Dim Good_discount As Decimal = row.Item("good_discount")
                Dim Digits As Integer = row.Item("digits")
                ' Cells in grid column order: id, unchecked flag, name, price, count, discount,
                ' two zero cells (OrdersSummReCalc overwrites one of them with the line sum),
                ' digits.
                dg_list1.Rows.Add(New Object() {Good_id, False, Good_name, Good_price, Good_count, Good_discount, 0, 0, Digits})
            Next
            OrdersSummReCalc()

            ' ShowDialog blocks until the user saves or cancels; the Load handler runs at this
            ' point.
            Me.ShowDialog()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки заказа для разделения", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Both grids share the same column objects, so each index is valid for either grid.
    ''' </summary>
    Private Sub OrdersSummReCalc()
        Try
            Dim sumOrder1 As Decimal = 0
            Dim sumOrder2 As Decimal = 0

            For Each row As DataGridViewRow In dg_list1.Rows
                Dim Price As Decimal = row.Cells(cGoodPrice.Index).Value
                Dim Discount As Decimal = row.Cells(cGoodDiscount.Index).Value
                Dim Count As Decimal = row.Cells(cGoodCount.Index).Value
                Dim Digits As Integer = row.Cells(cDigits.Index).Value
                ' The count format follows the good's digits, e.g. digits 3 shows 1.500 and digits
                ' 0 shows whole units.
                row.Cells(cGoodCount.Index).Style.Format = "N" & Digits
                ' Example: count 2, price 150, discount 10 gives 2 × 150 × 90 / 100 = 270.
                Dim Summ As Decimal = (Count * Price * (100 - Discount)) / 100
                row.Cells(cGoodSumm.Index).Value = Summ

                sumOrder1 += Summ
            Next

            For Each row As DataGridViewRow In dg_list2.Rows
                Dim Price As Decimal = row.Cells(cGoodPrice.Index).Value
                Dim Discount As Decimal = row.Cells(cGoodDiscount.Index).Value
                Dim Count As Decimal = row.Cells(cGoodCount.Index).Value
                Dim Digits As Integer = row.Cells(cDigits.Index).Value
                row.Cells(cGoodCount.Index).Style.Format = "N" & Digits
                Dim Summ As Decimal = (Count * Price * (100 - Discount)) / 100
                row.Cells(cGoodSumm.Index).Value = Summ

                sumOrder2 += Summ
            Next
            ' Totals are always shown with two decimals, whatever the item digits are.
            lbl_OrderSumm1.Text = sumOrder1.ToString("N2")
            lbl_OrderSumm2.Text = sumOrder2.ToString("N2")
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при пересчете сумм заказов", ex, True)
        End Try
    End Sub


    ''' <summary>
    ''' One handler serves both buttons, and the button name picks the direction; any other sender
    ''' exits without changes.
    ''' </summary>
    Private Sub cmd_to2_Click(sender As System.Object, e As System.EventArgs) Handles cmd_to2.Click, cmd_to1.Click
        Try
            Dim fromDG, toDG As DataGridView
            Dim btn As Button = sender
            Select Case btn.Name.ToString()
                Case "cmd_to2"
                    fromDG = dg_list1
                    toDG = dg_list2
                Case "cmd_to1"
                    fromDG = dg_list2
                    toDG = dg_list1
                Case Else
                    Exit Sub
            End Select

' Removing or adding rows invalidates the For Each enumerator, so after each checked row is
' handled the scan restarts from the top. It ends when no checked row is left, because every
' handled row is either removed or unchecked, and moved rows arrive unchecked.
again:
            For Each row As DataGridViewRow In fromDG.Rows
                Dim Chk As Boolean = row.Cells(cChk.Index).Value
                If Chk = True Then
                    Dim goodId As Integer = row.Cells(cGoodId.Index).Value
                    Dim Good_name As String = row.Cells(cGoodName.Index).Value
                    Dim Good_price As Decimal = row.Cells(cGoodPrice.Index).Value
                    Dim Good_count As Decimal = row.Cells(cGoodCount.Index).Value
                    Dim Good_discount As Decimal = row.Cells(cGoodDiscount.Index).Value
                    Dim Digits As Integer = row.Cells(cDigits.Index).Value

                    ' A single piece of a good counted in whole units (digits 0) moves as a whole
                    ' without asking for a quantity.
                    If Good_count = 1 And Digits = 0 Then
                        toDG.Rows.Add(New Object() {goodId, False, Good_name, Good_price, Good_count, Good_discount, 0, 0, Digits})
                        fromDG.Rows.Remove(row)

                    Else
                        ' Otherwise the full count is copied to the target first. The new row is
                        ' made the only selected row before cnt._setCount is called on the target
                        ' grid, and afterwards the count in that row is read back as the quantity
                        ' to move.
                        toDG.Rows.Add(New Object() {goodId, False, Good_name, Good_price, Good_count, Good_discount, 0, 0, Digits})
                        For Each rowR As DataGridViewRow In toDG.Rows : rowR.Selected = False : Next
                        Dim newRowNumber As Integer = toDG.RowCount - 1
                        toDG.Rows(newRowNumber).Selected = True
                        Dim cnt As New count
                        Dim res As Boolean = cnt._setCount(toDG, cGoodName.Index, cGoodCount.Index, cGoodPrice.Index, cDigits.Index, -1, "", "", False, "", False, -1, False, True)
                        If res Then
                            Dim newGoodCount As Decimal = toDG.Rows(newRowNumber).Cells(cGoodCount.Index).Value
                            ' Example: source has 5 and the new row ends with 2, so the source
                            ' keeps 3 and is unchecked. If the new row ends with 5, the source row
                            ' is removed.
                            If newGoodCount = Good_count Then
                                fromDG.Rows.Remove(row)
                            Else
                                row.Cells(cGoodCount.Index).Value = Good_count - newGoodCount
                                row.Cells(cChk.Index).Value = False
                            End If
                        Else
                            ' A False result undoes the copy, and unchecking the source row stops
                            ' the restarted scan from picking it again.
                            toDG.Rows.RemoveAt(newRowNumber)
                            row.Cells(cChk.Index).Value = False
                        End If
                    End If

                    GoTo again
                End If
            Next

            ' Recalculated once after all checked rows are moved, not once per row.
            OrdersSummReCalc()

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при перемещении товара в другую панель", ex, True)
        End Try
    End Sub

    Private Sub list1_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles dg_list1.CellMouseUp
        ' Each click inverts the check. An empty cell converts to False, so the first click checks it.
        If dg_list1.SelectedRows.Count = 1 Then dg_list1.SelectedRows.Item(0).Cells(cChk.Index).Value = Not CBool(dg_list1.SelectedRows.Item(0).Cells(cChk.Index).Value)
    End Sub

    Private Sub list2_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles dg_list2.CellMouseUp
        If dg_list2.SelectedRows.Count = 1 Then dg_list2.SelectedRows.Item(0).Cells(cChk.Index).Value = Not CBool(dg_list2.SelectedRows.Item(0).Cells(cChk.Index).Value)
    End Sub

    Private Sub cmd_save_MouseUp(sender As System.Object, e As System.EventArgs) Handles cmd_save.MouseUp
        Try
            ' A split needs items on both sides; otherwise a warning is shown and nothing is
            ' written.
            If dg_list1.RowCount = 0 Or dg_list2.RowCount = 0 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.измененияВзаказНеБылиВнесены), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' Everything from here to the commit runs in one transaction, and the catch rolls it
            ' back.
            SQL.SQLbegin()

            Dim dt As DataSet = SQL.SQLSelect("SELECT  id  FROM cafe_orders ORDER by id DESC LIMIT 1")
            ' The first new order id is the highest existing id plus one, and the second order
            ' takes the next id after that.
            Dim moveToOrder As Integer = CInt(dt.Tables(0).Rows(0).Item(0)) + 1

            ' The new order is created open (close 0, empty date_time_out) on the source table
            ' with Summ_in 0. Items keep the prices and discounts from the grid.
            SQL.SQLInsertUpdate("INSERT INTO cafe_orders  (id, date_time_in, date_time_out, [Table], Summ_in, [close]) VALUES ('" & moveToOrder.ToString & "'," & Funcs.dateSQL(Now) & ",'', '" & old_table & "','0', '0') ", True)

            For Each row As DataGridViewRow In dg_list1.Rows
                Dim goodId As Integer = row.Cells(cGoodId.Index).Value
                Dim Good_count As Decimal = row.Cells(cGoodCount.Index).Value
                Dim Good_discount As Decimal = row.Cells(cGoodDiscount.Index).Value
                Dim Good_price As Decimal = row.Cells(cGoodPrice.Index).Value
                SQL.SQLInsertUpdate("INSERT INTO cafe_order_items  (order_id, date_time, Good_id, Good_count, Discount, good_price) VALUES ('" & moveToOrder.ToString & "'," & Funcs.dateSQL(Now) & ",'" & goodId & "', '" & Funcs.SummSQL(Good_count) & "','" & Funcs.SummSQL(Good_discount) & "', " & Funcs.SummSQL(Good_price) & ") ", True)
            Next

            ' The second order's id; moveToOrder - 1 still refers to the first order.
            moveToOrder += 1

            SQL.SQLInsertUpdate("INSERT INTO cafe_orders  (id, date_time_in, date_time_out, [Table], Summ_in, [close]) VALUES ('" & moveToOrder.ToString & "'," & Funcs.dateSQL(Now) & ",'', '" & old_table & "','0', '0') ", True)


            For Each row As DataGridViewRow In dg_list2.Rows
                Dim goodId As Integer = row.Cells(cGoodId.Index).Value
                Dim Good_count As Decimal = row.Cells(cGoodCount.Index).Value
                Dim Good_discount As Decimal = row.Cells(cGoodDiscount.Index).Value
                Dim Good_price As Decimal = row.Cells(cGoodPrice.Index).Value
                SQL.SQLInsertUpdate("INSERT INTO cafe_order_items  (order_id, date_time, Good_id, Good_count, Discount, good_price) VALUES ('" & moveToOrder.ToString & "'," & Funcs.dateSQL(Now) & ",'" & goodId & "', '" & Funcs.SummSQL(Good_count) & "','" & Funcs.SummSQL(Good_discount) & "', " & Funcs.SummSQL(Good_price) & ") ", True)
            Next

            'Закроем старый заказ
            Dim strSQL As String = "UPDATE cafe_orders SET [close]=1, date_time_out = " & Funcs.dateSQL(Now) & ", comm='разделен' WHERE id = " & old_order & ""
            SQL.SQLInsertUpdate(strSQL, True)
            ' The message receives the source id and the two new ids in creation order.
            MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.заказ0успешноРазделенаНаДваЗаказа1и2), old_order, moveToOrder - 1, moveToOrder), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The form closes only after a successful commit.
            SQL.SQlcommit()
            Me.Close()

        Catch ex As Exception
            ' Rolls back both new orders, their items and the closing of the source order.
            SQL.SQLrollback()
            frm_errorMsg.error("Ошибка при разделении заказа", ex, True)
        End Try
    End Sub

    Private Sub cmd_cancel_MouseUp(sender As System.Object, e As System.EventArgs) Handles cmd_cancel.MouseUp
        ' Cancel writes nothing; moves between the grids exist only in the grids themselves.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs during ShowDialog, after disconnect has filled the first grid.
    ''' </summary>
    Private Sub disconnect_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            locate.translateForm(Me, Nothing)
            formsDesign.setButtonStyle(cmd_save, cmd_cancel, New Button() {cmd_to1, cmd_to2}, Nothing)
            ' Each grid's size is restored here and saved again in FormClosing.
            formsDesign.setFormSize(Me, dg_list1, Nothing, "")
            formsDesign.setFormSize(Me, dg_list2, Nothing, "")

            Me.BackColor = CyvaZa.design.backColor
            dg_list1.Font = New Font("Microsoft Sans Serif", CyvaZa.design.fontSize)
            dg_list2.Font = New Font("Microsoft Sans Serif", CyvaZa.design.fontSize)
            ' Running the recalculation again has no side effects, because sums and formats are
            ' derived only from the grid contents.
            OrdersSummReCalc()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки формы разделения заказа", ex, True)
        End Try
    End Sub


    ''' <summary>
    ''' Saves the sizes for both grids on every close, whether the user saved or cancelled.
    ''' </summary>
    Private Sub frm_disconnect_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        formsDesign.saveFormSize(Me, dg_list1, Nothing, "")
        formsDesign.saveFormSize(Me, dg_list2, Nothing, "")
    End Sub

End Class
End Namespace
