' Event handlers for the sales journal form: date shortcuts, filter controls, printing, deletion
' and returns of sales shown in dg_Sales. Nearly every filter change ends in _loadSalesList, which
' receives the current _payMethod, _clientId, _sectionId, _userId and _fiscalStatus with only the
' changed value replaced. The print menu builds a "goods" DataTable from the grid rows plus a few
' database lookups and passes it to a chosen FastReport template. Deleting a sale runs inside one
' SQL transaction that restores stock, soft-deletes related rows and lowers the cash in the box.
' Returns and printing read the sale id from cell 1 of the selected rows, and returns require
' every selected row to belong to one sale.
Imports System.IO
Imports RenviZo.tellavel.db

Namespace RenviZo
Partial Public Class frm_sales
    Inherits System.Windows.Forms.Form

#Region "Основные события"


    ''' <summary>
    ''' Sets both pickers to midnight today and reloads with the current filters. The first two and
    ''' the seventh arguments are omitted, so they keep their defaults.
    ''' </summary>
    Private Sub lbl_today_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_today.LinkClicked
        date_1.Value = Now.Date
        date_2.Value = Now.Date

        _loadSalesList(,, _payMethod, _clientId, _sectionId, _userId, , _fiscalStatus)
    End Sub
    ''' <summary>
    ''' Same as the "today" link but one day earlier. Both ends become yesterday's midnight.
    ''' </summary>
    Private Sub lbl_yestreday_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_yestreday.LinkClicked
        date_1.Value = Now.Date.AddDays(-1)
        date_2.Value = Now.Date.AddDays(-1)

        _loadSalesList(,, _payMethod, _clientId, _sectionId, _userId, , _fiscalStatus)
    End Sub
    ''' <summary>
    ''' Steps back one day from the current start date and collapses the range to that single day.
    ''' For example, a range of the 10th to the 15th becomes the 9th to the 9th.
    ''' </summary>
    Private Sub lbl_back_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_back.LinkClicked
        date_1.Value = date_1.Value.AddDays(-1)
        date_2.Value = date_1.Value
        _loadSalesList(,, _payMethod, _clientId, _sectionId, _userId, , _fiscalStatus)
    End Sub


    Private Sub cmd_categories_Click(sender As System.Object, e As System.EventArgs) Handles cmd_categories.Click
        ' Category selection is exchanged through cmd_categories and checkedCategories. The list
        ' is reloaded after the call returns.
        frm_CategorySelect._getGrups(cmd_categories, checkedCategories, True)

        _loadSalesList(,, _payMethod, _clientId, _sectionId, _userId, , _fiscalStatus)
    End Sub
    Private Sub СохранитьВExcelToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles СохранитьВExcelToolStripMenuItem.Click
        exportData.dataGridViewToFile(dg_Sales)
    End Sub
    Private Sub ПечатьToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ПечатьToolStripMenuItem.Click
        ' The column names and types form the data source that the template reads under the name
        ' "goods", registered below. Rows.Add further down passes its values positionally in this
        ' exact column order, so adding or reordering a column here must be mirrored there.
        Dim dt As New DataTable("goods")
        Try
            With dt.Columns
                .Add("name")
                .Add("count", GetType(Decimal))
                .Add("price", GetType(Decimal))
                .Add("discount", GetType(Decimal))
                .Add("barcode", GetType(String))
                .Add("groupName", GetType(String))
                .Add("saleNum", GetType(Integer))
                .Add("dateTime", GetType(Date))
                .Add("goodId", GetType(Integer))
                .Add("goodPhoto", GetType(Bitmap))
                .Add("goodComment", GetType(String))
                .Add("inPrice", GetType(Decimal))

                .Add("ext1", GetType(String))
                .Add("ext2", GetType(String))
                .Add("ext3", GetType(String))
                .Add("ext4", GetType(String))
                .Add("ext5", GetType(String))

                .Add("userName", GetType(String))
            End With

            Dim flDir = CyvaZa.main.goodsPhotosPath
            For Each DG_R As DataGridViewRow In dg_Sales.Rows
                ' Each grid row is one sale item. The cId cell holds the sale item id used for the
                ' purchase-price lookup, and the cNum cell holds the sale number.
                Dim saleItemId = CInt(DG_R.Cells(cId.Index).Value)
                Dim goodId = CInt(DG_R.Cells(cGoodId.Index).Value)
                Dim groupName = CStr(DG_R.Cells(cCategory.Index).Value)
                Dim goodName = CStr(DG_R.Cells(cName.Index).Value)
                Dim count = CDec(DG_R.Cells(cCount.Index).Value)
                Dim price = CDec(DG_R.Cells(cCost.Index).Value)
                Dim discont = CDec(DG_R.Cells(cDiscount.Index).Value)
                Dim comment = DG_R.Cells(cComment.Index).Value.ToString
                Dim barcode = DG_R.Cells(cGoodBarcode.Index).Value.ToString
                Dim ext1 = DG_R.Cells(cGoodExt1.Index).Value.ToString
                Dim ext2 = DG_R.Cells(cGoodExt2.Index).Value.ToString
                Dim ext3 = DG_R.Cells(cGoodExt3.Index).Value.ToString
                Dim ext4 = DG_R.Cells(cGoodExt4.Index).Value.ToString
                Dim ext5 = DG_R.Cells(cGoodExt5.Index).Value.ToString

                ' The purchase price is queried only when summIsVisible is set. Otherwise dt1
                ' stays an empty table and goodInPrice becomes 0.
                Dim dt1 As DataTable = New DataTable()
                If summIsVisible Then
                    dt1 = SQL.SQLSelect("SELECT in_price2 FROM sale_items WHERE id=" & saleItemId).Tables(0)
                End If
                ' For example, with summIsVisible set and in_price2 = 120.50, goodInPrice is
                ' 120.50. With the flag off, or with no matching row, the result is 0.
                Dim goodInPrice As Decimal = If((dt1.Rows.Count > 0) And summIsVisible, CDec(dt1.Rows(0)(0)), 0)

                Dim saleNum = CInt(DG_R.Cells(cNum.Index).Value)
                Dim saleDate = CDate(DG_R.Cells(cDateTime.Index).Value)
                ' Resolves the seller's display name by joining sales to the user and to that
                ' user's client record. A name is used only when exactly one row comes back;
                ' otherwise userName is empty.
                Dim userNameTable = SQL.SQLSelect("SELECT c.name as name FROM clients as c, users as u, sales as s " &
                                             "WHERE  s.user_id=u.id and u.client_id=c.id and s.id=" & saleNum).Tables(0)
                Dim userName As String = If(userNameTable.Rows.Count = 1, short_name(userNameTable.Rows(0).Item("name").ToString), "")

                ' Photos live in one folder per good, for example goodsPhotosPath\42\ for good 42.
                Dim fl1 As String = flDir & "\" & goodId & "\"

                ' Creating the folder lets Directory.GetFiles below run without a
                ' missing-directory exception.
                If Not Directory.Exists(fl1) Then
                    Directory.CreateDirectory(fl1)
                End If

                ' photoStr starts with one empty slot. On the first matching file photoStrId goes
                ' from -1 to 0, ReDim keeps the length at 1, slot 0 is overwritten and Exit For
                ' stops the loop. As a result, at most one file is taken, matched by a
                ' case-insensitive .jpg/.png/.bmp extension. With no match, slot 0 stays "" and
                ' the photo cell gets Nothing.
                Dim photoStr() = {""}
                Dim photoStrId = -1
                For Each File1 As String In Directory.GetFiles(fl1, "*.*", SearchOption.TopDirectoryOnly).Where(Function(fileName1) fileName1.ToLower.EndsWith(".jpg") Or
                                                                                                                fileName1.ToLower.EndsWith(".png") Or
                                                                                                                fileName1.ToLower.EndsWith(".bmp"))
                    photoStrId += 1
                    ReDim Preserve photoStr(photoStrId)
                    photoStr(photoStrId) = File1
                    Exit For
                Next

                ' A Bitmap built from a file path holds that file until it is disposed. The
                ' Finally block disposes every bitmap stored in these rows.
                dt.Rows.Add(goodName,
                            count,
                            price,
                            discont,
                            barcode,
                            groupName,
                            saleNum,
                            saleDate,
                            goodId,
                            If(photoStr(0) = "", Nothing, New Bitmap(photoStr(0))),
                            comment,
                            goodInPrice,
                            ext1,
                            ext2,
                            ext3,
                            ext4,
                            ext5,
                            userName)
            Next

            ' Templates are searched in the saleOrder subfolder of TemplatesFR under the app data
            ' path. An empty name from the selection dialog means nothing was chosen. The Exit Sub
            ' still passes through Finally, so the bitmaps are disposed.
            Dim templPath = Funcs.Paths.AppDataPath & "\TemplatesFR\" & "saleOrder"
            Dim templName = frm_selectFRtemplate._show(templPath, False)
            If templName.Length = 0 Then Exit Sub

            Dim EnvironmentSettings1 As New FastReport.EnvironmentSettings()


            ' The preview toolbar shows only the Print, Save and PageSetup buttons; the flag
            ' values are combined with +.
            EnvironmentSettings1.PreviewSettings.Buttons =
                FastReport.PreviewButtons.Print + FastReport.PreviewButtons.Save + FastReport.PreviewButtons.PageSetup

            EnvironmentSettings1.PreviewSettings.ShowInTaskbar = True

            Using Report1 As New FastReport.Report

            With Report1
                .Load(templPath & "\" & templName)
                .RegisterData(dt, "goods")

                .SetParameterValue("CompanyName", CyvaZa.company.name)
                .SetParameterValue("CompanyInfo", CyvaZa.company.Info)
                .SetParameterValue("pointName", CyvaZa.company.pointName)
                .SetParameterValue("dateStart", date_1.Value)
                .SetParameterValue("dateEnd", date_2.Value)
                ' totalSales is parsed from the label text. A non-numeric label makes CInt throw,
                ' and the Catch below reports the error.
                .SetParameterValue("totalSales", CInt(lbl_sale_count.Text))
                .Show()
            End With
            End Using
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при печати журнала продаж", ex, True)
        Finally
            ' Runs on success, on a cancelled template choice and on error alike, releasing the
            ' photo files opened while building the rows.
            For Each r As DataRow In dt.Rows
                Dim bmp = TryCast(r("goodPhoto"), Bitmap)
                If bmp IsNot Nothing Then bmp.Dispose()
            Next
        End Try
    End Sub
    Private Sub lbl_week_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_week.LinkClicked
        ' Unlike the today/yesterday links, this range keeps the current time of day at both ends:
        ' from seven days ago to now.
        date_1.Value = Now.AddDays(-7)
        date_2.Value = Now

        _loadSalesList(,, _payMethod, _clientId, _sectionId, _userId,, _fiscalStatus)
    End Sub
    Private Sub lbl_month_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_month.LinkClicked
        ' A month back from now up to now, also with the time of day kept.
        date_1.Value = Now.AddMonths(-1)
        date_2.Value = Now

        _loadSalesList(,, _payMethod, _clientId, _sectionId, _userId,, _fiscalStatus)
    End Sub
    Private Sub cmd_search_Click(sender As System.Object, e As System.EventArgs) Handles cmd_search.Click
        ' Xor True flips the collapsed state, so each click shows or hides the extended search
        ' panel.
        SplitContainer1.Panel1Collapsed = SplitContainer1.Panel1Collapsed Xor True
    End Sub
    Private Sub dg_Sales_ColumnHeaderMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dg_Sales.ColumnHeaderMouseClick
        ' Passes a fixed set of grid columns, together with the clicked header, to the shared
        ' column menu helper.
        myDesign.DGViews.createDGCollumnsMenu(sender, e, dg_Sales, Me, {cNum, cDateTime, cGoodBarcode, cCategory, cGoodStock, cUserName, cClient, cGoodImage, cCafeOrderNum, cClientGroup}, "")
    End Sub
    Private Sub cmd_print_Click(sender As System.Object, e As System.EventArgs) Handles cmd_print.Click
        ' Printing needs exactly one selected row. With none, a warning is shown. With several,
        ' only an instruction message is shown and nothing prints. With printExtDocs on, a menu
        ' lets the user pick the receipt or the extra document (the handlers below). Otherwise the
        ' receipt for the sale in cell 1 prints directly.
        Dim SR_c = dg_Sales.SelectedRows.Count
        If SR_c = 0 Then
            MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьХотяБыОднуЗапись),
                            "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf SR_c > 1 Then
            MsgBox("Выберите одну строку с товаром. Документ будет сформирован для всех товаров из продажи.")
        Else
            If CyvaZa.main.printExtDocs Then
                menu_print.Show(bottomLeftCorner(cmd_print))
            Else
                printDocForSale(dg_Sales.SelectedRows(0).Cells(1).Value, False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks run in this order before any write: work mode, access level, exactly one selected
    ''' row, then two confirmations. Any failure exits without touching the database.
    ''' </summary>
    Private Sub cmd_delete_Click(sender As System.Object, e As System.EventArgs) Handles cmd_delete.Click
        Try
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                MessageBox.Show("Выполнение данного действия недопустимо в режиме Дом\Офис", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' doWithLevelAccess returns a user id; a negative value aborts. That id is later
            ' written to the action history as the user who deleted the sale.
            Dim uId = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.sales_delete)
            If uId < 0 Then
                Exit Sub
            End If

            Dim SR_c = dg_Sales.SelectedRows.Count
            If SR_c <> 1 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись),
                                "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The sale number is taken from the cNum cell. Every item of that sale is affected,
            ' not only the selected row.
            Dim sId = CInt(dg_Sales.SelectedRows(0).Cells(cNum.Index).Value)
            Dim ans As DialogResult = MessageBox.Show("Удаление затронет все товары, в выбранной продаже №" & sId & "!" & Environment.NewLine & Environment.NewLine &
                                                      "Записи связанные с выбранной продажей, а именно: платежи, возвраты, задолженности, " &
                                                      "накопленные баллы будут также удалены!" & Environment.NewLine & Environment.NewLine &
                                                      "Уверены, что хотите продолжить?",
                                                      "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If ans <> DialogResult.Yes Then
                Exit Sub
            End If

            Dim ansAll As DialogResult = MessageBox.Show("Действие нельзя будет отменить! " + Environment.NewLine +
                                                            Environment.NewLine +
                                                            "Количество товаров будет увеличено на проданное, сумма в кассе будет уменьшена на сумму платежей наличными." +
                                                            Environment.NewLine + Environment.NewLine +
                                                            "Завершить удаление продажи? ",
                                                  "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

            ' All writes below share this transaction. They are committed together at SQlcommit,
            ' and any exception rolls them back in the Catch.
            SQL.SQLbegin()
            Dim dbs As DataTable
            Dim stockDraftBeerInDal = CyvaZa.main.egais.stockDraftBeerInDal
            ' Writes happen only when both dialogs were answered Yes. Otherwise the transaction is
            ' committed with no changes and the list is reloaded.
            If ans = DialogResult.Yes And ansAll = DialogResult.Yes Then
                'Восстанавливаем количество товаров в продаже
                dbs = SQL.SQLSelect("SELECT si.id, (swr.count-swr.returnCount) as count, si.good_id, ag.goods_type" &
                                    " FROM sale_items as si, sales_with_returns as swr, active_goods as ag" &
                                    " WHERE si.is_deleted=0 AND si.id=swr.id and ag.id=si.good_id and si.sale_id=" & sId).Tables(0)
                For Each DR In dbs.Rows
                    Dim id As Integer = DR("id")
                    Dim gId As Integer = DR("good_id")
                    Dim cnt As Decimal = DR("count")
                    ' When stockDraftBeerInDal is on, draft-beer goods have their quantity divided
                    ' by 10 before going back to stock. For example, 25 becomes 2.5.
                    If stockDraftBeerInDal Then
                        Dim gt As Integer = SQL.SQLSelect("SELECT goods_type FROM all_goods WHERE id=" & gId).Tables(0).Rows(0)("goods_type")
                        If gt = goodsAndCategories.goodsTypes.pivoRazliv Then cnt /= 10
                    End If
                    Funcs.AddToGoodStock(gId, cnt)
                    'возвращаем статус сертификата (если это сертификат)
                    SQL.SQLInsertUpdate("UPDATE certificates SET status=0 WHERE good_id=" & gId, True)
                    'Товар с типом "Подарочный сертификат"
                    If DR("goods_type") = goodsAndCategories.goodsTypes.certificates Then SQL.SQLInsertUpdate("UPDATE goods SET stock=1 WHERE id=" & gId, True)
                Next
                'Удаляем задолженности на товары/возвраты
                For Each DR In dbs.Rows
                    ' Each item's entries in deposit_journal are soft-deleted by sale item id.
                    Dim id As Integer = DR("id")
                    SQL.SQLInsertUpdate("UPDATE deposit_journal SET is_deleted=1 WHERE sale_item_id=" & id, True)
                Next
                'Удаляем возвраты (если есть)
                For Each DR In dbs.Rows
                    Dim id As Integer = DR("id")
                    ' Every live return line of the item and its parent return are marked deleted.
                    ' A return that covers several items is marked once per line, with the same
                    ' result.
                    Dim dbs_r = SQL.SQLSelect("SELECT id, return_id FROM sale_return_items WHERE is_deleted=0 AND sale_item_id=" & id).Tables(0)
                    For Each DR_r In dbs_r.Rows
                        Dim return_id = DR_r("return_id")
                        Dim return_item_id = DR_r("id")
                        SQL.SQLInsertUpdate("UPDATE sale_return_items SET is_deleted=1 WHERE id=" & return_item_id, True)
                        SQL.SQLInsertUpdate("UPDATE sale_returns SET is_deleted=1 WHERE id=" & return_id, True)
                    Next
                Next
                'Вычитаем из кассы наличные сделанные при этой продаже
                Dim dv = SQL.SQLSelect("SELECT TOTAL(summ) FROM sales_payments WHERE method=0 AND is_deleted=0 AND sale_id=" & sId).Tables(0).Rows(0)(0)
                ' The cash in the box is lowered by exactly the sale's summed method-0 payments.
                CyvaZa.main.moneyInBox() = CyvaZa.main.moneyInBox() - CDec(dv)
                'Делаем не активными все задействованные в продаже товары из базы
                SQL.SQLInsertUpdate("UPDATE sales_payments SET is_deleted=1 WHERE sale_id=" & sId, True)
                ' Payments, the sale header and all its items are soft-deleted by sale id. The
                ' rows stay in the tables with is_deleted=1.
                SQL.SQLInsertUpdate("UPDATE sales SET is_deleted=1 WHERE id=" & sId, True)
                SQL.SQLInsertUpdate("UPDATE sale_items SET is_deleted=1 WHERE sale_id=" & sId, True)

                ' Records the deletion in the action history, linked to the sale id and to the
                ' user returned by the access check.
                With New tellavel.db.actionsHystory.action
                    .actionType = tellavel.db.actionsHystory.action.actionsTypes.delete
                    .subjectType = tellavel.db.actionsHystory.action.subjectTypes.sale
                    .subjectId = sId
                    .userId = uId
                    .save()
                End With
            End If
            SQL.SQlcommit()

            _loadSalesList(,, _payMethod, _clientId, _sectionId, _userId, , _fiscalStatus)
        Catch ex As Exception
            SQL.SQLrollback()
            frm_errorMsg.error("Ошибка при удалении продажи", ex)
        End Try
    End Sub
    Private Sub cmd_back_Click(sender As System.Object, e As System.EventArgs) Handles cmd_back.Click
        ' On a network client with server-side receipt printing, returns are refused before the
        ' menu opens.
        If CyvaZa.netWork.state = CyvaZa.netWorkState.client And CyvaZa.devices.receiptPrinter.printOnServer Then
            MessageBox.Show("Возврат продаж на клиенте недоступен, если включена печать чеков на сервере.",
                "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim pLoc As Point = bottomLeftCorner(cmd_back)

        menu_return.Show(pLoc)
    End Sub
    ''' <summary>
    ''' Clears the return form's grid and then adds one row per selected sale item, with cell 0
    ''' holding the sale item id. SaleId is read from the first selected row, which
    ''' checkSelectedGoodsFromOneSale has already shown to match every other selected row. The list
    ''' is reloaded after the modal dialog closes.
    ''' </summary>
    Private Sub returnSelectedGoods() Handles miSelectedGoods.Click
        If Not checkSelectedGoodsFromOneSale() Then Exit Sub
        'Освободим ранее используемые ресуры
        frm_GoodsReturn.dg_goodsList.Rows.Clear()


        For Each row As DataGridViewRow In dg_Sales.SelectedRows
            Dim saleItemId As Int32 = row.Cells(0).Value
            Funcs.addFilledRow(frm_GoodsReturn.dg_goodsList, saleItemId, Nothing, Nothing)
        Next
        frm_GoodsReturn.SaleId = CInt(dg_Sales.SelectedRows(0).Cells(1).Value)
        frm_GoodsReturn.ShowDialog()

        _loadSalesList(,, _payMethod, _clientId, _sectionId, _userId, , _fiscalStatus)
    End Sub
    ''' <summary>
    ''' The first selected row sets Sale_id0 from its -1 starting value, and every other row must
    ''' match it. For example, rows from sales 17, 17 and 18 fail at the third row.
    ''' </summary>
    Private Function checkSelectedGoodsFromOneSale() As Boolean
        If dg_Sales.SelectedRows.Count = 0 Then
            MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьХотяБыОднуЗапись),
                            "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Else

            Dim Sale_id0 = -1
            For Each DG_R As DataGridViewRow In dg_Sales.SelectedRows
                If Sale_id0 = -1 Then Sale_id0 = DG_R.Cells(1).Value
                If CInt(DG_R.Cells(1).Value) <> Sale_id0 Then
                    MsgBox("Нельзя оформить возврат на товары из разных продаж.", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Next
        End If
        Return True
    End Function
    Private Sub miFullSale_Click(sender As System.Object, e As System.EventArgs) Handles miFullSale.Click
        'Reurn all sale
        If Not checkSelectedGoodsFromOneSale() Then Exit Sub

        ' Selects every row of the same sale that is currently loaded in the grid, then reuses the
        ' selected-goods return. Rows excluded by the active filters are not added.
        Dim Sale_id = CInt(dg_Sales.SelectedRows(0).Cells(1).Value)

        For Each DG_R As DataGridViewRow In dg_Sales.Rows
            If CInt(DG_R.Cells(1).Value) = Sale_id Then DG_R.Selected = True
        Next
        returnSelectedGoods()
    End Sub
    Private Sub miPrintCashMemo_Click(sender As System.Object, e As System.EventArgs) Handles miPrintCashMemo.Click
        Nlogger.Debug("Печатаю чек из журнала продаж")
        ' Prints the receipt for the sale of the first selected row, with the extra-document flag
        ' off.
        printDocForSale(dg_Sales.SelectedRows(0).Cells(1).Value, False)
    End Sub

#Region "TIMER"
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        ' Debounce for the name filter: each keystroke stamps downTime, and the tick reloads once
        ' searchDelay milliseconds have passed without typing. Moving downTime a year ahead stops
        ' further reloads until the next keystroke. For example, with searchDelay 500, a tick 600
        ' ms after the last key reloads the list once.
        If (Now - downTime).TotalMilliseconds > CyvaZa.main.searchDelay Then
            _loadSalesList(,, _payMethod, _clientId, _sectionId, _userId, , _fiscalStatus)
            downTime = Now.AddYears(1)
        End If
    End Sub
    Private Sub txt_name_filter_TextChanged(sender As Object, e As System.EventArgs) Handles txt_name_filter.TextChanged
        downTime = Now
    End Sub
#End Region

    Private Sub extDocSumMenu_Click(sender As System.Object, e As System.EventArgs) Handles miPrintDocument.Click
        ' Same call as the receipt item, but with the extra-document flag set to True.
        printDocForSale(dg_Sales.SelectedRows(0).Cells(1).Value, True)
    End Sub
    Private Sub cmo_payMethod_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmo_payMethod.DropDownClosed
        ' Combo index 0 maps to -1, index 1 to method 0, and so on. With no selection (index -1),
        ' the value would be -2, and the next line clamps it to -1.
        Dim payMethod = cmo_payMethod.SelectedIndex - 1
        If payMethod < -1 Then payMethod = -1

        _loadSalesList(,, payMethod, _clientId, _sectionId, _userId, , _fiscalStatus)
    End Sub
    Private Sub chk_client_Click(sender As System.Object, e As System.EventArgs) Handles lbl_selectClient.LinkClicked, chk_client.Click
        ' Clicking the "select client" link forces the check box on. Unchecking the box sets
        ' _clientId to -1, which drops the client filter.
        If sender Is lbl_selectClient Then chk_client.Checked = True
        lbl_clientName.Enabled = chk_client.Checked

        If chk_client.Checked Then
            _clientId = frm_clentsSearch.getClientId()
        Else
            _clientId = -1
        End If

        getClientInfo()

        _loadSalesList(,, _payMethod, _clientId, _sectionId, _userId, , _fiscalStatus)
    End Sub
    Private Sub getClientInfo()
        Try
            ' The label first gets the "choose client" text. For a set client it then shows the
            ' name, followed by the phone in parentheses when the phone is not empty. Lookup
            ' errors are reported and leave the default text.
            lbl_clientName.Text = locate.getStr(locate.strs.выберитеКлиента)
            If _clientId <> -1 Then
                Dim client = tellavel.db.clientsAndGroups.client.getClientById(_clientId)
                lbl_clientName.Text = client.name & If(client.phone.Length > 0, " (" & client.phone & ") ", "")
            End If

        Catch ex As Exception
            frm_errorMsg.error("Ошибка получения данных о клиенте", ex, True)
        End Try
    End Sub


    ''' <summary>
    ''' Shared by double-clicking a cell and by the info button. Exactly one selected row is
    ''' required, and its cell 1 gives the sale id for the sale card.
    ''' </summary>
    Private Sub cmd_info_Click(sender As Object, e As EventArgs) Handles dg_Sales.CellDoubleClick, cmd_info.Click
        If dg_Sales.SelectedRows.Count <> 1 Then
            MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись),
                            "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim saleId = CInt(dg_Sales.SelectedRows(0).Cells(1).Value)
        frm_saleCard._show(saleId)
    End Sub


    Private Sub cmo_section_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmo_section.DropDownClosed
        ' The section id is taken from the current combo item and passed in place of _sectionId.
        _loadSalesList(,, _payMethod, _clientId, frm_sections.getSectionIdFromCmo(cmo_section),
                       _userId, , _fiscalStatus)
    End Sub
    Private Sub cmo_user_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmo_user.DropDownClosed
        ' No selection and index 0 both give -2, and index 1 gives -1. Later indexes map through
        ' id_from_active_user, offset by the two leading entries. For example, index 3 reads entry
        ' 1.
        Dim uId As Integer = 0
        Select Case cmo_user.SelectedIndex
            Case -1 : uId = -2
            Case 0 : uId = -2
            Case 1 : uId = -1
            Case Else : uId = id_from_active_user(cmo_user.SelectedIndex - 2)
        End Select
        _loadSalesList(,, _payMethod, _clientId, _sectionId, uId, , _fiscalStatus)
    End Sub
    Private Sub dg_Sales_ColumnStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnStateChangedEventArgs) Handles dg_Sales.ColumnStateChanged
        ' Reloads only when one of these four columns becomes visible while this form is active
        ' and the grid is shown. Other column state changes, or changes while the form is
        ' inactive, do not query.
        If (e.Column Is cGoodStock Or e.Column Is cUserName Or e.Column Is cClient Or e.Column Is cCafeOrderNum) _
            And Form.ActiveForm Is Me And dg_Sales.Visible Then
            If e.StateChanged = DataGridViewElementStates.Visible Then
                _loadSalesList(,, _payMethod, _clientId, _sectionId, _userId, , _fiscalStatus)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hover tooltips for the search, info and print buttons, all shown below the button.
    ''' </summary>
    Private Sub cmd_search_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_search.MouseHover
        Funcs.showTip("Расширенный поиск", "Нажмите, чтобы увидеть дополнительные возможности для поиска.",
                cmd_search, ToolTipIcon.Info, True, Funcs.TipPosition.bottom)
    End Sub

    Private Sub cmd_info_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_info.MouseHover
        Funcs.showTip("Информация о продаже",
                "Нажмите, чтобы увидеть полную информацию о продаже:" & Environment.NewLine &
                "Все товары, платежи, возвраты и т.п.", cmd_info, ToolTipIcon.Info, True, Funcs.TipPosition.bottom)
    End Sub

    Private Sub cmd_print_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_print.MouseHover
        Funcs.showTip("Печать документа/чека",
                "Нажмите, чтобы напечатать чек или доп. документы для продажи", cmd_print, ToolTipIcon.Info, True, Funcs.TipPosition.bottom)
    End Sub
#End Region

End Class
End Namespace
