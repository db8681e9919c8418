''' <summary>
''' Checks the EAN-13 helpers in barcodes: computing the check digit of a 12-digit body, validating
''' a full code, and generating random codes. The random tests check that a generated code is valid,
''' starts with the configured scanner prefix, and skips codes already stored in goods or passed in
''' as taken.
''' </summary>
<Collection("database")>
Public Class BarcodesTests

    <Fact>
    Public Sub Ean13CheckDigitIsComputedAndChecked()
        ' For the body 400638133393 the check digit is 1. The same body ending in 2 must therefore
        ' fail validation.
        Assert.Equal("1", barcodes.controlSumEAN13("400638133393"))
        Assert.True(barcodes.isCorrectBarcode("4006381333931"))
        Assert.False(barcodes.isCorrectBarcode("4006381333932"))
    End Sub

    <Fact>
    Public Sub RandomCodeForGoodsIsValidEan13WithSettingsPrefix()
        ' The generator reads the goods table, so it needs a fresh database.
        TestData.UseFreshDatabase()
        Dim code = barcodes.randomShtrihCode("", True, Nothing)
        Assert.Equal(13, code.Length)
        Assert.StartsWith(CyvaZa.devices.barcodeScaner.randomGeneratorPrefix, code)
        Assert.True(barcodes.isCorrectBarcode(code))
    End Sub

    <Fact>
    Public Sub RandomCodeSkipsCodesOfGoodsAndTakenCodes()
        TestData.UseFreshDatabase()
        ' An 11-digit prefix leaves ten codes: eight in goods, one taken, one free.
        Dim all = Enumerable.Range(0, 10).Select(Function(d) "20123456789" & d & barcodes.controlSumEAN13("20123456789" & d)).ToList()
        ' The first eight of the ten codes go into goods. all(8) is passed as taken, which leaves
        ' only all(9) under the prefix 20123456789.
        For Each code In all.Take(8)
            SQL.SQLInsertUpdateWithParams("INSERT INTO goods (barcode, name) VALUES (@code, 'g')", New System.Data.SQLite.SQLiteParameter("@code", code))
        Next
        ' The result must be exactly all(9), the one code neither in goods nor in the taken list.
        Assert.Equal(all(9), barcodes.randomShtrihCode("20123456789", True, {all(8)}))
    End Sub

End Class
