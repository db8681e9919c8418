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

    ''' <summary>
    ''' The category rate card opened for one category: another category picked in it shows that
    ''' category's own stored rate, and saving leaves both rates as they were.
    ''' </summary>
    <Fact>
    Public Sub CategoryPickedInTheRateCardShowsAndKeepsItsOwnRate()
        TestData.UseFreshDatabase()
        Dim tea = NewCategory("Чай")
        Dim coffee = NewCategory("Кофе")
        Dim db As New tellavel_marketEntities
        db.salary_groupsConfig.Add(New salary_groupsConfig With {.user_id = 7, .group_id = tea, .salePercent = 10D})
        db.salary_groupsConfig.Add(New salary_groupsConfig With {.user_id = 7, .group_id = coffee, .salePercent = 5D})
        db.SaveChanges()

        Using card As New frm_salaryGroupConfig(tea, 7), t As New Windows.Forms.Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each box In Windows.Forms.Application.OpenForms.OfType(Of frm_CategorySelect)().Where(Function(x) x.Modal).ToList
                                       box.tree_categories.SelectedNode = box.tree_categories.Nodes.Cast(Of Windows.Forms.TreeNode)().Single(Function(n) CInt(n.Tag) = coffee)
                                       CallPrivate(box, "cmd_ok_Click", box, EventArgs.Empty)
                                   Next
                               End Sub
            t.Start()
            CallPrivate(card, "cmd_group_Click", card, EventArgs.Empty)
            t.Stop()
            Assert.Equal(5D, card.num_percent.Value)
            CallPrivate(card, "cmd_save_Click", card, EventArgs.Empty)
        End Using

        Dim rates = New tellavel_marketEntities().salary_groupsConfig.Where(Function(c As salary_groupsConfig) c.user_id = 7).ToList
        Assert.Equal(10D, rates.Single(Function(c) c.group_id = tea).salePercent)
        Assert.Equal(5D, rates.Single(Function(c) c.group_id = coffee).salePercent)
    End Sub

End Class
