Imports System.IO
Imports System.IO.Compression

''' <summary>
''' A sale printed on a Windows printer goes through the FastReport receipt template; the FastReport
''' stand-in writes what it rendered to $FASTREPORT_STUB_OUT.
''' </summary>
<Collection("database")>
Public Class ReportTemplateTests

    <Fact>
    Public Sub ReceiptTemplateRendersTheRowsAndSumsTheSaleRegisters()
        TestData.UseFreshDatabase()
        ' A new output folder for each test lets GetFiles(...).Single() find only this run's
        ' render.
        Dim outDir = Path.Combine(Path.GetTempPath(), "fr-tests-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("FASTREPORT_STUB_OUT", outDir)
        CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.receipt
        ' The template folder as the program resolves it, filled from the installer's data.
        Dim folder = CyvaZa.FRpaths.cashMemo.Replace("\", "/")
        Directory.CreateDirectory(folder)
        Using zip = ZipFile.OpenRead(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data.zip"))
            zip.GetEntry("TemplatesFR/cash-memo/shop-receipt.frx").ExtractToFile(folder & "shop-receipt.frx", True)
        End Using
        Dim tea = KkmTests.AddGood("Чай", 100), cup = KkmTests.AddGood("Кружка", 20)

        ' Worked: tea at 2 × 100 less 10 a unit is 180 and the cup is 20, so 200 of goods less the
        ' 10 cheque discount is 190, paid as 150 in cash and 40 by card; 42 is the receipt number.
        Assert.True(New printDocs().printShopCheck(KkmTests.Goods({tea, 2, 100, 10, ""}, {cup, 1, 20, 0, ""}), 42, {0D, 150D, 40D, 0D, 0D, 0D}, 0, 10))

        ' Carriage returns are dropped so that the \n in the pattern below matches line ends from
        ' either platform.
        Dim text = File.ReadAllText(Directory.GetFiles(outDir, "*-shop-receipt.txt").Single()).Replace(vbCr, "")
        Dim n = Function(v As Decimal) v.ToString("N2")
        Assert.Contains("Товарный чек № 42", text)
        ' Matching from the first row name leaves the receipt header out of the pattern.
        Dim lines = text.Substring(text.IndexOf("Чай"))
        Assert.Matches("^Чай\n2 шт +x " & n(100) & " += " & n(180) & "\nскидка " & n(20) & "\nКружка\n1 шт +x " & n(20) & " += " & n(20) & "\nскидка " & n(0) & "\n", lines)
        Assert.Contains("Скидка на чек: " & n(10), text)
        Assert.Contains("Оплачено: " & n(190), text)
        Assert.Contains("Наличными: " & n(150), text)
        Assert.Contains("Картой: " & n(40), text)
        Assert.Contains("goods: строк 2", text)
    End Sub

    <Fact>
    Public Sub InvoiceTotalIsItsGoodsLinesLessTheBasketDiscount()
        Dim dataPath = TestData.UseFreshDatabase()
        Dim outDir = Path.Combine(Path.GetTempPath(), "fr-tests-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("FASTREPORT_STUB_OUT", outDir)
        Dim folder = Path.Combine(dataPath, "TemplatesFR", "SaleDocs")
        Directory.CreateDirectory(folder)
        Using zip = ZipFile.OpenRead(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data.zip"))
            zip.GetEntry("TemplatesFR/SaleDocs/Счет на оплату.frx").ExtractToFile(Path.Combine(folder, "Счет на оплату.frx"), True)
        End Using
        Dim tea = KkmTests.AddGood("Чай", 100), kettle = KkmTests.AddGood("Чайник", 300)

        ' As the basket's "Печатать доп. документ" prints it: no payments, 20 off the basket; the template is chosen in the list.
        Using t As New Windows.Forms.Timer With {.Interval = 200}
            ' The template picker is modal, so this timer clicks its save button every 200 ms to
            ' let printShopCheck go on.
            AddHandler t.Tick, Sub() Windows.Forms.Application.OpenForms.OfType(Of frm_selectFRtemplate).ToList.ForEach(Sub(form) form.cmd_saveSettings.PerformClick())
            t.Start()
            ' Worked: 100 + 300 of goods less the 20 basket discount gives the 380 expected; the
            ' six payments are all zero.
            Assert.True(New printDocs().printShopCheck(KkmTests.Goods({tea, 1, 100, 0, ""}, {kettle, 1, 300, 0, ""}), -1, New Decimal(5) {}, 0, 20, 0, -1, True))
        End Using

        Dim text = File.ReadAllText(Directory.GetFiles(outDir, "*-Счет на оплату.txt").Single())
        Assert.Contains("Итого к оплате: " & 380D.ToString("N2"), text)
    End Sub

End Class
