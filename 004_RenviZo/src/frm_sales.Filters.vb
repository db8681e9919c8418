' Loads the sales journal into dg_Sales and fills the summary labels from the period, search text,
' category, client, section, user, fiscal and payment filters. loadSaleList_newTEst stores its
' filter arguments and the working-day period in form fields, then reads every sale, good, group,
' user, client and waybill. It narrows the sales in memory, partly through _getFilter,
' _getSearchFilter and _getSectionFilter, which read those fields, so the fields must be set
' before the query runs. Each sold item becomes one grid row, with its income price taken from the
' latest earlier waybill.
Imports RenviZo.tellavel
Imports RenviZo.tellavel.db
Imports RenviZo.tellavel.db.SalesAndReturns.Sales
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Render
Namespace RenviZo
Partial Public Class frm_sales
    Inherits Form

    Private Sub loadSaleList_newTEst(Optional ByVal iStartDate As DateTime = Nothing, Optional ByVal iEndDate As DateTime = Nothing, Optional ByVal payMethod As Integer = -1, Optional clientId As Integer = -1, Optional sectionId As Integer = -2, Optional userId As Integer = -2, Optional showWait As Boolean = False, Optional fiscalStatus As Integer = -1)
        Dim dtStart = Now
        Debug.WriteLine("start load sales/ start: " & iStartDate.ToString + "\ end: " + iEndDate.ToString)
        Nlogger.Debug("Начинаю загрузку журнала продаж")
        ' If the server does not answer the ping, the method returns before any control or field
        ' is touched.
        If Not TellavelClient.sendPingToServer(False, 3) Then Exit Sub
        Dim waitThread As Thread
        ' The splash screen runs on a background thread and is closed after the grid is filled or
        ' in the Catch handler.
        If showWait Or Me.Visible Then
            waitThread = New Thread(AddressOf wait.ShowSplashScreen) With {.IsBackground = True}
            waitThread.Start()
            wait.UdpateStatusText("Загрузка журнала продаж...")
        End If
        Try
            cmo_payMethod.Items.Clear()
            cmo_payMethod.Items.AddRange({locate.getStr(locate.strs.любой), locate.getStr(locate.strs.наличные), locate.getStr(locate.strs.банковскаяКарта), locate.getStr(locate.strs.безналичныйРасчет), locate.getStr(locate.strs.несколько)})
            _payMethod = payMethod
            _clientId = clientId
            _sectionId = sectionId
            _userId = userId
            _fiscalStatus = fiscalStatus
            ' Index 0 of the combo is the "any" entry, which matches _payMethod = -1, so every
            ' method code shifts up by one.
            cmo_payMethod.SelectedIndex = _payMethod + 1
            Dim wt = CyvaZa.main.startWortTime
            ' The period follows the working day rather than the calendar day. With a work start
            ' of 08:30 and days D1 to D2 picked, it runs from D1 08:30 to 08:30 on the day after
            ' D2. An argument left at Nothing falls back to the date picker.
            dtStartPeriod = (If(iStartDate <> Nothing, iStartDate.Date, date_1.Value.Date)).AddHours(wt.Hour).AddMinutes(wt.Minute)
            dtEndPeriod = (If(iEndDate <> Nothing, iEndDate.Date, date_2.Value.Date)).AddDays(1).AddHours(wt.Hour).AddMinutes(wt.Minute)
            date_1.Value = dtStartPeriod.Date
            ' The day is subtracted back so the picker shows the last working day picked, not the
            ' exclusive end.
            date_2.Value = dtEndPeriod.Date.AddDays(-1)
            Dim salesFilter As New SalesFilter With {.NotDeleted = True, .Period = New SalesFilter.DatePeriod With {.Start = dtStartPeriod, .End = dtEndPeriod}}
            Dim filteredSales = GetFilteredList(salesFilter)
            Dim returnsList = SalesAndReturns.Returns.getList()
            Dim allReturns = returnsList.Where(Function(x) Not x.isDeleted)
            Dim allUsers = tellavel.db.Users.GetUsersList(False)
            Dim allClients = clientsAndGroups.client.getClientsList(False, -1)
            Dim allGoods = goodsAndCategories.goods.getGoodsList(False)
            Dim allGroups = goodsAndCategories.groups.getGroupsList
            Dim allWaybills = waybills.getWaybillsList()

            ' The period is applied again in memory through _getFilter, which uses strict bounds.
            filteredSales = filteredSales.Where(AddressOf _getFilter)
            strFiltr = txt_name_filter.Text
            If strFiltr.Length > 0 Then
                Dim filtered1 = From sale In filteredSales
                                From item In sale.ItemsList
                                Join good In allGoods On item.goodId Equals good.id
                                Select sale, item, good
                ' A sale whose several items all match the search would appear once per item, so
                ' Distinct keeps one copy.
                filteredSales = filtered1.Where(AddressOf _getSearchFilter).Select(Function(s) s.sale).Distinct()
            End If
            If checkedCategories.Count > 0 Then
                ' checkedCategories holds group ids. A sale stays if at least one of its items
                ' belongs to a checked group.
                filteredSales = From sale In filteredSales
                      From items In sale.ItemsList
                      Join good In allGoods On items.goodId Equals good.id
                      Join group In checkedCategories On good.groupId Equals group
                      Select sale Distinct
            End If

            ' Negative sentinels mean no filter: -1 for client, payment and fiscal status, and -2
            ' for section and user. For fiscal status, 1 keeps fiscal sales and any other
            ' non-negative value keeps non-fiscal ones.
            If _clientId > -1 Then filteredSales = filteredSales.Where(Function(s) s.clientId = _clientId)
            If sectionId > -2 Then filteredSales = filteredSales.Where(AddressOf _getSectionFilter)
            If _userId > -2 Then filteredSales = filteredSales.Where(Function(s) s.UserId = _userId)
            If _fiscalStatus > -1 Then filteredSales = filteredSales.Where(Function(s) s.isFiscal = (_fiscalStatus = 1))

            Dim useExtPayMethods = CyvaZa.main.useExtPayMethods
            lbl_payMethodText.Enabled = useExtPayMethods
            cmo_payMethod.Enabled = useExtPayMethods

            chk_client.Checked = _clientId > -1
            lbl_clientName.Enabled = chk_client.Checked
            getClientInfo()

            ' Codes 0 to 2 keep sales paid by exactly one distinct non-deleted payment with that
            ' method. Code 3 keeps sales with more than one such payment, and -1 keeps all.
            Select Case _payMethod
                Case -1
                Case 0, 1, 2
                    filteredSales = From s In filteredSales
                          From p In s.PaymentsList.Where(Function(x) Not x.isDeleted)
                          Where p.saleId = s.id And p.Method = _payMethod And s.PaymentsList.Where(Function(x) Not x.isDeleted).Distinct.Count = 1
                          Select s
                Case 3
                    filteredSales = filteredSales.Where(Function(s) s.PaymentsList.Where(Function(x) Not x.isDeleted).Distinct.Count > 1)
            End Select

            Dim costCountVisibleState = cGoodStock.Visible
            Dim userColVisible = cUserName.Visible
            Dim clientColVisible = cClient.Visible
            Dim cafeOrderColVisible = cCafeOrderNum.Visible

            ' Ordering by id keeps the rows of one sale together in the grid.
            filteredSales = filteredSales.OrderBy(Function(s) s.id)
            Debug.WriteLine("sales 1 " & (Now - dtStart).TotalSeconds.ToString("N2"))

            ' These are whole-sale discounts, separate from item discounts. They are added to
            ' discountSumm and subtracted from the sum and profit labels.
            Dim saleDiscountTotal = filteredSales.Sum(Function(x) x.discount)

            PublicSub.Nlogger.Debug("sales 2 " & (Now - dtStart).TotalSeconds.ToString("N2"))

            Dim count As Decimal = 0
            Dim totalSum As Decimal = 0
            discountSumm = 0
            Dim showPrybl = False
            cPribl.Visible = showPrybl
            Dim totalPribl As Decimal = 0
            Dim salesRowsCount = 0
            Dim _changeCountInSalesAfterReturn = CyvaZa.main.changeCountInSalesAfterReturn
            Dim stockDraftBeerInDal = CyvaZa.main.egais.stockDraftBeerInDal
            Dim photosPath = CyvaZa.main.goodsPhotosPath
            PublicSub.Nlogger.Debug("Начинаю обработку цикла. Включены столбцы: " & If(costCountVisibleState, "stock, ", "") & If(userColVisible, "user, ", "") & If(clientColVisible, "client, ", "") & If(cafeOrderColVisible, "cafeOrder", ""))
            Dim orderedSalesRows = New List(Of DataGridViewRow)
            ' The inner joins drop items whose good or group is missing, so those items are absent
            ' from both the rows and the totals.
            Dim salesRowsPrepare = From sale In filteredSales
                                   From items In sale.ItemsList
                                   Join good In allGoods On items.goodId Equals good.id
                                   Join group In allGroups On good.groupId Equals group.id
                                   Select New With {.good = good, .saleId = sale.id, .itemId = items.id, .groupName = group.name, .date = sale.dateTime, .ext1 = good.extFields(1), .Ext2 = good.extFields(2), .ext3 = good.extFields(3), .ext4 = good.extFields(4), .ext5 = good.extFields(5), .price = items.price, .discount = items.discount, .count = items.quantity, .stock = good.stock, .comment = sale.comment, .USerId = sale.UserId, .clientId = sale.clientId}
            ' Newest waybills come first, so First at the income-price lookup returns the latest
            ' price recorded at or before the sale.
            Dim waybillItems = (From wb In allWaybills.Where(Function(x) Not x.isDeleted)
                                From wi In wb.itemsList.Where(Function(x) Not x.isDeleted)
                                Select New With {.wb = wb, .wi = wi}).OrderByDescending(Function(x) x.wb.dateTime).ToList
            For Each lst In salesRowsPrepare
                If dg_Sales.Columns.Count = 0 Then Exit Sub
                Dim itProfit As Decimal = 0
                ' No match gives an empty name. A duplicate id makes Single throw, and the Catch
                ' handler reports it.
                Dim users = allUsers.Where(Function(u) u.id = lst.USerId)
                Dim userName As String = If(users.Any, users.Single.alias, "")
                Dim clients = allClients.Where(Function(s) s.id = lst.clientId)
                Dim clientName As String = If(clients.Any, clients.Single.name, "")
                Dim comboStockText = String.Empty

                Dim itCount As Decimal = lst.count
                ' Example: price 100, quantity 3, discount 10 gives 100 × 3 × 0.9 = 270.00,
                ' rounded half away from zero.
                Dim itSumm = Decimal.Round(lst.price * itCount * ((100 - lst.discount) / 100), 2, MidpointRounding.AwayFromZero)

                Dim itIncomePrice As Decimal
                Dim incomePrices = waybillItems.Where(Function(r) r.wi.goodId = lst.good.id And r.wb.dateTime <= lst.date)
                ' Without an earlier waybill the income price is 0, so the whole line sum counts
                ' as profit. With an income price of 60, the example above yields 270 − 180 = 90.
                itIncomePrice = If(incomePrices.Any, incomePrices.First.wi.incomePrice, 0)
                Dim itPribl As Decimal = itSumm - itIncomePrice * itCount
                totalPribl += itPribl
                discountSumm += lst.price * itCount * lst.discount / 100
                count += lst.count
                totalSum += itSumm
                Dim row As New DataGridViewRow
                ' The cell values must follow the column order of dg_Sales. The 1×1 bitmap is a
                ' blank placeholder value.
                row.CreateCells(dg_Sales, lst.itemId, lst.saleId, CDate(lst.date), lst.good.barcode, lst.groupName, lst.good.name, lst.ext1, lst.Ext2, lst.ext3, lst.ext4,
                                    lst.ext5,
                                    lst.price,
                                    lst.discount,
                                    itCount,
                                    itSumm, lst.comment, lst.good.id, lst.stock, userName, itPribl, clientName, New Bitmap(1, 1), comboStockText)
                orderedSalesRows.Add(row)
                salesRowsCount += 1
            Next
            discountSumm += saleDiscountTotal
            With dg_Sales
                .Rows.Clear()
                ' Auto-sizing is off while the rows are added so the grid does not resize after
                ' each one, then it is restored.
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                .Rows.AddRange(orderedSalesRows.ToArray)
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
            End With
            ' lbl_entries counts item rows, while lbl_sale_count counts distinct sales after all
            ' filters.
            lbl_entries.Text = dg_Sales.Rows.Count.ToString("N0")
            lbl_goods_count.Text = count.ToString("# ##0.###")
            lbl_summ.Text = (totalSum - saleDiscountTotal).ToString("N2")
            lbl_sale_count.Text = filteredSales.Count.ToString("N0")
            lbl_pribl.Text = (totalPribl - saleDiscountTotal).ToString("N2")
            GC.Collect()
            PublicSub.Nlogger.Debug("sales end: " & (Now - dtStart).TotalSeconds.ToString("N2"))
            wait.CloseSplashScreen()
        Catch ex As Exception
            wait.CloseSplashScreen()
            frm_errorMsg.error("Ошибка при подготовке списка продаж", ex, True)
        End Try


    End Sub

    ' Period and search text of the last loadSaleList_newTEst call, read by the filters below.
    Private dtStartPeriod, dtEndPeriod As Date
    Private strFiltr As String = String.Empty

    ' Both bounds strict, as in loadSaleList.
    Private Function _getFilter(sale As Sale) As Boolean
        ' A sale stamped exactly at the period start or end falls outside the list.
        Return sale.dateTime > dtStartPeriod And sale.dateTime < dtEndPeriod
    End Function

    ' x is {sale, item, good}: lower-cased name or barcode as a substring, or the sale id exactly.
    Private Function _getSearchFilter(x As Object) As Boolean
        ' The name match ignores case, the barcode match is case-sensitive, and concatenating with
        ' "" turns a null barcode into an empty string.
        Return x.good.name.ToString.ToLower.Contains(strFiltr.ToLower) Or x.sale.id.ToString = strFiltr Or ("" & x.good.barcode).Contains(strFiltr)
    End Function

    ''' <summary>
    ''' Compares against the _sectionId field stored at the start of loadSaleList_newTEst, not
    ''' against any argument.
    ''' </summary>
    Private Function _getSectionFilter(sale As Sale) As Boolean
        Return sale.sectionId = _sectionId
    End Function
End Class
End Namespace
