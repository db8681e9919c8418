' Loads the goods catalog into a grid from filters chosen on the form. loadGoodsList runs on the
' UI thread: it validates the numeric filters, builds the SQL text into the shared query field and
' starts ayncLoadGoodsList on a new thread. The worker runs that query, turns each result row into
' a grid row, adds the rows in batches through Invoke, and totals stock and sums into Goods,
' Complects, Uslugs and Parts after resetSummsAndCount zeroes them. asyncLoadState coordinates the
' two: Running is set before the thread starts, Canceled is checked at several points in the
' worker, and each exit from the worker sets Stopped.
Imports System.Data.SQLite
Imports System.Threading
Namespace RenviZo
Partial Public Class frm_goodsCatalog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the thread started by loadGoodsList, so it reaches controls through Invoke or
    ''' BeginInvoke. It must leave asyncLoadState at Stopped on every exit, because otherwise later
    ''' loadGoodsList calls would only flag a cancel and never start a new load.
    ''' </summary>
    Private Sub ayncLoadGoodsList()
        Try
            ' Invoke and BeginInvoke need a window handle to marshal calls to the UI thread.
            If Me.IsHandleCreated = False Then CreateHandle()
            Dim ald As Date = Now
            ' A cancel set by loadGoodsList while this thread was starting is honoured before the
            ' query runs.
            If asyncLoadState = asyncLoadStates.Canceled Then
                asyncLoadState = asyncLoadStates.Stopped
                Exit Sub
            End If
            BeginInvoke(Sub() Me.dg_goodsList.Visible = False) : Application.DoEvents()
            ' The query built by loadGoodsList runs here, off the UI thread. Only the first result
            ' set is used.
            Dim dt As DataTable = SQL.SQLSelect(query).Tables(0)
            Console.WriteLine("catalog query:  " & query)
            ' Checked again because a newer search may have flagged a cancel while the query was
            ' running.
            If asyncLoadState = asyncLoadStates.Canceled Then
                asyncLoadState = asyncLoadStates.Stopped
                Exit Sub
            End If
            Nlogger.Debug("Получение данных из БД: " & (Now - ald).TotalSeconds & " сек. Записей: " & dt.Rows.Count) : Application.DoEvents()
            Invoke(Sub() Me.dg_goodsList.Visible = True) : Application.DoEvents()
            ' Read once and applied in the loop to the draft-beer goods type.
            Dim draftBeerConv As Boolean = CyvaZa.main.egais.stockDraftBeerInDal
            resetSummsAndCount()
        
            ald = Now
            ' If the form is no longer visible, the load stops before the grid is touched.
            If Me.Visible = False Then
                System.Diagnostics.Debug.Write("Закрыто окно")
                asyncLoadState = asyncLoadStates.Stopped
                Exit Sub
            End If
            ' Row autosizing is switched off during bulk adding so rows are not measured one by
            ' one. It is restored to DisplayedCells after the loop.
            dg_goodsList.Invoke(Sub() Me.dg_goodsList.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None)
            Dim goodslst As New List(Of DataGridViewRow)

            dg_goodsList.Invoke(Sub() Me.dg_goodsList.Rows.Clear()) : Application.DoEvents()

            Dim rp As Integer = 0

            For Each dr As DataRow In dt.Rows
                If asyncLoadState = asyncLoadStates.Canceled Then
                    dt.Dispose()
                    GC.Collect()
                    asyncLoadState = asyncLoadStates.Stopped
                    Exit Sub
                End If

                ' Positions follow the SELECT list in loadGoodsList: 0 id, 4 price, 5 stock, 6
                ' digits, 7 to 10 price1 to priceC, 11 to 15 ext1 to ext5, 16 set_status, 17
                ' goods_type, 18 and 19 the two in-price views. The duplicate modes add their
                ' columns after these, so the positions still hold. A DBNull in a numeric column
                ' fails the conversion and ends the load through the general Catch.
                Dim gID As Integer = dr(0)
                Dim gBarCode As String = dr(1).ToString
                Dim gGroup_name As String = dr(2).ToString
                Dim gName As String = dr(3).ToString
                Dim gPrice As Decimal = dr(4)
                Dim gStock As Decimal = dr(5)
                Dim gPrice1 As Decimal = dr(7)
                Dim gPrice2 As Decimal = dr(8)
                Dim gPrice3 As Decimal = dr(9)
                Dim gPrice4 As Decimal = dr("price4")
                Dim gPrice5 As Decimal = dr("price5")
                Dim gPriceC As Decimal = dr(10)
                Dim gExt1 As String = dr(11).ToString
                Dim gExt2 As String = dr(12).ToString
                Dim gExt3 As String = dr(13).ToString
                Dim gExt4 As String = dr(14).ToString
                Dim gExt5 As String = dr(15).ToString
                Dim gSetStatus As Integer = dr(16)
                Dim gGoodsType As Integer = dr(17)
                Dim gInPrice As Decimal = dr(18)
                Dim gInPriceLast As Decimal = dr(19)
                Dim gMinStock As Decimal = dr("minStock")
                Dim gComment As String = dr("comment").ToString

                Dim gr As New DataGridViewRow

                ' Values are placed into grid columns by position, so this argument order must
                ' match the grid's column order. The grid shows only the last in-price
                ' (gInPriceLast), while gInPrice feeds the totals.
                gr.CreateCells(Me.dg_goodsList, gID, gBarCode, gGroup_name, gName, gExt1, gExt2, gExt3, gExt4, gExt5, gStock, gPrice, gPrice1, gPrice2,
                               gPrice3, gPriceC, gInPriceLast, gComment, gPrice4, gPrice5, Nothing, gMinStock)
                ' Column 6 gives the number of decimal digits, and countFormat turns it into the
                ' display format for the stock and minimum-stock cells.
                Dim gDigits As Integer = CType(dr(6), Integer)
                gr.Cells(Me.cGoodCount.Index).Style.Format = countFormat(gDigits)
                gr.Cells(Me.cGoodMinStock.Index).Style.Format = countFormat(gDigits)
                ' The per-row image lookup is skipped when the image column is hidden.
                If cGoodImage.Visible Then
                    gr.Cells(Me.cGoodImage.Index).Value = frm_goodImage.getGoodImage(gID)
                End If
                goodslst.Add(gr)
                ' Only set status 0 or 3 is split by type; every other status goes to Complects. Type 2
                ' adds only to the name count, and types outside 0 to 6 are not totalled at all.
                ' The status labels show only the Goods totals.
                If gSetStatus = tellavel.db.goodsAndCategories.goodsSetStatuses.single Or gSetStatus = tellavel.db.goodsAndCategories.goodsSetStatuses.Assortiment Then
                    Select Case gGoodsType
                        Case tellavel.db.goodsAndCategories.goodsTypes.singleOrBundle, tellavel.db.goodsAndCategories.goodsTypes.weight, tellavel.db.goodsAndCategories.goodsTypes.alcohol, tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv, tellavel.db.goodsAndCategories.goodsTypes.strongAlcohol
                            Goods.count += gStock
                            ' With the draft-beer setting on, the sum is ten times price times
                            ' stock: price 50 and stock 2.5 add 1250 instead of 125. The count
                            ' still adds 2.5.
                            If gGoodsType = tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv And draftBeerConv Then
                                Goods.summ += gPrice * gStock * 10
                            Else
                                Goods.summ += gPrice * gStock
                            End If

                            Goods.names += 1
                            ' The purchase total uses the in-price from column 18, not the last
                            ' in-price shown in the grid.
                            Goods.inSumm += gInPrice * gStock
                        Case tellavel.db.goodsAndCategories.goodsTypes.service
                            Uslugs.names += 1
                        Case tellavel.db.goodsAndCategories.goodsTypes.parts
                            Parts.count += gStock
                            Parts.summ += gPrice * gStock
                            Parts.names += 1
                            Parts.inSumm += gInPrice * gStock
                    End Select
                Else
                    Complects.count += gStock
                    Complects.summ += gPrice * gStock
                    Complects.names += 1
                End If
                rp += 1
                Dim tc As Integer = goodslst.Count
                ' And binds tighter than Or, so the test reads tc > 11122 Or (rp < 10000 And tc =
                ' 1112). Below 10000 processed rows, batches of 1112 are flushed, at rp 1112, 2224
                ' and so on up to 8896. At rp 10008 the batch reaches 1112 again, but rp is no
                ' longer below 10000, so the list grows until 11123 rows and flushes at rp 20019.
                ' After that, flushes come every 11123 rows.
                If tc > 11122 Or rp < 10000 And tc = 1112 Then
                    Invoke(Sub() dg_goodsList.Rows.AddRange(goodslst.ToArray))
                    ' The percentage of rows processed, rounded to a whole number: 1112 of 5000
                    ' rows gives 22.24, shown as 22.
                    Dim progress As Integer = Convert.ToInt32(CDec(rp / dt.Rows.Count) * 100)
                    Invoke(Sub() ProgressBar1.Value = progress)
                    Invoke(Sub() lbl_progressStatus.Text = progress & " %")

                    Invoke(Sub() lbl_count.Text = Goods.count.ToString("# ### ##0.###"))
                    Invoke(Sub() lbl_summ.Text = Goods.summ.ToString("N2"))
                    ' While loading, the names label shows the rows processed so far. At the end
                    ' it shows the grid's row count.
                    Invoke(Sub() lbl_names.Text = rp.ToString("N0"))
                    Invoke(Sub() lbl_inPriceSumm.Text = Goods.inSumm.ToString("N2"))
                    
                    ' Starts a fresh batch. Invoke is synchronous, so the previous rows are
                    ' already in the grid.
                    goodslst = New List(Of DataGridViewRow)
                    Application.DoEvents()
                End If
            Next
            ' Adds the rows left over after the last full batch, fewer than the flush threshold.
            If goodslst.Count > 0 Then

                dg_goodsList.Invoke(Sub() dg_goodsList.Rows.AddRange(goodslst.ToArray))
            End If
            Application.DoEvents()

            Nlogger.Debug("catalog calculate on:" & (Now - ald).TotalSeconds)
           
            dg_goodsList.Invoke(Sub() Me.dg_goodsList.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells)
            StatusStrip1.Invoke(Sub() Me.lbl_count.Text = Goods.count.ToString("# ### ##0.###"))
            StatusStrip1.Invoke(Sub() Me.lbl_summ.Text = Goods.summ.ToString("N2"))
            ' The final names figure is the grid's row count, which equals the rows read unless
            ' the load was cut short.
            StatusStrip1.Invoke(Sub() Me.lbl_names.Text = dg_goodsList.RowCount.ToString("N0"))
            StatusStrip1.Invoke(Sub() Me.lbl_inPriceSumm.Text = Goods.inSumm.ToString("N2"))
            Application.DoEvents()
            dt.Dispose()
            goodslst = Nothing
            GC.Collect()
            ' sortDg runs on the UI thread through Invoke, only after all rows are in the grid.
            Invoke(Sub() sortDg(Me, dg_goodsList, ""))
            Nlogger.Debug("catalog async load:" & (Now - ald).TotalSeconds)
            Invoke(Sub() Me.ProgressBar1.Visible = False)
            Invoke(Sub() Me.lbl_progressStatus.Visible = False)
            ' Stopped lets the next loadGoodsList call start a new worker thread.
            asyncLoadState = asyncLoadStates.Stopped
        Catch obx As ObjectDisposedException
            asyncLoadState = asyncLoadStates.Stopped
        Catch ex As Exception
            asyncLoadState = asyncLoadStates.Stopped
            frm_errorMsg.error("Ошибка загрузки каталога товаров", ex, False)
            MessageBox.Show("Не удалось открыть каталог товаров, попробуйте еще раз.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the UI thread. It shows the progress UI, checks the numeric filters, builds query
    ''' and hands the load to the worker thread.
    ''' </summary>
    Private Sub loadGoodsList()
        Dim lastStep As Integer = 0
        Try
            Me.dg_goodsList.Visible = False
            Me.ProgressBar1.Visible = True
            Me.ProgressBar1.Value = 0
            Me.lbl_progressStatus.Visible = True
            Me.lbl_progressStatus.Text = Me.ProgressBar1.Value & " %"
            Application.DoEvents()
            ' If the cost or count box fails the numeric check, no query is built and no load
            ' starts.
            If checkNumericFields(New TextBox() {txt_cost, txt_count}, False) = False Then
                Exit Sub
            End If

            ' DISTINCT is used only with a supplier filter: the waybill joins give one row per
            ' matching waybill item, so a good bought several times would otherwise repeat.
            query = "SELECT " & If(selectedSupplier <> -1, " DISTINCT ", "") &
                            " ag.id, ag.barcode, ag.group_name, ag.name, ag.price, ag.stock, ag.digits, ag.price1, ag.price2, ag.price3, ag.priceC, " &
                            "ag.ext1, ag.ext2, ag.ext3, ag.ext4, ag.ext5, ag.set_status, ag.goods_type, agwip.in_price, agwilp.in_price, ag.comment as comment, " &
                            "g.price4 as price4, g.price5 as price5, minimum_stock as minStock " &
                             " FROM active_goods as ag, goods as g, active_goods_with_inprice as agwip, active_goods_with_lastinprice as agwilp "

            ' These tables are joined only for the supplier filter. Their join conditions are
            ' added further down.
            If (selectedSupplier <> -1) Then
                query &= ", waybills as wb, waybill_items as wbi"
            End If

            ' Checked categories are ORed together. For groups 3 and 7 this gives " (ag.group_id=3
            ' or ag.group_id=7 )". This string later grows into the whole WHERE body.
            Dim categoriesString As String = String.Empty
            If checkedCategories.Count > 0 Then
                categoriesString &= " (ag.group_id=" & checkedCategories(0).ToString
                For i As Integer = 1 To checkedCategories.Count - 1
                    categoriesString &= " or ag.group_id=" & checkedCategories(i).ToString
                Next
                categoriesString &= " )"
            End If

            Dim searchString As String = String.Empty
            Dim equalString As String = String.Empty
            Dim endString As String = String.Empty
            Dim searchWord As String = String.Empty

            ' An empty search box becomes "%", so in usual search the name LIKE pattern matches
            ' any name.
            If txt_searchQuery.TextLength = 0 Then
                searchWord = "%"
            Else
                searchWord = txt_searchQuery.Text
            End If
            If searchWord.Length > 100 Then
                MessageBox.Show("Поисковый запрос не может превышать 100 символов.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' Full search compares with exact equality, while usual search wraps the word in % for
            ' LIKE.
            If (r_fullSearch.Checked) Then
                equalString = "= '"
                endString = "'"
            ElseIf r_usualSearch.Checked Then
                equalString = "like '%"
                endString = "%'"
                If chk_searchInName.Checked Then
                    ' With several words, each word must appear in the name, in any order. "red
                    ' apple" gives (lower(ag.name) like '%red%' AND lower(ag.name) like
                    ' '%apple%').
                    Dim searchWords() = searchWord.Split(" "c)
                    If searchWords.Length > 1 Then
                        searchString &= "  ("
                        Dim w As String = String.Empty
                        For i As Integer = 0 To searchWords.Length - 1
                            If i > 0 Then w &= " AND "
                            w &= " lower(ag.name) like '%" & TextSQL(searchWords(i)) & "%' "
                        Next
                        searchString &= w & ") "
                    End If
                End If
                ' Spaces become %, so the single pattern built below matches the words in the
                ' typed order with anything between them.
                searchWord = Replace(searchWord, " ", "%")

                ' Typo-tolerant matching makes three variants per position: that character
                ' replaced by _, deleted, or followed by an inserted _. The last position gets no
                ' insertion. For "cat" the patterns are _at, at, c_at, c_t, ct, ca_t, ca_ and ca,
                ' all ORed together.
                If chk_nameWithErrors.Checked And chk_searchInName.Checked Then

                    If searchString.Length > 0 Then
                        searchString &= "OR"
                    End If
                    Dim s As String
                    For er As Integer = 1 To searchWord.Length
                        If er > 1 Then
                            searchString &= " OR "
                        End If
                        s = searchWord.Remove(er - 1) & "_" & searchWord.Remove(0, er)
                        searchString &= " (lower(ag.name) like '%" & TextSQL(s) & "%')"
                        s = searchWord.Remove(er - 1) & searchWord.Remove(0, er)
                        searchString &= " OR (lower(ag.name) like '%" & TextSQL(s) & "%')"
                        If er <> searchWord.Length Then
                            s = searchWord.Remove(er) & "_" & searchWord.Remove(0, er)
                            searchString &= " OR (lower(ag.name) like '%" & TextSQL(s) & "%')"
                        End If
                    Next
                End If
                
            End If
            If IsNothing(searchWord) Then
                searchWord = String.Empty
            End If
            System.Diagnostics.Debug.WriteLine("204")
            ' The whole-phrase name condition is ORed with any word or typo groups built above.
            If chk_searchInName.Checked Then
                If searchString.Length > 0 Then
                    searchString &= " OR "
                End If
                searchString &= " LOWER(ag.name) " & equalString & TextSQL(searchWord.ToLower) & endString
            End If

            ' Id search applies only to numeric input under 15 characters, which keeps CLng within
            ' range. The "%" used for an empty box is not numeric, so it adds no id condition.
            If chk_searchInId.Checked And IsNumeric(searchWord) And searchWord.Length < 15 Then
                If searchString.Length > 0 Then
                    searchString &= " OR "
                End If
                searchString &= " ag.id='" & CLng(searchWord.ToLower) & "'"

            End If
            If chk_searchInBarcode.Checked Then
                If IsNumeric(searchWord) Then
                    If searchString.Length > 0 Then
                        searchString &= " OR "
                    End If
                    searchString &= " LOWER(ag.barcode) " & equalString & TextSQL(searchWord.ToLower) & endString

                End If
            End If
            System.Diagnostics.Debug.WriteLine("223")
            ' Each checked box named chk_ext1 to chk_ext5 adds a condition on the matching ext
            ' column. The outer loop adds them in the order ext1 to ext5.
            For n = 1 To 5
                For Each ctrl As CheckBox In group_searchIn.Controls.OfType(Of CheckBox)()

                    If ctrl.Name = "chk_ext" & n & "" And ctrl.Checked Then
                        If searchString.Length > 0 Then
                            searchString &= " OR "
                        End If
                        searchString &= " LOWER(ag.ext" & n & ") " & equalString & TextSQL(searchWord.ToLower) & endString
                    End If
                Next
            Next
            ' The ORed search block is ANDed with the category block.
            If searchString.Length > 0 And categoriesString.Length > 0 Then
                categoriesString &= " and "
            End If
            If searchString.Length > 0 Then
                categoriesString &= "  (" & searchString & ")"
            End If
            ' The combo's text is inserted as the comparison operator before the value from
            ' SummSQL.
            If txt_cost.TextLength > 0 And cmo_summOptions.SelectedIndex > -1 Then
                If categoriesString.Length > 0 Then categoriesString &= " and "
                categoriesString &= " ag.price" & cmo_summOptions.Text & SummSQL(txt_cost.Text) & " "
            End If
            If txt_count.TextLength > 0 And cmo_countOption.SelectedIndex > -1 Then
                If categoriesString.Length > 0 Then categoriesString &= " and "
                ' Stock is rounded to four decimal places before the comparison, so smaller
                ' fractions do not affect the result.
                categoriesString &= " round(ag.stock, 4)" & cmo_countOption.Text & SummSQL(txt_count.Text) & " "

            End If
            If chk_downOfMinimum.Checked Then
                If categoriesString.Length > 0 Then categoriesString &= " and "
                categoriesString &= " ag.stock<=g.minimum_stock "
            End If
            ' The join conditions that tie the four sources together by good id are always
            ' appended, so a WHERE clause is always produced.
            If categoriesString.Length > 0 Then
                categoriesString &= " and "
            End If
            categoriesString &= " ag.id=g.id and agwip.id=g.id and agwilp.id = g.id "
            If (selectedSupplier <> -1) Then
                categoriesString &= " and (wb.is_deleted=0 and wbi.is_deleted=0 and wbi.waybill_id=wb.id and wbi.good_id=g.id and wb.supplier_id=" & selectedSupplier
                categoriesString &= ")"
            End If
            Dim pg As String = " LIMIT 1000 "
            pg = ""

            If categoriesString.Length > 0 Then
                categoriesString = " WHERE " & categoriesString
            End If
            sortDg(Me, dg_goodsList, "")
            Dim sr As String = String.Empty

            ' The default order is by id, descending if the design setting asks for it. If the
            ' grid has a sorted column, that column's field and direction are used instead, and
            ' unmapped columns fall back to id.
            sr = " ORDER by ag.id " & If(CyvaZa.design.descOrderSotr, " DESC", "")
            If Not IsNothing(dg_goodsList.SortedColumn) Then
                sr = " ORDER by "
                Select Case dg_goodsList.SortedColumn.Index
                    Case cGoodId.Index
                        sr &= "ag.id"
                    Case cGoodName.Index
                        sr &= "ag.name"
                    Case cGoodCategory.Index
                        sr &= "ag.group_name"
                    Case cGoodBarcode.Index
                        sr &= "ag.barcode"
                    Case cGoodCost.Index
                        sr &= "ag.price"
                    Case cGoodInPrice.Index
                        sr &= "agwilp.in_price"
                    Case cGoodCount.Index
                        sr &= "ag.stock"
                    Case Else
                        sr &= "ag.id"
                End Select
                If dg_goodsList.SortOrder = SortOrder.Ascending Then
                Else
                    sr &= " DESC "
                End If

            End If
            query &= categoriesString & sr & pg
            ' Duplicate mode 1 keeps rows whose non-empty barcode occurs more than once in the
            ' filtered result. Mode 2 does the same for names, matched trimmed and lower-cased.
            ' Both embed the filtered query twice.
            Select Case cmo_dubles.SelectedIndex
                Case 1
                    query = "SELECT * FROM (" & query & " ) as g0 " &
                        "cross JOIN (SELECT count(id) as c, barcode FROM (" & query & ") GROUP by barcode HAVING c > 1) as g1 on " &
                        "g0.barcode = g1.barcode WHERE g0.barcode <>'' ORDER by g0.barcode"
                Case 2
                    query = "SELECT * FROM (" & query & " ) as g0 " &
                       "cross JOIN (SELECT count(id) as c, name FROM (" & query & ") GROUP by name HAVING c > 1) as g1 on " &
                       "TRIM(LOWER(g0.name)) = TRIM(LOWER(g1.name)) WHERE g0.name <>'' ORDER by g0.name"
            End Select

            ' query has already been overwritten here. The new search runs only when loadGoodsList
            ' is called again after the worker has reached Stopped.
            If asyncLoadState <> asyncLoadStates.Stopped Then
                Nlogger.Debug("Выполняется предыдущий поиск, отменяем")
                keyDownTime = Now.AddSeconds(0.01)
                asyncLoadState = asyncLoadStates.Canceled
            Else
                ' Running is set before the thread starts, so a second call made meanwhile sees an
                ' active load.
                asyncLoadState = asyncLoadStates.Running
                Dim th As New Threading.Thread(AddressOf ayncLoadGoodsList)
                th.Start()
            End If
        Catch ex As Exception
            Nlogger.Debug("lastStep: " & lastStep & ", rows: " & dg_goodsList.RowCount & ", columns: " & dg_goodsList.ColumnCount)
            frm_errorMsg.error("Ошибка загрузки каталога товаров", ex, False)
            ' On any failure while building the query, the form is closed before the message box
            ' is shown.
            Me.Close()
            MessageBox.Show("Не удалось открыть каталог товаров, попробуйте еще раз.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
        End Try
    End Sub



    ''' <summary>
    ''' Stores the form, grid and splitter layout when the form closes.
    ''' </summary>
    Private Sub frm_goods_catalog_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        saveFormSize(Me, dg_goodsList, SplitContainer1, "")
    End Sub
    ''' <summary>
    ''' Called by the worker before each pass, so totals do not carry over from the previous search.
    ''' </summary>
    Private Sub resetSummsAndCount()
        Goods.count = 0
        Goods.summ = 0
        Goods.names = 0
        Goods.inSumm = 0
        Complects.count = 0
        Complects.summ = 0
        Complects.names = 0
        Uslugs.count = 0
        Uslugs.summ = 0
        Uslugs.names = 0
        Parts.count = 0
        Parts.summ = 0
        Parts.names = 0
        Parts.inSumm = 0

    End Sub

End Class
End Namespace
