Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Exchange jobs: the database export on a schedule, the 1C/XML exchange, the home/office delta
''' files, the report mail and the upload to the online service. The mail and the upload go to
''' sinks on this machine that the settings point at.
''' </summary>
<Collection("database")>
Public Class ExchangeTests

    ''' <summary>
    ''' Each call builds a new path under the system temp folder with a 32-hex-digit GUID suffix, so
    ''' no two tests share a folder. The folder is not created here; callers create it or leave that
    ''' to the code under test.
    ''' </summary>
    Private Shared Function tempFolder(name As String) As String
        Return Path.Combine(Path.GetTempPath(), "market-" & name & "-" & Guid.NewGuid().ToString("N"))
    End Function

    ''' <summary>
    ''' Binding to port 0 lets the OS pick an unused loopback port. The listener is stopped at once,
    ''' so the port is only known to be free at return, and a later listener binds it again.
    ''' </summary>
    Private Shared Function freePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    <Fact>
    Public Sub ScheduledDbExportWritesTheTablesToTheFile()
        TestData.UseFreshDatabase()
        NewGood("Чай зеленый", NewCategory("Напитки"), 100, 10)
        Dim folder = tempFolder("export")
        ' The test never creates this folder, so the file read below succeeds only if the export
        ' creates the folder itself.
        CyvaZa.exportImport.dbExportToFile.filePath = folder
        CyvaZa.exportImport.dbExportToFile.fileFormat = exportData.dataSetExportFormats.json
        Using m As New Main
            ' exportDbToFile is reached through CallPrivate on a Main that Using disposes. Its
            ' result is cast to Boolean and must be True.
            Assert.True(CBool(CallPrivate(m, "exportDbToFile")))
        End Using
        Dim json = Newtonsoft.Json.Linq.JObject.Parse(File.ReadAllText(Path.Combine(folder, "TELLAVEL-Market Export.json")))
        Assert.Contains(json("goods"), Function(g) g("name").ToString() = "Чай зеленый")
        ' Every exported Users row must carry the fixed mask in pass rather than the stored
        ' password.
        Assert.All(json("Users"), Sub(u) Assert.Equal("xxxx", u("pass").ToString()))
    End Sub

    <Fact>
    Public Sub CatalogComesInFromXmlAndTheSaleGoesOutAsXml()
        TestData.UseFreshDatabase()
        Dim exchange = tempFolder("xml")
        CyvaZa.remoteControl.syncXMLpath = exchange
        ' Input is looked up under in\<point id>, with the id read from key.tellavel. The catalog
        ' must sit there to be found, and the sales file later appears under out\<same id>.
        Dim inFolder = Path.Combine(exchange, "in", KEY.getTellavelID("key.tellavel"))
        Directory.CreateDirectory(inFolder)
        File.WriteAllText(Path.Combine(inFolder, "catalog.xml"),
            "<goods><good><uid>g-1</uid><name>Кофе</name><barcode>4600000000017</barcode><group_uid>c-1</group_uid>" &
            "<group_name>Напитки</group_name><price>150.50</price><stock>10</stock></good></goods>")

        Assert.True(syncXml.loadCatalog(confirm:=False))
        Dim goodId = CInt(Scalar("SELECT id FROM goods WHERE uid='g-1' AND is_deleted=0"))
        ' The stock element of 10 in the catalog must become the good's stock, read back as a
        ' Decimal.
        Assert.Equal(10D, Stock(goodId))
        ' The row is id, count 2, price 150.5, and Sell must return a value above 0.
        Assert.True(Sell(301, {goodId, 2, 150.5D}) > 0)
        ' An empty first argument and today as both ends of the range make the upload write
        ' today's sales file.
        Assert.True(syncXml.uploadSales("", Now, Now))

        Dim sales As New Xml.XmlDocument
        ' The file name carries today's date as yyyy-MM-dd, so this path only matches when the
        ' upload runs on the same day as the test.
        sales.Load(Path.Combine(exchange, "out", KEY.getTellavelID("key.tellavel"), "sales_" & Now.ToString("yyyy-MM-dd") & ".xml"))
        Assert.Equal("g-1", sales.SelectSingleNode("/document/sales/sale/items/item/good_uid").InnerText)
        ' The count may be written with decimal zeros. For example, 2.000 loses its zeros to give
        ' 2., then the dot to give 2, while a plain 2 stays 2.
        Assert.Equal("2", sales.SelectSingleNode("/document/sales/sale/items/item/count").InnerText.TrimEnd("0"c).TrimEnd("."c))
    End Sub

    <Fact>
    Public Sub DeltaWrittenAtHomeIsAppliedInTheShop()
        Dim exchange = tempFolder("delta")
        ' UseFreshDatabase returns the data folder it set up. It is kept so the shop's Main.db can
        ' be reopened after the home side has written its delta.
        Dim shopData = TestData.UseFreshDatabase()
        Dim shopId = KEY.getTellavelID("key.tellavel")
        ' The category is made in the shop's database, and its id is reused at home so the new
        ' good refers to a group that exists in the shop.
        Dim groupId = NewCategory("Напитки")

        ' At home (another data folder) the shop is the selected point.
        TestData.UseFreshDatabase()
        ' dataPath is the exchange folder both sides share. The home side writes its delta under
        ' Delta_v3\<selected point id>.
        CyvaZa.remoteControl.dataPath = exchange
        Main.selectedPoint.id = shopId
        ' The 7 among the arguments is the quantity that must show up as the shop's stock once the
        ' delta is applied.
        Assert.True(tellavelHome.newGood("Сок", "4600000000024", groupId, 80, 0, 0, 0, 0, "", "", "", "", "", 7, 0, ""))

        ' Back in the shop's folder, as SalePoint reconnects the database.
        Main.mainBaseConnection.Close()
        ' The connection is closed before the path and connection switch, so the home database is
        ' released before the shop's Main.db is opened again.
        Funcs.Paths.AppDataPath = shopData
        Main.mainBaseConnection = SQL.ConnectSQL(Path.Combine(shopData, "Main.db"), True)
        ' dataPath is set again after the switch so checkDeltas reads the folder the home side
        ' wrote into.
        CyvaZa.remoteControl.dataPath = exchange
        Assert.True(tellavelShop.checkDeltas())

        Assert.Equal(7D, Stock(CInt(Scalar("SELECT id FROM goods WHERE name='Сок'"))))
        ' Applied delta files are removed, so the point's Delta_v3 folder must be empty
        ' afterwards.
        Assert.Empty(Directory.GetFiles(Path.Combine(exchange, "Delta_v3", shopId)))
    End Sub

    ''' <summary>A sale stamped exactly at midnight goes into the 1C file of the day that it starts.</summary>
    <Fact>
    Public Sub SaleAtMidnightGoesIntoThe1cFileOfThatDay()
        TestData.UseFreshDatabase()
        Assert.True(Sell(150, {NewGood("Кофе", NewCategory("Напитки"), 150, 10), 1, 150D}) > 0)
        ' Every sale is stamped with today at 00:00:00, the first second of the day, to check that
        ' this boundary falls into today's file.
        Assert.True(SQL.SQLInsertUpdateWithParams("UPDATE sales SET date_time=@d", New Data.SQLite.SQLiteParameter("@d", Now.Date.ToString("yyyy-MM-dd HH:mm:ss"))))
        Dim folder = tempFolder("1c")

        ' Here the target folder is passed directly, and the file is expected in it without an
        ' out\<id> subfolder.
        Assert.True(sync1C.uploadSales(folder))

        Dim sales As New Xml.XmlDocument
        sales.Load(Path.Combine(folder, "sales_" & Now.ToString("yyyy-MM-dd") & ".xml"))
        ' Exactly one sale node shows the midnight sale is neither dropped nor written twice.
        Assert.Equal(1, sales.SelectNodes("/document/sales/sale").Count)
    End Sub

    ''' <summary>A client change written at home that reaches the shop twice is applied once: the copy
    ''' carries the uid that the first one recorded.</summary>
    <Fact>
    Public Sub ClientDeltaThatArrivesTwiceIsAppliedOnce()
        TestData.UseFreshDatabase()
        Dim exchange = tempFolder("delta5")
        CyvaZa.remoteControl.dataPath = exchange
        ' The selected point is this machine's own id, so the same database both writes the delta
        ' and reads it back.
        Main.selectedPoint.id = KEY.getTellavelID("key.tellavel")
        Dim delta As New tellavelHome_json.deltaDocument
        delta.actions.Add(New tellavelHome_json.deltaDocument.action With {
            .type = tellavelHome_json.deltaDocument.actionTypes.clientAddOrEdit,
            .data = New tellavel.db.clientsAndGroups.client With {.name = "Сидоров", .groupId = 1}})
        Assert.True(delta.save())
        Dim folder = Path.Combine(exchange, "Delta_v5", Main.selectedPoint.id)
        ' save must write exactly one file into Delta_v5\<id>. Single fails the test on none or
        ' several.
        Dim written = Directory.GetFiles(folder).Single()
        ' The copy_ prefix puts a second file with the same content, and therefore the same uid,
        ' beside the first.
        File.Copy(written, Path.Combine(folder, "copy_" & Path.GetFileName(written)))

        Assert.True(tellavelHome_json.checkDeltas())

        ' Reading both files must leave a single client row.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM clients WHERE name='Сидоров'")))
    End Sub

    <Fact>
    Public Sub BrokenDeltaFileDoesNotHoldBackTheNextOne()
        Dim exchange = tempFolder("delta")
        Dim shopData = TestData.UseFreshDatabase()
        Dim shopId = KEY.getTellavelID("key.tellavel")
        Dim groupId = NewCategory("Напитки")

        TestData.UseFreshDatabase()
        CyvaZa.remoteControl.dataPath = exchange
        Main.selectedPoint.id = shopId
        ' As in the test above, 7 is the quantity the valid delta brings to the shop.
        Assert.True(tellavelHome.newGood("Сок", "4600000000024", groupId, 80, 0, 0, 0, 0, "", "", "", "", "", 7, 0, ""))
        ' Named to come first; it has the outer element but is cut off inside.
        File.WriteAllText(Path.Combine(exchange, "Delta_v3", shopId, "0000-00-00.gml"), "<delta_document><Actions></delta_document>")

        Main.mainBaseConnection.Close()
        Funcs.Paths.AppDataPath = shopData
        Main.mainBaseConnection = SQL.ConnectSQL(Path.Combine(shopData, "Main.db"), True)
        CyvaZa.remoteControl.dataPath = exchange
        ' The result is left unchecked; the test only needs the valid file after the broken one to
        ' be applied.
        tellavelShop.checkDeltas()

        ' A stock of 7 shows that the file sorted after the broken one was still applied.
        Assert.Equal(7D, Stock(CInt(Scalar("SELECT id FROM goods WHERE name='Сок'"))))
    End Sub

    <Fact>
    Public Sub ReportMailIsQueuedAndSentToTheSmtpServer()
        TestData.UseFreshDatabase()
        Dim port = freePort()
        ' Host and port go into Local Config.xml so the mail is sent to the sink on the port
        ' picked above.
        CyvaZa.setSetup("email", "smtpHost", "127.0.0.1", "Local Config.xml")
        CyvaZa.setSetup("email", "smtpPort", port.ToString, "Local Config.xml")
        CyvaZa.remoteControl.emailAddress = "owner@shop.test"
        Dim received As String = Nothing
        ' The sink runs on its own thread because AcceptTcpClient blocks until the sender
        ' connects. The dialogue comes back through the captured variable.
        Dim sink As New Thread(Sub() received = smtpSink(port))
        sink.Start()

        ' SendReport only queues: it must add one Mail row with send_status 0 for the owner's
        ' address.
        E_mail.SendReport()
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM Mail WHERE send_status=0 AND mail_to='owner@shop.test'")))
        ' Mail_sender sends the queued rows. Afterwards no row may remain at status 0.
        E_mail.Mail_sender()

        ' The 10-second Join returns False if the sink never finishes, so the test fails instead
        ' of hanging.
        Assert.True(sink.Join(10000))
        Assert.Contains("RCPT TO:<owner@shop.test>", received)
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM Mail WHERE send_status=0")))
    End Sub

    ''' <summary>A one-message SMTP server: answers each command, returns the whole dialogue.</summary>
    Private Shared Function smtpSink(port As Integer) As String
        ' It listens on the port freePort found, serves one connection and then stops.
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim log As New Text.StringBuilder
        Using client = listener.AcceptTcpClient(), stream = client.GetStream(),
              reader As New StreamReader(stream), writer As New StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbCrLf}
            ' The 220 greeting goes first, since an SMTP client waits for it before sending its
            ' first command.
            writer.WriteLine("220 sink")
            Dim inData = False
            Do
                Dim line = reader.ReadLine()
                If line Is Nothing Then Exit Do
                log.AppendLine(line)
                If inData Then
                    ' In DATA mode lines are only logged until a lone "." ends the message, which
                    ' is answered with 250.
                    If line = "." Then inData = False : writer.WriteLine("250 queued")
                ElseIf line.StartsWith("DATA") Then
                    inData = True : writer.WriteLine("354 go on")
                ElseIf line.StartsWith("QUIT") Then
                    ' QUIT gets 221 and ends the loop. A client that closes without QUIT ends it
                    ' through the Nothing from ReadLine.
                    writer.WriteLine("221 bye") : Exit Do
                Else
                    ' Every other command, such as EHLO, MAIL FROM or RCPT TO, gets 250, so the
                    ' sender never sees a refusal.
                    writer.WriteLine("250 ok")
                End If
            Loop
        End Using
        listener.Stop()
        Return log.ToString()
    End Function

    ''' <summary>A point's archive that 7z cannot unpack, while the cache holds the main.db of an earlier load.</summary>
    <Fact>
    Public Sub PointArchiveThatFailsToUnpackLeavesTheDatabase()
        ' The expected text matches what loadBrokenPointHere stores under "result": False from
        ' loadPointInfo, then 1 as the count of Сок.
        Assert.Equal("False 1", TestData.InOwnDomain(AddressOf loadBrokenPointHere))
    End Sub

    ''' <summary>In a domain of its own: Paths.z7 lies in Funcs.Paths.AppPath.</summary>
    Private Shared Sub loadBrokenPointHere()
        Dim dataPath = TestData.UseFreshDatabase()
        Dim exchange = tempFolder("point")
        Directory.CreateDirectory(exchange)
        ' The cache copy of Main.db is taken before Сок is added. If that copy replaced the
        ' database, the count would drop to 0.
        Directory.CreateDirectory(Path.Combine(dataPath, "cache", "A1"))
        File.Copy(Path.Combine(dataPath, "Main.db"), Path.Combine(dataPath, "cache", "A1", "main.db"))
        NewGood("Сок", NewCategory("Напитки"), 80, 3)
        File.WriteAllBytes(Path.Combine(exchange, "A1.7z"), {55, 122, 188, 175, 39, 28, 0, 4, 1, 2, 3})
        CyvaZa.remoteControl.dataPath = exchange

        Dim loaded = SalePoint.loadPointInfo("A1")
        ' The outcome is stored as text because it has to cross the domain boundary through
        ' SetData.
        AppDomain.CurrentDomain.SetData("result", loaded & " " & CLng(Scalar("SELECT COUNT(*) FROM goods WHERE name='Сок'")))
    End Sub

    ''' <summary>The copy without password that goes online and to the mobile app, in WAL mode as the start sets it.</summary>
    <Fact>
    Public Sub UnencryptedCopyHoldsTheLastChanges()
        TestData.UseFreshDatabase()
        ' In WAL mode a committed change can still sit in the -wal file, so the copy must include
        ' it to pass.
        SQL.SQLInsertUpdate("PRAGMA journal_mode = WAL;", True)
        NewGood("Сок", NewCategory("Напитки"), 80, 3)
        Dim folder = tempFolder("nc")
        ' The per-minute copy and the online upload's copy start in the same second.
        Dim results(1) As Boolean
        Using m As New Main
            ' Two threads call uploadNonCryptDataBase on the same Main and folder at once. Each
            ' writes to its own slot of results.
            Dim copies = {0, 1}.Select(Function(i) New Thread(Sub() results(i) = CBool(CallPrivate(m, "uploadNonCryptDataBase", folder)))).ToList
            copies.ForEach(Sub(t) t.Start())
            copies.ForEach(Sub(t) t.Join())
        End Using
        ' Both overlapping copies must report success.
        Assert.Equal({True, True}, results)
        Using copy As New Data.SQLite.SQLiteConnection("Data Source=" & Path.Combine(folder, "nc.db"))
            copy.Open()
            ' The copy is opened with no password and must hold the good added just before.
            Assert.Equal(1L, CLng(New Data.SQLite.SQLiteCommand("SELECT COUNT(*) FROM goods WHERE name='Сок'", copy).ExecuteScalar()))
        End Using
    End Sub

    ''' <summary>The daily sales file for the FTP order, here sent to a file: URL.</summary>
    <Fact>
    Public Sub DailyOrderFileWritesAmountsFromAThousandWithoutGroupSeparators()
        TestData.UseFreshDatabase()
        Dim tea = NewGood("Чай", NewCategory("Напитки"), 1500, 10)
        ' 2 x 1500 gives 3000, an amount past a thousand, where culture formatting could put in a
        ' group separator.
        Sell(3000, {tea, 2, 1500})
        Dim folder = tempFolder("ftp")
        Directory.CreateDirectory(folder)
        Dim target = Path.Combine(folder, "ftp_order.txt")
        ' The path setting takes a file: URI, so the order file lands in the local target instead
        ' of on a server.
        CyvaZa.setSetup("qualerioFtpOrder", "path", New Uri(target).AbsoluteUri, "Local Config.xml")

        Call New SalesOrderToFtp().CreateFile()

        ' The line is tab-separated; trailing whitespace is trimmed first so the last field has no
        ' line break.
        Dim fields = File.ReadAllText(target).TrimEnd().Split(ControlChars.Tab)
        ' Fields 4 and 7 must read 3000.00 with a dot and no separator, and field 6 must read
        ' 0.0000.
        Assert.Equal({"3000.00", "0.0000", "3000.00"}, {fields(4), fields(6), fields(7)})
    End Sub

    <Fact>
    Public Sub ArchiveIsUploadedToTheOnlineService()
        Dim dataPath = TestData.UseFreshDatabase()
        Dim port = freePort()
        ' The service URL points at the loopback port where the HttpListener below waits.
        CyvaZa.setSetup("httpPOST", "tellavel_online", "http://127.0.0.1:" & port, "Local Config.xml")
        Dim id = KEY.getTellavelID("key.tellavel")
        Directory.CreateDirectory(Path.Combine(dataPath, "tellavel.online"))
        ' The archive is placed as <point id>.7z under tellavel.online in the data folder, and its
        ' name is checked in the request.
        File.WriteAllBytes(Path.Combine(dataPath, "tellavel.online", id & ".7z"), {55, 122, 1, 2, 3})
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim body As String = Nothing, url As String = Nothing
        ' It handles exactly one request: it keeps the path and body, then replies OK.
        Dim sink As New Thread(Sub()
                                   Dim ctx = listener.GetContext()
                                   url = ctx.Request.Url.AbsolutePath
                                   ' The body is read as UTF-8 text so both the form header and
                                   ' the file's bytes can be searched as strings.
                                   body = New StreamReader(ctx.Request.InputStream, Text.Encoding.UTF8).ReadToEnd()
                                   Dim ok = Text.Encoding.UTF8.GetBytes("OK")
                                   ctx.Response.OutputStream.Write(ok, 0, ok.Length)
                                   ctx.Response.Close()
                               End Sub)
        sink.Start()

        Assert.True(Funcs.uploadToTellavelOnline())
        Assert.True(sink.Join(10000))
        listener.Stop()
        Assert.Equal("/handler.php", url)
        ' The multipart part must name the file after the point id.
        Assert.Contains("filename=""" & id & ".7z""", body)
        Assert.Contains("7z" & ChrW(1) & ChrW(2) & ChrW(3), body)
    End Sub

    <Fact>
    Public Sub ClientsFromXmlWithTheSameDiscountAndPriceShareOneNewGroup()
        TestData.UseFreshDatabase()
        ' The temp name gets .xml and is used as a file, not as a folder.
        Dim file = tempFolder("clients") & ".xml"
        IO.File.WriteAllText(file, "<clients><client><uid>u-1</uid><name>Петров</name><discount>5</discount><price_id>2</price_id></client>" &
                                   "<client><uid>u-2</uid><name>Сидоров</name><discount>5</discount><price_id>2</price_id></client></clients>")

        Assert.True(syncXml.loadClients(file, False))
        ' Two clients with discount 5 and price_id 2 must produce exactly one group with discount
        ' 5 and priceColumn 2.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM clients_groups WHERE discount=5 AND priceColumn=2")))
        ' Both clients, and no others, must point at that group.
        Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM clients c, clients_groups g WHERE c.group_id=g.id AND g.discount=5 AND c.is_deleted=0")))
    End Sub

    <Fact>
    Public Sub CatalogGroupWithoutTheExciseFieldLoadsBesideOneWithIt()
        TestData.UseFreshDatabase()
        Dim file = tempFolder("catalog") & ".xml"
        IO.File.WriteAllText(file,
            "<goods><good><uid>g-1</uid><name>Кофе</name><barcode>4600000000017</barcode><group_uid>c-1</group_uid><group_name>Напитки</group_name>" &
            "<price>150</price><stock>10</stock></good><good><uid>g-2</uid><name>Водка</name><barcode>4600000000024</barcode><group_uid>c-2</group_uid>" &
            "<group_name>Алкоголь</group_name><price>400</price><stock>5</stock><is_ukr_excise>1</is_ukr_excise></good></goods>")

        ' A failed load shows its error box; it is answered No (send no report).
        Dim loaded As Boolean
        ' Dialogs.Answer runs the load and answers any box that opens with No, so a failure cannot
        ' block the test.
        Dialogs.Answer(System.Windows.Forms.DialogResult.No, Sub() loaded = syncXml.loadCatalog(file, False))
        Assert.True(loaded)
        Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM goods WHERE uid IN ('g-1', 'g-2') AND is_deleted=0")))
        ' The excise flag of 1 from the second good must land on its category c-2.
        Assert.Equal(1L, CLng(Scalar("SELECT is_ukr_excise FROM goodsCategories WHERE uid='c-2'")))
    End Sub

End Class
