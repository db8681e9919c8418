Imports System.Data.SQLite

<Collection("database")>
Public Class BonusTests

    <Fact>
    Public Sub SavingADepositRuleAgainReplacesItsCategories()
        TestData.UseFreshDatabase()
        Dim a = NewCategory("Напитки"), b = NewCategory("Еда"), c = NewCategory("Табак")
        ' Saving with id -1 creates a rule and returns its new id, linked to categories a and b.
        Dim id = frm_depositRule.saveRule(-1, "Бонус", 5, New List(Of Integer) From {a, b})
        Assert.True(id > 0)

        ' Saving again with that id updates the same rule and returns the same id.
        Assert.Equal(id, frm_depositRule.saveRule(id, "Бонус плюс", 7, New List(Of Integer) From {c}))

        Dim groups = SQL.SQLSelectWithParams("SELECT group_id FROM deposit_rules_group WHERE rule_id=@id", New SQLiteParameter("@id", id)).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0)))
        ' Only c is linked now, so the old links to a and b were replaced rather than added to.
        Assert.Equal({c}, groups)
        Assert.Equal(7D, CDec(Scalar("SELECT value FROM deposit_rules WHERE id=@id and name='Бонус плюс'", New SQLiteParameter("@id", id))))
        ' No second rule row was created by the update.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM deposit_rules")))
    End Sub

End Class
