<Collection("database")>
Public Class UsersTests

    <Fact>
    Public Sub LogonSetsUserStatusAndWritesJournalRow()
        TestData.UseFreshDatabase()
        SQL.SQLInsertUpdate("INSERT INTO users (client_id, pass, rules, status, alias) VALUES (1, '1234', 100, 0, 'A')")
        Dim userId = CInt(SQL.SQLSelect("SELECT max(id) FROM users").Tables(0).Rows(0)(0))

        PublicSub.logon_write(userId, True, "PC-1")

        Dim user = SQL.SQLSelect("SELECT status, tellavel_id FROM users WHERE id=" & userId).Tables(0).Rows(0)
        Assert.Equal(1L, user("status"))
        Assert.Equal("PC-1", user("tellavel_id"))
        Dim journal = SQL.SQLSelect("SELECT user_id, status, tellavel_id FROM InOut_log").Tables(0)
        Assert.Equal(1, journal.Rows.Count)
        Assert.Equal(CLng(userId), journal.Rows(0)("user_id"))
        Assert.Equal(1L, journal.Rows(0)("status"))
        Assert.Equal("PC-1", journal.Rows(0)("tellavel_id"))
    End Sub

    <Fact>
    Public Sub LogoffClearsStatusAndProgramStartOnlyWritesJournal()
        TestData.UseFreshDatabase()
        SQL.SQLInsertUpdate("INSERT INTO users (client_id, pass, rules, status, alias) VALUES (1, '1234', 100, 1, 'A')")
        Dim userId = CInt(SQL.SQLSelect("SELECT max(id) FROM users").Tables(0).Rows(0)(0))

        PublicSub.logon_write(userId, False, "PC-1")
        PublicSub.logon_write(-1, True, "PC-1")

        Assert.Equal(0L, SQL.SQLSelect("SELECT status FROM users WHERE id=" & userId).Tables(0).Rows(0)(0))
        Dim journal = SQL.SQLSelect("SELECT user_id, status FROM InOut_log ORDER BY id").Tables(0)
        Assert.Equal(2, journal.Rows.Count)
        Assert.Equal(0L, journal.Rows(0)("status"))
        Assert.Equal(-1L, journal.Rows(1)("user_id"))
    End Sub

End Class
