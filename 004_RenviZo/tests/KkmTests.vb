Imports System.IO
Imports RenviZo.tellavel.devices.kkm

''' <summary>
''' The fiscal register jobs with the ATOL 10 stand-in chosen in the settings: the stand-in writes
''' every document to kkm-atol10.journal.txt and keeps its shift and cash in kkm-atol10.state.xml.
''' </summary>
<Collection("database")>
Public Class KkmTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own folder and an empty
    ''' journal.
    ''' </summary>
    Private ReadOnly devicesDir As String = Path.Combine(Path.GetTempPath(), "kkm-tests-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        TestData.UseFreshDatabase()
        ' The ATOL 10 register reads this variable and writes its journal and state file into that
        ' folder.
        Environment.SetEnvironmentVariable("DEVICES_JOURNAL_DIR", devicesDir)
        ' Every test starts with the ATOL 10 type; the MG-T test switches it afterwards.
        CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.atol10Kkm
    End Sub

    Private ReadOnly Property Journal As String
        Get
            ' Carriage returns are dropped so the expected text can use vbLf alone.
            Return File.ReadAllText(Path.Combine(devicesDir, "kkm-atol10.journal.txt")).Replace(vbCr, "")
        End Get
    End Property

    ''' <summary>Goods rows as the sale passes them: id, quantity, price, discount %, comment.</summary>
    Friend Shared Function Goods(ParamArray rows As Object()()) As DataTable
        ' Columns are added without a type, so they hold strings and values are converted as rows
        ' are added.
        Dim t As New DataTable
        For Each c In {"id", "count", "price", "discount", "comment"}
            t.Columns.Add(c)
        Next
        For Each r In rows
            ' Each row array must give its values in column order: id, count, price, discount,
            ' comment.
            t.Rows.Add(r)
        Next
        Return t
    End Function

    Friend Shared Function AddGood(name As String, price As Decimal) As Integer
        Return NewGood(name, NewCategory("Товары"), price, 0)
    End Function

    Private Sub Sell(goodsT As DataTable, cash As Decimal, Optional chequeDiscount As Decimal = 0)
        ' Cash goes into the second slot of the payment array and the rest stay 0. The MG-T test
        ' below puts bonuses in the fifth.
        Assert.True(New printDocs().printShopCheck(goodsT, 7, {0D, cash, 0D, 0D, 0D, 0D}, 0, chequeDiscount))
    End Sub

    <Fact>
    Public Sub SaleOpensShiftAndPrintsLinesWithDiscountsTotalAndChange()
        Dim tea = AddGood("Чай", 100), cup = AddGood("Кружка", 20)

        ' 2 x 100 with 10 % off the line, 1 x 20, 10 off the cheque: the cheque discount is spread
        ' over the unit prices (90 -> 85.50, 20 -> 19.00), 190 in total, 200 paid in cash.
        Sell(Goods({tea, 2, 100, 10, ""}, {cup, 1, 20, 0, ""}), 200, 10)

        Dim j = Journal
        Dim shift = j.IndexOf("ОТКРЫТИЕ СМЕНЫ"), cheque = j.IndexOf("КАССОВЫЙ ЧЕК. ПРИХОД")
        ' The shift must open before the cheque text starts.
        Assert.True(shift >= 0 AndAlso cheque > shift, j)
        Dim receipt = j.Substring(cheque)
        Assert.Contains("1. Чай" & vbLf & "   2 x 85.50 = 171.00", receipt)
        Assert.Contains("2. Кружка" & vbLf & "   1 x 19.00 = 19.00", receipt)
        Assert.Contains("ИТОГ: 190.00", receipt)
        Assert.Contains("НАЛИЧНЫМИ: 200.00", receipt)
        Assert.Contains("СДАЧА: 10.00", receipt)
        Assert.DoesNotContain("ЧЕК АННУЛИРОВАН", j)
        ' The register's cash grows by the 190 total, not the 200 handed over, since 10 goes back
        ' as change.
        Assert.Equal(190D, kkmPrinters.getSummInKKM())
    End Sub

    <Fact>
    Public Sub ShiftOlderThan24HoursRefusesChequesUntilZReportClosesIt()
        ' Here a connection and a shift are opened directly, outside any sale.
        Using kkm As New baseKkm(baseKkm.kkmTypes.notSet)
            Assert.Equal(actionResult.results.done, kkm.connect().result)
            Assert.Equal(actionResult.results.done, kkm.openSession("Кассир").result)
        End Using
        Dim stateFile = Path.Combine(devicesDir, "kkm-atol10.state.xml")
        Dim state = XDocument.Load(stateFile)
        ' Moving the opening 25 hours back puts the shift past the 24-hour limit.
        state.Root.Element("ShiftOpenedAt").Value = Xml.XmlConvert.ToString(Now.AddHours(-25), Xml.XmlDateTimeSerializationMode.Local)
        state.Save(stateFile)
        File.SetLastWriteTimeUtc(stateFile, DateTime.UtcNow.AddMinutes(-1))

        Using kkm As New baseKkm(baseKkm.kkmTypes.notSet)
            kkm.connect()
            Assert.True(kkm.isSessionOpen)
            Assert.True(kkm.isSessionMore24hours)
            ' In the overdue shift, opening a cheque returns unknown and leaves no cheque open.
            Assert.Equal(actionResult.results.unknown, kkm.openCheque(New chequeData).result)
            Assert.False(kkm.isCheckOpen)
        End Using

        ' The Z-report closes shift 1, after which the shift counts as neither open nor overdue.
        kkmPrinters.getZreport()

        Assert.Contains("Z-ОТЧЕТ, ЗАКРЫТИЕ СМЕНЫ №1", Journal)
        Using kkm As New baseKkm(baseKkm.kkmTypes.notSet)
            kkm.connect()
            Assert.False(kkm.isSessionOpen)
            Assert.False(kkm.isSessionMore24hours)
        End Using
    End Sub

    <Fact>
    Public Sub ChequeLeftOpenIsCancelledBeforeTheNextSale()
        Dim tea = AddGood("Чай", 100)
        Using kkm As New baseKkm(baseKkm.kkmTypes.notSet)
            kkm.connect()
            Assert.Equal(actionResult.results.done, kkm.openCheque(New chequeData).result)
            ' The connection is disposed with one line registered and the cheque never closed.
            kkm.registerGood(New chequeGood With {.name = "Брошенная позиция", .price = 5, .quantity = 1}, chequeTypes.saleCheque)
        End Using

        Sell(Goods({tea, 1, 100, 0, ""}), 100)

        Dim j = Journal
        Dim cancelled = j.IndexOf("ЧЕК АННУЛИРОВАН"), sold = j.IndexOf("КАССОВЫЙ ЧЕК. ПРИХОД")
        Assert.True(cancelled >= 0 AndAlso sold > cancelled, j)
        ' The abandoned line must appear only in the cancelled part, between the cancel mark and
        ' the sale.
        Assert.Contains("Брошенная позиция", j.Substring(cancelled, sold - cancelled))
        Assert.DoesNotContain("Брошенная позиция", j.Substring(sold))
        ' The cash holds just the 100 sale; the cancelled 5 never counts.
        Assert.Equal(100D, kkmPrinters.getSummInKKM())
    End Sub

    <Fact>
    Public Sub CashInputAndOutAndReturnMoveTheRegistersCash()
        Dim tea = AddGood("Чай", 100)

        ' 500 paid in, then 120 paid out, leaves 380.
        Assert.True(frm_moneyInput.inputMoneyInKKM(500))
        Assert.Equal(500D, kkmPrinters.getSummInKKM())
        Assert.True(kkmPrinters.outMoneyFromKKM(120))
        Assert.Equal(380D, kkmPrinters.getSummInKKM())
        ' The register refuses to pay out more than it holds.
        Assert.False(kkmPrinters.outMoneyFromKKM(1000))

        ' Returning 2 x 100 in cash takes 380 down to 180.
        Call New printDocs().returnGoodsOnKKM(Goods({tea, 2, 100, 0, ""}), {0D, 200D, 0D, 0D, 0D, 0D}, 0)

        Dim j = Journal
        Assert.Contains("ВНЕСЕНИЕ", j)
        Assert.Contains("ВЫПЛАТА", j)
        Dim ret = j.Substring(j.IndexOf("КАССОВЫЙ ЧЕК. ВОЗВРАТ ПРИХОДА"))
        Assert.Contains("   2 x 100.00 = 200.00", ret)
        Assert.Equal(180D, kkmPrinters.getSummInKKM())
    End Sub

    ''' <summary>On the MG-T808 stand-in, with the separate discount slip on: the sale's goods table has no
    ''' modification column, and bonuses pay part of it.</summary>
    <Fact>
    Public Sub MgtSaleWithBonusesPrintsTheChequeAndTheFullSumOnTheDiscountSlip()
        CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.mgtKKM
        ' The discount-slip setting is written to Devices.xml for the MG-T register.
        CyvaZa.setSetup("ReceiptPrinter", "mgtCheckWithDiscount", "True", "Devices.xml")
        Dim tea = AddGood("Чай", 100)

        ' 1 x 100 with 10 % off the line is 90: 20 in bonuses and 70 in cash.
        Answer(Windows.Forms.DialogResult.Cancel,
               Sub() Assert.True(New printDocs().printShopCheck(Goods({tea, 1, 100, 10, ""}), 7, {0D, 70D, 0D, 0D, 20D, 0D}, 0)))

        Dim j = File.ReadAllText(Path.Combine(devicesDir, "kkm-mgt.journal.txt")).Replace(vbCr, "")
        Assert.Contains("КАССОВЫЙ ЧЕК. ПРИХОД", j)
        ' With 10% off 100, the slip shows 100 before the discount and the 10 discount, both in
        ' the current culture's N2 format.
        Assert.Contains("Разом без ЗНИЖКИ: " & 100D.ToString("N2"), j)
        Assert.Contains("Разом ЗНИЖКА: " & 10D.ToString("N2"), j)
    End Sub

    ''' <summary>Sells one tea for 100 to a customer with an e-mail; each electronic-receipt window that
    ''' opens modal during the sale is handed to answer.</summary>
    Private Sub SellToACustomerWithAnEmail(fromClient As Boolean, answer As Action(Of frm_sendChequeToClient))
        Dim tea = AddGood("Чай", 100)
        Dim buyer As New tellavel.db.clientsAndGroups.client With {.name = "Петров", .email = "petrov@shop.example", .groupId = 1}
        Assert.True(buyer.save())
        ' The Forms timer ticks on the UI thread every 200 ms. Because a modal window keeps
        ' pumping messages, forms opened during printShopCheck are still reached.
        Using t As New Windows.Forms.Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   ' ToList copies OpenForms first, since answering may close a
                                   ' form and change the collection.
                                   For Each form In Windows.Forms.Application.OpenForms.OfType(Of frm_sendChequeToClient).ToList
                                       answer(form)
                                   Next
                               End Sub
            t.Start()
            Assert.True(New printDocs With {.clientId = buyer.id, .fromClient = fromClient}.printShopCheck(Goods({tea, 1, 100, 0, ""}), 7, {0D, 100D, 0D, 0D, 0D, 0D}, 0))
        End Using
    End Sub

    <Fact>
    Public Sub SaleToACustomerWithAnEmailSendsTheReceiptToThatAddress()
        Dim offered As String = Nothing
        ' The send form is confirmed with the address it offers.
        SellToACustomerWithAnEmail(False, Sub(form)
                                              ' The address is read before Send so the test can
                                              ' check which address the form offered.
                                              offered = form.txt_addressToSend.Text
                                              form.cmd_send.PerformClick()
                                          End Sub)

        Assert.Equal("petrov@shop.example", offered)
        ' Tag 1008 with the buyer's address must follow the receipt header.
        Assert.Contains("Адрес покупателя (1008): petrov@shop.example", Journal.Substring(Journal.IndexOf("КАССОВЫЙ ЧЕК. ПРИХОД")))
    End Sub

    ''' <summary>The server prints a LAN client's sale (fromClient) with no receipt window: nobody at
    ''' the server would answer it.</summary>
    <Fact>
    Public Sub ChequePrintedForALanClientOffersNoElectronicReceipt()
        Dim opened As Boolean = False
        SellToACustomerWithAnEmail(True, Sub(form)
                                             ' If a window ever opened, the flag records it and
                                             ' closing the form lets the sale go on.
                                             opened = True
                                             form.Close()
                                         End Sub)

        Assert.False(opened)
        ' No tag 1008 may appear anywhere in the journal.
        Assert.DoesNotContain("(1008)", Journal)
    End Sub

End Class
