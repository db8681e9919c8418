Public Class BarcodesTests

    <Fact>
    Public Sub Ean13CheckDigitIsComputedAndChecked()
        Assert.Equal("1", barcodes.controlSumEAN13("400638133393"))
        Assert.True(barcodes.isCorrectBarcode("4006381333931"))
        Assert.False(barcodes.isCorrectBarcode("4006381333932"))
    End Sub

End Class
