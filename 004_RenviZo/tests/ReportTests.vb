''' <summary>
''' Checks two reports over sales made through the test helpers on a fresh database, so every total
''' comes only from the sales made here: the report master's revenue grouped by category, and the
''' user statistics grid as its load handler fills it.
''' </summary>
<Collection("database")>
Public Class ReportTests

    <Fact>
    Public Sub ReportMasterSumsRevenuePerCategory()
        TestData.UseFreshDatabase()
        Dim drinks = NewCategory("Напитки")
        Dim food = NewCategory("Еда")
        Dim tea = NewGood("Чай", drinks, 100, 10)
        Dim juice = NewGood("Сок", drinks, 50, 10)
        Dim bread = NewGood("Хлеб", food, 30, 10)
        Sell(280, {tea, 2, 100}, {juice, 1, 50}, {bread, 1, 30})
        Sell(30, {bread, 1, 30})

        Dim report = frm_reportMaster.buildReport(Today, Today, frm_reportMaster.groupByTypes.category)

        Dim rows = report.Rows.Cast(Of DataRow).Select(Function(r) Tuple.Create(CStr(r("name")), CDec(r("revenue")))).ToList
        ' Worked: drinks are 2 × 100 + 50 = 250, and food is 30 in each of the two sales = 60; the
        ' expected list is in the order the rows come back.
        Assert.Equal({Tuple.Create("Еда", 60D), Tuple.Create("Напитки", 250D)}, rows)
    End Sub

    ''' <summary>The users' statistics show today's sales as soon as the window opens, a sale made at
    ''' midnight included.</summary>
    <Fact>
    Public Sub UserStatisticsOpenWithTodaysSalesFromMidnight()
        TestData.UseFreshDatabase()
        Dim tea = NewGood("Чай", NewCategory("Напитки"), 100, 10)
        Dim sale = Sell(200, {tea, 2, 100})
        ' Moving the sale to exactly midnight puts it on the day's first instant.
        SQL.SQLInsertUpdateWithParams("UPDATE sales SET date_time=@d WHERE id=@id", New System.Data.SQLite.SQLiteParameter("@d", Today.ToString("yyyy-MM-dd HH:mm:ss")), New System.Data.SQLite.SQLiteParameter("@id", sale))

        Using form As New frm_userStatistic
            CallPrivate(form, "frm_userStatistic_Load", Nothing, EventArgs.Empty)
            Dim row = form.dg_statistic.Rows.Cast(Of Windows.Forms.DataGridViewRow).Single(Function(r) Not r.IsNewRow)
            Assert.Equal(Tuple.Create(1, 200D), Tuple.Create(CInt(row.Cells(2).Value), CDec(row.Cells(4).Value)))
        End Using
    End Sub

End Class
