Imports System.Windows.Forms
Imports System.Data.SQLite

<Collection("database")>
Public Class SaleTests

    ''' <summary>
    ''' Counts one sale's rows in a given table; the table name is joined into the SQL text, so
    ''' callers pass only fixed table names.
    ''' </summary>
    Private Shared Function Count(table As String, saleId As Integer) As Long
        Return CLng(Scalar("SELECT COUNT(*) FROM " & table & " WHERE sale_id=@s", New SQLiteParameter("@s", saleId)))
    End Function

    <Fact>
    Public Sub SellingABasketWritesTheSaleLowersStockAndKeepsThePaidCash()
        TestData.UseFreshDatabase()
        Dim cat = NewCategory("Напитки")
        Dim tea = NewGood("Чай", cat, 100, 10)
        Dim milk = NewGood("Молоко", cat, 50, 5)
        Dim cashBefore = Cash()

        ' 300 in cash for a 250 basket: the change goes back, so 250 is paid and kept.
        Dim saleId = Sell(300, {tea, 2, 100}, {milk, 1, 50})

        Assert.True(saleId > 0)
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM sales WHERE id=@s", New SQLiteParameter("@s", saleId))))
        Assert.Equal(2L, Count("sale_items", saleId))
        ' Method 0 is the cash payment in these tests; SQLite's TOTAL gives 0.0 rather than NULL
        ' when no row matches, so a missing payment shows up as 0.
        Assert.Equal(250D, CDec(Scalar("SELECT TOTAL(summ) FROM sales_payments WHERE method=0 and sale_id=@s", New SQLiteParameter("@s", saleId))))
        ' Stock starts at 10 and 5, so selling 2 and 1 leaves 8 and 4.
        Assert.Equal(8D, Stock(tea))
        Assert.Equal(4D, Stock(milk))
        Assert.Equal(cashBefore + 250D, Cash())
    End Sub

    <Fact>
    Public Sub SaleThatCannotChangeStockLeavesNothingBehind()
        TestData.UseFreshDatabase()
        Dim tea = NewGood("Чай", NewCategory("Напитки"), 100, 10)
        ' No category 999 is made in the fresh database, so this good's stock change is expected
        ' to fail and take the whole sale with it.
        Dim orphan = NewGood("Без категории", 999, 10, 5)

        ' Sell returns -1 for the failed sale, and neither a sales row nor a change to the tea's
        ' stock remains.
        Assert.Equal(-1, Sell(110, {tea, 1, 100}, {orphan, 1, 10}))
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM sales")))
        Assert.Equal(10D, Stock(tea))

        ' A good sale right after still goes through, taking the tea from 10 to 9.
        Dim saleId = Sell(100, {tea, 1, 100})
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM sales WHERE id=@s", New SQLiteParameter("@s", saleId))))
        Assert.Equal(9D, Stock(tea))
    End Sub

    <Fact>
    Public Sub ReturningALineWritesTheReturnAndPutsStockAndCashBack()
        TestData.UseFreshDatabase()
        Dim tea = NewGood("Чай", NewCategory("Напитки"), 100, 10)
        Dim saleId = Sell(200, {tea, 2, 100})
        Dim itemId = CInt(Scalar("SELECT id FROM sale_items WHERE sale_id=@s", New SQLiteParameter("@s", saleId)))
        Dim cashBefore = Cash()

        ' One of the two teas sold goes back: 100 in cash (pay method 0) against that sale item.
        Dim ret As New frm_GoodsReturn.goodsReturn
        ret.data.comment = "брак"
        ret.data.summToReturn = 100
        ret.data.paymentListToReturn.Add(New frm_GoodsReturn.goodsReturn.returnPayment With {.summ = 100, .payMethod = 0})
        ret.data.goodsListToReturn.Add(New frm_GoodsReturn.goodsReturn.goodToReturn With {.saleItemId = itemId, .countToReturn = 1})
        Assert.True(ret.save())

        Dim returned = tellavel.db.SalesAndReturns.Returns.getList().Single()
        Assert.Equal(100D, returned.summ)
        Assert.Equal(1D, returned.itemsList.Single(Function(i) i.saleItemId = itemId).quantity)
        ' The return is recorded as a negative payment on the original sale; stock goes from 8
        ' back to 9 and the cash held falls by 100.
        Assert.Equal(-100D, CDec(Scalar("SELECT TOTAL(summ) FROM sales_payments WHERE summ<0 and sale_id=@s", New SQLiteParameter("@s", saleId))))
        Assert.Equal(9D, Stock(tea))
        Assert.Equal(cashBefore - 100D, Cash())
    End Sub

    <Fact>
    Public Sub DeletingASaleRestoresStockAndMarksItsPaymentsDeleted()
        TestData.UseFreshDatabase()
        Dim tea = NewGood("Чай", NewCategory("Напитки"), 100, 10)
        Dim saleId = Sell(300, {tea, 3, 100})
        Dim cashBefore = Cash()

        Using journal As New frm_sales
            ' The journal counts working days from the start-of-work time: yesterday to today holds a sale made now at any hour.
            journal._loadSalesList(Now.AddDays(-1), Now)
            ' The cNum column holds the sale id, which picks this sale's row among any others in
            ' the list.
            Dim row = journal.dg_Sales.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(journal.cNum.Index).Value) = saleId)
            row.Selected = True
            ' Both confirmations of the handler are answered Yes.
            Dialogs.Answer(DialogResult.Yes, Sub() CallPrivate(journal, "cmd_delete_Click", Nothing, EventArgs.Empty))
        End Using

        ' All 3 teas come back to stock, from 7 to 10, and the whole 300 paid leaves the cash.
        Assert.Equal(10D, Stock(tea))
        Assert.Equal(cashBefore - 300D, Cash())
        Assert.Equal(1L, CLng(Scalar("SELECT is_deleted FROM sales WHERE id=@s", New SQLiteParameter("@s", saleId))))
        ' The payments are kept but flagged: none of the sale's payment rows remains with
        ' is_deleted=0.
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM sales_payments WHERE is_deleted=0 and sale_id=@s", New SQLiteParameter("@s", saleId))))
    End Sub

    <Fact>
    Public Sub CertificateInASaleFromAnOrderAddsNothingToTheTotal()
        TestData.UseFreshDatabase()
        Dim tea = NewGood("Чай", NewCategory("Напитки"), 100, 10)
        ' The certificate category is made through the category card's own save with the
        ' certificates goods type; the certificates row then ties a 500 nominal to the new good.
        Dim cards = frm_CategoryCard.createUpdateCategory(-1, "Сертификаты", -1, tellavel.db.goodsAndCategories.goodsTypes.certificates, "шт", 0, 100, False, 0, 1, False, 1, 0, -1, -1, 0, 0, False, "")
        Dim card = NewGood("Сертификат", cards, 500, 1)
        SQL.SQLInsertUpdate("INSERT INTO certificates (good_id, nominal, status) VALUES (" & card & ", 500, 0)")
        ' My.Forms is a non-public static property, so reflection reaches the main window's
        ' default instance, whose basket and total label the recalculation updates.
        Dim main As Main = GetType(Main).Assembly.GetType("My.MyProject").GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing).Main
        ' The default instance is shared across tests, so its basket is emptied before the test
        ' and again in the Finally block after it.
        main.dg_basket.Rows.Clear()

        ' A basket made from an order; the refusal of the certificate is answered OK.
        Main.clientOrder = New Main.ClientOrders With {.id = 1}
        ' Finally clears the order and the basket even when the assertion fails, so no later test
        ' runs with an order set.
        Try
            Dialogs.Answer(DialogResult.OK, Sub()
                                                Funcs.addFilledRow(main.dg_basket, tea, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 1)
                                                Funcs.addFilledRow(main.dg_basket, card, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 1)
                                                Main.basket.reCalc()
                                            End Sub)
            ' Only the tea's 100 is expected: the 500 certificate adds nothing in a sale made from
            ' an order.
            Assert.Equal(100D, CDec(main.lbl_total_summ.Text))
        Finally
            Main.clientOrder = Nothing
            main.dg_basket.Rows.Clear()
        End Try
    End Sub

    <Fact>
    Public Sub WaybillGoodsGoIntoTheBasketWithTheReceivedCounts()
        TestData.UseFreshDatabase()
        Dim cat = NewCategory("Напитки")
        Dim tea = NewGood("Чай", cat, 100, 0), milk = NewGood("Молоко", cat, 300, 0)
        ' The waybill receives 5 teas and 3 milks; the basket is checked for these counts, not for
        ' the purchase prices given.
        Dim id = NewWaybill({tea, 5, 60}, {milk, 3, 200})
        ' The main window's default instance (My.Forms.Main), whose basket the handler fills.
        Dim main As Main = GetType(Main).Assembly.GetType("My.MyProject").GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing).Main
        main.dg_basket.Rows.Clear()

        Using journal As New frm_waybillsJournal
            ' The waybill selected in the loaded list; the question is answered Yes.
            journal.dg_waybillsList.Rows(Funcs.addFilledRow(journal.dg_waybillsList, id)).Selected = True
            Assert.Equal(1, Dialogs.Answer(DialogResult.Yes, Sub() CallPrivate(journal, "miWaybillToSale_Click", Nothing, EventArgs.Empty)))
        End Using

        Dim lines = main.dg_basket.Rows.Cast(Of DataGridViewRow).Select(Function(r) Tuple.Create(CInt(r.Cells(main.cGoodId.Index).Value), CDec(r.Cells(main.cGoodCount.Index).Value))).ToList
        ' The lines are expected in the waybill's order, each with its received count.
        Assert.Equal({Tuple.Create(tea, 5D), Tuple.Create(milk, 3D)}, lines)
    End Sub

    ''' <summary>The credit dialog is asked twice: confirmed, then shut with its window button; the second counts as cancelled, so _salingGoods makes no credit sale.</summary>
    <Fact>
    Public Sub CreditDialogShutWithItsWindowButtonIsCancelled()
        TestData.UseFreshDatabase()
        Dim group As New tellavel.db.clientsAndGroups.group With {.name = "Группа 1"}
        group.save()
        Dim buyer As New tellavel.db.clientsAndGroups.client With {.name = "Петров", .groupId = group.id}
        buyer.save()

        Using dialog As New frm_AddCredit
            Dim confirm As EventHandler = Sub() CallPrivate(dialog, "cmd_ok_Click", Nothing, EventArgs.Empty)
            ' Shown fires once the dialog is up, so this handler confirms it with OK and ends the
            ' first ShowDialog.
            AddHandler dialog.Shown, confirm
            dialog._clientId = buyer.id
            dialog.txt_summ.Text = 250D.ToString("N2")
            dialog.ShowDialog()
            ' Removing the handler leaves the second ShowDialog to Dialogs.Answer.
            RemoveHandler dialog.Shown, confirm
            Assert.False(dialog._isClosed)

            ' As _salingGoods asks it for the next credit sale; the window's close button ends the dialog.
            dialog._clientId = buyer.id
            ' One dialog is expected to be answered with Cancel, and the test then expects
            ' _isClosed to be set.
            Assert.Equal(1, Dialogs.Answer(DialogResult.Cancel, Sub() dialog.ShowDialog()))
            Assert.True(dialog._isClosed)
        End Using
    End Sub

    <Fact>
    Public Sub SalesJournalShowsTheGroupOfTheSalesClient()
        TestData.UseFreshDatabase()
        Dim tea = NewGood("Чай", NewCategory("Напитки"), 100, 10)
        Dim retail As New tellavel.db.clientsAndGroups.group With {.name = "Розница"}
        retail.save()
        Dim wholesale As New tellavel.db.clientsAndGroups.group With {.name = "Опт"}
        wholesale.save()
        Dim buyer As New tellavel.db.clientsAndGroups.client With {.name = "Иванов Иван", .groupId = wholesale.id}
        buyer.save()
        Dim saleId = Sell(100, {tea, 1, 100})
        ' The client is attached directly in the database, after the sale is written.
        SQL.SQLInsertUpdateWithParams("UPDATE sales SET client_id=@c WHERE id=@s", New SQLiteParameter("@c", buyer.id), New SQLiteParameter("@s", saleId))

        Using journal As New frm_sales
            ' Both groups exist so the test can tell the client's group, the second one made,
            ' apart from the first.
            journal.cClientGroup.Visible = True
            journal._loadSalesList(Now.AddDays(-1), Now)
            Dim row = journal.dg_Sales.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(journal.cNum.Index).Value) = saleId)
            Assert.Equal("Опт", row.Cells(journal.cClientGroup.Index).Value)
        End Using
    End Sub

    ''' <summary>In the cafe window: the cheque discount (10% from 200) reached after the client's smaller
    ''' group discount (5%) was given to the row.</summary>
    <Fact>
    Public Sub CafeChequeDiscountReachedLaterBeatsTheSmallerClientDiscount()
        TestData.UseFreshDatabase()
        NewGood("Маргарита", NewCategory("Пицца"), 150, 100)
        ' Worked: one pizza is 150, under the 200 of this rule, so the client's 5 applies; two
        ' pizzas make 300, which reaches it, and the larger 10 replaces the 5.
        SQL.SQLInsertUpdate("INSERT INTO config_discountrules (startSumm, discount, type) VALUES (200, 10, 1)")
        Dim vip As New tellavel.db.clientsAndGroups.group With {.name = "VIP", .discount = 5}
        vip.save()
        Dim guest As New tellavel.db.clientsAndGroups.client With {.name = "Петров Петр", .groupId = vip.id}
        guest.save()

        Using cafe As New Sens_main
            cafe.reset_menu()
            ' The category, then the good in it. The list keeps a selection only once it has a window.
            Assert.NotEqual(IntPtr.Zero, cafe.menu_list.Handle)
            ' The first click opens the category, and the second adds the good shown at the top of
            ' it.
            For i = 1 To 2
                cafe.menu_list.Items(0).Selected = True
                CallPrivate(cafe, "menu_list_MouseClick", cafe.menu_list, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0), -1D, True)
            Next
            ' Setting the client and loading its info brings in the group's discount of 5 before
            ' the recalculation.
            cafe._clientId = guest.id
            cafe.loadClientInfo()
            cafe.Order_recalc(False)
            Assert.Equal(5D, CDec(cafe.dg_basket.Rows(0).Cells(cafe.cGoodDiscount.Index).Value))

            cafe.dg_basket.Rows(0).Cells(cafe.cGoodCount.Index).Value = 2D
            cafe.Order_recalc(False)
            Assert.Equal(10D, CDec(cafe.dg_basket.Rows(0).Cells(cafe.cGoodDiscount.Index).Value))
        End Using
    End Sub

End Class
