''' <summary>
''' Checks the SQL module's transaction helpers and its error handling against a fresh database:
''' SQLbegin with SQLrollback or SQlcommit bracket inserts, and failing statements give Nothing or
''' False instead of throwing.
''' </summary>
<Collection("database")>
Public Class SqlTests

    <Fact>
    Public Sub RollbackLeavesNoRowAndCommitKeepsIt()
        TestData.UseFreshDatabase()
        SQL.SQLInsertUpdate("CREATE TABLE t (v INTEGER)")

        SQL.SQLbegin()
        Assert.True(SQL.SQLInsertUpdate("INSERT INTO t (v) VALUES (1)"))
        SQL.SQLrollback()
        ' SQLite gives COUNT(*) back as a 64-bit integer, hence 0L.
        Assert.Equal(0L, SQL.SQLSelect("SELECT COUNT(*) FROM t").Tables(0).Rows(0)(0))

        SQL.SQLbegin()
        SQL.SQLInsertUpdate("INSERT INTO t (v) VALUES (2)")
        SQL.SQlcommit()
        Assert.Equal(2L, SQL.SQLSelect("SELECT v FROM t").Tables(0).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub BadSqlGivesNothingOrFalse()
        TestData.UseFreshDatabase()
        Assert.Null(SQL.SQLSelect("SELECT * FROM nosuchtable"))
        Assert.False(SQL.SQLInsertUpdate("INSERT INTO nosuchtable VALUES (1)"))
    End Sub

End Class
