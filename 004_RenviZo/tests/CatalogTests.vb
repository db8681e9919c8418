Imports System.Data.SQLite
Imports System.IO
Imports System.Windows.Forms
Imports RenviZo.tellavel.db

<Collection("database")>
Public Class CatalogTests

    <Fact>
    Public Sub CategoryIsAddedThenChangedKeepingItsUid()
        TestData.UseFreshDatabase()
        ' NewCategory returns the new category's id, and the category gets a uid on creation.
        Dim id = NewCategory("Напитки")
        Assert.True(id > 0)
        Dim uid = goodsAndCategories.groups.getGroupsList().Single(Function(g) g.id = id).uid
        Assert.False(String.IsNullOrEmpty(uid))

        ' Passing an existing id updates that category and returns the same id.
        Assert.Equal(id, frm_CategoryCard.createUpdateCategory(id, "Соки", -1, 1, "кг", 3, 50, True, 0, 1, False, 1, 0, -1, -1, 0, 0, False, ""))

        ' Single also proves that the update added no second category.
        Dim changed = goodsAndCategories.groups.getGroupsList().Single()
        ' The name, goods type and digits changed, and the uid is the one read before the update.
        Assert.Equal(Tuple.Create("Соки", goodsAndCategories.goodsTypes.weight, 3, uid), Tuple.Create(changed.name, changed.goodsType, changed.digits, changed.uid))
    End Sub

    <Fact>
    Public Sub GoodAddedByTheCardIsListedInItsCategoryWithItsStock()
        TestData.UseFreshDatabase()
        Dim cat = NewCategory("Напитки")
        Dim id = NewGood("Чай", cat, 120, 7)
        ' Single: the card must have created exactly one good, listed with its category, price 120
        ' and stock 7.
        Dim good = goodsAndCategories.goods.getGoodsList(True).Single()
        Assert.Equal(Tuple.Create(id, "Чай", cat, 120D, 7D), Tuple.Create(good.id, good.name, good.groupId, good.price, good.stock))
    End Sub

    <Fact>
    Public Sub WriteOffLowersStockAndIsJournaled()
        TestData.UseFreshDatabase()
        Dim tea = NewGood("Чай", NewCategory("Напитки"), 100, 10)
        Dim goods As New DataTable
        For Each c In {"id", "count", "mod_id"}
            goods.Columns.Add(c)
        Next
        ' One row writes off 3 of tea's 10.
        goods.Rows.Add(tea, 3, -1)

        Using form As New frm_goodsListForActions
            ' The form's handle is never shown here; createWriteOff is called directly and must
            ' report success.
            Assert.True(form.createWriteOff("Порча упаковки", goods))
        End Using

        ' The stock falls by the written-off count: 10 − 3 = 7.
        Assert.Equal(7D, Stock(tea))
        Dim wo = writeOffs.GetList().Single()
        Assert.Equal("Порча упаковки", wo.comment)
        ' The journal keeps the comment and one line for tea with the count 3.
        Assert.Equal(3D, wo.itemsList.Single(Function(i) i.goodId = tea).quantity)
    End Sub

    <Fact>
    Public Sub SavedWaybillRaisesStockAndKeepsItsLines()
        TestData.UseFreshDatabase()
        Dim tea = NewGood("Чай", NewCategory("Напитки"), 100, 2)
        Dim goods As New DataTable
        For Each c In {"id", "count", "inPrice", "modId"}
            goods.Columns.Add(c)
        Next
        ' One line brings 5 teas at an income price of 60.
        goods.Rows.Add(tea, 5, 60, -1)

        ' Saving the waybill returns its new id. The good's stock of 2 must rise by the 5
        ' received.
        Dim id = frm_waybillCard.createNewWaybill("Н-15", -1, Now, False, "поставка", goods)

        Assert.True(id > 0)
        Assert.Equal(7D, Stock(tea))
        Dim line = waybills.getWaybillsList().Single(Function(w) w.id = id).itemsList.Single()
        ' The stored line keeps the good, the count 5 and the income price 60.
        Assert.Equal(Tuple.Create(tea, 5D, 60D), Tuple.Create(line.goodId, line.quantity, line.incomePrice))
    End Sub

    ''' <summary>A valid barcode that is not in the stock-taking list gives the program's message and the scan ends (no sound device here).</summary>
    <Fact>
    Public Sub UnknownBarcodeInStockTakingGivesTheMessage()
        TestData.UseFreshDatabase()
        Dim answered = 0
        ' The form runs on its own STA background thread. If the scan never ends, the test fails
        ' after Join's 20 s instead of hanging the run, and the background thread does not keep
        ' the process alive.
        Dim t As New Threading.Thread(Sub()
                                          Using form As New frm_revision
                                              ' 4600000000008 has a correct check digit. The
                                              ' odd-place digits of the body sum to 4 and the
                                              ' even-place ones to 6, weighted 3 to give 18. The
                                              ' total is 22, so the digit is 8, and the code
                                              ' passes validation yet matches no line.
                                              form.txt_barcode.Text = "4600000000008"
                                              answered = Dialogs.Answer(DialogResult.OK, Sub() CallPrivate(form, "checkBarcode"))
                                          End Using
                                      End Sub) With {.IsBackground = True}
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        Assert.True(t.Join(20000), "the scan does not end")
        ' Exactly one modal box came up and was closed with OK: the message about the unknown
        ' code.
        Assert.Equal(1, answered)
    End Sub

    <Fact>
    Public Sub LabelsFromTheWaybillsJournalListItsGoodsWithTheReceivedCounts()
        TestData.UseFreshDatabase()
        Dim cat = NewCategory("Напитки")
        Dim tea = NewGood("Чай", cat, 100, 0), milk = NewGood("Молоко", cat, 300, 0)
        Dim id = NewWaybill({tea, 5, 60}, {milk, 3, 200})

        Using journal As New frm_waybillsJournal
            ' addFilledRow returns the index of the added row. Selecting that row gives the label
            ' print the waybill to take its goods from.
            journal.dg_waybillsList.Rows(Funcs.addFilledRow(journal.dg_waybillsList, id)).Selected = True
            ' No box may come up: an error shown while adding a row fails the test.
            Assert.Equal(0, Dialogs.Answer(DialogResult.No, Sub() CallPrivate(journal, "miPrintLabels_Click", Nothing, EventArgs.Empty)))
        End Using

        ' The print handler leaves a goods-list form open. It is found among the open forms, and
        ' Using disposes it at the end of the test.
        Using labels = Application.OpenForms.OfType(Of frm_goodsListForActions).Single()
            Dim lines = labels.dg_goodsList.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) Tuple.Create(CStr(r.Cells(labels.cGoodName.Index).Value), CDec(r.Cells(labels.cGoodCount.Index).Value))).ToList
            ' The label counts are the received counts of the waybill lines, 5 teas and 3 milks,
            ' in line order.
            Assert.Equal({Tuple.Create("Чай", 5D), Tuple.Create("Молоко", 3D)}, lines)
        End Using
    End Sub

    <Fact>
    Public Sub WaybillLinesAreLoadedFromATwoRowWorkbook()
        Dim dataPath = TestData.UseFreshDatabase()
        Dim cat = NewCategory("Напитки")
        Dim tea = NewGood("Чай", cat, 100, 0)
        ' The workbook has no header row. Row 0 holds tea and row 1 coffee, with name, count and
        ' price in cells 0, 1 and 2.
        Dim book = Path.Combine(dataPath, "waybill.xlsx")
        Dim wb As New NPOI.XSSF.UserModel.XSSFWorkbook
        Dim sheet = wb.CreateSheet("Накладная")
        For Each r In {New Object() {0, "Чай", 4, 55.5}, New Object() {1, "Кофе", 2, 300}}
            Dim row = sheet.CreateRow(CInt(r(0)))
            row.CreateCell(0).SetCellValue(CStr(r(1)))
            row.CreateCell(1).SetCellValue(CDbl(r(2)))
            row.CreateCell(2).SetCellValue(CDbl(r(3)))
        Next
        Using fs As New FileStream(book, FileMode.Create)
            wb.Write(fs)
        End Using

        Using card As New frm_waybillCard, import As New frm_waybillAddFromExcel
            ' As the card's "from Excel" item does around _show(card), and _show before it shows the window.
            SetPrivate(card, "notFromCatalog", True)
            SetPrivate(import, "waybillForm", card)
            Directory.CreateDirectory(Path.Combine(dataPath, "Templates", "ExcelImportToWaybill"))
            ' The load handler is run by hand after the template folder exists, because no window
            ' is shown.
            CallPrivate(import, "frm_waybillAddFromExcel_Load", Nothing, EventArgs.Empty)
            ' getSheetsFromDocument fills the sheet list from the book and returns the path kept
            ' in tempExcelFilePath.
            SetPrivate(import, "tempExcelFilePath", Funcs.getSheetsFromDocument(import.cmo_dataSheet, book))
            SetPrivate(import, "sGroupSet", cat)
            import.cmo_match1.SelectedIndex = 2
            ' The column numbers are one-based. Match 1 and the name use column 1, the count
            ' column 2 and the income price column 3, which are the cells 0, 1 and 2 written
            ' above.
            import.num_match1.Value = 1
            import.num_name.Value = 1
            import.num_count.Value = 2
            import.num_inPrice.Value = 3
            ' No box may come up: an error shown by the loader fails the test instead of waiting.
            Assert.Equal(0, Dialogs.Answer(DialogResult.No, Sub() CallPrivate(import, "cmd_save_Click", Nothing, EventArgs.Empty)))

            Dim lines = card.dg_goodsList.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).ToList
            Assert.Equal(2, lines.Count)
            ' Tea matched the good in the catalog, so its id is filled. Cell 11 holds the count 4
            ' and cell 10 the income price 55.5.
            Assert.Equal(Tuple.Create(tea, 4D, 55.5D), Tuple.Create(CInt(lines(0).Cells(0).Value), CDec(lines(0).Cells(11).Value), CDec(lines(0).Cells(10).Value)))
            ' Coffee has no good in the catalog, so its line carries the name from the book in
            ' cell 4 with the count 2 and the price 300.
            Assert.Equal(Tuple.Create("Кофе", 2D, 300D), Tuple.Create(CStr(lines(1).Cells(4).Value), CDec(lines(1).Cells(11).Value), CDec(lines(1).Cells(10).Value)))
        End Using
    End Sub

    <Fact>
    Public Sub SetWhosePartIsALaterSetGetsThatSetsStock()
        TestData.UseFreshDatabase()
        Dim cat = NewCategory("Подарки")
        Dim tea = NewGood("Чай", cat, 100, 10)
        Dim gift, pack As Integer
        ' Both are created as sets with zero price and stock; their stock then comes from their
        ' parts.
        Using card As New frm_goodCard
            gift = card.createNewGood("Подарок", "", cat, 0, 0, 0, 0, 0, "", "", "", "", "", 0, 0, "", goodsAndCategories.goodsSetStatuses.Set)
            pack = card.createNewGood("Пачка", "", cat, 0, 0, 0, 0, 0, "", "", "", "", "", 0, 0, "", goodsAndCategories.goodsSetStatuses.Set)
        End Using
        ' Each array is parent, part and count: a pack holds 1 tea, and a gift holds 2 packs.
        For Each part In {New Integer() {pack, tea, 1}, New Integer() {gift, pack, 2}}
            SQL.SQLInsertUpdateWithParams("INSERT INTO good_sets (parent_id, good_id, count, discount, is_deleted) VALUES (@p, @g, @c, 0, 0)",
                                          New SQLiteParameter("@p", part(0)), New SQLiteParameter("@g", part(1)), New SQLiteParameter("@c", part(2)))
        Next

        Dim goods = goodsAndCategories.goods.getGoodsList(True)
        ' A pack's stock is the tea stock over its count: 10 / 1 = 10.
        Assert.Equal(10D, goods.Single(Function(g) g.id = pack).stock)
        ' A gift's stock is the pack's 10 over its count of 2, which gives 5. A set inside a set
        ' therefore takes the inner set's computed stock.
        Assert.Equal(5D, goods.Single(Function(g) g.id = gift).stock)
    End Sub

    ''' <summary>"Да" to the retail price question takes the prices of the visible lines only: a certificate
    ''' line, refused and hidden in the card with no price, keeps its good's catalog price.</summary>
    <Fact>
    Public Sub WaybillPricesToTheCatalogSkipAHiddenLine()
        TestData.UseFreshDatabase()
        CyvaZa.main.workMode = CyvaZa.workModes.shop
        Dim tea = NewGood("Чай", NewCategory("Напитки"), 100, 0)
        ' A certificates category is needed so that the certificate good is refused by the waybill
        ' card.
        Dim certificates = frm_CategoryCard.createUpdateCategory(-1, "Сертификаты", -1, goodsAndCategories.goodsTypes.certificates, "шт", 0, 100, False, 0, 1, False, 1, 0, -1, -1, 0, 0, False, "")
        Dim certificate = NewGood("Сертификат 500", certificates, 500, 0)

        Using card As New frm_waybillCard
            SetPrivate(card, "notFromCatalog", True)
            ' Adding the certificate line raises exactly one box, closed with OK; the summary
            ' above says the line is then hidden with no price.
            Assert.Equal(1, Dialogs.Answer(DialogResult.OK, Sub() Funcs.addFilledRow(card.dg_goodsList, certificate)))
            ' Only tea gets a new retail price, 120 instead of its catalog 100.
            card.dg_goodsList.Rows(Funcs.addFilledRow(card.dg_goodsList, tea)).Cells(card.cGoodPrice.Index).Value = 120D
            ' The price question comes up once and is answered Yes. The check must return True.
            Assert.Equal(1, Dialogs.Answer(DialogResult.Yes, Sub() Assert.True(CBool(CallPrivate(card, "checkPricesForExistsGoods")))))
        End Using

        Assert.Equal(120D, CDec(Scalar("SELECT price FROM goods WHERE id=@id", New SQLiteParameter("@id", tea))))
        ' The hidden certificate line left its good's catalog price of 500 unchanged.
        Assert.Equal(500D, CDec(Scalar("SELECT price FROM goods WHERE id=@id", New SQLiteParameter("@id", certificate))))
    End Sub

    ''' <summary>A new good of the waybill that cannot be written (its cleared extra field) rolls back the
    ''' goods written before it, and their lines count as new again instead of keeping ids of goods that
    ''' are gone.</summary>
    <Fact>
    Public Sub FailedNewGoodOfAWaybillLeavesNoHalfWrittenGoods()
        TestData.UseFreshDatabase()
        Dim cat = NewCategory("Напитки")

        Using card As New frm_waybillCard
            ' Both rows are added without a good id, so both count as new goods. The category Tag
            ' is set by hand as the card would set it.
            Dim kvass = card.dg_goodsList.Rows(Funcs.addFilledRow(card.dg_goodsList, Nothing, Nothing, "", "Напитки", "Квас"))
            kvass.Cells(card.cGoodCategory.Index).Tag = cat
            ' The lemonade row also gets DBNull for its extra field, the value the summary says
            ' cannot be written.
            Dim lemonade = card.dg_goodsList.Rows(Funcs.addFilledRow(card.dg_goodsList, Nothing, Nothing, "", "Напитки", "Лимонад", DBNull.Value))
            lemonade.Cells(card.cGoodCategory.Index).Tag = cat
            ' Writing the new goods shows one error box, closed with OK.
            Assert.Equal(1, Dialogs.Answer(DialogResult.OK, Sub() CallPrivate(card, "addNewGoodsToCatalog")))

            ' Kvass was written before lemonade failed, yet no goods remain, so its insert was
            ' rolled back too.
            Assert.Equal(0L, Scalar("SELECT count(*) FROM goods"))
            ' Kvass's id cell is empty again, so the line counts as new rather than pointing at a
            ' good that no longer exists.
            Assert.Null(kvass.Cells(card.cGoodId.Index).Value)
        End Using
    End Sub

    <Fact>
    Public Sub RemovingAGoodFromASetRecountsTheSetPrice()
        TestData.UseFreshDatabase()
        Dim cat = NewCategory("Напитки")
        Dim tea = NewGood("Чай", cat, 100, 10), milk = NewGood("Молоко", cat, 50, 10)

        Using card As New frm_goodCard
            ' A new good of an ordinary category whose price follows its set ("sell and write off the set's goods").
            card._goodId = -1
            SetPrivate(card, "selectedGoodType", 0)
            card.cmo_setStatus.SelectedIndex = 2
            ' As the add button does: the search puts the goods into the grid, then the totals are counted.
            Funcs.addFilledRow(card.dg_goodsInSet, tea)
            Funcs.addFilledRow(card.dg_goodsInSet, milk)
            ' With tea at 100 and milk at 50 in the grid, the recount gives a set price of 100 +
            ' 50 = 150.
            CallPrivate(card, "reCalcGoodsInSet")
            Assert.Equal(150D.ToString("N2"), card.txt_price.Text)

            card.dg_goodsInSet.ClearSelection()
            card.dg_goodsInSet.Rows(1).Selected = True
            ' Deleting the selected row 1, milk, asks one question answered Yes. The set price is
            ' then recounted to tea's 100 alone.
            Assert.Equal(1, Dialogs.Answer(DialogResult.Yes, Sub() CallPrivate(card, "cmd_deleteFromSet_Click", Nothing, EventArgs.Empty)))

            Assert.Equal(100D.ToString("N2"), card.txt_price.Text)
        End Using
    End Sub

    <Fact>
    Public Sub GoodThatIsPartOfASetKeepsItsSetStatus()
        TestData.UseFreshDatabase()
        Dim cat = NewCategory("Напитки")
        Dim tea = NewGood("Чай", cat, 100, 0)
        Dim gift As Integer
        Using card As New frm_goodCard
            ' A good named Набор is created at price 300; tea becomes one of its parts below.
            gift = card.createNewGood("Набор", "", cat, 300, 0, 0, 0, 0, "", "", "", "", "", 0, 0, "", 2)
        End Using
        ' Tea becomes a part of gift, 3 of them, so it is in use by a set.
        SQL.SQLInsertUpdateWithParams("INSERT INTO good_sets (parent_id, good_id, count, discount, is_deleted) VALUES (@set, @good, 3, 0, 0)",
                                      New SQLiteParameter("@set", gift), New SQLiteParameter("@good", tea))

        Using card As New frm_goodCard
            ' The stored tea, of an ordinary category, is turned into a set: the card refuses with its message.
            card._goodId = tea
            SetPrivate(card, "selectedGoodType", 0)
            ' Choosing index 2 for the stored tea shows one message, closed with OK.
            Assert.Equal(1, Dialogs.Answer(DialogResult.OK, Sub() card.cmo_setStatus.SelectedIndex = 2))
            ' The card puts the set status back to index 0.
            Assert.Equal(0, card.cmo_setStatus.SelectedIndex)
        End Using
    End Sub

End Class
