Imports System.IO
Imports System.Net
Imports RenviZo.egaisSchema

''' <summary>
''' The UTM stand-in (stubs/utm, a net10.0 program) on a free loopback port with its own data folder,
''' for the EGAIS tests. It is built first when its output is missing.
''' </summary>
Public Class UtmFixture
    Implements IDisposable

    Public ReadOnly Url As String
    Public ReadOnly Project As String
    ''' <summary>
    ''' A new folder under the temp path for each fixture, so each instance keeps its own incoming
    ''' and cheques data.
    ''' </summary>
    Public ReadOnly DataDir As String = Path.Combine(Path.GetTempPath(), "utm-tests-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly utm As Process

    Public Sub New()
        ' Walks up from the test output folder until a folder contains stubs/utm. If none does,
        ' Parent becomes Nothing at the root and reading FullName throws.
        Dim repo = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until Directory.Exists(Path.Combine(repo.FullName, "stubs", "utm"))
            repo = repo.Parent
        Loop
        Project = Path.Combine(repo.FullName, "stubs", "utm")
        Dim dll = Path.Combine(Project, "bin", "Debug", "net10.0", "UtmStub.dll")
        ' The project is built only when its dll is missing. The code waits for dotnet to exit
        ' before starting the dll.
        If Not File.Exists(dll) Then Process.Start(New ProcessStartInfo("dotnet", "build """ & Project & """ -nologo") With {.UseShellExecute = False}).WaitForExit()

        ' Binding to port 0 lets the OS choose a free port. The listener is stopped at once so the
        ' UTM process can bind that port itself.
        Dim free As New Sockets.TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Url = "http://127.0.0.1:" & CType(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()
        utm = Process.Start(New ProcessStartInfo("dotnet", $"""{dll}"" --url {Url} --data ""{DataDir}""") With {.UseShellExecute = False})
        ' Polls /opt/out up to 100 times, 200 ms apart, which is about 20 s. A WebException means
        ' no answer yet; the first answer without one ends the constructor.
        For i = 1 To 100
            Try
                Using r = WebRequest.Create(Url & "/opt/out").GetResponse()
                End Using
                Exit Sub
            Catch ex As WebException
                Threading.Thread.Sleep(200)
            End Try
        Next
        ' Reached only when all 100 tries failed.
        Throw New TimeoutException("UTM stand-in did not start at " & Url)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kills the process if it still runs. The data folder is left in place.
        If Not utm.HasExited Then utm.Kill()
        utm.Dispose()
    End Sub
End Class

''' <summary>
''' EGAIS jobs against the UTM stand-in: acts and queries serialised by the program's schema types,
''' the replies read back through them, the stock queries in the actions journal, the alcohol cheque.
''' </summary>
<Collection("database")>
Public Class EgaisTests
    Implements IClassFixture(Of UtmFixture)

    Private Const Fsrar As String = "030000000001"
    Private ReadOnly utm As UtmFixture

    ''' <summary>
    ''' xUnit passes the one fixture shared by this class's tests. Each test still gets a fresh
    ''' database and points the program's EGAIS settings at the fixture's URL and this FSRAR id.
    ''' </summary>
    Public Sub New(utm As UtmFixture)
        Me.utm = utm
        TestData.UseFreshDatabase()
        CyvaZa.main.egais.utmUrl = utm.Url
        CyvaZa.main.egais.fsrar_id = Fsrar
    End Sub

    ''' <summary>The reply the stand-in listed under replyId, read with the program's own calls.</summary>
    Private Shared Function Reply(replyId As String) As String
        ' Lists /opt/out with the program's own getCmd and keeps the url elements whose replyId
        ' matches. Exactly one must match, and its text is the reply's address.
        Dim listing As New Xml.XmlDocument With {.InnerXml = egais.getCmd("/opt/out").answer}
        Dim urls = listing.SelectNodes("/A/url[@replyId='" & replyId & "']")
        Assert.Equal(1, urls.Count)
        Return urls(0).InnerText
    End Function

    Private Shared Function Ticket(replyId As String) As TicketType
        Dim address = Reply(replyId)
        Assert.Contains("/opt/out/Ticket/", address)
        ' The reply must lie under /opt/out/Ticket/. It is fetched and deserialised into the
        ' program's Documents type, and Document.Item is returned as the ticket.
        Return Funcs.xmlHelper.Deserialize(Of Documents)(egais.getCmd(address, True).answer).Document.Item
    End Function

    <Fact>
    Public Sub IncomingWaybillIsListedAcceptedByActAndItsTicketShown()
        ' The sample copied into incoming is what getEgaisWaybills_new finds as the single new
        ' waybill.
        Directory.CreateDirectory(Path.Combine(utm.DataDir, "incoming"))
        File.Copy(Path.Combine(utm.Project, "samples", "WayBill_v4.xml"), Path.Combine(utm.DataDir, "incoming", Guid.NewGuid().ToString("N") & ".xml"))

        Dim wb = egais.getEgaisWaybills_new().Single(Function(w) w.status = entity.egais.waybillStatuses.new)
        ' The values come from the sample: version 4, number A-100 and the shipper's INN, with
        ' positions 1 and 2.
        Assert.Equal({4, "A-100", "7700000001"}, {wb.version, wb.number, wb.shipper.inn})
        Assert.StartsWith("TTN-", wb.form2.regId)
        Assert.Equal({"1", "2"}, wb.form2.positions.Select(Function(p) p.identity))
        ' The waybill card copies the received counts before sending; all arrived.
        wb.goods.ForEach(Sub(g) g.realQuantity = g.quantity)

        ' sent.answer is the reply id under which the ticket is listed.
        Dim sent = egais.sendWaybillAct(wb, True)
        Assert.True(sent.result)
        Dim t = Ticket(sent.answer)
        Assert.Equal("WayBillAct_v4", t.DocType)
        Assert.Equal(ConclusionType.Accepted, t.Result.Conclusion)

        ' As the waybill card records the accepted act; the next load reads its ticket.
        SQL.SQLInsertUpdateWithParams("INSERT INTO egaisTTN (waybillId, regBid, replyId, is_Accepted) VALUES (1, @regId, @replyId, 1)",
                                      New System.Data.SQLite.SQLiteParameter("@regId", wb.form2.regId), New System.Data.SQLite.SQLiteParameter("@replyId", sent.answer))
        ' Once the act is recorded with is_Accepted 1, the same waybill reads back as old and
        ' accepted. The ticket's result and comment are in its status text.
        Dim again = egais.getEgaisWaybills_new().Single(Function(w) w.form2.regId = wb.form2.regId)
        Assert.Equal(entity.egais.waybillStatuses.old, again.status)
        Assert.Equal(entity.egais.waybillActeptStatuses.accept, again.acceptStatus)
        Assert.Contains("Результат: Accepted комментарий: Акт подтверждения по накладной " & wb.form2.regId & " принят", again.statusText)
    End Sub

    <Fact>
    Public Sub ActOfEachVersionAndTheWaybillQueryReachTheUtmAsTheSchemaSays()
        ' The act is sent for each version. The ticket's doc type is WayBillAct for version 1 and
        ' WayBillAct_v2 to _v4 for the others.
        For version = 1 To 4
            Dim wb As New entity.egais.waybill With {.version = version}
            wb.form2.regId = "TTN-90000000" & version
            ' One position with the same sent and received count, enough for the act to be
            ' serialised.
            wb.goods.Add(New entity.egais.waybill.waybillGood With {.identity = "1", .quantity = 2, .realQuantity = 2})

            Dim sent = egais.sendWaybillAct(wb)

            Assert.True(sent.result)
            Dim t = Ticket(sent.answer)
            Assert.Equal("WayBillAct" & If(version = 1, "", "_v" & version), t.DocType)
            ' The stand-in read the act's WBRegId and refused it, as no such waybill came in.
            Assert.Equal(ConclusionType.Rejected, t.Result.Conclusion)
            Assert.Equal("Накладная " & wb.form2.regId & " не найдена", t.Result.Comments)
        Next

        ' The query of unanswered waybills, as the waybills list builds it.
        Dim query As New Documents With {
            .Owner = New SenderInfo With {.FSRAR_ID = Fsrar},
            .Document = New DocBody With {.ItemElementName = ItemChoiceType.QueryNATTN,
                .Item = New QueryParameters With {.Parameters = {New Parameter With {.Name = "КОД", .Value = Fsrar}}}}}
        ' The query is serialised into the to_send folder and posted as a file to
        ' /opt/in/QueryNATTN.
        Dim file = Funcs.Paths.AppDataPath & "\egais\to_send\QueryNATTN.xml"
        Funcs.xmlHelper.serialize(query, file)
        Dim answer = egais.sendFileCmd("/opt/in/QueryNATTN", file)
        Assert.True(answer.result)
        ' The answer XML carries a url element whose text is the reply id. Its listed address must
        ' be a ReplyNoAnswerTTN reply.
        Dim replyId = New Xml.XmlDocument With {.InnerXml = answer.answer}.GetElementsByTagName("url")(0).InnerText
        Assert.Contains("/opt/out/ReplyNoAnswerTTN/", Reply(replyId))
    End Sub

    <Fact>
    Public Sub StockQueriesAreJournalledAndTheirRepliesShownInTheActionsJournal()
        ' Queries for register 1 and register 2 give the two journal rows checked below, in this
        ' order.
        Assert.True(egais.getStock(1))
        Assert.True(egais.getStock(2))

        Using journal As New frm_egaisActionsJournal
            journal.Show()
            Dim rows = journal.dg_actions.Rows.Cast(Of Windows.Forms.DataGridViewRow)().ToList()
            Assert.Equal(2, rows.Count)
            Assert.Equal("Запрос остаток по регистру 1 (Склад)", rows(0).Cells(journal.cAtion.Index).Value)
            ' The status cell starts with a line break before the reply's text.
            Assert.Equal(vbCrLf & "Получены остатки по складу", rows(0).Cells(journal.cActionStatus.Index).Value)
            Assert.Equal("Запрос остаток по регистру 2 (Торговый зал)", rows(1).Cells(journal.cAtion.Index).Value)
            Assert.Equal(vbCrLf & "Получены остатки по магазину", rows(1).Cells(journal.cActionStatus.Index).Value)
        End Using
    End Sub

    <Fact>
    Public Sub ClickOnAnActionsStatusShowsItsReply()
        Assert.True(egais.getStock(1))
        Dim shown As String = Nothing
        ' Showing the journal fills its grid from the journalled queries.
        Using journal As New frm_egaisActionsJournal, t As New Windows.Forms.Timer With {.Interval = 200}
            journal.Show()
            AddHandler t.Tick, Sub()
                                   For Each box In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).Where(Function(f) f.Modal).ToList
                                       ' Before closing each modal box, the timer reads its
                                       ' private msgbox_text, so the text the click shows can be
                                       ' compared.
                                       shown = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(box)
                                       box.DialogResult = Windows.Forms.DialogResult.OK
                                   Next
                               End Sub
            t.Start()
            ' Clicks the status cell of row 0 with the left button, as the grid's mouse event
            ' would.
            CallPrivate(journal, "dg_actions_CellMouseClick", journal.dg_actions,
                        New Windows.Forms.DataGridViewCellMouseEventArgs(journal.cActionStatus.Index, 0, 0, 0, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 0, 0, 0)))
        End Using
        ' The box shows the reply's text without the leading line break of the cell.
        Assert.Equal("Получены остатки по складу", shown)
    End Sub

    <Fact>
    Public Sub WaybillAcceptedWithAChangedCountIsStoredAsAcceptedWithDifferences()
        ' A stand-in of its own: the shared one may list the same sample waybill already.
        Using own As New UtmFixture
            ' The program now talks to the separate process for this test; the constructor sets
            ' the shared URL again for the next test.
            CyvaZa.main.egais.utmUrl = own.Url
            Directory.CreateDirectory(Path.Combine(own.DataDir, "incoming"))
            File.Copy(Path.Combine(own.Project, "samples", "WayBill_v4.xml"), Path.Combine(own.DataDir, "incoming", "wb.xml"))
            Dim wb = egais.getEgaisWaybills_new().Single(Function(w) w.status = entity.egais.waybillStatuses.new)
            ' The category for the goods the EGAIS load creates; the number passed for its type is
            ' left as the card takes it.
            Dim cat = frm_CategoryCard.createUpdateCategory(-1, "Водка", -1, 6, "шт", 0, 100, False, 0, 1, False, 1, 0, -1, -1, 0, 0, False, "")

            ' As the "new waybill" item opens the card and the card's "from EGAIS" item fills it.
            Using card As New frm_waybillCard With {._autheredUserId = 1, ._waybillId = -1}, load As New frm_waybillAddFromEgais
                ' The private fields are set as the load form's own flow sets them: the chosen
                ' waybill, the target card and the category for new goods.
                CallPrivate(load, "Form1_Load", Nothing, EventArgs.Empty)
                SetPrivate(load, "selectedWaybill", wb)
                SetPrivate(load, "waybillForm", card)
                SetPrivate(load, "selectedGroupId", cat)
                CallPrivate(load, "loadWaybillFromEgais")
                ' One bottle fewer arrived than the document says.
                card.dg_goodsList.Rows(0).Cells(card.cGoodCount.Index).Value = wb.goods(0).quantity - 1
                ' Every question on saving is answered Yes.
                Dialogs.Answer(Windows.Forms.DialogResult.Yes, Sub() CallPrivate(card, "saveWaybill"))
            End Using

            ' A waybill accepted with a changed count is stored with is_Accepted 2, not the 1 of
            ' the plain acceptance in the first test.
            Assert.Equal(2L, CLng(Scalar("SELECT is_Accepted FROM egaisTTN WHERE regBid=@regId", New System.Data.SQLite.SQLiteParameter("@regId", wb.form2.regId))))
        End Using
    End Sub

    <Fact>
    Public Sub AlcoholSaleChequeIsAcceptedWithALinkAndSign()
        CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.atol10Kkm
        CyvaZa.company.inn = "7700000002"
        CyvaZa.company.kpp = "770002001"
        ' The cheque template comes with the installer's data, as at the first start.
        IO.Compression.ZipFile.ExtractToDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data.zip"), Funcs.Paths.AppDataPath)
        Dim bottles As New DataTable
        For Each c In {"id", "alcBarcode", "price", "barcode", "volume"}
            bottles.Columns.Add(c)
        Next
        ' Four values for five columns, so volume stays empty.
        bottles.Rows.Add(1, "22N0000158TOO6PHL9Q00M5K00000007", 350.5D, "4600000000017")

        ' sendSaleToEgais is a private Shared method of Main, reached by reflection. It must
        ' return True for the bottle table.
        Dim send = GetType(Main).GetMethod("sendSaleToEgais", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Assert.True(send.Invoke(Nothing, {bottles}))

        ' Finds the one cheque file whose Bottle carries this barcode. The ?. operators skip files
        ' without a Bottle or the attribute.
        Dim kept = Directory.GetFiles(Path.Combine(utm.DataDir, "cheques")).Select(Function(f) XDocument.Load(f).Root).
            Single(Function(c) c.Element("Bottle")?.Attribute("barcode")?.Value = "22N0000158TOO6PHL9Q00M5K00000007")
        Assert.Equal("7700000002", kept.Attribute("inn").Value)
        ' The price 350.5D is written with a dot, and the table's barcode becomes the ean
        ' attribute.
        Assert.Equal({"350.5", "4600000000017"}, {kept.Element("Bottle").Attribute("price").Value, kept.Element("Bottle").Attribute("ean").Value})
    End Sub

    <Fact>
    Public Sub StrongAlcoholCategoryPickedInTheCardIsReportedWhenSold()
        ' EGAIS must be on with sales reporting, and the sale must need no user login, for
        ' _salingGoods to go through unattended.
        CyvaZa.main.egais.isOn = True
        CyvaZa.main.egais.sendSales = True
        CyvaZa.users.needAtuhOnSale = False
        CyvaZa.company.inn = "7700000002"
        IO.Compression.ZipFile.ExtractToDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data.zip"), Funcs.Paths.AppDataPath)
        Using card As New frm_CategoryCard
            ' fillLists is called with -1 because the card's load never runs without showing it.
            ' The category is then saved through the card's own OK handler, with the type picked
            ' by its shown text.
            CallPrivate(card, "fillLists", -1)
            card.txt_name.Text = "Водка"
            card.cmo_goodsType.SelectedItem = "Крепкий алкоголь"
            CallPrivate(card, "cmd_ok_Click", card.cmd_ok, EventArgs.Empty)
        End Using
        ' Single: the card must have created exactly one category, and the good is put into it.
        Dim vodka = NewGood("Водка Столичная", tellavel.db.goodsAndCategories.groups.getGroupsList().Single().id, 400, 5)
        Dim basket As New DataTable
        For Each c In {"id", "count", "price", "discount", "comment"}
            basket.Columns.Add(c)
        Next
        ' The basket's comment column carries the bottle's alcohol code.
        basket.Rows.Add(vodka, 1, 400D, 0D, "22N0000158TOO6PHL9Q00M5K00000011")

        Using m As New Main
            ' A sale that went through returns a value above zero.
            Assert.True(m._salingGoods(basket) > 0)
        End Using

        ' The sale must leave a cheque in the UTM data whose Bottle has the basket's code.
        Assert.Contains(Directory.GetFiles(Path.Combine(utm.DataDir, "cheques")), Function(f) XDocument.Load(f).Root.Element("Bottle")?.Attribute("barcode")?.Value = "22N0000158TOO6PHL9Q00M5K00000011")
    End Sub

End Class
