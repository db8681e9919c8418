''' <summary>
''' Cash in, cash out and the recount as they are written to the database: a log row each and the
''' sum in the cash box (config_numeric MoneyInBox, or sections.summ_in_box for a section).
''' </summary>
<Collection("database")>
Public Class CashTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from a fresh database with
    ''' empty logs. That is why Row can demand exactly one log row.
    ''' </summary>
    Public Sub New()
        TestData.UseFreshDatabase()
    End Sub

    ''' <summary>
    ''' Returns the only row of the query and fails the test when there are none or several.
    ''' </summary>
    Private Shared Function Row(query As String) As DataRow
        Dim t = SQL.SQLSelect(query).Tables(0)
        Assert.Equal(1, t.Rows.Count)
        Return t.Rows(0)
    End Function

    <Fact>
    Public Sub CashInputIsLoggedAndRaisesTheBox()
        Dim before = CyvaZa.main.moneyInBox(-1)

        Assert.True(frm_moneyInput.writeInputMoneyToDB(250.5D, "Размен", 3))

        Dim r = Row("SELECT summ, comment, user_id, section_id FROM InputMoney_log")
        Assert.Equal(250.5D, CDec(r("summ")))
        Assert.Equal("Размен", r("comment"))
        Assert.Equal(3L, r("user_id"))
        ' With no section argument, the input is logged with section -1 and moves the main box.
        Assert.Equal(-1L, r("section_id"))
        Assert.Equal(before + 250.5D, CyvaZa.main.moneyInBox(-1))
    End Sub

    <Fact>
    Public Sub CashOutIsLoggedAndLowersTheBox()
        ' The box is filled first so that the cash-out below has money to take.
        frm_moneyInput.writeInputMoneyToDB(1000, "", 1)

        Assert.True(out_money.writeOutMoneyToDB(300.25D, "Аренда", 2, 5, 1))

        Dim r = Row("SELECT summ, comment, cat_id, for_user, user_id, section_id FROM OutMoney_log")
        Assert.Equal(300.25D, CDec(r("summ")))
        Assert.Equal("Аренда", r("comment"))
        Assert.Equal({2L, 5L, 1L, -1L}, {r("cat_id"), r("for_user"), r("user_id"), r("section_id")})
        ' Starting from the fresh box, 1000 in and 300.25 out leaves 1000 − 300.25 = 699.75.
        Assert.Equal(699.75D, CyvaZa.main.moneyInBox(-1))
    End Sub

    <Fact>
    Public Sub RecountLogsExpectedAndCountedSumsAndSetsTheBoxToTheCount()
        frm_moneyInput.writeInputMoneyToDB(1000, "", 1)

        Assert.True(Check_money.writeRecalcResulToBD(987.6D, 4))

        Dim r = Row("SELECT need_summ, real_summ, user_id, section_id FROM NalCheck_log")
        ' The expected sum is the box before the recount, the 1000 put in. The real sum is the
        ' counted 987.6, which then replaces the box.
        Assert.Equal(1000D, CDec(r("need_summ")))
        Assert.Equal(987.6D, CDec(r("real_summ")))
        Assert.Equal(4L, r("user_id"))
        Assert.Equal(987.6D, CyvaZa.main.moneyInBox(-1))
    End Sub

    <Fact>
    Public Sub SectionCashMovesOnlyThatSectionsBox()
        ' The new section's box starts at 100.
        SQL.SQLInsertUpdate("INSERT INTO sections (name, summ_in_box) VALUES ('Касса 2', 100)")
        Dim section = CInt(SQL.SQLSelect("SELECT max(id) FROM sections").Tables(0).Rows(0)(0))
        Dim mainBox = CyvaZa.main.moneyInBox(-1)

        frm_moneyInput.writeInputMoneyToDB(50, "", 1, section)
        out_money.writeOutMoneyToDB(30, "", 1, 1, 1, section)
        Check_money.writeRecalcResulToBD(115, 1, section)

        ' The section box gets 50 in and 30 out, so the recount expects 100 + 50 − 30 = 120 and
        ' sets the box to the counted 115. The main box stays as it was.
        Assert.Equal(mainBox, CyvaZa.main.moneyInBox(-1))
        Assert.Equal(115D, CyvaZa.main.moneyInBox(section))
        Assert.Equal(120D, CDec(Row("SELECT need_summ FROM NalCheck_log")(0)))
    End Sub

    ''' <summary>The cash/balance edit of the summary report (frm_moneyInsert): confirming ends the dialog with
    ''' the typed sum, cancelling ends it and leaves the sum as it was.</summary>
    <Fact>
    Public Sub MoneyInsertDialogGivesTheConfirmedSum()
        Dim sum As Decimal = 290D

        Assert.True(AnswerMoneyInsert("350", True, sum))
        Assert.Equal(350D, sum)
        ' Cancelling returns False, and sum keeps the 350 from the confirmed call.
        Assert.False(AnswerMoneyInsert("999", False, sum))
        Assert.Equal(350D, sum)
    End Sub

    ''' <summary>
    ''' Runs the dialog modally through _show with the ByRef sum. A WinForms timer on the same
    ''' thread ticks inside the modal loop and waits until the form is visible. It then stops itself
    ''' so it acts only once, types the text and clicks OK or Cancel. _show's result tells whether
    ''' the sum was confirmed.
    ''' </summary>
    Private Shared Function AnswerMoneyInsert(typed As String, ok As Boolean, ByRef summ As Decimal) As Boolean
        Using t As New Windows.Forms.Timer With {.Interval = 200}, f As New frm_moneyInsert
            AddHandler t.Tick, Sub()
                                   If Not f.Visible Then Return
                                   t.Stop()
                                   f.txt_InSumm.Text = typed
                                   If ok Then f.cmd_ok.PerformClick() Else f.cmd_cancel.PerformClick()
                               End Sub
            t.Start()
            Return f._show(summ)
        End Using
    End Function

End Class
