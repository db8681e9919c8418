' Saves an incoming-goods waybill card to the database and handles its toolbar, dialog and
' keyboard actions. addNewGoodsToCatalog inserts catalog goods for grid rows whose first cell
' holds no id yet and writes each new id back into the row. addNewWaybill collects the visible
' rows into a DataTable for the shared createNewWaybill, which writes the header, the items and
' the stock changes in one transaction. editWaybill rewrites an existing waybill and moves stock
' by the difference from the stored quantities. The grid is read mostly by fixed column index: 0
' good id, 1 item id, 2 barcode, 3 category (Tag), 4 name, 5 to 9 ext fields, 10 sum, 11 count.
' Form fields such as edited, _fromEgais, _waybillId and selectedSupplierId are shared by all the
' handlers.
Imports RenviZo.CyvaZa

Namespace RenviZo
Partial Public Class frm_waybillCard
    Inherits System.Windows.Forms.Form

#Region "Работа с базой данных"

    ''' <summary>
    ''' Добавляет новые товары в каталог
    ''' </summary>
    Private Function addNewGoodsToCatalog() As Boolean
        ' lastStep takes the values 10, 20, 30, 35 and 40 as a row passes through reading cells
        ' and inserting, so the error log shows which stage failed.
        Dim lastStep As Integer = 0
        ' Rows whose id cell gets filled in this run are kept here so the catch block can clear
        ' those ids after the rollback.
        Dim addedRows As New List(Of DataGridViewRow)
        Try
            ' The lock is held for the whole transaction, the same lock createNewWaybill takes, so
            ' the two do not interleave their inserts.
            SyncLock Main.lockObj
                SQLbegin()
                Nlogger.Debug("Начинаем добавление новых товаров в каталог из накладной")
                For Each row As DataGridViewRow In dg_goodsList.Rows
                    ' An empty id cell marks a good that is not yet in the catalog; rows that
                    ' already hold an id are skipped, so a second run after a success inserts
                    ' nothing twice.
                    If IsNothing(row.Cells(0).Value) Then
                        Nlogger.Debug("Добавляем новый товар из накладной в каталог." & vbNewLine &
                                      "ШК: " & row.Cells(cGoodBarcode.Index).Value &
                                      ", Название: " & row.Cells(cGoodName.Index).Value &
                                      ", ИД категории:" & row.Cells(cGoodCategory.Index).Tag &
                                      ", цена: " & row.Cells(cGoodPrice.Index).Value)
                        lastStep = 10
                        ' A missing barcode becomes an empty string, but the name in cell 4 must
                        ' be set, or ToString throws and the whole run ends in the catch with a
                        ' rollback.
                        Dim barcode As String = If(IsNothing(row.Cells(2).Value), "", row.Cells(2).Value.ToString)
                        Dim goodName As String = row.Cells(4).Value.ToString
                        lastStep = 20
                        Dim group_id As Integer = row.Cells(3).Tag
                        ' The sale price is taken from the grid only for a new waybill (_waybillId
                        ' is -1); goods added while editing an existing waybill are stored with
                        ' price 0.
                        Dim price As Decimal = If(_waybillId = -1, row.Cells(cGoodPrice.Index).Value, 0)
                        lastStep = 30
                        Dim ext1 As String = row.Cells(5).Value
                        Dim ext2 As String = row.Cells(6).Value
                        Dim ext3 As String = row.Cells(7).Value
                        Dim ext4 As String = row.Cells(8).Value
                        Dim ext5 As String = row.Cells(9).Value
                        lastStep = 35

                        SQL.SQLInsertUpdate("INSERT INTO goods (barcode, name, group_id, ext1, ext2, ext3, ext4, ext5, set_status, is_deleted, price) VALUES ('" +
                         TextSQL(barcode) + "','" + TextSQL(goodName) + "','" & group_id & "','" + TextSQL(ext1) + "','" + TextSQL(ext2) + "','" + TextSQL(ext3) + "','" + TextSQL(ext4) + "','" + TextSQL(ext5) + "', 0, 0, " + SummSQL(price) + ")")

                        ' The new id is taken as the highest non-deleted goods id, read inside the
                        ' same lock and transaction as the insert.
                        Dim goodIdT As DataTable = SQLSelect("SELECT id FROM goods WHERE is_deleted=0 ORDER by id DESC LIMIT 1").Tables(0)
                        lastStep = 40
                        If goodIdT.Rows.Count > 0 Then
                            ' Writing the id into cell 0 lets addNewWaybill and editWaybill read
                            ' it later as the good id of this row.
                            Dim goodId As Integer = goodIdT.Rows(0)(0)
                            row.Cells(0).Value = goodId
                            addedRows.Add(row)
                            If _fromEgais Then
                                Nlogger.Debug("Накладная получена из ЕГАИС. Делаю запись об алкогольной продукции")
                                ' For EGAIS waybills the name cell's Tag holds an object array:
                                ' index 0 is the size (Decimal), 1 the code (Integer) and 2 the
                                ' alcCode string, all stored in alcohol_goods under the new good
                                ' id.
                                Dim egaisInfo As Object() = row.Cells(cGoodName.Index).Tag
                                Dim alcSize As Decimal = egaisInfo(0)
                                Dim alcCode As Integer = egaisInfo(1)
                                Dim alcAlcCode As String = egaisInfo(2)
                                SQL.SQLInsertUpdate("INSERT INTO alcohol_goods (good_id, size, code, alcCode) VALUES (" & goodId & "," & SummSQL(alcSize) & ", " & alcCode & ", '" & TextSQL(alcAlcCode) & "')")
                            End If

                        End If
                    End If
                Next
                Nlogger.Debug("Добавление новых товаров из накладной в каталог завершено")
                SQLcommit()
            End SyncLock
            ' True is returned only after the commit; any exception leads to the rollback and a
            ' False result.
            Return True
        Catch ex As Exception
            ' The goods added in this run are rolled back, so their rows count as new again.
            SQLrollback()
            For Each row As DataGridViewRow In addedRows
                row.Cells(0).Value = Nothing
            Next
            Nlogger.Error(ex, "Ошибка добавления товара в каталог, lastStep: " & lastStep)
            frm_errorMsg.error("Ошибка при добавлении товара в каталог из накладной", ex, True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Добавляет новую накладную
    ''' </summary>
    Private Sub addNewWaybill()
        Try
            Dim waybillNumber As String = txt_waybillNumber.Text
            Dim commentText As String = txt_comment.Text
            ' When the picked date is today, the current moment replaces the picker's time; any
            ' other date keeps the picker value as it is.
            Dim invatetime As Date = InvateDate.Value
            Dim inWay As Integer = If(chk_waybillInWay.Checked, 1, 0)
            If InvateDate.Value.Date = Now.Date Then
                invatetime = Now
            End If
            Dim GoodsT As New DataTable
            ' The column order id, count, inPrice, modId matches the positional reads in
            ' createNewWaybill, and the fourth column is what makes it read a mod id.
            For Each column As String In {"id", "count", "inPrice", "modId"}
                GoodsT.Columns.Add(column)
            Next
            For Each row As DataGridViewRow In dg_goodsList.Rows
                ' Hidden rows are lines removed from the waybill and are left out, as
                ' createNewWaybill expects only visible rows; note the sum from cell 10 goes into
                ' the inPrice column.
                If row.Visible Then
                    ' A Nothing id cell converts to 0 here, so every visible row needs a catalog
                    ' id before this point.
                    Dim goodID As Integer = row.Cells(0).Value
                    Dim count As Decimal = row.Cells(11).Value 'count
                    Dim summ As Decimal = row.Cells(10).Value 'summ
                    Dim modId As Integer = row.Cells(cModId.Index).Value
                    GoodsT.Rows.Add(goodID, count, summ, modId)
                End If
            Next
            ' A result of -1 means createNewWaybill has already rolled back and shown the error,
            ' so the form stays open with its rows intact.
            Dim waybillId As Integer = createNewWaybill(waybillNumber, selectedSupplierId, invatetime, chk_waybillInWay.Checked, commentText, GoodsT, _autheredUserId, chk_withPayments.Checked)
            If waybillId = -1 Then
                MessageBox.Show("Не удалось сохранить информацию о накладной в базе данных.", "TELLAVEL.Market - сохранение новой накладной", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If _fromEgais Then
                ' The EGAIS record links the new waybill id to the document's regId and replyId;
                ' is_Accepted is 2 when the act was sent with changes and 1 otherwise, while
                ' cancelFromWaybill writes 0 with waybill id -1.
                SQLInsertUpdate("INSERT INTO egaisTTN (waybillId, regBid, replyId, is_Accepted) VALUES (" & waybillId & ", '" & TextSQL(egaisWaybill.form2.regId) & "', '" & TextSQL(egaisWaybill.replyId) & "', " & If(egaisActWithChanges, "2", "1") & ")")
            End If
            dg_goodsList.Rows.Clear()
            ' createNewWaybill has already stored with_payments; outside home work mode the flag
            ' is written once more here.
            If CyvaZa.main.workMode <> CyvaZa.workModes.home Then
                SQLInsertUpdate("UPDATE waybills SET with_payments=" & If(chk_withPayments.Checked, 1, 0) & " WHERE id=" & waybillId)
            End If

            ' Payments are saved after the waybill transaction has committed, so an exception here
            ' reaches the catch with the waybill already stored and the grid already cleared.
            savePayments(waybillId)
            showNotification("TELLAVEL.Market - накладная добавлена", "Новая накладная успешно добавлена в базу данных", 10, False)
            edited = False

            If remoteControl.syncWith1C Then
                syncXml.UploadWaybill(waybillId)
            End If

            Me.Close()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при создании новой накладной", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Все строки таблицы должны быть видимы
    ''' </summary>
    ''' <param name="goodsT">id, count, inPrice</param>
    Public Shared Function createNewWaybill(ByVal number As String, ByVal supplierId As Integer, ByVal inDate As Date, ByVal inWay As Boolean, ByVal comment As String, ByVal goodsT As DataTable,
                                     Optional ByVal userId As Integer = -1, Optional with_payments As Boolean = False) As Integer
        Try
            ' Every insert and stock change below is committed together or undone together by the
            ' rollback in the catch; returning from inside SyncLock still releases the lock.
            SyncLock Main.lockObj
                SQLbegin()
                ' With automatic numbering the number column is left out of the insert, so the
                ' number argument is ignored.
                If CyvaZa.ext.autoNumerateWaybills Then
                    SQL.SQLInsertUpdate("INSERT INTO waybills (date_time,  comment, in_way, supplier_id, is_deleted, user_id, with_payments) VALUES (" & dateSQL(inDate) & ", '" & TextSQL(comment) & "', " & If(inWay, 1, 0) & " , " & supplierId & ", 0, " & userId & "," & If(with_payments, 1, 0) & ")")
                Else
                    SQL.SQLInsertUpdate("INSERT INTO waybills (date_time, number, comment, in_way, supplier_id, is_deleted, user_id, with_payments) VALUES (" & dateSQL(inDate) & ", '" & TextSQL(number) & "','" & TextSQL(comment) & "', " & If(inWay, 1, 0) & " , " & supplierId & ", 0, " & userId & "," & If(with_payments, 1, 0) & ")")
                End If

                ' The new waybill id is the highest id in waybills, read under the same lock and
                ' transaction as the insert.
                Dim waybillId As Integer = SQL.SQLSelect("SELECT  id FROM waybills ORDER BY id DESC LIMIT 1").Tables(0).Rows(0)(0)
                For Each row As DataRow In goodsT.Rows
                    Dim goodID As Integer = row(0)
                    Dim count As Decimal = row(1)  'count
                    Dim inPrice As Decimal = row(2) 'сумма
                    Dim modId As Integer = -1
                    ' A goodsT with only the three documented columns gives mod id -1 for every
                    ' item; addNewWaybill passes four columns.
                    If goodsT.Columns.Count > 3 Then
                        modId = row(3)
                    End If
                    SQLInsertUpdate("INSERT INTO waybill_items (waybill_id, good_id, income, in_price, is_deleted, mod_id) VALUES (" & waybillId & "," & goodID & "," & SummSQL(count) & "," & SummSQL(inPrice) & ", 0, '" & modId & "')")
                    ' Items of a waybill still in transit are stored without touching stock; the
                    ' stock is added later, when editWaybill sees in_way go from 1 to 0.
                    If Not inWay Then
                        AddToGoodStock(goodID, count, Funcs.parentAtionsType.unknown, -1, modId)
                    End If
                Next
                SQLcommit()
                Return waybillId
            End SyncLock
        Catch ex As Exception
            SQLrollback()
            frm_errorMsg.error("Ошибка при записи информации о новой накладной в базу данных", ex, True)
            ' -1 tells callers to stop; the error has already been shown to the user here.
            Return -1
        End Try
    End Function

    Private Sub editWaybill()
        Try
            Dim waybillNumber As String = txt_waybillNumber.Text
            Dim commentText As String = txt_comment.Text
            Dim invatetime As Date = InvateDate.Value
            Dim inWay As Integer = If(chk_waybillInWay.Checked, 1, 0)
            Dim with_payments As Integer = If(chk_withPayments.Checked, 1, 0)
            ' The stored in_way and is_deleted values decide how stock is moved below, because
            ' only the change from the saved state may reach the stock.
            Dim T As DataTable = SQLSelect("SELECT in_way, is_deleted, with_payments FROM waybills WHERE id=" & _waybillId).Tables(0)
            Dim was_inWay As Integer = T.Rows(0)(0)
            Dim is_deleted As Integer = T.Rows(0)(1)
            ' A waybill already marked deleted in the database is not saved, and no transaction
            ' has been started yet.
            If is_deleted = 1 Then
                MessageBox.Show("Накладная была удалена и ее сохранение невозможно.", "Внимание!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If InvateDate.Value.Date = Now.Date Then
                invatetime = Now
            End If
            ' This transaction is started without taking Main.lockObj, unlike createNewWaybill and
            ' addNewGoodsToCatalog.
            SQLbegin()
            If CyvaZa.ext.autoNumerateWaybills Then
                SQLInsertUpdate("UPDATE waybills SET date_time=" & dateSQL(invatetime) & ", comment='" & TextSQL(commentText) & "', in_way=" & inWay & ", supplier_id=" & selectedSupplierId & ", with_payments=" & with_payments & " WHERE id=" & _waybillId)
            Else
                SQLInsertUpdate("UPDATE waybills SET date_time=" & dateSQL(invatetime) & ", number='" & TextSQL(waybillNumber) & "', comment='" & TextSQL(commentText) & "', in_way=" & inWay & ", supplier_id=" & selectedSupplierId & ", with_payments=" & with_payments & " WHERE id=" & _waybillId)
            End If

            ' Unlike addNewWaybill, hidden rows are processed too, so removed lines are written as
            ' deleted with income 0.
            For Each row As DataGridViewRow In dg_goodsList.Rows
                Dim goodId As Integer = row.Cells(0).Value
                Dim itemId As Integer = row.Cells(1).Value
                Dim inPrice As Decimal = row.Cells(10).Value 'summ
                Dim count As Decimal = row.Cells(11).Value 'count
                Dim was_income As Decimal = 0
                ' A hidden row counts as deleted; its count is set to 0 so the stock difference
                ' takes back all of its earlier income.
                Dim new_is_deleted As Integer = If(row.Visible = True, 0, 1)
                If new_is_deleted = 1 Then
                    count = 0
                End If
                Dim modId As Integer = row.Cells(cModId.Index).Value
                ' Item id 0 marks a line not yet stored: it is inserted here and was_income stays
                ' 0, so its difference equals its full count.
                If itemId = 0 Then
                    SQLInsertUpdate("INSERT INTO waybill_items (waybill_id, good_id, income, in_price, is_deleted, mod_id) VALUES (" & _waybillId & "," & goodId & "," & SummSQL(count) & "," & SummSQL(inPrice) & " ," & new_is_deleted & ", '" & modId & "')")
                Else
                    was_income = SQLSelect("SELECT income FROM waybill_items WHERE id=" & itemId).Tables(0).Rows(0)(0)
                End If
                ' Example: a stored income of 5 edited to 8 gives diff 3 added to stock; a hidden
                ' row with stored income 5 gets count 0 and diff -5.
                Dim diff As Decimal = count - was_income
                ' Four cases: not in transit before and after adds diff; going into transit
                ' removes the earlier income; leaving transit adds the whole new count; staying in
                ' transit changes no stock.
                If was_inWay = 0 Then
                    If inWay = 0 Then
                        AddToGoodStock(goodId, diff, Funcs.parentAtionsType.unknown, -1, modId)
                    Else
                        AddToGoodStock(goodId, -was_income, Funcs.parentAtionsType.unknown, -1, modId)
                    End If
                Else
                    If inWay = 0 Then
                        AddToGoodStock(goodId, count, Funcs.parentAtionsType.unknown, -1, modId)
                    Else
                    End If
                End If
                SQLInsertUpdate("UPDATE waybill_items SET income=" & SummSQL(count) & ", in_price=" & SummSQL(inPrice) & ", is_deleted=" & new_is_deleted & " WHERE id=" & itemId)
            Next
            SQLcommit()

            ' Payments and the upload run only after the commit, so a failure in them does not
            ' undo the saved waybill.
            savePayments(_waybillId)
            If remoteControl.syncWith1C Then
                syncXml.UploadWaybill(_waybillId)
            End If

            dg_goodsList.Rows.Clear()
            edited = False
            Me.Close()
        Catch ex As Exception
            SQLrollback()
            frm_errorMsg.error("Ошибка при сохранении измененной входящей накладной", ex, True)
        End Try
    End Sub

#End Region

    Private Sub dg_goodsList_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_goodsList.CellClick
    End Sub


    ''' <summary>
    ''' Оменяет приход по накладной. Можно только до проведения
    ''' </summary>
    Private Sub cancelFromWaybill() Handles cmd_cancel.Click
        Try
            ' Without EGAIS the card just closes unsaved. With EGAIS, Yes sends the rejection act
            ' and logs it with waybill id -1 and is_Accepted 0; No, or a failed send, keeps the
            ' card open.
            If _fromEgais Then
                'отправка отказа от накладной в ЕГАИС
                Dim result As DialogResult = MessageBox.Show("Отправить акт об отказе от накладной в ЕГАИС?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If result = vbYes Then
                    Dim act = sendActToEGAIS(False)
                    If act.result Then
                        SQLInsertUpdate("INSERT INTO egaisTTN (waybillId, regBid, replyId, is_Accepted) VALUES (-1, '" & TextSQL(egaisWaybill.form2.regId) & "', '" & TextSQL(egaisWaybill.replyId) & "', 0)")
                    Else
                        MessageBox.Show("Не удалось отправить акт об отказе от накладной в ЕГАИС", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            End If
            Me.Close()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при отмене накладной", ex, True)
        End Try
    End Sub

    Private Sub cmd_supplier_Click(sender As Object, e As EventArgs) Handles cmd_supplier.Click
        Try
            ' The card counts as edited even when the supplier dialog is closed without a choice.
            edited = True
            Dim supplieresSelectFrm = New frm_suppliersSelect
            supplieresSelectFrm.ShowDialog()
            selectedSupplierId = supplieresSelectFrm.selectedSupplierId
            ' -1 from the dialog means no supplier is chosen, and the button shows the prompt text
            ' again.
            If selectedSupplierId = -1 Then
                cmd_supplier.Text = "Выбрать"
            Else
                ' Rows(0) throws if no supplier has that id; the catch below then shows the error.
                Dim supplierText As String = SQLSelect("SELECT short_name FROM suppliers WHERE id='" & selectedSupplierId & "'").Tables(0).Rows(0)(0).ToString
                cmd_supplier.Text = supplierText
            End If

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при выборе поставщика", ex, True)
        End Try
    End Sub

    Private Sub dg_goodsList_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dg_goodsList.ColumnHeaderMouseClick
        myDesign.DGViews.createDGCollumnsMenu(sender, e, dg_goodsList, Me, Nothing, "")
    End Sub
    ''' <summary>
    ''' Изменяет вид товаров в накладной
    ''' </summary>
    Private Function editItem() As Boolean Handles cmd_edit.Click, dg_goodsList.CellDoubleClick
        Try
            ' Waybills from another point need the waybill_editMoved access level; a cancelled
            ' check returns False with nothing changed.
            If fromOtherPoint Then
                If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.waybill_editMoved, _autheredUserId, False) = defs.authUserId_cancel Then
                    Return False
                End If
            End If
            edited = True
            If _fromEgais Then
                ' Exactly one selected row is required because the entered count is then checked
                ' against that row's EGAIS quantity.
                If dg_goodsList.SelectedRows.Count <> 1 Then
                    MessageBox.Show("Для накладной, поступившей из ЕГАИС, количество можно указывать одновременно только для одной записи товара.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
                ' This call differs from the non-EGAIS one only in its ninth argument, False here
                ' instead of cGoodInPrice.Visible.
                Dim eResult As Boolean = count._setCount(dg_goodsList, 4, 11, cGoodInPrice.Index, 13, 14, locate.getStr(locate.strs.закупочнаяЦена), "Изменить товар", False, "", True, If(cGoodPrice.Visible, cGoodPrice.Index, -1), False, True)
                Dim goodCount As Decimal = dg_goodsList.SelectedRows(0).Cells(cGoodCount.Index).Value
                Dim egaisCount As Decimal = dg_goodsList.SelectedRows(0).Cells(cEgaisCount.Index).Value
                ' Example: the document says 10 and 12 is entered, so the count is set back to 10,
                ' totals are recalculated and False is returned; 10 or less is kept.
                If goodCount > egaisCount Then
                    MessageBox.Show("В накладной, поступившей из ЕГАИС, количество не может быть больше чем в документе, присланном поставщиком. Необходимо запросить дополнительную накладную от поставщика на излишки товара. " & vbNewLine & vbNewLine & "Количество товара будет изменено на указанное в документе.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    dg_goodsList.SelectedRows(0).Cells(cGoodCount.Index).Value = egaisCount
                    reCalcGoodsList()
                    Return False
                End If

                reCalcGoodsList()
                Return eResult
            Else
                ' Whatever _setCount changed, totals are recalculated before its result is
                ' returned.
                Dim eResult As Boolean = count._setCount(dg_goodsList, 4, 11, cGoodInPrice.Index, 13, 14, locate.getStr(locate.strs.закупочнаяЦена), "Изменить товар", cGoodInPrice.Visible, "", True, If(cGoodPrice.Visible, cGoodPrice.Index, -1), False, True)
                reCalcGoodsList()
                Return eResult
            End If

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при редактировании товара в накладной", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Добавляет товар в накладную из каталога товаров
    ''' </summary>
    Private Sub addItem() Handles miFromCatalog.Click
        Try
            If fromOtherPoint Then
                If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.waybill_editMoved, _autheredUserId, False) = defs.authUserId_cancel Then
                    Exit Sub
                End If
            End If

            edited = True
            notFromCatalog = False
            ' The search form adds chosen goods straight into dg_goodsList, and notFromCatalog is
            ' False while it does so.
            frm_goodsSearch._showMe(dg_goodsList, "", False, True, False, True, False, True, -1, New Integer() {tellavel.db.goodsAndCategories.goodsTypes.certificates})
            reCalcGoodsList()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при добавлении товара в накладную", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Добавляет товар в накладную из Excel
    ''' </summary>
    Private Sub Действие2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles miFromExcel.Click
        ' goodsToRowsAdd is filled with every good joined to its category and last incoming price,
        ' read before the access check and outside the Try, and cleared again after the Excel form
        ' closes.
        goodsToRowsAdd = SQLSelect("SELECT g.name, g.barcode, gc.name, g.ext1, g.ext2, g.ext3, g.ext4, g.ext5, gc.digits, gc.goods_type , gc.id, g.price, gwip.in_price, g.set_status, g.id as good_id FROM goods as g, goodsCategories as gc, active_goods_with_lastinPrice as gwip WHERE g.group_id=gc.id and gwip.id=g.id").Tables(0).AsEnumerable.ToList
        Try
            If fromOtherPoint Then
                If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.waybill_editMoved, _autheredUserId, False) = defs.authUserId_cancel Then
                    Exit Sub
                End If
            End If
            edited = True
            ' notFromCatalog stays True only while the Excel import form is open and is reset once
            ' it returns.
            notFromCatalog = True
            Dim wi = New frm_waybillAddFromExcel
            wi._show(Me)
            reCalcGoodsList()
            goodsToRowsAdd.Clear()
            notFromCatalog = False
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при добавлении товаров из Ексель", ex, True)
        End Try
    End Sub

    Private Sub frm_waybillCard_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' With Ctrl held: E edits, Delete deletes, Insert adds from the catalog, Enter saves and F
        ' opens the find panel; Escape without Ctrl cancels the card.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.E
                    editItem()
                Case Keys.Delete
                    deleteItem()
                Case Keys.Insert
                    addItem()
                Case Keys.Enter
                    saveWaybill()
                Case Keys.F
                    ' The find panel is shown and focus moves to its text box so typing starts the
                    ' search at once.
                    findPanel.Visible = True
                    txt_find.Select()
                    txt_find.Focus()
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    ' Escape goes through cancelFromWaybill, so for EGAIS waybills it asks about
                    ' sending the rejection act instead of just closing.
                    cancelFromWaybill()
            End Select
        End If
    End Sub
End Class
End Namespace
