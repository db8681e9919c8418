Imports System.Globalization

Namespace RenviZo
''' <summary>
''' Report builder: revenue and profit of the sales in a period, grouped by good, category, day,
''' day of the week or month, shown in a frm_customReport window (grid plus totals). Revenue and
''' profit of a line follow the sales journal (frm_sales): price × count less the line discount,
''' each rounded to kopecks away from zero, with returned quantity taken off, and the cost from the
''' line's stored in-price (in_price2) or, without one, the good's current in-price.
''' </summary>
Public Class frm_reportMaster

    ''' <summary>
    ''' Order of the entries in cmo_groupBy.
    ''' </summary>
    Public Enum groupByTypes
        good
        category
        day
        dayOfWeek
        month
    End Enum

    Private Sub frm_reportMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.BackColor = CyvaZa.design.backColor
            locate.translateForm(Me, Nothing)
            formsDesign.setButtonStyle(cmd_report)

            lbl_period.Text = locate.getStr(locate.strs.период)
            chk_revenue.Text = locate.getStr(locate.strs.выручка)
            chk_profit.Text = locate.getStr(locate.strs.прибыль)
            cmo_groupBy.Items.Clear()
            cmo_groupBy.Items.AddRange(New Object() {locate.getStr(locate.strs.товар), locate.getStr(locate.strs.категория), locate.getStr(locate.strs.день), locate.getStr(locate.strs.деньНедели), locate.getStr(locate.strs.месяц)})
            cmo_groupBy.SelectedIndex = groupByTypes.category

            ' The current month up to today.
            dt_from.Value = New Date(Now.Year, Now.Month, 1)
            dt_to.Value = Now.Date
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки мастера отчетов", ex, True)
        End Try
    End Sub

    Private Sub cmd_report_Click(sender As Object, e As EventArgs) Handles cmd_report.Click
        Try
            ' The report reads this computer's database with parameters, which a client workstation
            ' does not have.
            If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                MessageBox.Show("Функция доступна только на 'сервере'", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If Not chk_revenue.Checked And Not chk_profit.Checked Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.неВсеДанныеВведены), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If dt_from.Value.Date > dt_to.Value.Date Then
                MessageBox.Show("Дата начала периода не может быть позже даты окончания.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim groupBy As groupByTypes = CType(cmo_groupBy.SelectedIndex, groupByTypes)
            Dim report As DataTable = buildReport(dt_from.Value, dt_to.Value, groupBy)
            If IsNothing(report) Then
                MessageBox.Show("Не удалось получить данные для отчета.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim rep As New frm_customReport
            rep.Text = cmo_groupBy.Text & ": " & dt_from.Value.ToString("dd.MM.yyyy") & " - " & dt_to.Value.ToString("dd.MM.yyyy")
            With rep.dg_report
                .Columns.Add("cName", cmo_groupBy.Text)
                .Columns("cName").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                If chk_revenue.Checked Then .Columns.Add("cRevenue", chk_revenue.Text)
                If chk_profit.Checked Then .Columns.Add("cProfit", chk_profit.Text)
                For Each c As DataGridViewColumn In .Columns
                    If c.Name <> "cName" Then
                        c.DefaultCellStyle.Format = "N2"
                        c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If
                Next
                For Each r As DataRow In report.Rows
                    Dim values As New List(Of Object) From {r("name")}
                    If chk_revenue.Checked Then values.Add(r("revenue"))
                    If chk_profit.Checked Then values.Add(r("profit"))
                    .Rows.Add(values.ToArray)
                Next
            End With

            Dim totalRevenue As Decimal = 0D
            Dim totalProfit As Decimal = 0D
            For Each r As DataRow In report.Rows
                totalRevenue += CDec(r("revenue"))
                totalProfit += CDec(r("profit"))
            Next
            Dim totals As New List(Of String)
            If chk_revenue.Checked Then totals.Add(chk_revenue.Text & ": " & totalRevenue.ToString("N2"))
            If chk_profit.Checked Then totals.Add(chk_profit.Text & ": " & totalProfit.ToString("N2"))
            rep.strip_total.Items.Add(New ToolStripStatusLabel(String.Join("    ", totals)))
            rep.Show()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при формировании отчета", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the report: one row per group with columns name (String), revenue and profit
    ''' (Decimal), in the group's natural order (names alphabetically, days and months by date,
    ''' week days from Monday). Sales from the start of dateFrom to the end of dateTo count. The
    ''' sale's own discount (the discount on the whole cheque) is shared out over its lines in
    ''' proportion to their sums. Nothing when the data could not be read.
    ''' </summary>
    Public Shared Function buildReport(dateFrom As Date, dateTo As Date, groupBy As groupByTypes) As DataTable
        Dim ds As DataSet = SQL.SQLSelectWithParams("SELECT s.id as sale_id, s.date_time as date_time, IFNULL(s.discount, 0) as sale_discount, " &
                "g.id as good_id, g.name as good_name, gc.id as group_id, gc.name as group_name, gc.goods_type as goods_type, g.set_status as set_status, " &
                "si.price as price, si.count as count, si.discount as discount, IFNULL(si.in_price2, -1) as in_price2, IFNULL(ip.in_price, 0) as in_price, " &
                "cert.nominal as nominal, IFNULL(ret.count, 0) as returned " &
                "FROM sales as s, sale_items as si, goods as g, goodsCategories as gc " &
                "LEFT JOIN active_goods_with_inPrice as ip ON ip.id=g.id " &
                "LEFT JOIN (SELECT good_id, MIN(nominal) as nominal FROM certificates GROUP by good_id) as cert ON cert.good_id=g.id " &
                "LEFT JOIN (SELECT sri.sale_item_id as si_id, TOTAL(sri.count) as count FROM sale_return_items as sri, sale_returns as sr " &
                "WHERE sri.is_deleted=0 and sr.is_deleted=0 and sri.return_id=sr.id GROUP by sri.sale_item_id) as ret ON ret.si_id=si.id " &
                "WHERE si.good_id=g.id and g.group_id=gc.id and si.sale_id=s.id and s.is_deleted=0 and si.is_deleted=0 " &
                "and s.date_time>=@dateFrom and s.date_time<=@dateTo",
                New System.Data.SQLite.SQLiteParameter("@dateFrom", dateFrom.ToString("yyyy-MM-dd 00:00:00")),
                New System.Data.SQLite.SQLiteParameter("@dateTo", dateTo.ToString("yyyy-MM-dd 23:59:59")))
        If IsNothing(ds) Then Return Nothing
        Dim lines As DataTable = ds.Tables(0)

        ' A line's sum at the count sold: price × count less the line discount, as in the journal.
        Dim lineSumm = Function(price As Decimal, count As Decimal, discount As Decimal) As Decimal
                           Dim discountSumm As Decimal = Math.Round((price * discount / 100) * count, 2, MidpointRounding.AwayFromZero)
                           Return Math.Round(price * count, 2, MidpointRounding.AwayFromZero) - discountSumm
                       End Function

        ' Sale totals before returns, over which the sale discount is shared out.
        Dim saleTotals As New Dictionary(Of Integer, Decimal)
        For Each r As DataRow In lines.Rows
            Dim saleId As Integer = CInt(r("sale_id"))
            If Not saleTotals.ContainsKey(saleId) Then saleTotals(saleId) = 0D
            saleTotals(saleId) += lineSumm(CDec(r("price")), CDec(r("count")), CDec(r("discount")))
        Next

        Dim draftBeerInDal As Boolean = CyvaZa.main.egais.stockDraftBeerInDal
        Dim ru As New CultureInfo("ru-RU")
        ' Sort key → (shown name, revenue, profit).
        Dim groups As New SortedDictionary(Of String, Object())(StringComparer.Ordinal)

        For Each r As DataRow In lines.Rows
            Dim saleId As Integer = CInt(r("sale_id"))
            Dim price As Decimal = CDec(r("price"))
            Dim count As Decimal = CDec(r("count")) - CDec(r("returned"))
            Dim revenue As Decimal = lineSumm(price, count, CDec(r("discount")))
            Dim saleDiscount As Decimal = CDec(r("sale_discount"))
            If saleDiscount <> 0 AndAlso saleTotals(saleId) <> 0 Then
                revenue -= saleDiscount * revenue / saleTotals(saleId)
            End If

            ' Cost as in the journal: the stored in-price, else the current one; a certificate
            ' costs its nominal; draft beer kept in decalitres has its in-price per decalitre.
            Dim inPrice As Decimal = CDec(r("in_price2"))
            If inPrice = -1 Then inPrice = CDec(r("in_price"))
            Dim goodsType As Integer = CInt(r("goods_type"))
            If goodsType = tellavel.db.goodsAndCategories.goodsTypes.certificates AndAlso Not IsDBNull(r("nominal")) Then inPrice = CDec(r("nominal"))
            If goodsType = tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv AndAlso draftBeerInDal AndAlso CInt(r("set_status")) = tellavel.db.goodsAndCategories.goodsSetStatuses.single Then inPrice = inPrice / 10
            Dim profit As Decimal = revenue - inPrice * count

            Dim saleDate As Date = CDate(r("date_time"))
            Dim key As String
            Dim name As String
            Select Case groupBy
                Case groupByTypes.good
                    name = r("good_name").ToString
                    key = name.ToLower & ChrW(0) & CInt(r("good_id")).ToString("D10")
                Case groupByTypes.category
                    name = r("group_name").ToString
                    key = name.ToLower & ChrW(0) & CInt(r("group_id")).ToString("D10")
                Case groupByTypes.day
                    name = saleDate.ToString("dd.MM.yyyy")
                    key = saleDate.ToString("yyyy-MM-dd")
                Case groupByTypes.dayOfWeek
                    ' Monday first: Monday 0 … Sunday 6.
                    Dim dayIndex As Integer = (CInt(saleDate.DayOfWeek) + 6) Mod 7
                    name = ru.TextInfo.ToTitleCase(ru.DateTimeFormat.GetDayName(saleDate.DayOfWeek))
                    key = dayIndex.ToString
                Case Else
                    name = ru.TextInfo.ToTitleCase(saleDate.ToString("MMMM yyyy", ru))
                    key = saleDate.ToString("yyyy-MM")
            End Select

            If Not groups.ContainsKey(key) Then groups(key) = New Object() {name, 0D, 0D}
            groups(key)(1) = CDec(groups(key)(1)) + revenue
            groups(key)(2) = CDec(groups(key)(2)) + profit
        Next

        Dim result As New DataTable
        result.Columns.Add("name", GetType(String))
        result.Columns.Add("revenue", GetType(Decimal))
        result.Columns.Add("profit", GetType(Decimal))
        For Each g In groups.Values
            result.Rows.Add(g(0), Math.Round(CDec(g(1)), 2, MidpointRounding.AwayFromZero), Math.Round(CDec(g(2)), 2, MidpointRounding.AwayFromZero))
        Next
        Return result
    End Function

End Class
End Namespace
