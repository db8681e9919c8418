' Manages the sales basket grid on the main form. It selects the last visible line, merges
' duplicate lines, resets the form for a new sale, edits a line's discount or quantity, deletes
' lines and looks up a whole-receipt discount. The shared routines of the basket structure read
' and write Main.dg_basket directly through column indexes taken from Main. resetSale and the
' three editing routines end with reCalc so totals follow the grid. Merged and zero-quantity lines
' are hidden rather than removed, so code that sums the grid must skip invisible rows, as
' getChequeDiscount does.
Namespace RenviZo
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Classes"
    Public Class ClientOrders
        ''' <summary>
        ''' Starts at -1 until a real id is assigned; prePayedSumm starts at zero.
        ''' </summary>
        Public id As Integer = -1
        Public prePayedSumm As Decimal = 0
    End Class
    ''' <summary>
    ''' Both fields are Shared, so one point id and one remote-control flag exist for the whole
    ''' process rather than per instance.
    ''' </summary>
    Public Class selectedPoint
        Public Shared id As String = String.Empty
        Public Shared remoteControl As Boolean = False
    End Class
#End Region

#Region "Structs for Classes"
    Partial Public Structure basket
        ''' <summary>
        ''' Clears any selection, then walks up from the bottom and selects and scrolls to the first
        ''' visible row, so lines hidden by goodsDefrag are passed over. For example, with rows 0 to
        ''' 4 where 3 and 4 are hidden, row 2 is selected.
        ''' </summary>
        Public Shared Sub selectLastRow()
            Try
                Main.dg_basket.ClearSelection()
                If Main.dg_basket.RowCount > 0 Then
                    For i = (Main.dg_basket.RowCount - 1) To 0 Step -1
                        If Main.dg_basket.Rows(i).Visible = True Then
                            Main.dg_basket.Rows(i).Selected = True
                            Main.dg_basket.FirstDisplayedScrollingRowIndex = i
                            Exit For
                        End If
                    Next i
                End If
            Catch ex As Exception
                frm_errorMsg.error("Ошибка выбора последней строки в корзине", ex, False)
            End Try
        End Sub
        ''' <summary>
        ''' Merges visible lines that hold the same value in cell 0 into one line and hides the
        ''' rest. Nothing is done while Main.isChangeBasket is set.
        ''' </summary>
        Public Shared Sub goodsDefrag()
            Nlogger.Debug("Дефрагментация корзины начата")
            If Main.isChangeBasket Then
                Nlogger.Debug("Смена корзины, выхожу из дефрагментации корзины")
                Exit Sub
            End If
            Try

                ' Runs bottom-up. Any line whose count is zero is hidden and deselected before it
                ' is compared with others.
                For iRow As Integer = Main.dg_basket.Rows.Count - 1 To 0 Step -1
                    Dim row As DataGridViewRow = Main.dg_basket.Rows(iRow)
                    If CDec(row.Cells(Main.cGoodCount.Index).Value) = 0 Then
                        row.Visible = False
                        row.Selected = False
                        Nlogger.Debug("количество товара=0, скрываю товар, перехожу к следующему")
                        Continue For
                    End If
                    ' The first row's count is updated in place and each absorbed row is hidden,
                    ' so a hidden row never merges again. For example, three equal lines with
                    ' counts 1, 2 and 3 at rows 0 to 2 end as row 2 with count 6, with rows 0 and
                    ' 1 hidden. The merged line keeps the larger discount and the lower price.
                    For iRow2 As Integer = Main.dg_basket.Rows.Count - 1 To 0 Step -1
                        Dim row2 = Main.dg_basket.Rows(iRow2)
                        If (row.Index <> row2.Index And row.Visible = True And row2.Visible = True) Then
                            If row.Cells(0).Value.ToString = row2.Cells(0).Value.ToString Then
                                'мы получили две строки с одинаковыми товарами
                                'запоминаем все данные, что бы изменения не повлияли на последующую проверку строки
                                Dim count1 As Decimal = CDec(row.Cells(Main.cGoodCount.Index).Value)
                                ' All values are read before any cell is written, so the sums and
                                ' the min/max choices use the original values of both rows.
                                Dim count2 As Decimal = CDec(row2.Cells(Main.cGoodCount.Index).Value)

                                Dim discount1 As Decimal = CDec(row.Cells(Main.cGoodDiscount.Index).Value)
                                Dim discount2 As Decimal = CDec(row2.Cells(Main.cGoodDiscount.Index).Value)
                                Debug.WriteLine("discounts: " & discount1 & " " & discount2)
                                Dim price1 As Decimal = CDec(row.Cells(Main.cGoodPrice.Index).Value)
                                Dim price2 As Decimal = CDec(row2.Cells(Main.cGoodPrice.Index).Value)

                                'проверяем на совпадение комментариев
                                Dim isComment1 As Boolean = CBool(row.Cells(Main.cComment.Index).Tag)
                                Dim isComment2 As Boolean = CBool(row2.Cells(Main.cComment.Index).Tag)
                                Dim comment1 As String = row.Cells(Main.cComment.Index).Value.ToString
                                Dim comment2 As String = row2.Cells(Main.cComment.Index).Value.ToString

                                Dim goodType1 As Integer = CInt(row.Cells(Main.cGoodType.Index).Value)
                                Dim goodType2 As Integer = CInt(row2.Cells(Main.cGoodType.Index).Value)

                                Dim goodMode1 As Integer = CInt(row.Cells(Main.cModId.Index).Value)
                                Dim goodMode2 As Integer = CInt(row2.Cells(Main.cModId.Index).Value)

                                If goodMode1 <> goodMode2 Then
                                    'они имеют разные режимы, нельзя в этом случае объединять строки
                                    Continue For
                                End If

                                ' A line flagged in the comment cell's Tag is never merged with
                                ' another line, even an identical one.
                                If isComment1 = True Or isComment2 = True Then
                                    Continue For
                                End If
                                'проверяем на совпадение свободной цены
                                Dim isFreePrice1 As Boolean = False
                                Dim isFreePrice2 As Boolean = False
                                ' A missing Tag on the price cell counts as a fixed-price line.
                                If IsNothing(row.Cells(Main.cGoodPrice.Index).Tag) = False Then
                                    isFreePrice1 = CBool(row.Cells(Main.cGoodPrice.Index).Tag)
                                End If
                                If IsNothing(row2.Cells(Main.cGoodPrice.Index).Tag) = False Then
                                    isFreePrice2 = CBool(row2.Cells(Main.cGoodPrice.Index).Tag)
                                End If

                                ' A free-price line merges only when both prices are equal. Two
                                ' fixed-price lines merge even at different prices, and the lower
                                ' price wins.
                                If (isFreePrice1 = True Or isFreePrice2 = True) And price1 <> price2 Then
                                    Continue For
                                End If


                                'выставляем новое (суммарное) количество в первую строку
                                row.Cells(Main.cGoodCount.Index).Value = count1 + count2
                                'подставляем скидку на большем кол-ве
                                row.Cells(Main.cGoodDiscount.Index).Value = If(discount1 > discount2, discount1, discount2)
                                'подставляем цену ШК
                                row.Cells(Main.cGoodPrice.Index).Value = If(price1 > price2, price2, price1)
                                'скрываем вторую строку
                                row2.Visible = False
                            End If
                        End If
                    Next
                Next
                Nlogger.Debug("Дефрагментация корзины завершена")
            Catch ex As Exception
                frm_errorMsg.error("Ошибка при дефрагментации корзины", ex, True)
            End Try
        End Sub
        ''' <summary>
        ''' Order matters: order state, certificates and grid rows are cleared first, then labels,
        ''' the print flag, discount and sale number are reset, and only then does reCalc run on the
        ''' empty basket.
        ''' </summary>
        Public Shared Sub resetSale()
            Nlogger.Debug("Начинаю сброс корзины")
            With Main
                'очищаем текущий заказ
                clientOrder = Nothing
                Main.certificatesInBasket.Clear()
                Main.savePriceFromOrder = False
                .dg_basket.Rows.Clear()
                .lbl_renting.Text = 0.ToString("F2")
                .txt_nal_summ.Text = 0.ToString("F2")
                ' Printing is pre-ticked only when the printer is set to always print and some
                ' printer type other than none is configured.
                .chk_print.Checked = CyvaZa.devices.receiptPrinter.printAllways And Not CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.none
                .discount_reset()
                ' The new sale number is the last stored one plus one, so after sale 41 the label
                ' shows 42.
                .lbl_sale_num.Text = (Funcs.lastSaleNumber() + 1).ToString
                .txt_nal_summ.ReadOnly = False
                Main.KazanRepay = Main.KazanPay.none

                'для новой корзины пересчитываем все расчеты
                '=========
                reCalc()
                '=========
                If CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.mgtKKM Or CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.helpMicro Then
                    ' The non-fiscal option is offered only for the two listed printer types and
                    ' only when that printer allows it. It is pre-ticked when the printer's
                    ' default says so.
                    If CyvaZa.devices.receiptPrinter.allowPrintNonFiscalDocumnt Then
                        .chk_nonFiscalDocument.Visible = True
                        If CyvaZa.devices.receiptPrinter.printNonFiscalDocumentOnDefault Then .chk_nonFiscalDocument.Checked = True
                    End If
                End If
                ' Sends a thank-you line to the customer display, with an empty second line.
                displays.sendText("Спасибо за покупку!", "")
            End With
            Nlogger.Debug("Завершаю сброс корзины")
        End Sub
        ''' <summary>
        ''' Continues only if the access check for setting a basket discount does not return
        ''' defs.authUserId_cancel. The discount dialog then works on the grid with the given column
        ''' indexes, and reCalc refreshes the totals.
        ''' </summary>
        Public Shared Sub editItemDiscount()
            If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.basket_setDiscount, -1, True) = defs.authUserId_cancel Then
                Debug.WriteLine("Отменена операции, недостаточно прав")
            Else
                Nlogger.Debug("Начинаю изменение скидки")
                frm_goodDiscount._setDiscount(Main.dg_basket, 3, 10, 12, 11)
                reCalc()
                Nlogger.Debug("Заканчиваю изменение скидки")
            End If
        End Sub
        ''' <summary>
        ''' Warns and does nothing on an empty basket. Otherwise it opens the quantity dialog for
        ''' the selected line and recalculates afterwards.
        ''' </summary>
        Public Shared Sub editItemCount()
            Try
                Nlogger.Debug("Начинаю изменение количества")
                If Main.dg_basket.Rows.Count = 0 Then
                    MessageBox.Show(locate.getMsg(locate.stringsForMsgs.вСпискеНетТоваров), "TELLAVEL.Market - " & Main.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    ' The free-price flag stays False unless exactly one row is selected and its
                    ' category can be read.
                    Dim isFreePrice As Boolean = False
                    'проверяем, разрешено ли вводить свободную цену в этой группе
                    If Main.dg_basket.SelectedRows.Count = 1 Then
                        Dim goodId As Integer = CInt(Main.dg_basket.SelectedRows(0).Cells(Main.cGoodId.Index).Value)
                        ' Looks up the free-price option of the good's category through
                        ' goods.group_id. An empty result table throws at Rows(0) and ends in the
                        ' Catch.
                        Dim ds = SQLSelect("SELECT gc.is_freePrice FROM goods as g, goodscategories as gc WHERE g.group_id=gc.id and g.id = " & goodId)
                        If IsNothing(ds) Then
                            Nlogger.Error("Не удалось получить значение опции ""свободная цена"" для категории, т.к. получены пустые данные")
                        Else
                            ' Only a stored 1 enables free price; any other value leaves it off.
                            isFreePrice = CInt(ds.Tables(0).Rows(0)(0)) = 1
                        End If
                    End If
                    Dim cOrder As New count
                    ' isFreePrice and its negation are passed as two separate options, so one of
                    ' them is always on.
                    cOrder._setCount(Main.dg_basket, 3, 11, 10, 15, 14, "", "",
                                 isFreePrice, "", False, -1, Not isFreePrice, True)
                    reCalc()
                End If
                Nlogger.Debug("Заканчиваю изменение количества")
            Catch ex As Exception
                frm_errorMsg.error("Ошибка изменения кол-ва товара в корзине", ex, True)
            End Try
        End Sub
        ''' <summary>
        ''' Needs at least one selected row. The user confirms first, then the access check for
        ''' lowering basket counts runs, and rows are removed only when both pass.
        ''' </summary>
        Public Shared Sub deleteItem()
            Try

                Dim selectedCount As Integer = Main.dg_basket.SelectedRows.Count
                If selectedCount = 0 Then
                    MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьХотябыОдинТовар), "TELLAVEL.Market - " & Main.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                Dim userAnswer As DialogResult = _
                    MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.выУвереныЧтоХотитеУдалить0Записей), selectedCount.ToString), "TELLAVEL.Market - " & Main.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                ' This check runs whatever the user answered, and cancelling it leaves the basket
                ' untouched.
                If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.basket_countDown, -1, True) = defs.authUserId_cancel Then Exit Sub
                If userAnswer = DialogResult.Yes Then
                    Nlogger.Debug("Начинаю удаление позиции")
                    For Each row As DataGridViewRow In Main.dg_basket.SelectedRows
                        Main.dg_basket.Rows.Remove(row)
                    Next
                    reCalc()
                    Nlogger.Debug("Заканчиваю удаление позиции")
                End If

            Catch ex As Exception
                frm_errorMsg.error("Ошибка удаления позиции из корзины", ex, True)
            End Try
        End Sub
        ''' <summary>
        ''' Returns the receipt discount from the config_discountrules row of type 1 with the
        ''' highest startSumm that does not exceed the basket total. It returns 0 on empty data,
        ''' when no rule matches or on any error.
        ''' </summary>
        Public Shared Function getChequeDiscount() As Decimal
            Try
                'получаем сумму всего чека без скидок
                Dim SummAllProducts As Decimal = 0
                ' The total is built from count times price of visible rows only, before any line
                ' discount. Hidden merged or zero lines are left out.
                For Each row As DataGridViewRow In Main.dg_basket.Rows
                    If row.Visible = True Then
                        Dim rowCount As Decimal = CDec(row.Cells(Main.cGoodCount.Index).Value)
                        Dim rowPrice As Decimal = CDec(row.Cells(Main.cGoodPrice.Index).Value)
                        SummAllProducts = SummAllProducts + (rowCount * rowPrice)
                    End If
                Next
                Debug.WriteLine("total cheque summ without discount: " & SummAllProducts)
                'проверяем пришедшую сумму со скидками по чеку
                Dim dsDiscounts = SQLSelect("SELECT discount FROM config_discountrules WHERE type=1 and startSumm<=" & Funcs.SummSQL(SummAllProducts) & " ORDER by startSumm DESC LIMIT 1")
                If IsNothing(dsDiscounts) Then
                    Nlogger.Error("Ошибка получения данных")
                    Return 0
                End If
                Dim dtDiscounts = dsDiscounts.Tables(0)
                Dim discount As Decimal = 0
                ' With no qualifying rule the table is empty and the discount stays 0.
                If dtDiscounts.Rows.Count > 0 Then
                    discount = CDec(dtDiscounts.Rows(0)(0))
                End If
                Debug.WriteLine("discount on cheque " & discount)
                Return discount
            Catch ex As Exception
                frm_errorMsg.error("Ошибка определения скидки по чеку", ex, False)
                Return 0
            End Try
        End Function

    End Structure

#End Region

End Class

End Namespace
