' Lists open cafe orders with their totals in a grid, lets the user tick two or more, and merges
' them into one new order. Loading restores the saved form size and styling, then fills the grid,
' and closing saves the size back. Merging moves all items of the ticked orders to a newly
' numbered order, inserts that order, then closes the originals with a note naming the new order.
Namespace RenviZo
Public Class frm_connect

    Private Sub frm_connect_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the form and grid layout that setFormSize reads back on the next load.
        formsDesign.saveFormSize(Me, dg_orders, Nothing, "")
    End Sub


    Private Sub frm_connect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            locate.translateForm(Me, Nothing)

            Me.BackColor = CyvaZa.design.backColor
            formsDesign.setButtonStyle(cmd_save, cmd_cancel, Nothing, Nothing)

            formsDesign.setFormSize(Me, dg_orders, Nothing, "")

            dg_orders.Font = New System.Drawing.Font("Microsoft Sans Serif", CyvaZa.design.fontSize)


            Call loadOrders()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки формы объединения заказов", ex, True)
        End Try
    End Sub
    Private Sub loadOrders()
        Try
            dg_orders.Rows.Clear()
            ' The inner joins mean only open orders (close=0) with at least one item linked to a
            ' good are listed. The sum applies each item's percent discount: 2 items at 50 with
            ' 10% off give 2*90/100*50 = 90. IFNULL keeps comm non-null so it can be read into a
            ' String below.
            Dim tb As DataTable = SQLSelect("SELECT co.id as id, co.Date_time_in as date_time, co.[table] as [table], IFNULL(co.comm, '')  as comm, " & _
                                            "TOTAL (coi.good_count*(100.0-coi.discount)/100.0*coi.good_price) as summ " & _
                                            "FROM cafe_orders as co, cafe_order_items as coi, all_goods as g WHERE coi.good_id=g.id and co.id=coi.order_id and  co.close=0 GROUP by co.id ORDER by co.Id" _
                                           ).Tables(0)

            For Each r As DataRow In tb.Rows
                Dim id As Integer = r.Item("id")
                Dim date_time As DateTime = r.Item("date_time")
                Dim table As Integer = r.Item("table")
                Dim comm As String = r.Item("comm")
                Dim summ As Decimal = r.Item("summ")

                ' Values follow the grid's column order: tick (unticked), id, date, table, sum,
                ' comment.
                dg_orders.Rows.Add(False, id, date_time, table, summ, comm)

            Next
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке списка заказов для объединения", ex, True)
        End Try
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub

    Private Sub dg_orders_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dg_orders.CellMouseUp
        ' The tick is toggled only when exactly one row is selected.
        If dg_orders.SelectedRows.Count = 1 Then
            ' The grid and the tick column are read-only, so the tick is flipped here.
            dg_orders.SelectedRows.Item(0).Cells(cChk.Index).Value = Not CBool(dg_orders.SelectedRows.Item(0).Cells(cChk.Index).Value)
        End If

    End Sub

    Private Sub cmd_save_Click(sender As Object, e As EventArgs) Handles cmd_save.Click
        Try
            Dim OR_items As String = String.Empty
            Dim ord As String = String.Empty

            ' Counts the rows whose tick cell is True; a merge needs at least two.
            Dim selCount As Integer = dg_orders.Rows.Cast(Of DataGridViewRow)().Count(Function(iRow) CBool(iRow.Cells(cChk.Index).Value))  'Кол-во выделенных элементов

            If selCount < 2 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбрать2ИлиБолееЗаказовДляОбъединения), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                For Each R As DataGridViewRow In dg_orders.Rows
                    If CBool(R.Cells(cChk.Index).Value) = True Then
                        Dim id As Integer = R.Cells(cOrderId.Index).Value

                        ' Each ticked id adds a clause with a leading "or", and that first "or" is
                        ' removed after the loop.
                        OR_items &= "or Order_id = " & id & " "
                        ord &= "or id = " & id & " "
                    End If
                Next
            End If

            ' Mid from position 3 drops the leading "or". For ids 5 and 7 this leaves " Order_id =
            ' 5 or Order_id = 7 ".
            OR_items = Mid(OR_items, 3)
            ord = Mid(ord, 3)


            Dim dsID As DataSet = SQLSelect("SELECT id  FROM cafe_orders ORDER by id DESC LIMIT 1")
            ' The new id is the highest existing order id plus one, so a highest id of 41 gives
            ' 42.
            Dim newId As Integer = CInt(dsID.Tables(0).Rows.Item(0).Item(0)) + 1

            ' The items of every ticked order are reassigned to the new id before that order row
            ' is inserted.
            SQLInsertUpdate("UPDATE cafe_order_items SET order_id='" & newId & "' WHERE " & OR_items, True)

            SQLInsertUpdate("INSERT INTO cafe_orders  (id, date_time_in, date_time_out, [Table], Summ_in, [close]) " & _
                            "VALUES ('" & newId & "'," & dateSQL(Now) & ",'', '0','0', '0') ", True)

            ' Closing the originals with a time and a comment naming the new order keeps them out
            ' of the open list that loadOrders shows.
            Dim sql_str = "UPDATE cafe_orders SET [close]='1', date_time_out = " & dateSQL(Now) & ", comm='объединен в " & newId & "' WHERE " & ord

            SQLInsertUpdate(sql_str, True)


            MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.выбранныеЗаказыУспешноОбъединеныВновыйЗаказ0), newId), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при объединении заказов", ex, True)
        End Try


    End Sub

End Class
End Namespace
