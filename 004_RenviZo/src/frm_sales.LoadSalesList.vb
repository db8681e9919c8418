' Loads the sales journal into the grid, one row per sale item, for a period measured in working
' days and for optional filters on payment method, client, section, user, fiscal status, name text
' and checked categories. It first checks the server with a ping, then shows a splash screen on a
' background thread when asked to or when the form is visible. It builds one shared WHERE fragment
' and uses it twice: in a query for the total of sale-level discounts and in the main sale-item
' query. It also loads lookup tables for stock, users, clients, cafe orders, purchase prices and
' returns. The loop then works out each line's amounts, builds the grid rows off-screen, adds them
' in one batch and writes the totals to the labels.
Imports System.Threading

Namespace RenviZo
Partial Public Class frm_sales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Загрузка массива данных из базы в грид
    ''' </summary>
    ''' <param name="iStartDate"></param>
    ''' <param name="iEndDate"></param>
    ''' <param name="payMethod"></param>
    ''' <param name="clientId"></param>
    ''' <param name="sectionId"></param>
    ''' <param name="userId"></param>
    ''' <param name="showWait"></param>
    ''' <remarks></remarks>
    Public Sub _loadSalesList(Optional iStartDate As Date = #00:00:00#, Optional iEndDate As Date = #00:00:00#,
                              Optional payMethod As Integer = -1, Optional clientId As Integer = -1,
                              Optional sectionId As Integer = -2, Optional userId As Integer = -2,
                              Optional showWait As Boolean = False, Optional fiscalStatus As Integer = -1)
        ' startTime is the base for the elapsed-seconds values logged at the "sales 1", "sales 2",
        ' "sales 3" and "sales end" stages.
        Dim startTime = Now
        Debug.WriteLine("start load sales/ start: " & iStartDate.ToString & "\ end: " & iEndDate.ToString)
        Nlogger.Debug("Начинаю загрузку журнала продаж")
        ''Ping
        If Not TellavelClient.sendPingToServer(False, 3) Then Exit Sub

        Dim waitThread As Thread
        ' The splash thread is a background thread, so it does not keep the process alive. The
        ' status text is set just after the thread starts, and the later exits close the splash
        ' through the same wait object.
        If showWait Or Me.Visible Then
            waitThread = New Thread(AddressOf wait.ShowSplashScreen)
            waitThread.IsBackground = True
            waitThread.Start()
            wait.UdpateStatusText("Загрузка журнала продаж...")
        End If

        Try


            ' The combo is refilled on every call, and its item order is tied to the payMethod
            ' codes: the selected index is the code plus one. So -1 selects "any" at index 0, 0 is
            ' cash, 1 is card, 2 is cashless and 3 is several methods.
            cmo_payMethod.Items.Clear()
            cmo_payMethod.Items.AddRange({locate.getStr(locate.strs.любой), locate.getStr(locate.strs.наличные),
                                          locate.getStr(locate.strs.банковскаяКарта),
                                          locate.getStr(locate.strs.безналичныйРасчет),
                                          locate.getStr(locate.strs.несколько)})

            ' The filter arguments are copied to form fields. The code below reads some filters
            ' from these fields and some from the parameters, which hold the same values.
            Me._payMethod = payMethod
            Me._clientId = clientId
            _sectionId = sectionId
            _userId = userId
            _fiscalStatus = fiscalStatus
            Me.cmo_payMethod.SelectedIndex = Me._payMethod + 1

            ' Only the hour and minute of this setting are used; they shift both period bounds to
            ' the start of the working day.
            Dim startWorkTime As Date = CyvaZa.main.startWortTime

            ' Periods follow working days, not calendar days. With a start time of 06:30 and dates
            ' 5 to 7, the range is the 5th 06:30 to the 8th 06:30, the start included. Zero dates
            ' mean the pickers are used instead.
            Dim d1 As Date = If(iStartDate <> #00:00:00#, iStartDate.Date, Me.date_1.Value.Date)
            d1 = d1.AddHours(startWorkTime.Hour).AddMinutes(startWorkTime.Minute)
            Dim d2 As Date = If(iEndDate <> #00:00:00#, iEndDate.Date, Me.date_2.Value.Date).AddDays(1).AddHours(startWorkTime.Hour).AddMinutes(startWorkTime.Minute)
            ' The pickers are reset to calendar dates. date_2 gets d2's date minus one day, so
            ' with the 8th 06:30 it shows the 7th again. A later call with zero dates then
            ' rebuilds the same period.
            date_1.Value = d1.Date()
            date_2.Value = d2.Date.AddDays(-1)

            Dim sqlSearch As String = String.Empty
            ' sqlSearch always starts with " and" because it is appended after the fixed join
            ' conditions of the WHERE clause. The range is half-open, so a sale at exactly d2
            ' belongs to the next period.
            sqlSearch &= " and s.date_time >= " & dateSQL(d1) & " and s.date_time <  " & dateSQL(d2)

            If Me.txt_name_filter.TextLength > 0 Then
                ' One text box matches three ways: a lowercase substring of the goods name, an
                ' exact sale id, or a substring of the barcode. The text passes through TextSQL
                ' before it is placed in the SQL.
                sqlSearch &= " and (lower(g.name) like '%" & TextSQL(Me.txt_name_filter.Text.ToLower) & "%' or s.id='" & TextSQL(Me.txt_name_filter.Text) & "' or g.barcode like '%" & TextSQL(Me.txt_name_filter.Text) & "%')"
            End If
            ' The checked category ids are joined with OR inside parentheses, so {3, 7} gives "
            ' and (g.group_id=3 or g.group_id=7 )". With no categories checked, no category
            ' condition is added.
            If Me.checkedCategories.Count > 0 Then
                sqlSearch &= " and (g.group_id=" & checkedCategories.Item(0).ToString
                For i As Integer = 1 To checkedCategories.Count - 1
                    sqlSearch &= " or g.group_id=" & checkedCategories.Item(i).ToString
                Next
                sqlSearch &= " )"
            End If
            ' The sentinels differ by filter. Client and fiscal status are off at -1, while
            ' section and user are off at -2, so a section or user value of -1 is still applied as
            ' a filter.
            If Me._clientId > -1 Then
                sqlSearch &= " and s.client_id=" & Me._clientId & " "
            End If
            If sectionId > -2 Then
                sqlSearch &= " and s.section_id=" & sectionId & " "
            End If
            If Me._userId > -2 Then
                sqlSearch &= " and s.user_id=" & Me._userId
            End If
            If _fiscalStatus > -1 Then
                sqlSearch &= " and s.is_fiscal=" & fiscalStatus
            End If

            ' The payment-method label and combo are usable only when the extended payment methods
            ' setting is on; the filter value is still applied either way.
            Dim extPaymethods As Boolean = CyvaZa.main.useExtPayMethods
            Me.lbl_payMethodText.Enabled = extPaymethods
            Me.cmo_payMethod.Enabled = extPaymethods

            ' The client checkbox mirrors whether a client filter is active. getClientInfo runs
            ' after it has been set.
            Me.chk_client.Checked = _clientId > -1
            Me.lbl_clientName.Enabled = Me.chk_client.Checked
            getClientInfo()

            Dim sqlPayMethodFilter As String = String.Empty
            ' The HAVING clauses refer to methodsCount and sp.method, which the SELECT adds only
            ' when _payMethod is not -1. Because rows are grouped by sale item, methodsCount is
            ' the number of distinct payment methods on that item's sale. Codes 0 to 2 keep sales
            ' paid with that one method only, and 3 keeps sales paid with more than one.
            Select Case Me._payMethod
                Case -1 : sqlPayMethodFilter = String.Empty
                Case 0 : sqlPayMethodFilter = " having sp.method=0 and methodsCount=1 " 'наличные
                Case 1 : sqlPayMethodFilter = " having sp.method=1 and methodsCount=1 " 'карта
                Case 2 : sqlPayMethodFilter = " having sp.method=2 and methodsCount=1 " 'безнал

                Case 3 : sqlPayMethodFilter = " having methodsCount>1 " 'несколько
            End Select

            ' The visibility of grid columns decides which optional columns the query selects and
            ' which lookup tables are loaded, so hidden columns cost no extra queries.
            Dim showStock As Boolean = cGoodStock.Visible
            Dim showUser As Boolean = cUserName.Visible
            Dim showClient As Boolean = cClient.Visible Or Me.cClientGroup.Visible
            Dim showCafeOrderNum As Boolean = Me.cCafeOrderNum.Visible


            ' inPrice is taken from the sale item itself. The value -1 there means "not stored",
            ' and the loop then falls back to the current purchase price. user_id and client_id
            ' are selected only when their columns will be filled.
            Dim sqlSelect_str As String = "SELECT " &
                "si.id as id, " &
                "s.id as saleId, " &
                "s.date_time as date_time, " &
                "gc.name as groupName, " &
                "g.id as goodId, " &
                "g.name as name, " &
                "g.barcode as barcode, " &
                "si.price as price, " &
                "si.discount as discount, " &
                "si.count as count, " &
                "gc.digits as digits, " &
                "g.ext1 as ext1, " &
                "g.ext2 as ext2, " &
                "g.ext3 as ext3, " &
                "g.ext4 as ext4, " &
                "g.ext5 as ext5, " &
                "g.id as goodId, " &
                " si.comment as comment, " &
                "gc.goods_type as goods_type, " &
                "g.set_status as set_status " &
                If(_payMethod <> -1, ", count(distinct sp.method) as methodsCount, sp.method ", "") &
                If(showUser, ", s.user_id ", "") &
                " , si.in_price2 as inPrice " &
                If(showClient, ", s.client_id ", "")


            ' The tables are joined by the WHERE conditions below. sales_payments is added only
            ' for a payment filter; it can yield several rows per item, which GROUP by si.id folds
            ' back into one.
            Dim sqlFrom_str As String = " FROM " &
                    "sales as s, " &
                    "sale_items as si, " &
                    "goods as g, " &
                    " goodscategories as gc " & If(_payMethod <> -1, ", sales_payments as sp ", "")

            Dim sqlWhere As String = " WHERE " &
                    "si.good_id=g.id and " &
                    "g.group_id=gc.id and " &
                    "si.sale_id=s.id and " &
                    "s.is_deleted=0 and " &
                    "si.is_deleted=0  " &
                       If(_payMethod <> -1, " and s.id=sp.sale_id and sp.is_deleted=0 ", "") &
                    sqlSearch

            ' Rows are ordered by sale id, and in descending order when the design setting asks
            ' for it. Items of one sale therefore stay next to each other.
            Dim salesQuery As String = sqlSelect_str & sqlFrom_str & sqlWhere & " GROUP by si.id " & sqlPayMethodFilter _
                    & " ORDER by s.id " & If(CyvaZa.design.descOrderSotr, "DESC", "")

            Debug.WriteLine("sales 1 " & (Now() - startTime).TotalSeconds.ToString("N2"))

            'Расчет общей скидки по продажам
            Dim summDiscount As Decimal


            ' The inner query groups by sale, so each sale's own discount is counted once even
            ' though it is joined to several items. It reuses the same FROM, WHERE and HAVING
            ' text, so the total covers exactly the sales in the list.
            Dim allDiscounts As DataSet = SQLSelect("SELECT total(sl.discount) FROM (SELECT s.discount " & If(_payMethod <> -1, ", count(distinct sp.method) as methodsCount, sp.method ", "") & sqlFrom_str & sqlWhere & " GROUP by s.id " & sqlPayMethodFilter & ") as sl")
            ' If the discount query returns nothing, the grid is left untouched and the method
            ' ends after logging and closing the splash.
            If IsNothing(allDiscounts) Then
                Nlogger.Error("Пустые данные в ответе на получение общей суммы скидки в журнале продаж")
                wait.CloseSplashScreen()
                Exit Sub
            Else
                summDiscount = CDec(allDiscounts.Tables(0).Rows(0).Item(0))
            End If

            'Доп. данные остатков
            Nlogger.Debug("sales 2 " & (Now() - startTime).TotalSeconds.ToString("N2"))
            Dim goodsStockTable As New DataTable
            ' Stock for every goods item is loaded once and then looked up by goods id in the
            ' loop.
            If showStock Then
                Dim stock_dataset As DataSet = SQLSelect("SELECT " &
                "id as id, " &
                "stock as stock " &
                "FROM all_goods")
                If IsNothing(stock_dataset) Then
                    Nlogger.Error("Получены пустые данные в запросе по остаткам")
                    wait.CloseSplashScreen()
                    Exit Sub
                End If
                goodsStockTable = stock_dataset.Tables(0)
            End If

            'Доп. данные Юзернеймы =))
            Dim userNameTable As New DataTable
            If showUser Then
                ' The user aliases are loaded once and then matched by user id in the loop.
                userNameTable = SQLSelect("SELECT " &
                    "u.id as id, " &
                    "u.alias as name " &
                    "FROM users as u").Tables(0)
            End If

            'Доп. данные по клиентам
            Dim clientsTable As New DataTable
            If showClient Then
                ' The LEFT JOIN keeps clients that have no group; their cg_name comes back null,
                ' and ToString in the loop turns it into an empty group text.
                clientsTable = SQLSelect("SELECT " &
                "c.id as id, " &
                "c.name as name, " &
                "cg.name as cg_name " &
                "FROM clients as c LEFT JOIN clients_groups as cg ON cg.id=c.group_id").Tables(0)
            End If

            'Табличка для поиска номеров заказов на основной кух
            Dim cafeOrdersTable As New DataTable
            If showCafeOrderNum Then
                ' Cafe orders are looked up by sale id in the loop, and the order's own id is
                ' shown as the order number.
                cafeOrdersTable = SQLSelect("SELECT " &
                            "id as id, " &
                            "sale_id as sale_id " &
                            "FROM cafe_orders").Tables(0)
            End If

            'Табличка инпрайсов
            Dim inPricesTable As DataTable = SQLSelect("SELECT" & " id as id, in_price as in_price FROM active_goods_with_inPrice").Tables(0)
            ' The primary key lets Rows.Find look up the fallback purchase price by goods id.
            inPricesTable.PrimaryKey = {inPricesTable.Columns("id")}
            inPricesTable.AcceptChanges()

            'Табличка возвратов.
            Dim returnItemsTable As DataTable = SQLSelect("SELECT " &
                                        "sri.sale_item_id as si_id, " &
                                        "TOTAL(sri.count) as count " &
                                        "FROM sale_return_items as sri, sale_returns as sr" &
                                        " WHERE sri.is_deleted=0 and sr.is_deleted=0 and sri.return_id=sr.id" &
                                        " GROUP by sri.sale_item_id").Tables(0)
            returnItemsTable.PrimaryKey = {returnItemsTable.Columns("si_id")}
            returnItemsTable.AcceptChanges()


            ' The main sale-item query runs after all the lookup tables it depends on in the loop
            ' have been loaded.
            Dim sdsSales As DataSet = SQLSelect(salesQuery)
            If IsNothing(sdsSales) Then
                Funcs.showNotification("TELLAVEL.Market - ошибка загрузки", "Не удалось загрузить журнал продаж", 10, False)
                wait.CloseSplashScreen()
                Exit Sub
            End If
            Nlogger.Debug("sales 3 " & (Now() - startTime).TotalSeconds.ToString("N2"))

            ' The array holds one grid row per result row and is filled in order through counter.
            Dim dgSalesRowList(sdsSales.Tables(0).Rows.Count - 1) As DataGridViewRow
            Dim salesCount As Integer = 0
            ' Rows are sale items, so the number of sales is the count of distinct saleId values;
            ' 5 item rows spread over 2 sales gives 2.
            If sdsSales.Tables(0).Rows.Count > 0 Then
                Dim dv As DataView = sdsSales.Tables(0).DefaultView
                Dim distinctTable As DataTable = dv.ToTable(True, New String() {"saleId"})
                salesCount = distinctTable.Rows.Count
            Else
                salesCount = 0
            End If


            Dim goodsCount As Decimal = 0
            Dim summ As Decimal = 0
            ' The discountSumm field is reset here. It collects the item discounts in the loop and
            ' then adds the sale-level total after the loop.
            Me.discountSumm = 0
            ' showPrib is False, which hides the profit column and also makes the draft-beer price
            ' division below apply.
            Dim showPrib As Boolean = False
            Me.cPribl.Visible = showPrib
            Dim pribl As Decimal = 0
            Dim counter As Integer = 0
            Dim changeCountInSalesAfterReturn As Boolean = CyvaZa.main.changeCountInSalesAfterReturn
            Dim draftBeerInDal As Boolean = CyvaZa.main.egais.stockDraftBeerInDal
            Dim goodsPhotoPath As String = CyvaZa.main.goodsPhotosPath
            Nlogger.Debug("Начинаю обработку цикла. Включены столбцы: " & If(showStock, "stock, ", "") & If(showUser, "user, ", "") & If(showClient, "client, ", "") & If(showCafeOrderNum, "cafeOrder", ""))
            For Each row As DataRow In sdsSales.Tables(0).Rows
                ' CreateCells needs the grid's columns. Without them the load stops here and the
                ' grid keeps its previous rows.
                If Me.dg_Sales.Columns.Count = 0 Then Exit Sub
                Dim saleItemId As Integer = row("id")
                Dim saleId As Integer = CInt(row("saleId"))
                Dim dateTime As Date = CDate(row.Item("date_time"))
                Dim groupName As String = row.Item("groupName").ToString()
                Dim name As String = row.Item("name").ToString()
                Dim barcode As String = row.Item("barcode").ToString()
                Dim price As Decimal = CDec(row.Item("price"))
                Dim discount As Decimal = CDec(row.Item("discount"))
                Dim count As Decimal = CDec(row.Item("count"))
                Dim ext1 As String = row("ext1").ToString
                Dim ext2 As String = row("ext2").ToString
                Dim ext3 As String = row("ext3").ToString
                Dim ext4 As String = row("ext4").ToString
                Dim ext5 As String = row("ext5").ToString
                Dim goodTypeNum As Integer = row("goods_type")
                Dim setStatus As Integer = row("set_status")

                'Количество возвращенных товаров
                Dim countReturnedDecimal As Decimal = 0
                ' The lookup is skipped when no returns exist. Otherwise the returned count is
                ' read from the second column.
                If returnItemsTable.Rows.Count > 0 Then
                    Dim retItemRow As DataRow = returnItemsTable.Rows.Find(saleItemId)
                    If Not IsNothing(retItemRow) Then
                        countReturnedDecimal = CDec(retItemRow.Item(1))
                    End If
                End If


                Dim goodId As Integer = CInt(row.Item("goodId"))
                ' The stock lookup takes the first matching row for the goods id. When the stock
                ' column is hidden, stock is 0.
                Dim stock As Decimal = If(showStock, goodsStockTable.Select("id='" & goodId & "'")(0).Item(1), 0)

                Dim userAlias As String = String.Empty
                If showUser Then
                    ' This rule for user ids matches the one for client ids below.
                    Dim intUserId As Integer = CInt(row.Item("user_id"))
                    ' A user id of -1 leaves the name empty.
                    If intUserId <> -1 Then
                        userAlias = userNameTable.Select("id='" & intUserId & "'")(0).Item(1).ToString
                    End If
                End If

                Dim shortClientName As String = String.Empty
                Dim clientGroup As String = String.Empty
                If showClient Then
                    Dim intClientId As Integer = CInt(row.Item("client_id"))
                    ' A client id of -1 means the sale has no client, so the name and group stay
                    ' empty.
                    If intClientId <> -1 Then
                        shortClientName = short_name(clientsTable.Select("id='" & intClientId & "'")(0).Item(1).ToString)
                        clientGroup = clientsTable.Select("id='" & intClientId & "'")(0).Item("cg_name").ToString
                    End If

                End If

                Dim cafeOrderNum As String = String.Empty
                If showCafeOrderNum Then
                    ' The order number is shown only when a cafe order exists for the sale and its
                    ' id is greater than 0.
                    Dim cafeOrderRowArr As DataRow() = cafeOrdersTable.Select("sale_id='" & saleId & "'")
                    If cafeOrderRowArr.Length > 0 Then
                        Dim orderNumStr As String = cafeOrderRowArr(0).Item(0).ToString
                        If CInt(orderNumStr) > 0 Then
                            cafeOrderNum = orderNumStr
                        End If
                    End If
                End If

                ' With the return-adjust setting on, returned units are removed before any amount
                ' is calculated: 3 sold and 1 returned gives 2. With the setting off, the line
                ' keeps the sold count and is only coloured red.
                Dim countForPrice As Decimal = count

                If changeCountInSalesAfterReturn Then
                    countForPrice -= countReturnedDecimal
                End If

                ' discount is a percentage of the unit price. For price 120.50, discount 10 and
                ' count 2, the result is 120.50 × 10 / 100 × 2 = 24.10. The line total is then
                ' 241.00 - 24.10 = 216.90, with each part rounded to 2 decimals away from zero.
                Dim discountSumm As Decimal = Math.Round((price * discount / 100) * countForPrice, 2, MidpointRounding.AwayFromZero)

                Dim summWithDiscount As Decimal = Math.Round(price * countForPrice, 2, MidpointRounding.AwayFromZero) - discountSumm

                Dim inPriceRow As DataRow = inPricesTable.Rows.Find(goodId)

                Dim inPriceDecimal As Decimal = 0
                Dim inPrice2 As Decimal = row.Item("inPrice")
                ' The purchase price stored on the sale item wins. Only when it is -1 is the
                ' current price from inPricesTable used, and if that has no row either, the price
                ' stays 0.
                If inPrice2 <> -1 Then
                    inPriceDecimal = inPrice2
                Else
                    If Not IsNothing(inPriceRow) Then inPriceDecimal = CDec(inPriceRow.Item(1))
                End If

                ' For certificate goods, the nominal value from the certificates table replaces
                ' the purchase price; it is queried separately for each such row.
                If goodTypeNum = tellavel.db.goodsAndCategories.goodsTypes.certificates Then
                    Dim certificatSelect As DataSet = SQLSelect("SELECT nominal FROM certificates WHERE good_id=" & goodId)
                    inPriceDecimal = CDec(certificatSelect.Tables(0).Rows(0).Item(0))
                End If

                'ДС
                If goodTypeNum = tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv And draftBeerInDal And setStatus = tellavel.db.goodsAndCategories.goodsSetStatuses.single Then
                    If Not showPrib Then
                        inPriceDecimal = inPriceDecimal / 10
                    End If
                End If

                Dim comment As String = row.Item("comment").ToString
                ' Profit is the discounted line total minus the purchase cost of the counted
                ' units: 216.90 - 80.00 × 2 = 56.90.
                Dim profit As Decimal = summWithDiscount - (inPriceDecimal * countForPrice)
                pribl += profit

                Me.discountSumm += discountSumm
                goodsCount += countForPrice
                summ += summWithDiscount
                ' The values passed to CreateCells must follow the grid's column order. An empty
                ' 1x1 bitmap fills the image cell unless it is replaced below.
                dgSalesRowList(counter) = New DataGridViewRow
                dgSalesRowList(counter).CreateCells(Me.dg_Sales, saleItemId, saleId, dateTime, barcode,
                                                    groupName, name, ext1, ext2, ext3, ext4, ext5, price, discount,
                                                    countForPrice, summWithDiscount, comment, goodId, stock, userAlias, profit,
                                                    shortClientName, New Bitmap(1, 1), cafeOrderNum, clientGroup)
                ' Any line with returns is painted red, whether or not its count was reduced.
                If countReturnedDecimal > 0 Then
                    For Each dgvCel As DataGridViewCell In dgSalesRowList(counter).Cells
                        dgvCel.Style.ForeColor = Color.Red
                    Next
                End If

                ' The category's digits value sets how many decimals the count and stock cells
                ' show.
                Dim digits As Integer = row.Item("digits")
                dgSalesRowList(counter).Cells(Me.cCount.Index).Style.Format = countFormat(digits)
                If showStock Then dgSalesRowList(counter).Cells(Me.cGoodStock.Index).Style.Format = countFormat(digits)


                If Me.cGoodImage.Visible Then
                    dgSalesRowList(counter).Cells(Me.cGoodImage.Index).Value = frm_goodImage.getGoodImage(goodId)
                End If
                counter += 1
            Next
            ' The sale-level discounts are added to the item discounts collected in the loop, so
            ' the field holds the full discount of the period.
            Me.discountSumm += summDiscount

            With dg_Sales
                ' Row autosizing is turned off during the batch add so rows are not measured one
                ' by one, and turned back on for the displayed cells only.
                .Rows.Clear()
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                .Rows.AddRange(dgSalesRowList)
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
            End With
            Me.lbl_entries.Text = Me.dg_Sales.Rows.Count.ToString("N0")
            ' The count format puts a space between thousands groups and shows up to three
            ' decimals.
            Me.lbl_goods_count.Text = goodsCount.ToString("# ##0.###")
            ' summ already has item discounts taken off. Sale-level discounts are subtracted here,
            ' and from profit below: 216.90 - 10.00 = 206.90.
            Me.lbl_summ.Text = (summ - summDiscount).ToString("N2")
            Me.lbl_sale_count.Text = salesCount.ToString("N0")
            Me.lbl_pribl.Text = (pribl - summDiscount).ToString("N2")

            'Очистка лишнего, утилизация памяти
            sdsSales.Dispose()
            ' The main dataset and the purchase-price table are released and a collection is
            ' forced after large loads.
            inPricesTable.Dispose()
            GC.Collect()
            Nlogger.Debug("sales end: " & (Now() - startTime).TotalSeconds.ToString("N2"))
            wait.CloseSplashScreen()

        Catch ex As Exception
            ' Any exception closes the splash and shows the error dialog; the grid then keeps
            ' whatever state it had when the exception was raised.
            wait.CloseSplashScreen()
            frm_errorMsg.error("Ошибка при подготовке списка продаж", ex, True)
        End Try

    End Sub

End Class


End Namespace
