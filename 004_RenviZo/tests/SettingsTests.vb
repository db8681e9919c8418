Imports System.Reflection

<Collection("database")>
Public Class SettingsTests

    ''' <summary>
    ''' A value saved as the settings window saves it is read back from the file, as a new start of
    ''' the program reads it: the cached documents are dropped first. The shorter second value must
    ''' replace the longer first one whole.
    ''' </summary>
    <Fact>
    Public Sub SettingSavedIsReadBackByTheNextStart()
        TestData.UseFreshDatabase()
        CyvaZa.main.goodsPhotosPath = "D:\Магазин\Фотографии товаров\Основной каталог"
        CyvaZa.main.goodsPhotosPath = "D:\Фото"

        For Each cache In {"zLocalConfigXml", "zDevicesXml", "zDesignXml", "zConfigXml", "zNetWorkXml"}
            GetType(CyvaZa).GetField(cache, BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
        Next

        Assert.Equal("D:\Фото", CyvaZa.main.goodsPhotosPath)
    End Sub

End Class
