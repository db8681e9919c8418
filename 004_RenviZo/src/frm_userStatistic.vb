' Shows per-user sales statistics for a chosen date range. Loading the form sets both date pickers
' to today and loads the grid, and closing either picker reloads it through LoadInfo, which groups
' sales by user.
Namespace RenviZo
Public Class frm_userStatistic

    Private Function LoadInfo() As Boolean

        Try
            Dim dt1 As DateTime = date1.Value.Date
            ' One day is added so the exclusive "<" bound still covers all of date2; with both
            ' pickers on today, the range runs from today 00:00 to tomorrow 00:00.
            Dim dt2 As DateTime = date2.Value.Date.AddDays(1)

            ' The grid is cleared first so that each reload replaces the rows rather than adding
            ' to them.
            dg_statistic.Rows.Clear()

            ' Returned quantity and percent discount are taken off the sum: price 10, count 3,
            ' returned 1, discount 5 gives 10*2*0.95 = 19.
            Dim ds As DataTable = SQL.SQLSelect("Select s.user_id, COUNT(DISTINCT s.id) as salesCount, TOTAL(si.count) as goodsCount, TOTAL(si.price*(si.count-swr.returnCount)*(100.0-si.discount)*0.01) as saleSumm " & _
                                                "FROM sales as s, sale_items as si, sales_with_returns as swr " & _
                                                "WHERE s.id=si.sale_id and si.id=swr.id and s.date_time>=" & dateSQL(dt1) & " and s.date_time<" & dateSQL(dt2) & " " & _
                                                "GROUP by s.user_id").Tables(0)

            For Each r As DataRow In ds.Rows
                Dim uid As Integer = r("user_id")
                Dim uname As String = userAlias(uid)
                Dim salesCount As Integer = r("salesCount")
                Dim goodsCount As Decimal = r("goodsCount")
                Dim saleSumm As Decimal = r("saleSumm")

                dg_statistic.Rows.Add(uid, uname, salesCount, goodsCount, saleSumm)
            Next

            Return True

        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки статистики по сотрудникам", ex, True)
            Return False
        End Try

    End Function

    Private Sub FilterStat() Handles date1.CloseUp, date2.CloseUp
        LoadInfo()
    End Sub

    Private Sub frm_userStatistic_Load(sender As Object, e As EventArgs) Handles Me.Load

        date1.Value = Now.Date
        date2.Value = Now.Date

        translateForm(Me, Nothing)

        Me.BackColor = CyvaZa.design.backColor

        LoadInfo()
    End Sub
End Class
End Namespace
