' Builds and shows the stock movement history of one good on its card form, and handles some of
' the card's keyboard input. When the history tab is selected, the action filter combo is refilled
' with eight entries. loadHistory reads their positions as 0 for all actions and 1–7 for a single
' kind of movement. It queries each kind for _goodId, turns every row into a HistoryItem with a
' signed quantity and a multi-line description, writes per-kind totals to labels, and binds the
' date-ordered historyList to dg_history. Header clicks later re-sort that shared list using the
' shared sortAscending flag.
Namespace RenviZo
Partial Public Class frm_goodCard
    Inherits System.Windows.Forms.Form

    Private Sub tab_goodParamets_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab_goodParamets.SelectedIndexChanged
        ' SelectedTab can be Nothing, for example when the tab control has no pages, so it is
        ' checked before comparing.
        If Not IsNothing(tab_goodParamets.SelectedTab) Then
            If tab_goodParamets.SelectedTab Is page_history Then
                ' The filter is rebuilt and reset to "all actions" each time the history tab is
                ' opened. The order of the AddRange entries must match the index checks in
                ' loadHistory: 1 income, 2 sale, 3 return, 4 write-off, 5 inventory, 6 move, 7
                ' manual change.
                cmo_historyAction.Items.Clear()
                cmo_historyAction.Items.AddRange({locate.getStr(locate.strs.всеДействия), locate.getStr(locate.strs.поступление), locate.getStr(locate.strs.продажа), locate.getStr(locate.strs.возврат), locate.getStr(locate.strs.списание), locate.getStr(locate.strs.инвентаризация), locate.getStr(locate.strs.перемещение), locate.getStr(locate.strs.изменениеВручную)})
                cmo_historyAction.SelectedIndex = 0
            End If
        End If
    End Sub


    Private Sub dataGridView_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dg_history.ColumnHeaderMouseClick
        ' Sorting always starts from historyList, which loadHistory leaves ordered by date. The
        ' sorted result is bound as a new list, so historyList itself is never reordered.
        Dim sortedList = historyList.AsEnumerable()
        ' Clicking any column other than 0–2 keeps the current historyList order and only applies
        ' the direction step below.
        Select Case e.ColumnIndex
            Case 0
                sortedList = sortedList.OrderBy(Function(x) x.DateT)
            Case 1
                sortedList = sortedList.OrderBy(Function(x) x.Description)
            Case 2
                sortedList = sortedList.OrderBy(Function(x) x.Qty)
        End Select
        If sortAscending Then
        Else
            ' Descending order is made by reversing the ascending sort, so rows with equal keys
            ' also come out in reverse order.
            sortedList = sortedList.Reverse()
        End If
        dg_history.DataSource = sortedList.ToList()
        ' The property names are assigned again after rebinding so each column keeps showing the
        ' same HistoryItem field.
        dg_history.Columns(0).DataPropertyName = "DateT"
        dg_history.Columns(1).DataPropertyName = "Description"
        dg_history.Columns(2).DataPropertyName = "Qty"
        ' One flag is shared by all columns and flips on every click. Clicking column 0
        ' (ascending) and then column 2 therefore sorts column 2 descending.
        sortAscending = Not sortAscending
    End Sub

    Private Sub loadHistory()
        Try

            Dim sw = New Stopwatch()
            sw.Start()

            ' Row auto-sizing is turned off while the list is rebuilt and turned back on to
            ' DisplayedCells once the grid is bound.
            dg_history.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None

            ' These totals are only set when their kind is loaded; for any filtered-out kind the
            ' label shows zero.
            Dim salesCount As Decimal = 0
            Dim incomeCount As Decimal = 0
            Dim returnCount As Decimal = 0
            Dim writeOffCount As Decimal = 0
            Dim invCount As Decimal = 0
            Dim moveCount As Decimal = 0
            Dim handsCount As Decimal = 0


            Dim historyActionIndex = cmo_historyAction.SelectedIndex

            ' With no good selected (-1), nothing is queried, and the grid and labels keep their
            ' previous contents.
            If _goodId = -1 Then
                Exit Sub
            End If

            ' Rows(0) throws if the good is not found; the Catch at the end turns that into an
            ' error message.
            Dim goodActTypeID As Integer = CInt(SQL.SQLSelect("SELECT goods_type FROM all_goods WHERE id=" & _goodId).Tables(0).Rows(0)("goods_type"))
            Dim stockDraftBeerInDal As Boolean = CyvaZa.main.egais.stockDraftBeerInDal

            dg_history.Columns(0).DataPropertyName = "DateT"
            dg_history.Columns(1).DataPropertyName = "Description"
            dg_history.Columns(2).DataPropertyName = "Qty"

            historyList = New List(Of HistoryItem)

            ' Certificate uses appear only under "all actions". Each use is added with quantity 1
            ' and is not counted in any total.
            If goodActTypeID = GoodTypes.certificate Then
                If historyActionIndex = 0 Then

                    Dim certid = CInt(SQL.SQLSelect("SELECT id FROM certificates WHERE good_id=" & _goodId).Tables(0).Rows(0)("id"))

                    Dim certJ = SQL.SQLSelect("SELECT date_time, sale_id FROM certificates_journal WHERE action=" & 0 & " and certificate_id=" & certid).Tables(0)

                    For Each row As DataRow In certJ.Rows
                        Dim saleId As Integer = row("sale_id")

                        Dim hit = New HistoryItem(row("date_time"), "Использование сертификата" & vbCrLf & "в продаже № " & saleId, 1)
                        historyList.Add(hit)
                    Next

                End If
            End If


            If historyActionIndex = 0 Or historyActionIndex = 1 Then
                Dim income = SQL.SQLSelect("SELECT w.date_time, wi.income, wi.in_price, w.supplier_id, wi.mod_id, w.in_way FROM waybill_items as wi, waybills as w WHERE w.is_deleted=0 and wi.is_deleted=0 and w.id=wi.waybill_id and wi.good_id=" & _goodId).Tables(0)

                ' Purchase price and supplier are added to the description only when the user's
                ' rule level reaches the level needed to show purchase prices.
                Dim isShowInPrice = frm_usersRules.getUserRuleAccess(_authUserId) >= frm_usersRules.getLevel(frm_usersRules.actions.goods_show_in_price)

                For Each dgR As DataRow In income.Rows

                    Dim supplierID As Integer = CInt(dgR("supplier_id"))
                    Dim supplierShortName = String.Empty
                    Dim waybIsInway As Integer = CInt(dgR("in_way"))

                    ' A supplier id of -1 means the waybill has no supplier. A name lookup that
                    ' does not return exactly one row leaves the name empty.
                    If Not supplierID = -1 Then
                        Dim tempData = SQL.SQLSelect("SELECT short_name FROM suppliers WHERE id=" & supplierID).Tables(0)
                        If tempData.Rows.Count = 1 Then
                            supplierShortName = tempData.Rows(0)(0).ToString
                        End If
                    End If

                    Dim modId As Integer = CInt(dgR("mod_id"))
                    Dim modName = String.Empty

                    If Not modId = -1 Then
                        ' Each modification name costs one query per row, and Rows(0) throws if
                        ' the modification id is not found.
                        modName = "Модификация: " & SQL.SQLSelect("SELECT name FROM goods_modifications WHERE id=" & modId).Tables(0).Rows(0)("name").ToString()
                    End If

                    ' An in-transit waybill (in_way = 1) is shown with quantity 0, and its
                    ' description states the quantity still to arrive. The next line still adds
                    ' that quantity to incomeCount: a waybill of 5 units in transit shows 0 in the
                    ' grid and adds 5 to the label.
                    Dim hit = New HistoryItem(dgR(0), locate.getStr(locate.strs.поступление) & If(modName.Length > 0, vbCrLf & modName, "") & If(isShowInPrice, vbCrLf & "Закуп. цена: " & CDec(dgR(2)).ToString("N2") & If(supplierID <> -1, vbCrLf & "Поставщик: " & supplierShortName, ""), "") & If(waybIsInway = 1, vbCrLf & vbCrLf & "Накладная еще в пути!" & vbCrLf & "Поступит в кол-ве: " & dgR(1) & " ед.", ""), If(waybIsInway = 1, 0, dgR(1)))
                    historyList.Add(hit)
                    incomeCount += CDec(dgR(1))
                Next
            End If
            Console.WriteLine("income : " & sw.ElapsedMilliseconds / 1000)

            If historyActionIndex = 0 Or historyActionIndex = 2 Then
                Dim sales = SQL.SQLSelect("SELECT s.date_time, si.count, si.price, si.discount, si.mod_id FROM sales as s, sale_items as si WHERE s.is_deleted=0 and si.is_deleted=0 and s.id=si.sale_id and si.good_id=" & _goodId).Tables(0)

                Console.WriteLine("sales query : " & sw.ElapsedMilliseconds / 1000)

                For Each DgR As DataRow In sales.Rows

                    Dim modId As Integer = CInt(DgR("mod_id"))
                    Dim modName = String.Empty

                    If Not modId = -1 Then
                        modName = "Модификация: " & SQL.SQLSelect("SELECT name FROM goods_modifications WHERE id=" & modId).Tables(0).Rows(0)("name").ToString()
                    End If
                    ' When the good is beer and draft beer is kept in decilitres, the sold count
                    ' is divided by 10. For example, 25 becomes 2.5 in both the row and the total.
                    Dim saleCount = CDec(DgR(1))
                    If goodActTypeID = GoodTypes.beer And stockDraftBeerInDal Then
                        saleCount /= 10
                    End If

                    ' Sales are shown as negative quantities, while salesCount sums them as
                    ' positive numbers.
                    Dim hit = New HistoryItem(CDate(DgR(0)), locate.getStr(locate.strs.продажа) & If(modName.Length > 0, vbCrLf & modName, "") & vbCrLf & "Цена: " & CDec(DgR(2)).ToString("N2") & ", скидка:" & CDec(DgR(3)).ToString("##0.##") & "%", -saleCount)
                    historyList.Add(hit)
                    salesCount += saleCount

                Next

                Console.WriteLine("sales added : " & sw.ElapsedMilliseconds / 1000)
                ' This picks up stock changes the journal recorded for this good when it was sold
                ' as part of another good g. The row shows the journal count as stored, and the
                ' count is subtracted from salesCount. A stored count of -2, for example, shows -2
                ' and adds 2 to the total.
                Dim saleCmpItems = SQL.SQLSelect("SELECT s.date_time, scj.count, g.name FROM sales as s, sale_items as si, stockChangesByActions_journal as scj, goods as g WHERE scj.actionType=" & CStr(Funcs.parentAtionsType.sale) & " and scj.parentActionId=si.id and s.is_deleted=0 and si.is_deleted=0 and s.id=si.sale_id and g.id=si.good_id and scj.good_id=" & _goodId).Tables(0)
                For Each DgR As DataRow In saleCmpItems.Rows
                    Dim dateT As Date = DgR("date_time")
                    Dim cntItm As Decimal = DgR("count")
                    Dim nam As String = DgR("name").ToString
                    Dim hit = New HistoryItem(dateT, locate.getStr(locate.strs.продажа) & vbCrLf & "в составе товара: " & nam, cntItm)
                    historyList.Add(hit)
                    salesCount -= cntItm
                Next
            End If

            Console.WriteLine("sales : " & sw.ElapsedMilliseconds / 1000)

            If historyActionIndex = 0 Or historyActionIndex = 3 Then
                ' Returns are joined through sale_items, so the modification comes from the
                ' original sale line.
                Dim returns = SQL.SQLSelect("SELECT sr.date_time, sri.count, si.mod_id FROM sale_returns as sr, sale_return_items as sri, sale_items as si WHERE si.is_deleted=0 and sr.is_deleted=0 and sri.is_deleted=0 and sr.id=sri.return_id and sri.sale_item_id=si.id and si.good_id=" & _goodId).Tables(0)

                For Each DgR As DataRow In returns.Rows

                    Dim modId As Integer = CInt(DgR("mod_id"))
                    Dim modName = String.Empty

                    If Not modId = -1 Then
                        modName = "Модификация: " & SQL.SQLSelect("SELECT name FROM goods_modifications WHERE id=" & modId).Tables(0).Rows(0)("name").ToString()
                    End If

                    Dim returnCnt = CDec(DgR(1))
                    If goodActTypeID = GoodTypes.beer And stockDraftBeerInDal Then
                        returnCnt /= 10
                    End If

                    ' Returns keep a positive quantity and are added to returnCount as they are.
                    Dim hit = New HistoryItem(DgR(0), locate.getStr(locate.strs.возврат) & If(modName.Length > 0, vbCrLf & modName, ""), returnCnt)
                    historyList.Add(hit)
                    returnCount += returnCnt
                Next

                ' These are stock changes recorded for this good as part of another good's return.
                ' The stored count is shown and added to returnCount without a sign change.
                Dim returnsCmpItms = SQL.SQLSelect("SELECT r.date_time, scj.count, g.name FROM sale_returns as r, sale_return_items as ri, stockChangesByActions_journal as scj, goods as g, sale_items as si WHERE scj.actionType=" & CStr(Funcs.parentAtionsType.sale_return) & " and scj.parentActionId=ri.id and r.is_deleted=0 and ri.is_deleted=0 and r.id=ri.return_id and ri.sale_item_id=si.id and g.id=si.good_id and scj.good_id=" & _goodId).Tables(0)
                For Each DgR As DataRow In returnsCmpItms.Rows
                    Dim dateT As Date = DgR("date_time")
                    Dim cntItm As Decimal = DgR("count")
                    Dim nam As String = DgR("name").ToString
                    Dim hit = New HistoryItem(dateT, locate.getStr(locate.strs.возврат) & vbCrLf & "в составе товара: " & nam, cntItm)
                    historyList.Add(hit)
                    returnCount += cntItm
                Next
            End If

            Console.WriteLine("returns : " & sw.ElapsedMilliseconds / 1000)

            If historyActionIndex = 0 Or historyActionIndex = 4 Then

                Dim writeOffs = SQL.SQLSelect("SELECT wo.date_time, woi.count, woi.mod_id FROM write_offs as wo, write_offs_items as woi WHERE woi.is_deleted=0 and wo.is_deleted=0 and wo.id=woi.write_off_id and woi.good_id=" & _goodId).Tables(0)

                For Each DgR As DataRow In writeOffs.Rows

                    Dim modId As Integer = CInt(DgR("mod_id"))
                    Dim modName = String.Empty

                    If Not modId = -1 Then
                        modName = "Модификация: " & SQL.SQLSelect("SELECT name FROM goods_modifications WHERE id=" & modId).Tables(0).Rows(0)("name").ToString()
                    End If

                    ' Write-offs are shown negative, while writeOffCount sums them as positive
                    ' numbers.
                    Dim hit = New HistoryItem(DgR(0), locate.getStr(locate.strs.списание) & If(modName.Length > 0, vbCrLf & modName, ""), 0 - CDec(DgR(1)))
                    historyList.Add(hit)
                    writeOffCount += CDec(DgR(1))
                Next

                ' These are component write-offs from the journal; the stored count is shown as is
                ' and subtracted from writeOffCount, as with component sales.
                Dim wrtfCmpItms = SQL.SQLSelect("SELECT w.date_time, scj.count, g.name FROM write_offs as w, write_offs_items as wi, stockChangesByActions_journal as scj, goods as g WHERE scj.actionType=" & CStr(Funcs.parentAtionsType.write_off) & " and scj.parentActionId=wi.id and w.is_deleted=0 and wi.is_deleted=0 and w.id=wi.write_off_id and g.id=wi.good_id and scj.good_id=" & _goodId).Tables(0)
                For Each DgR As DataRow In wrtfCmpItms.Rows
                    Dim dateT As Date = DgR("date_time")
                    Dim cntItm As Decimal = DgR("count")
                    Dim nam As String = DgR("name").ToString
                    Dim hit = New HistoryItem(dateT, locate.getStr(locate.strs.списание) & vbCrLf & "в составе товара: " & nam, cntItm)
                    historyList.Add(hit)
                    writeOffCount -= cntItm
                Next
            End If

            Console.WriteLine("write off : " & sw.ElapsedMilliseconds / 1000)

            If historyActionIndex = 0 Or historyActionIndex = 5 Then
                ' Only completed inventories are included. The quantity is the difference between
                ' the actual and recorded counts, multiplied by 1.0 to make it fractional. A base
                ' of 10 and an actual count of 8 gives -2, and invCount keeps that sign.
                Dim inventories = SQL.SQLSelect("SELECT inv.date_time, (invi.count_fact-(invi.count_base))*1.0 as count, invi.mod_id as mod_id FROM inventories as inv, inventories_items as invi WHERE inv.id=invi.inventory_id and inv.is_deleted=0 and inv.is_complete=1 and invi.good_id=" & _goodId).Tables(0)
                For Each DgR As DataRow In inventories.Rows

                    Dim modId As Integer = CInt(DgR("mod_id"))
                    Dim modName = String.Empty

                    If Not modId = -1 Then
                        modName = "Модификация: " & SQL.SQLSelect("SELECT name FROM goods_modifications WHERE id=" & modId).Tables(0).Rows(0)("name").ToString()
                    End If

                    Dim hit = New HistoryItem(DgR(0), "Инвентаризация" & If(modName.Length > 0, vbCrLf & modName, ""), CDec(DgR(1)))
                    historyList.Add(hit)
                    invCount += CDec(DgR(1))
                Next
            End If

            Console.WriteLine("inventories : " & sw.ElapsedMilliseconds / 1000)

            If historyActionIndex = 0 Or historyActionIndex = 6 Then
                Dim sends = SQL.SQLSelect("SELECT s.date_time, si.count FROM sends as s, send_items as si WHERE s.is_deleted=0 and si.is_deleted=0 and s.id=si.send_id and si.good_id=" & _goodId).Tables(0)
                For Each DgR As DataRow In sends.Rows
                    ' Moves are shown negative and summed as positive. No modification is looked
                    ' up for them.
                    Dim hit = New HistoryItem(DgR(0), "Перемещение", 0 - CDec(DgR(1)))
                    historyList.Add(hit)
                    moveCount += CDec(DgR(1))
                Next
            End If

            If historyActionIndex = 0 Or historyActionIndex = 7 Then
                ' Manual changes are stored as signed counts, and both the row and handsCount use
                ' them unchanged.
                Dim journalChanges = SQL.SQLSelect("SELECT j.date_time, j.count, mod_id FROM goodStockChange_journal as j WHERE good_id=" & _goodId).Tables(0)
                For Each DgR As DataRow In journalChanges.Rows

                    Dim modId As Integer = CInt(DgR("mod_id"))
                    Dim modName = String.Empty

                    If Not modId = -1 Then
                        modName = "Модификация: " & SQL.SQLSelect("SELECT name FROM goods_modifications WHERE id=" & modId).Tables(0).Rows(0)("name").ToString()
                    End If

                    Dim hit = New HistoryItem(DgR(0), "Изменение вручную" & If(modName.Length > 0, vbCrLf & modName, ""), CDec(DgR(1)))
                    historyList.Add(hit)
                    handsCount += CDec(DgR(1))
                Next
            End If

            For Each c As DataGridViewColumn In dg_history.Columns
                ' Programmatic sort mode stops the grid from sorting by itself, so header clicks
                ' go only through dg_history_ColumnHeaderMouseClick.
                c.SortMode = DataGridViewColumnSortMode.Programmatic
            Next

            ' The query blocks add rows kind by kind, so this merges them into one timeline.
            ' historyList keeps this order for later header sorting.
            historyList = historyList.OrderBy(Function(x) x.DateT).ToList

            dg_history.DataSource = historyList
            Console.WriteLine("added : " & sw.ElapsedMilliseconds / 1000)

            dg_history.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
            ' The three format sections give positives a plus sign, negatives a minus sign and
            ' zero no sign, because these totals can move stock either way.
            lbl_handsCount.Text = handsCount.ToString("+# ##0.###;-# ##0.###;# ##0.###")
            lbl_incomeCount.Text = incomeCount.ToString("# ##0.###")
            lbl_saleCount.Text = salesCount.ToString("# ##0.###")
            lbl_returnCount.Text = returnCount.ToString("# ##0.###")
            lbl_writeOffCount.Text = writeOffCount.ToString("# ##0.###")
            lbl_invCount.Text = invCount.ToString("+# ##0.###;-# ##0.###;# ##0.###")
            lbl_moveCount.Text = moveCount.ToString("# ##0.###")
            Console.WriteLine("end : " & sw.ElapsedMilliseconds / 1000)

        Catch ex As Exception
            ' Any failure shown here, such as a missing row from a Rows(0) lookup, stops loading
            ' before the grid is rebound. The grid and labels then keep their previous values.
            frm_errorMsg.error("Ошибка загрузки истории товара", ex, True)
        End Try

    End Sub

    Private Sub txt_price_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_price3.KeyPress, txt_price2.KeyPress, txt_price1.KeyPress, txt_price.KeyPress, txt_priceC.KeyPress, txt_lastInPrice.KeyPress, txt_price5.KeyPress, txt_price4.KeyPress, txt_minPrice.KeyPress, txt_certNominal.KeyPress, txt_certPrice.KeyPress
        ' Setting Handled to the helper's result blocks the typed character when it returns True.
        ' Price and certificate boxes pass 2 as the last argument.
        e.Handled = CheckValues.numericInTextbox(sender, e, 9, False, 2)
    End Sub

    Private Sub txt_count_keyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_stock.KeyPress, txt_minimumStock.KeyPress
        ' The stock and minimum-stock boxes use the same check but pass 4 as the last argument.
        e.Handled = CheckValues.numericInTextbox(sender, e, 9, False, 4)
    End Sub


    Private Sub frm_goodCard_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+Enter saves the card and Escape without Ctrl cancels it. Ctrl+Escape and plain
        ' Enter do nothing here.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.Enter
                    saveGoodCard()
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    cancelGoodCard()
            End Select
        End If
    End Sub

End Class
End Namespace
