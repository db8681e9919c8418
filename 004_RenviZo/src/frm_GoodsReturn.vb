' A dialog for returning goods from one sale. ShowToCreateNewReturn fills the grid with the chosen
' sale items before the form is shown. The form then works out how much money and how many bonus
' points to give back, checks the list, can print a return on the receipt printer, and records the
' return. Every method reads the grid by fixed cell indexes (9 sold, 10 to return, 12 price, 13
' discount, 14 already returned), so the column layout must stay in step with them. The
' depositToReturn field carries the bonus refund from reCalcGoodsList to cmd_ok_Click, and the
' nested goodsReturn class does the saving, either to the local database or to the server.
Imports Newtonsoft.Json

Namespace RenviZo
Public Class frm_GoodsReturn
    ''' <summary>
    ''' Points to give back as a bonus payment. It is set on each reCalcGoodsList and read by
    ''' cmd_ok_Click when it builds the payment list.
    ''' </summary>
    Private depositToReturn As Decimal = 0
    ''' <summary>
    ''' Read only by ReturnByKkm2_0 to look up the sale.
    ''' </summary>
    Public SaleId As Integer = 0


    ''' <summary>
    ''' Выполняет отображение формы со списком товаров из проданных продаж для последующего их возврата
    ''' </summary>
    Public Function ShowToCreateNewReturn(_saleId As Integer, ByVal saleItemIds As List(Of Integer)) As Boolean
        ' Any failure in this block, including a Single call that finds no match or more than one,
        ' goes to the Catch. The error is shown and the method returns False without showing the
        ' form.
        Try
            ' The filter holds the single sale id. The query then joins that sale's items to the
            ' requested ids and drops deleted items, so an id from another sale or a deleted item
            ' gives no row.
            Dim searchSales As New tellavel.db.SalesAndReturns.Sales.SalesFilter With {.Ids = New List(Of Integer) From {_saleId}}
            Dim saleItems As IEnumerable(Of tellavel.db.SalesAndReturns.Sales.Item) =
                From sale In tellavel.db.SalesAndReturns.Sales.GetFilteredList(searchSales)
                From saleItem In sale.ItemsList
                Join id In saleItemIds On saleItem.id Equals id
                Where Not saleItem.isDeleted
                Select saleItem

            Dim dgoodsList As IEnumerable(Of tellavel.db.goodsAndCategories.goods.good) = tellavel.db.goodsAndCategories.goods.getGoodsList(False)
            Dim dgoodcategories As List(Of tellavel.db.goodsAndCategories.groups.group) = tellavel.db.goodsAndCategories.groups.getGroupsList()

            ' Return lines count only when neither the return document nor the line is deleted.
            Dim alreadyReturnedItems As List(Of tellavel.db.SalesAndReturns.Returns.item) = (
                From returnDoc In tellavel.db.SalesAndReturns.Returns.getList()
                From returnItem In returnDoc.itemsList
                Join id In saleItemIds On returnItem.saleItemId Equals id
                Where Not returnDoc.isDeleted And Not returnItem.isDeleted
                Select returnItem
                ).ToList

            ' The grid is cleared first so that a repeat call does not add the items twice.
            dg_goodsList.Rows.Clear()

            For Each saleItem As tellavel.db.SalesAndReturns.Sales.Item In saleItems.ToList
                Dim _saleItem = saleItem
                ' Each item must match exactly one good, and that good exactly one category. If
                ' not, Single throws and the whole load fails.
                Dim good As tellavel.db.goodsAndCategories.goods.good = dgoodsList.Where(Function(goodObj) goodObj.id = _saleItem.goodId).Single
                Dim category As tellavel.db.goodsAndCategories.groups.group = dgoodcategories.Where(Function(groupObj) groupObj.id = good.groupId).Single()
                Dim goodName As String = good.name
                ' A modId of -1 means the item has no modification. Otherwise the modification's
                ' name is added in brackets, for example "Shirt[XL]".
                If _saleItem.modId <> -1 Then
                    goodName += $"[{(good.modificationsList.Where(Function(modification) modification.id = _saleItem.modId).Single.name)}]"
                End If
                Dim alreadyReturnedCount As Decimal = alreadyReturnedItems.Sum(Function(x) x.quantity)
                Dim countToReturn As Decimal = _saleItem.quantity - alreadyReturnedCount
                Dim newRow As New DataGridViewRow()
                ' These cell values are in the grid's column order: id, barcode, category, name,
                ' five extra fields, sold, to return, digits, price, discount, returned. Adding
                ' the row also raises RowsAdded, which fills the cells again from the database.
                newRow.CreateCells(dg_goodsList, _saleItem.id, good.barcode, category.name, goodName, good.extFields(1), good.extFields(2), good.extFields(3), good.extFields(4), good.extFields(5), _saleItem.quantity, countToReturn, category.digits, _saleItem.price, _saleItem.discount, alreadyReturnedCount)
                Dim columnsToFormat As Integer() = {cGoodReturnedCount.Index, cGoodCount.Index, cGoodCountToReturn.Index}
                For Each columnIndex As Integer In columnsToFormat
                    ' The category's digits set the decimal places shown, so 3 gives the format
                    ' "N3" and 2 is shown as 2.000.
                    newRow.Cells(columnIndex).Style.Format = "N" & category.digits
                Next
                dg_goodsList.Rows.Add(newRow)
            Next
            ' Show runs the Load handler once the rows already exist, so its call to
            ' reCalcGoodsList sees the filled list.
            Me.Show()
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки списка товаров для возврата", ex, False)
            Return False
        End Try
    End Function

    Private Sub dg_goodsList_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dg_goodsList.RowsAdded
        Try
            ' This assumes the new row is the last one in the grid. That holds here because rows
            ' are only appended one at a time through Rows.Add.
            Dim newRowIndex As Integer = dg_goodsList.Rows.Count - 1
            Dim saleItemId As Integer = dg_goodsList.Rows(newRowIndex).Cells(0).Value

            ' The sale item must exist and not be deleted. Otherwise Rows(0) throws, and the Catch
            ' reports the error without stopping the form.
            Dim rowObj As DataRow = SQL.SQLSelect("Select g.barcode, GC.name, g.name, g.ext1, g.ext2, g.ext3, g.ext4, g.ext5, si.count, GC.digits, si.discount, si.price, si.mod_id As mod_id" &
                                        " FROM goods As g, sale_items As si, GoodsCategories As gc" &
                                        " WHERE g.group_id=gc.id" &
                                        " And si.good_id=g.id" &
                                        " And si.is_deleted=0" &
                                        " And si.id=" & saleItemId).Tables(0).Rows(0)
            Dim barcode As String = rowObj(0).ToString
            Dim groupName As String = rowObj(1).ToString
            Dim goodName As String = rowObj(2).ToString
            Dim modId As Integer = rowObj("mod_id")
            If modId <> -1 Then
                Dim modName = SQL.SQLSelect("Select name FROM goods_modifications WHERE id=" & modId).Tables(0).Rows(0)(0).ToString
                goodName = goodName & " [" & modName & "]"
            End If
            Dim ext1 As String = rowObj(3).ToString
            Dim ext2 As String = rowObj(4).ToString
            Dim ext3 As String = rowObj(5).ToString
            Dim ext4 As String = rowObj(6).ToString
            Dim ext5 As String = rowObj(7).ToString
            Dim count As Decimal = rowObj(8)
            Dim price As Decimal = rowObj(11)
            Dim discount As Decimal = rowObj(10)
            ' SQLite's TOTAL gives 0.0 instead of NULL when nothing has been returned yet, so the
            ' conversion to Decimal does not fail on a first return.
            Dim returnedCount As Decimal = SQL.SQLSelect("Select TOTAL(sri.count) FROM sale_return_items as sri, sale_returns as sr" &
                                                         " WHERE sri.return_id=sr.id and sr.is_deleted=0 and sri.is_deleted=0 and sri.sale_item_id=" & saleItemId).Tables(0).Rows(0)(0)
            ' The amount offered for return starts as whatever has not been returned yet. For
            ' example, 5 sold with 2 returned gives 3.
            Dim countToReturn As Decimal = count - returnedCount


            Dim digits As Integer = rowObj(9)

            ' These 14 values go into cells 1 to 14 in this order, which leaves cell 0 holding the
            ' sale item id. Price goes before discount so that cells 12 and 13 match what
            ' reCalcGoodsList reads.
            Dim Row = New Object() {barcode, groupName, goodName, ext1, ext2, ext3, ext4, ext5, count, countToReturn, digits, price, discount, returnedCount}
            Dim cellIndex As Integer = 1
            For Each cell As Object In Row
                dg_goodsList.Rows(newRowIndex).Cells(cellIndex).Value = cell
                cellIndex += 1
            Next

            ' Cells 9 and 10 are the sold and to-return quantities. They are formatted with the
            ' category's decimal places.
            dg_goodsList.Rows(newRowIndex).Cells(9).Style.Format = "N" & digits
            dg_goodsList.Rows(newRowIndex).Cells(10).Style.Format = "N" & digits

            reCalcGoodsList()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при добавлении товара в список для возврата", ex, True)
        End Try
    End Sub

    Private Sub cmd_edit_Click(sender As Object, e As EventArgs) Handles cmd_edit.Click
        ' After the grid edit, the totals and refund are worked out again from the changed
        ' quantities.
        count._setCount(dg_goodsList, 3, 10, -1, 11, -1, "", "", False, "", False, -1, False, True)
        reCalcGoodsList()
    End Sub

    Private Sub reCalcGoodsList()
        Try
            Dim summToReturn As Decimal = 0
            Dim goodsToReturn As Decimal = 0

            ' Quantities are clamped first, so the totals below never count more than can still be
            ' returned.
            checkCountInLIst()

            For Each row As DataGridViewRow In dg_goodsList.Rows
                Dim cellCount As Decimal = row.Cells(10).Value
                Dim cellPrice As Decimal = row.Cells(12).Value
                Dim cellDiscount As Decimal = row.Cells(13).Value
                goodsToReturn += cellCount
                ' Each row adds quantity × price × (100 − discount) / 100. For example, 2 at 100
                ' with a 10% discount gives 2 × 100 × 90 / 100 = 180.
                summToReturn += cellCount * cellPrice * (100 - cellDiscount) / 100
            Next

            lbl_goodsToReturn.Text = goodsToReturn.ToString("# ##0.###")
            lbl_summToReturn.Text = summToReturn.ToString("N2")

            'Определяем сколько ДС должно быть оплачено при покупке этих товаров и какая часть из них была оплачена
            If dg_goodsList.Rows.Count > 0 Then
                ' The sale is found through the first row's item only, so every row must come from
                ' the same sale.
                Dim itemId As Integer = dg_goodsList.Rows(0).Cells(cSaleItemId.Index).Value
                Dim saleInfo As DataRow = SQL.SQLSelect("SELECT s.saleSumm, s.payedSumm, s.id FROM sales_with_payment_summ as s, sale_items as si WHERE s.id=si.sale_id and si.id=" & itemId).Tables(0).Rows(0)
                Dim currentSaleId As Integer = saleInfo(2)
                ' This is the value of lines already returned from this sale, at their own price
                ' and discount. Deleted returns and deleted lines are left out.
                Dim returnedSumm As Decimal = SQL.SQLSelect("SELECT TOTAL(sri.count * (100.0-si.discount)/100.0 * si.price) FROM sale_return_items as sri, sale_returns as sr, sales as s, sale_items as si WHERE sri.return_id=sr.id and sr.is_deleted=0 and sri.is_deleted=0 and sri.sale_item_id=si.id and si.sale_id=s.id and s.id=" & currentSaleId).Tables(0).Rows(0)(0)
                ' Payments with method 3 on this sale, not deleted, are the points that were
                ' spent. The refund splits them back out below.
                Dim bonusWasUsed As Decimal = SQL.SQLSelect("SELECT TOTAL(summ) FROM sales_payments WHERE sale_id=" & currentSaleId & " and method=3 and is_deleted=0").Tables(0).Rows(0)(0)
                Dim sum_saleSumm As Decimal = saleInfo(0)
                Dim sum_payed As Decimal = saleInfo(1)

                'refundSumm - Сумма возврата. Не должна превышать рассчитаную! Иначе можно будет удерживать деньги у клиента)
                Dim refundSumm As Decimal = sum_payed - (sum_saleSumm - summToReturn - returnedSumm)
                ' The refund never goes above the amount paid, and anything under 0.01, including
                ' a negative result, becomes 0.
                If (refundSumm > sum_payed) Then refundSumm = sum_payed
                If (Convert.ToDouble(refundSumm) < 0.01) Then refundSumm = 0

                'depositToReturn - сумма балов, которые нужно вернуть
                Dim depositToReturn As Decimal
                depositToReturn = 0
                ' When the whole sale is already returned, the divisor would be zero, so no points
                ' are given back.
                If (sum_saleSumm <> returnedSumm) Then
                    ' Points come back in proportion to the share of the remaining value being
                    ' returned. For example, 200 points × 300 / 1000 gives 60.
                    depositToReturn = bonusWasUsed * (summToReturn / (sum_saleSumm - returnedSumm))
                End If
                If (depositToReturn > bonusWasUsed) Then depositToReturn = bonusWasUsed
                If (Convert.ToDouble(depositToReturn) < 0.01) Then depositToReturn = 0

                'вычитаем сумму возвращаемых баллов из суммы возврата, т.к. баллы ДС в сумме товаров не учитываем
                refundSumm -= depositToReturn
                If (Convert.ToDouble(refundSumm) < 0.01) Then refundSumm = 0


                ' The local variable has the same name as the field. This line copies the result
                ' into the field so that cmd_ok_Click can use it.
                Me.depositToReturn = depositToReturn

                PublicSub.Nlogger.Debug("Сумма балов к возврату: " & depositToReturn.ToString("N4"))
                txt_summ.Text = refundSumm.ToString("N2") 'минус списанные балы

                lbl_info.Text = String.Empty
                ' The note appears whenever the money refund is below the goods value, which
                ' includes the case where points took part of it.
                If (refundSumm < summToReturn) Then
                    lbl_info.Text = "Сумма возврата меньше общей суммы стоимости товаров, т.к. продажа, вероятно, была ранее оплачена не полностью."
                End If

                If Me.depositToReturn > 0 Then
                    lbl_info.Text &= vbNewLine & "Также будет возвращено " & depositToReturn.ToString("N2") & " баллов"
                End If
            Else
                ' With no rows left, the refund shows 0.00 and the stored points value from the
                ' last calculation stays as it was.
                lbl_info.Text = String.Empty
                txt_summ.Text = 0.ToString("N2")
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка пересчета товаров в списке для возврата", ex, True)
        End Try
    End Sub

    Private Sub checkCountInLIst()
        Dim hasWarnings As Boolean = False
        For Each goodRow As DataGridViewRow In dg_goodsList.Rows
            ' The most that can be returned is sold minus already returned. For example, 5 sold
            ' with 2 returned and 4 entered sets the cell to 3.
            Dim maxCount As Decimal = CDec(goodRow.Cells(9).Value) - CDec(goodRow.Cells(14).Value)
            If CDec(goodRow.Cells(10).Value) > maxCount Then
                goodRow.Cells(10).Value = maxCount
                hasWarnings = True
            End If
        Next

        If hasWarnings Then
            ' One message covers all clamped rows.
            MsgBox("Для некоторых товаров количество для возврата было указано более, чем продано. Значения изменены на максимально возможные. Проверьте список товаров для возврата.")
        End If
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        ' Confirmation is asked only when rows are present. An empty list closes at once.
        If dg_goodsList.Rows.Count > 0 Then
            Dim dr As DialogResult = MessageBox.Show("В списке есть товары для возврата. " & vbNewLine & vbNewLine &
                   "Действительно хотите отменить?",
                   "TELLAVEL.Market - " & Me.Text,
                   MessageBoxButtons.YesNo,
                   MessageBoxIcon.Question)
            If (dr = Windows.Forms.DialogResult.Yes) Then
                Close()
                Exit Sub
            Else
                Exit Sub
            End If
        Else
            Close()
        End If


    End Sub

    ''' <summary>
    ''' Checks the list before saving. A single row that is zero would trigger both count checks, so
    ''' the total check comes first: if every row is zero, only the total message is shown. The
    ''' per-row check then catches lists that are partly zero.
    ''' </summary>
    Private Function checkCount() As Boolean
        If dg_goodsList.Rows.Count = 0 Then
            MessageBox.Show("В списке нет товаров для возврата" + vbNewLine + vbNewLine +
                "Вернитесь в журнал продаж и выберите товары, которые необходимо вернуть. ",
                "TELLAVEL.Market - " & Me.Text,
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning)
            Return False
        End If

        Dim summToReturn As Decimal = 0
        Dim billCheckZeroCounter As Integer = 0

        For Each goodRow As DataGridViewRow In dg_goodsList.Rows
            Dim count As Decimal = goodRow.Cells(cGoodCountToReturn.Index).Value
            summToReturn += count

            If count = 0 Then
                billCheckZeroCounter += 1
            End If
        Next

        If summToReturn = 0 Then
            MessageBox.Show("Общее количество единиц товаров в списке для возврата равно нулю." + vbNewLine + vbNewLine +
                "Проверьте товары и их количество.",
                "TELLAVEL.Market - " & Me.Text,
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning)
            Return False
        End If

        If billCheckZeroCounter > 0 Then
            MessageBox.Show("В списке " & billCheckZeroCounter & " товаров, количество которых указано ноль." + vbNewLine + vbNewLine +
                "Проверьте товары и их количество. Если возврат какого-то товара не требуется, удалите его из списка.",
                "TELLAVEL.Market - " & Me.Text,
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns False when any visible row's good belongs to a category whose goods_type is
    ''' certificates. Hidden rows are not checked.
    ''' </summary>
    Private Function checkCertificates() As Boolean
        Dim _itemList As String = String.Empty
        'Собираем id товаров для возврата, чтобы проверить сертификаты
        For Each _row As DataGridViewRow In dg_goodsList.Rows
            If _row.Visible Then
                ' Each visible row needs one query to turn its sale item id into a good id. The
                ' ids are joined with commas for the IN clause below.
                Dim _reader As DataTable = SQL.SQLSelect("SELECT si.good_id, si.mod_id as mod_id FROM sale_items as si WHERE si.id=" & _row.Cells(cSaleItemId.Index).Value.ToString).Tables(0)
                Dim _goodId As Integer = _reader.Rows(0).Item("good_id")
                If _itemList.Length > 0 Then _itemList &= ","
                _itemList &= _goodId
            End If
        Next

        Dim dtgoodList As DataTable = SQL.SQLSelect("SELECT  gc.goods_type, g.id as id FROM goods as g, goodscategories as gc WHERE g.group_id=gc.id  and g.id IN (" & _itemList & ")").Tables(0)

        For Each drGood As DataRow In dtgoodList.Rows
            If CInt(drGood.Item("goods_type")) = tellavel.db.goodsAndCategories.goodsTypes.certificates Then Return False
        Next

        Return True
    End Function

    Private Function checkTaxSystem() As Boolean
        ' The check runs only for the atolKKM printer type. For any other printer it returns True.
        If CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.atolKKM Then
            PublicSub.Nlogger.Debug("Начинаю проверку СНО для возврата")
            Dim taxSystem As Integer = -1
            Dim warningSysTaxMessage As Boolean = False

            Dim _itemList As String = String.Empty
            'Собираем id товаров для возврата, чтобы проверить СНО
            For Each _row As DataGridViewRow In dg_goodsList.Rows
                If _row.Visible Then
                    Dim _reader As DataTable = SQL.SQLSelect("SELECT si.good_id, si.mod_id as mod_id FROM sale_items as si WHERE si.id=" & _row.Cells(cSaleItemId.Index).Value.ToString).Tables(0)
                    Dim _goodId As Integer = _reader.Rows(0).Item("good_id")
                    If _itemList.Length > 0 Then _itemList &= ","
                    _itemList &= _goodId
                End If
            Next

            Dim dtgoodList As DataTable = SQL.SQLSelect("SELECT  gc.taxSystem, g.id as id FROM goods as g, goodscategories as gc WHERE g.group_id=gc.id  and g.id IN (" & _itemList & ")").Tables(0)

            For Each drGood As DataRow In dtgoodList.Rows
                Dim currentTaxSystem As Integer = drGood.Item("taxSystem")
                'Дефолтная СНО из настроек ККМ
                If currentTaxSystem = -1 Then currentTaxSystem = CyvaZa.devices.receiptPrinter.defaultTaxSystem

                ' The first good's system becomes the reference. For example, 1, then −1 with a
                ' default of 1, then 2 raises the warning only at the third good.
                If taxSystem = -1 Then taxSystem = currentTaxSystem
                If currentTaxSystem <> taxSystem Then warningSysTaxMessage = True
            Next

            If warningSysTaxMessage Then
                MessageBox.Show("Нельзя одновременно выполнить возврат товаров, для которых установлена разная система налогообложения. " + vbNewLine + vbNewLine +
                    "Выполните возврат для таких товаров раздельно. ",
                    "TELLAVEL.Market - " & Me.Text,
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Warning)
            End If
            PublicSub.Nlogger.Debug("Результат проверки СНО, предупреждение?: " & warningSysTaxMessage)
            Return Not warningSysTaxMessage

        End If
        Return True

    End Function

    ''' <summary>
    ''' The order of steps matters. First come the server ping and list checks, then the comment and
    ''' refund amount, then user access and payment method, then the fiscal choice and a cash check
    ''' in the register. After that the payload is built, the register prints, and finally the
    ''' return is saved. An early Exit Sub leaves nothing printed and nothing saved.
    ''' </summary>
    Private Sub cmd_ok_Click(sender As Object, e As EventArgs) Handles cmd_ok.Click
        Try
            If Not TellavelClient.sendPingToServer(False, 3) Then
                MessageBox.Show(
                "Не удалось выполнить команду, т.к. нет связи с сервером",
                "TELLAVEL.Market",
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning
                )
                Exit Sub
            End If

            Dim messageText As String = String.Empty

            If Not checkCount() Then Exit Sub
            If Not checkTaxSystem() Then Exit Sub

            If Not checkCertificates() Then
                MessageBox.Show("Подарочные сертификаты не подлежат возврату. ", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
            End If

            ' A comment of at least 3 characters is required unless the main settings allow
            ' returns without one.
            If txt_comment.TextLength < 3 And Not CyvaZa.main.allowReturnsWithoutComments Then
                Funcs.showTip("Не указана причина",
                        "Необходимо указать причину, по которой возвращают товар." & vbNewLine & "Минимальная длина - 3 символа.",
                        txt_comment, ToolTipIcon.Error, False, Funcs.TipPosition.bottom)
                txt_comment.Select()
                Exit Sub
            End If

            ' Only an empty refund field is rejected. A value the CDec calls below cannot parse
            ' throws, and the Catch reports it.
            If txt_summ.TextLength = 0 Then
                messageText = "Не указана сумма для возврата"
            End If


            If messageText.Length > 0 Then
                MessageBox.Show(messageText, "TELLAVEL.Market - возврат товаров", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim summToReturn As Decimal = CDec(lbl_summToReturn.Text)
            Dim summ As Decimal = CDec(txt_summ.Text)


            ' The check stops here if the access dialog returns the cancel user id.
            If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.sales_return, -1, False) = defs.authUserId_cancel Then Exit Sub

            Dim d_userId As Integer = Auth_user.authUserId
            ' The refund goes out as cash unless extra payment methods are on. In that case the
            ' wallet dialog chooses, and -1 from it cancels the return.
            Dim d_payMethod As Integer = entity.paymentMerhods.cash

            If CyvaZa.main.useExtPayMethods Then
                d_payMethod = frm_WalletSelect._getPayMethod()
                If d_payMethod = -1 Then Exit Sub
            End If

            Dim nonFiscalDoc As Integer = 0


            Dim isMGT As Boolean = CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.mgtKKM
            Dim isMir As Boolean = CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.helpMicro
            ' Only MGT and helpMicro printers that allow non-fiscal documents offer the choice.
            ' Answering No gives 2 for MGT and 1 for the other, while 0 keeps the document fiscal.
            If CyvaZa.devices.receiptPrinter.allowPrintNonFiscalDocumnt And (isMGT Or isMir) Then
                If MessageBox.Show("Печатать фискальный чек?" + vbNewLine + vbNewLine +
                                   "ДА - фискальный" + vbNewLine +
                                   "НЕТ - нефискальный",
                                   "TELLAVEL.Market",
                                   MessageBoxButtons.YesNo,
                                   MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then


                    If CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.mgtKKM Then
                        nonFiscalDoc = 2
                    Else
                        nonFiscalDoc = 1
                    End If
                End If

            End If

            Dim retByKKMerror As Boolean = True

            ' The register's cash is checked only for a fiscal cash refund on a cash register.
            If d_payMethod = entity.paymentMerhods.cash And nonFiscalDoc = 0 And CyvaZa.devices.receiptPrinter.isKKm Then
                Dim sK As Decimal = kkmPrinters.getSummInKKM()
                If sK < summ Then
                    If MessageBox.Show("Возврат будет выполнен и зафиксирован в программе, но не может быть зафиксирован в ККМ, т.к. в ККМ недостаточно средств для выдачи. " + vbNewLine + vbNewLine +
                                  "Сумма в ККМ: " & sK.ToString("N2"),
                                  "TELLAVEL.Market - " & Me.Text,
                                  MessageBoxButtons.OKCancel,
                                  MessageBoxIcon.Error) = Windows.Forms.DialogResult.Cancel Then Exit Sub

                    PublicSub.Nlogger.Debug("Недостаточно средств для возврата в ККМ. Сумма в ККМ: " & sK)
                    ' The user accepted the message, so the return is still recorded in the
                    ' database but not sent to the register.
                    retByKKMerror = False
                End If
            End If


            ' The first row gives the sale id used to find the customer. This relies on the same
            ' one-sale rule as reCalcGoodsList.
            Dim _fstSaleItemId As Integer = dg_goodsList.Rows(0).Cells(cSaleItemId.Index).Value

            Dim returnSaleId As Integer = SQL.SQLSelect("SELECT sale_id FROM sale_items WHERE id=" & _fstSaleItemId).Tables(0).Rows(0)(0)

            Dim m_goodsReturn As New goodsReturn.returnData
            m_goodsReturn.comment = txt_comment.Text
            m_goodsReturn.userId = d_userId
            m_goodsReturn.sectionId = -1
            m_goodsReturn.summToReturn = summ


            ' The money refund is always the first payment. A positive points refund from
            ' reCalcGoodsList is added as a second, bonus payment.
            m_goodsReturn.paymentListToReturn.Add(New goodsReturn.returnPayment() With {.summ = summ, .payMethod = d_payMethod})
            If depositToReturn > 0 Then m_goodsReturn.paymentListToReturn.Add(New goodsReturn.returnPayment() With {.summ = depositToReturn, .payMethod = entity.paymentMerhods.bonus})

            For Each goodToReturn As DataGridViewRow In dg_goodsList.Rows
                ' Only visible rows go into the payload, the same rule the certificate and tax
                ' checks use.
                If goodToReturn.Visible Then
                    Dim saleItemId As Integer = goodToReturn.Cells(cSaleItemId.Index).Value
                    Dim countToReturn As Decimal = goodToReturn.Cells(cGoodCountToReturn.Index).Value
                    m_goodsReturn.goodsListToReturn.Add(New goodsReturn.goodToReturn() With {.saleItemId = saleItemId, .countToReturn = countToReturn})
                End If
            Next

            Dim goodsReturnObj As New goodsReturn With {.data = m_goodsReturn}

            ' The receipt is printed before the return is saved. A failed save after this point
            ' shows an error and leaves the form open.
            If CyvaZa.devices.receiptPrinter.isKKm And retByKKMerror Then
                Dim clientId As Integer = -1
                'Проверяем наличие клиента, если есть - спрашиваем у бэкэнд
                'Если передавать -1 - всегда вернется что клиента нет и в чеке будет пустое поле почты\тел
                Dim usql As DataSet = SQL.SQLSelect("SELECT client_id FROM sales WHERE id=" & returnSaleId)
                ' When SQLSelect gives a DataSet, the sale's client_id is passed on. Otherwise
                ' clientId stays -1, which the comment above says leaves the receipt's contact
                ' field empty.
                If Not IsNothing(usql) Then
                    clientId = usql.Tables(0).Rows(0).Item(0)
                End If
                Dim uname As String = Collections.userName(d_userId, False)
                returnByKKM(d_payMethod, nonFiscalDoc, clientId, uname)
            End If

            If goodsReturnObj.save() Then
                Funcs.showNotification("Возврат выполнен", "Информация о возврате записана в базу данных.", 10, False)
            Else
                ' A failed save keeps the form open, with the message depending on whether this
                ' instance is a network client.
                If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                    MessageBox.Show("Не удалось зафиксировать возврат продажи на сервере. ", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    MessageBox.Show("Не удалось внести запись о возврате в базу данных", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            Me.Close()

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при записи информации о возврате", ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Sends the visible rows to the receipt printer as a return. When the nonFiscalForTelsadex
    ''' setting is on, it returns True without printing. Errors are reported and return False.
    ''' </summary>
    Private Function returnByKKM(ByVal payMethod As Integer,
                                 ByVal nonFiscalDocument As Integer,
                                 Optional ByVal clientId As Integer = -1,
                                 Optional ByVal userName As String = "Кассир"
                                 ) As Boolean
        Try
            PublicSub.Nlogger.Debug("Начинаю возврат продажи")

            If CyvaZa.main.nonFiscalForTelsadex Then Return True

            Dim table As New DataTable

            'Стандартная шапка по которой работает стороннее ПО и выполняется импорт
            'goodId, count, price, discount, unit, modId
            For i = 0 To 5
                table.Columns.Add(i.ToString)
            Next

            For Each goodToReturn As DataGridViewRow In dg_goodsList.Rows
                If goodToReturn.Visible Then
                    Dim saleItemId As Integer = goodToReturn.Cells(0).Value
                    Dim itemRow As DataRow = SQL.SQLSelect("SELECT g.id, si.price, si.discount, si.mod_id" &
                                                        " FROM goods as g, sale_items as si" &
                                                        " WHERE  g.id=si.good_id and si.id=" & saleItemId).Tables(0).Rows(0)
                    Dim _goodId As Integer = itemRow(0)
                    Dim _price As Decimal = itemRow(1)
                    Dim _countToReturn As Decimal = goodToReturn.Cells(cGoodCountToReturn.Index).Value
                    Dim _discount As Decimal = itemRow(2)
                    Dim _modId As Integer = itemRow(3)

                    ' The unit column is left empty, so each row holds good id, quantity, price,
                    ' discount, an empty unit and the mod id, in the header order given above.
                    table.Rows.Add(_goodId, _countToReturn, _price, _discount, "", _modId)
                End If
            Next

            Dim returnSumm As Decimal = CDec(txt_summ.Text)
            ' The balance is the goods value minus the money refund. For example, 300 − 240 gives
            ' 60.
            Dim balances As Decimal = CDec(lbl_summToReturn.Text) - returnSumm

            ' The array has six slots, 0 to 5, and only the chosen method's slot payMethod + 1
            ' holds the refund. For example, method 0 puts the sum in payments(1).
            Dim payments As Decimal() = New Decimal(5) {}
            payments(payMethod + 1) = returnSumm

            Dim doc As New printDocs
            doc.returnGoodsOnKKM(table, payments, balances, nonFiscalDocument, clientId, userName)

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка подготовки возврата через ККМ", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the same item table as returnByKKM but looks the sale up through the SaleId field. It
    ''' passes 0 as the balance. A SaleId matching no sale, or more than one, makes Single throw,
    ''' which returns False.
    ''' </summary>
    Private Function ReturnByKkm2_0(ByVal payMethod As Integer,
                                    ByVal nonFiscalDocument As Integer,
                                    Optional ByVal clientId As Integer = -1,
                                    Optional ByVal userName As String = "Кассир") As Boolean
        Try
            PublicSub.Nlogger.Debug("Начинаю возврат продажи")

            Dim table As New DataTable

            'Стандартная шапка по которой работает стороннее ПО и выполняется импорт
            'goodId, count, price, discount, unit, modId
            For i = 0 To 5
                table.Columns.Add(i.ToString)
            Next

            For Each goodToReturn As DataGridViewRow In dg_goodsList.Rows
                If goodToReturn.Visible Then
                    Dim saleItemId As Integer = goodToReturn.Cells(0).Value
                    Dim itemRow As DataRow = SQL.SQLSelect("SELECT g.id, si.price, si.discount, si.mod_id" &
                                                        " FROM goods as g, sale_items as si" &
                                                        " WHERE  g.id=si.good_id and si.id=" & saleItemId).Tables(0).Rows(0)
                    Dim _goodId As Integer = itemRow(0)
                    Dim _price As Decimal = itemRow(1)
                    Dim _countToReturn As Decimal = goodToReturn.Cells(cGoodCountToReturn.Index).Value
                    Dim _discount As Decimal = itemRow(2)
                    Dim _modId As Integer = itemRow(3)

                    table.Rows.Add(_goodId, _countToReturn, _price, _discount, "", _modId)
                End If
            Next

            Dim returnSumm As Decimal = CDec(txt_summ.Text)

            Dim __sales As IEnumerable(Of tellavel.db.SalesAndReturns.Sales.Sale) = tellavel.db.SalesAndReturns.Sales.GetList
            Dim __sale As tellavel.db.SalesAndReturns.Sales.Sale = __sales.Where(Function(s) (s.id = SaleId)).Single()

            ' Each line adds (100 − discount) / 100 × quantity × price, then the sale-level
            ' discount is subtracted. For example, 2 × 100 at 10% is 180, and with a sale discount
            ' of 20 the result is 160.
            Dim saleSumm As Decimal = __sale.ItemsList.Sum(Function(i) ((100 - i.discount) / 100 * i.quantity * i.price)) - __sale.discount
            Dim _saleAlreadyPayed As IEnumerable(Of tellavel.db.SalesAndReturns.Returns.[return]) = tellavel.db.SalesAndReturns.Returns.getList()
            ' Only payments not marked deleted count toward what was paid.
            Dim saleAlreadyPayed As Decimal = (From payment As tellavel.db.SalesAndReturns.Sales.Payment In __sale.PaymentsList Where Not payment.isDeleted Select payment.Sum).Sum

            Dim payments As Decimal() = New Decimal(5) {}
            payments(payMethod + 1) = returnSumm

            Dim doc As New printDocs
            doc.returnGoodsOnKKM(table, payments, 0, nonFiscalDocument, clientId, userName)

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка подготовки возврата через ККМ", ex, True)
            Return False
        End Try
    End Function

    Private Sub cmd_delete_Click(sender As Object, e As EventArgs) Handles cmd_delete.Click
        Dim countOfSelectedRows As Integer = dg_goodsList.SelectedRows.Count

        ' The check needs whole selected rows. If only cells are selected, SelectedRows can be
        ' empty even when something is highlighted.
        If countOfSelectedRows = 0 Then
            MsgBox("Не выбрана запись")
            Exit Sub
        End If

        Dim dr As DialogResult = MessageBox.Show("Вы действительно хотите удалить " & countOfSelectedRows & " строк из списка?",
                                                 "TELLAVEL.Market - " & Me.Text,
                                                 MessageBoxButtons.YesNo,
                                                 MessageBoxIcon.Question)
        If (dr = Windows.Forms.DialogResult.Yes) Then
            For Each selectedRow As DataGridViewRow In dg_goodsList.SelectedRows
                dg_goodsList.Rows.Remove(selectedRow)
            Next
        End If

        ' Totals are recalculated even when the user answers No, which leaves the list as it was.
        reCalcGoodsList()
    End Sub

    Private Sub frm_GoodsReturn_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Returns are refused in the Home/Office work mode and when the server does not answer.
        ' The form closes in either case.
        If CyvaZa.main.workMode = CyvaZa.workModes.home Then
            MessageBox.Show(
                "Выполнение данного действия недопустимо в режиме Дом\Офис",
                "TELLAVEL.Market",
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning
            )
            Me.Close()
            Exit Sub
        End If

        If Not TellavelClient.sendPingToServer(False, 3) Then
            MessageBox.Show(
                "Нельзя выполнить возврат, т.к. нет связи с сервером",
                "TELLAVEL.Market",
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning
            )
            Me.Close()
            Exit Sub
        End If

        Me.BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, lbl_goodsToReturn, lbl_info, lbl_summToReturn)

        formsDesign.setButtonStyle(cmd_ok, cmd_cancel, New Button() {cmd_delete, cmd_edit}, Nothing)
        ' Both text boxes are cleared first, then reCalcGoodsList fills the refund field from the
        ' rows ShowToCreateNewReturn has already added.
        txt_comment.Clear()
        txt_summ.Clear()
        lbl_info.Text = String.Empty
        reCalcGoodsList()
    End Sub

    Private Sub txt_comment_MouseUp(sender As Object, e As MouseEventArgs) Handles txt_comment.MouseUp
        ' On a touch screen in cafe mode, the on-screen keyboard result replaces the whole
        ' comment.
        If CyvaZa.cafe.isTouchScreen And CyvaZa.main.workMode = CyvaZa.workModes.cafe Then
            Dim inputText As String = keyboard.TextFromKeyboard("Причина возврата", "", 0)
            txt_comment.Text = inputText
        End If
    End Sub


    ''' <summary>
    ''' Holds the return payload and saves it. The same data object is written to local tables or
    ''' sent to the server as JSON.
    ''' </summary>
    Public Class goodsReturn

        ''' <summary>
        ''' Its public fields are what JsonConvert serializes in sendToServer, so renaming a field
        ''' changes the JSON sent to the server.
        ''' </summary>
        Public data As New returnData
        Public Class returnData

            Public goodsListToReturn As New List(Of goodToReturn)
            Public paymentListToReturn As New List(Of returnPayment)

            Public comment As String = String.Empty
            Public userId As Integer = -1
            Public sectionId As Integer = -1
            ''' <summary>
            ''' The money refund, written as the summ of the sale_returns row.
            ''' </summary>
            Public summToReturn As Decimal = 0
        End Class


        Public Class returnPayment
            Public summ As Decimal = 0
            ''' <summary>
            ''' Stored as the method of a payment row in sales_payments, and compared with the cash
            ''' method to update the drawer total.
            ''' </summary>
            Public payMethod As Integer = 0
        End Class

        Public Class goodToReturn
            Public saleItemId As Integer = -1
            Public countToReturn As Decimal = 0
        End Class

        ''' <summary>
        ''' A network client sends the payload to the server. Any other instance writes to its own
        ''' database.
        ''' </summary>
        Public Function save() As Boolean
            If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                Return sendToServer()
            Else
                Return writeToDb()
            End If
        End Function

        Private Function writeToDb() As Boolean
            Try
                ' The lock and the transaction together keep the reads of the latest ids below
                ' from picking up another writer's rows. If anything throws, the Catch rolls the
                ' transaction back, and the lock is released as control leaves the SyncLock block.
                SyncLock Main.lockObj
                    PublicSub.Nlogger.Debug("Начинаю запись возврата о продаже в базу данных")

                    SQL.SQLbegin()

                    'Записываем какие в целом товары вернули из продажи, кто, когда, почему, на какую сумму
                    SQL.SQLInsertUpdate("INSERT INTO sale_returns (date_time, user_id, comment, summ, is_deleted, section_id) VALUES (" & Funcs.dateSQL(Now()) & "," & data.userId & ",'" & Funcs.TextSQL(data.comment) & "', " & Funcs.SummSQL(data.summToReturn) & ", 0, " & data.sectionId & ")", True)

                    ' The new return's id is read back as the latest id for this section.
                    Dim returnId As Integer = SQL.SQLSelect("SELECT id FROM sale_returns WHERE section_id=" & data.sectionId & " ORDER by id DESC LIMIT 1").Tables(0).Rows(0).Item(0)

                    Dim isStockDraftBeerInDal As Boolean = CyvaZa.main.egais.stockDraftBeerInDal

                    For Each _returnItem As goodToReturn In data.goodsListToReturn
                        'Связываем конкретные товары из конкретного чека с конкретным возвратом
                        SQL.SQLInsertUpdate("INSERT INTO sale_return_items (return_id, sale_item_id, count, is_deleted) VALUES (" & returnId & ", " & _returnItem.saleItemId & ", " & Funcs.SummSQL(_returnItem.countToReturn) & ", 0)", True)

                        Dim svedSQL As DataTable = SQL.SQLSelect("SELECT si.good_id, si.mod_id as mod_id FROM sale_items as si WHERE si.id=" & _returnItem.saleItemId).Tables(0)
                        Dim _goodId As Integer = svedSQL.Rows(0).Item("good_id")
                        Dim _modId As Integer = svedSQL.Rows(0).Item("mod_id")
                        ' The good and its modification are marked not deleted again, so the
                        ' returned stock is visible even if the item had been deleted.
                        SQL.SQLInsertUpdate("UPDATE goods SET is_deleted=0 WHERE id=" & _goodId, True)
                        SQL.SQLInsertUpdate("UPDATE goods_modifications SET is_deleted=0 WHERE id=" & _modId, True)

                        'Оприходовано на счет, основание - сам возврат чека (этого товара)
                        Dim returnItemId As Integer = SQL.SQLSelect("SELECT  id FROM sale_return_items ORDER by ID DESC LIMIT 1").Tables(0).Rows(0).Item(0)

                        Dim _addToStock As Decimal = _returnItem.countToReturn
                        If isStockDraftBeerInDal Then
                            Dim _goodType As Integer = SQL.SQLSelect("SELECT goods_type FROM all_goods WHERE id=" & _goodId).Tables(0).Rows(0)("goods_type")
                            ' With the draft-beer setting on, pivoRazliv goods are stocked at a
                            ' tenth of the returned quantity. For example, 5 returned adds 0.5.
                            If _goodType = tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv Then _addToStock = _returnItem.countToReturn / 10
                        End If

                        Funcs.AddToGoodStock(_goodId, _addToStock, Funcs.parentAtionsType.sale_return, returnItemId, _modId)
                    Next

                    ' The payments are linked to the sale of the first returned item, so all items
                    ' are taken to come from one sale.
                    Dim saleId As Integer = SQL.SQLSelect("SELECT sale_id FROM sale_items WHERE id=" & data.goodsListToReturn.First.saleItemId).Tables(0).Rows(0).Item(0)


                    For Each _paymentToReturn In data.paymentListToReturn
                        SQL.SQLInsertUpdate("INSERT INTO sales_payments (sale_id, date_time, summ, method, comment, user_id, is_deleted) VALUES (" & saleId & ", " & Funcs.dateSQL(Now()) & ", " & _
                            Funcs.SummSQL((-_paymentToReturn.summ).ToString) & ", " & _
                            _paymentToReturn.payMethod & ",'" &
                            "возврат продажи" & "'," &
                            data.userId & "," &
                            "0 )",
                            True)

                        ' Cash refunds also lower the drawer total kept for the section.
                        If _paymentToReturn.payMethod = entity.paymentMerhods.cash Then CyvaZa.main.moneyInBox(data.sectionId) -= _paymentToReturn.summ
                    Next

                    SQL.SQlcommit()
                    PublicSub.Nlogger.Debug("Запись о возврате завершена")

                End SyncLock
                Return True
            Catch ex As Exception
                SQL.SQLrollback()
                frm_errorMsg.error("Ошибка записи возврата в базу данных", ex, True)
                Return False
            End Try
        End Function

        Private Function sendToServer() As Boolean
            Try
                PublicSub.Nlogger.Debug("Начинаю отправку возврата на сервер")

                Dim networkData As New networkData
                networkData.command = TellavelClient.Commands.sendReturn
                ' The whole payload goes as one JSON string in the first data slot.
                networkData.data = New Object() {JsonConvert.SerializeObject(data)}

                ' The 60 is passed to sendData along with the payload.
                Dim resultData As networkData = TellavelClient.sendData(networkData, 60)
                If resultData.sendToServerResult Then
                    ' A delivered request is a success only if the server's first returned value
                    ' converts to True.
                    Return CBool(resultData.data(0))
                Else
                    PublicSub.Nlogger.Error("Не удалось отправить данные о возврате на сервер")
                    Return False
                End If
            Catch ex As Exception
                frm_errorMsg.error("Ошибка отправки возврат на сервер", ex, True)
                Return False
            End Try
        End Function

    End Class

End Class
End Namespace
