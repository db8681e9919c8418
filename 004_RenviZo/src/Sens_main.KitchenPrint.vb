' Sends the kitchen part of a cafe order to a second printer through a FastReport template, and
' holds several event handlers of the main sale form. printCheckToKitchen takes basket rows whose
' goods category is among the kitchen printer's groups. For an existing order it compares them
' with the previous order content and replaces them with added, changed and removed lines. It then
' loads the template, binds the rows as "goods", sets the order and table numbers and prints
' without a dialog. Other handlers save the form layout on close and edit the comment of the
' selected basket row.
Imports System.ComponentModel
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports FastReport
Imports RenviZo.tellavel.db.goodsAndCategories
Imports RenviZo.globals
Imports RenviZo.sberBankEcquairing

Namespace RenviZo
Partial Public Class Sens_main
    Inherits System.Windows.Forms.Form

#Region "CAFE ORDER methods"

    ''' <summary>
    ''' oldOrderContent must have "goodid" and "count" columns. It is read only when isNewOrder is
    ''' False, and then its rows are removed in place, so the caller's table is changed.
    ''' </summary>
    Private Sub printCheckToKitchen(oldOrderContent As DataTable, Optional isNewOrder As Boolean = False)
        Try
            ' Nothing is printed when the kitchen printer is off or has no groups configured.
            If Not CyvaZa.devices.secondPrinter.isOn Then Return
            Dim kitchenGroups = CyvaZa.devices.secondPrinter.groups
            If kitchenGroups.Count = 0 Then Return

            'создаем таблицу позиций для печати
            PublicSub.Nlogger.Debug("Начинаю формировать список товаров для печати на кухню")
            Dim tableForPrint As New DataTable("goods")
            tableForPrint.Columns.Add("id", GetType(Integer))
            tableForPrint.Columns.Add("name")
            tableForPrint.Columns.Add("count", GetType(Decimal))
            tableForPrint.Columns.Add("price", GetType(Decimal))
            tableForPrint.Columns.Add("group_name")
            For Each row As DataGridViewRow In dg_basket.Rows
                Dim goodId As Integer = CInt(row.Cells(cGoodId.Index).Value)
                Dim GoodName As String = row.Cells(cGoodName.Index).Value.ToString()
                Dim goodCount As Decimal = CDec(row.Cells(cGoodCount.Index).Value) 'цена из строки корзины в общей правильная
                Dim goodprice As Decimal = CDec(row.Cells(cGoodPrice.Index).Value)
                ' One query runs per basket row. If the good has no matching category row, Rows(0)
                ' throws, and the outer Catch shows the error, so nothing is printed.
                Dim goodRow = SQL.SQLSelect("SELECT g.group_id as group_id, gc.name as group_name FROM goods as g, goodsCategories as gc WHERE gc.id==g.group_id AND g.id=" & goodId).Tables(0).Rows(0)
                Dim goodGroupId = CInt(goodRow("group_id"))
                Dim goodGroupName = goodRow("group_name")

                ' Basket rows of the same good are kept as separate rows here; they are merged in
                ' the comparison below.
                If kitchenGroups.Contains(goodGroupId) Then
                    ' Товар из группы, настроенной для печати на кухню
                    tableForPrint.Rows.Add(goodId, GoodName, goodCount, goodprice, goodGroupName)
                End If
            Next row

            If Not isNewOrder Then
                Dim alteredGoods As New DataTable
                alteredGoods.Columns.Add("id", GetType(Integer))
                alteredGoods.Columns.Add("name")
                alteredGoods.Columns.Add("count", GetType(Decimal))
                alteredGoods.Columns.Add("price", GetType(Decimal))
                alteredGoods.Columns.Add("group_name")
                For Each row As DataRow In tableForPrint.Rows
                    Dim goodId As Integer = CInt(row("id"))
                    Dim goodname As String = row("name").ToString()
                    Dim goodPrice As Decimal = CDec(row("price"))
                    Dim goodGroupName = row("group_name")
                    ' Sums every basket row of this good. Example: rows with 2 and 1 of good 5
                    ' against an old count of 2 give totalCount 3 and the line "ИЗМЕНЕНО: name
                    ' (+1)", with count 3.
                    Dim totalCount As Decimal = tableForPrint.Compute("SUM(count)", "id='" & goodId & "'")
                    Dim oldCount As Decimal = 0
                    ' Without this guard, Compute over no matching rows returns DBNull, and the
                    ' conversion to Decimal would fail.
                    If oldOrderContent.Select("goodid='" & goodId & "'").Count > 0 Then
                        oldCount = oldOrderContent.Compute("SUM(count)", "goodid='" & goodId & "'")
                    End If
                    Debug.WriteLine("Товар: " & goodname & " totalCount: " & totalCount & ", oldCount: " & oldCount)
                    ' The check on alteredGoods gives one line per good even when the basket has
                    ' several rows of it. Example: old 3 and new 1 give " (" plus -2, so the sign
                    ' comes from the number.
                    If alteredGoods.Select("id='" & goodId & "'").Count = 0 And (totalCount - oldCount <> 0) Then
                        ' строка с этим товаром еще не добавлена И количество товара изменилось
                        If oldCount = 0 Then
                            ' нового заказ или принтер поставили взамен неисправного - добавляем товар
                            alteredGoods.Rows.Add(goodId, "ДОБАВЛЕНО: " & goodname & " (+" & totalCount.ToString("# ##0.###") & ")", totalCount, goodPrice, goodGroupName)
                        Else
                            ' изменение состава заказ - добавляем товар
                            alteredGoods.Rows.Add(goodId, "ИЗМЕНЕНО: " & goodname & If(totalCount > oldCount, " (+", " (") & (totalCount - oldCount).ToString("# ##0.###") & ")", totalCount, goodPrice, goodGroupName)
                        End If
                    End If
                Next
                ' Removes old rows for every good still in the print table, so the old rows that
                ' remain are goods no longer in the basket or goods outside the kitchen groups.
                ' Select returns an array, so removing rows while looping is allowed.
                For Each row As DataRow In tableForPrint.Rows
                    Dim goodId As Integer = CInt(row("id"))
                    For Each oldRow As DataRow In oldOrderContent.Select("goodid='" & goodId & "'")
                        oldOrderContent.Rows.Remove(oldRow)
                    Next
                Next
                ' а также добавляем как измененные товары, которые есть только в старом заказе
                For Each row As DataRow In oldOrderContent.Rows
                    Dim goodId = CInt(row("goodid"))
                    ' Old content holds only the id and count, so the name and group are read from
                    ' the database.
                    Dim goodsTable = SQL.SQLSelect("SELECT g.name as name, g.group_id as group_id, gc.name as group_name FROM goods as g, goodsCategories as gc WHERE  gc.id==g.group_id AND g.id=" & goodId).Tables(0)
                    Dim goodName = goodsTable.Rows(0)("name")
                    ' Each remaining old row gives its own removal line, so a good with two old
                    ' rows is listed twice.
                    Dim goodCount As Decimal = row("count")
                    Dim goodGroupId As Integer = goodsTable.Rows(0)("group_id")
                    Dim goodGroupName = goodsTable.Rows(0)("group_name")
                    ' Goods outside the kitchen groups are skipped here. Removed lines carry count
                    ' and price 0.
                    For Each dd In kitchenGroups
                        If dd = goodGroupId Then alteredGoods.Rows.Add(goodId, "УДАЛЕНО: " & goodName & " (-" & goodCount.ToString("# ##0.###") & ")", 0, 0, goodGroupName)
                    Next
                Next
                ' In change mode only the differences are printed; unchanged goods do not appear.
                tableForPrint = alteredGoods
            End If
            ' The template receives name, count, price and group_name only.
            tableForPrint.Columns.Remove(tableForPrint.Columns("id"))
            PublicSub.Nlogger.Debug("Позиций для печати на кухню: " & tableForPrint.Rows.Count)
            ' When nothing changed, no slip is printed.
            If tableForPrint.Rows.Count > 0 Then
                ' отправляем на печать
                Dim FReport As EnvironmentSettings = New EnvironmentSettings
                FReport.PreviewSettings.Buttons = PreviewButtons.Print + PreviewButtons.Save + PreviewButtons.PageSetup
                FReport.ReportSettings.ShowProgress = False
                FReport.PreviewSettings.ShowInTaskbar = True
                Using report1 As New Report
                    With report1
                        ' The template file name comes from the printer settings. A missing file
                        ' ends the method with only a debug log.
                        Dim pathToFRX = Funcs.Paths.AppDataPath & "\TemplatesFR\cafeOrder\" & CyvaZa.devices.secondPrinter.template & ".frx"
                        If Not IO.File.Exists(pathToFRX) Then
                            PublicSub.Nlogger.Debug("Шаблон чека на кухню не найден")
                            Return
                        End If
                        .Load(pathToFRX)
                        ' Registered under "goods", the data source name the template is given.
                        .RegisterData(tableForPrint, "goods")
                        .SetParameterValue("SaleNum", lbl_order.Text)
                        .SetParameterValue("tableNum", lbl_table.Text)
                        .PrintSettings.Printer = CyvaZa.devices.secondPrinter.printerName
                        ' Prints straight to the configured printer with no dialog.
                        .PrintSettings.ShowDialog = False
                        PublicSub.Nlogger.Debug("Отправляю на печать на кухню")
                        .Print()
                    End With
                End Using
            End If
        Catch ex As Exception
            ' Any failure is shown in the error form and is not passed to the caller.
            frm_errorMsg.error("Ошибка при печати чека на второй принтер", ex, True)
        End Try
    End Sub

    Private Sub Sens_main_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Saves the size of the form and the layout of the basket grid when it closes.
        saveFormSize(Me, dg_basket, Nothing, "")
    End Sub

    Private Sub mi_getGoodsReport_Click(sender As Object, e As EventArgs) Handles mi_getGoodsReport.Click
        kkmPrinters.getGoodsReport()
    End Sub

    ''' <summary>
    ''' Empty handler bound to both Click and MouseUp.
    ''' </summary>
    Private Sub cmd_ok_click(sender As Object, e As EventArgs) Handles cmd_OK.Click, cmd_OK.MouseUp

    End Sub

    Private Sub Cmd_del_Click_1(sender As Object, e As EventArgs) Handles cmd_del.Click
    End Sub

    Private Sub cmd_cancel_Click_1(sender As Object, e As EventArgs) Handles cmd_cancel.Click
    End Sub

    Private Sub print(sender As Object, e As EventArgs) Handles cmd_print.Click
    End Sub

    ''' <summary>
    ''' needEnglish is not passed by the Click event, so it is False there. A direct call can set it
    ''' to True.
    ''' </summary>
    Private Sub cmd_comment_Click(sender As Object, e As EventArgs, Optional needEnglish As Boolean = False) Handles cmd_comment.Click
        Try
            ' Requires exactly one selected row; otherwise it warns and returns.
            If dg_basket.SelectedRows.Count <> 1 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            Dim row = dg_basket.SelectedRows(0)
            Dim goodName = row.Cells(cGoodName.Index).Value.ToString()
            ' The null-conditional gives Nothing for an empty comment cell.
            Dim oldComment As String = row.Cells(c_comment.Index).Value?.ToString()
            Dim comment = frm_goodComment._show(oldComment, goodName, True, -1, needEnglish, False)
            ' Whatever the dialog returns is written back to the cell.
            row.Cells(c_comment.Index).Value = comment
        Catch ex As Exception
            Dim es = "Ошибка ввода комментария"
            frm_errorMsg.error(es, ex, True)
        End Try

    End Sub

    Private Sub cmd_count_click(sender As Object, e As EventArgs) Handles cmd_count.Click, cmd_count.MouseUp

    End Sub


#End Region


End Class
End Namespace
