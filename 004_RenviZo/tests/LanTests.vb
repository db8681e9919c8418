Imports System.Data.SQLite

''' <summary>
''' The LAN mode in one process: tellavelServer listens on its port (6110, not a setting) and the
''' client side sends through TellavelClient to the address the settings give (this machine).
''' </summary>
<Collection("database")>
Public Class LanTests

    <Fact>
    Public Sub SaleFromTheClientIsWrittenByTheServerInTheClientsSection()
        TestData.UseFreshDatabase()
        Dim tea = NewGood("Чай", NewCategory("Напитки"), 100, 10)
        tellavelServer.start()
        CyvaZa.netWork.serverIP = Net.IPAddress.Loopback
        Main.serverIpAddress = CyvaZa.netWork.serverIP.ToString()

        ' sale.save sends through sendToServer in client mode; the server in this same process is
        ' not in client mode, so it writes the sale itself.
        Dim data As New Main.sale.saleData With {.totalSumm = 200, .paymentsList = New List(Of Decimal) From {1, 200, 0, 0, 0, 0}}
        data.goodsList.Add(New Main.sale.saleData.good With {.id = tea, .count = 2, .price = 100})
        Dim saleId = CInt(CallPrivate(New Main.sale With {.data = data}, "sendToServer"))

        Assert.True(saleId > 0)
        Dim section = CInt(Scalar("SELECT id FROM sections WHERE tellavel_id=@t", New SQLiteParameter("@t", KEY.getTellavelID("key.tellavel"))))
        Assert.Equal(CLng(section), CLng(Scalar("SELECT section_id FROM sales WHERE id=@s", New SQLiteParameter("@s", saleId))))
        Assert.Equal(8D, Stock(tea))
        Assert.Equal(200D, CDec(Scalar("SELECT summ_in_box FROM sections WHERE id=@id", New SQLiteParameter("@id", section))))
    End Sub

End Class
