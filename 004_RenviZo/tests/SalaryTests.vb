<Collection("database")>
Public Class SalaryTests

    ''' <summary>
    ''' The salary window's path: a late-bound context (its field is declared without a type),
    ''' Add and SaveChanges, then Where(...).First in a new context; a change to that row is saved
    ''' in place.
    ''' </summary>
    <Fact>
    Public Sub SalaryConfigIsSavedAndReadBack()
        TestData.UseFreshDatabase()
        Dim db As Object = New tellavel_marketEntities
        db.salary_config.Add(New salary_config With {.user_id = 7, .defaultSalePercent = 2.5D, .fixedSum = 15000D})
        db.SaveChanges()

        Dim user_id = 7
        Dim other As Object = New tellavel_marketEntities
        Dim config = other.salary_config.Where(Function(sc) sc.user_id = user_id).First
        Assert.Equal(Tuple.Create(2.5D, 15000D, -1D), Tuple.Create(CDec(config.defaultSalePercent), CDec(config.fixedSum), CDec(config.sumForDay)))

        config.fixedSum = 20000D
        other.SaveChanges()
        Dim rows = New tellavel_marketEntities().salary_config.Where(Function(sc As salary_config) sc.user_id = 7)
        Assert.Equal(20000D, rows.Single().fixedSum)
    End Sub

End Class
