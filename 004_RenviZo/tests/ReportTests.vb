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
        Assert.Equal({Tuple.Create("Еда", 60D), Tuple.Create("Напитки", 250D)}, rows)
    End Sub

End Class
