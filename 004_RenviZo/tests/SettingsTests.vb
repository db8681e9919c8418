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

    ''' <summary>"Создать файл языка" for a language with no file yet (русский, whose file the start
    ''' deletes) writes the base file and a diff that holds every entry, controls inside a Panel
    ''' included.</summary>
    <Fact>
    Public Sub LanguageFileIsMadeForALanguageWithNoFile()
        Dim dataPath = TestData.UseFreshDatabase()
        Dialogs.Answer(Windows.Forms.DialogResult.OK, Sub() locate.creatLanguageFile("", "русский"))
        Assert.True(IO.File.Exists(IO.Path.Combine(dataPath, "base_lang.xml")))
        Dim diff As New Xml.XmlDocument
        diff.Load(IO.Path.Combine(dataPath, "diff_lang.xml"))
        Assert.NotNull(diff.SelectSingleNode("translate/interfaceStrs/" & locate.strs.продавец.ToString))
        Assert.NotNull(diff.SelectSingleNode("translate/Main/lbl_creditSum"))
    End Sub

End Class
