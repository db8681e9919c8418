Imports System.Data.SQLite
Imports System.Reflection

''' <summary>
''' Fixtures for the job tests: categories and goods made with the program's own catalog methods,
''' a basket sold through Main.sale.save, one-value queries, and reflection for form members that
''' the handlers use.
''' </summary>
Public Module Shop

    Public Function NewCategory(name As String) As Integer
        Return frm_CategoryCard.createUpdateCategory(-1, name, -1, 0, "шт", 0, 100, False, 0, 1, False, 1, 0, -1, -1, 0, 0, False, "")
    End Function

    Public Function NewGood(name As String, groupId As Integer, price As Decimal, stock As Decimal) As Integer
        Using card As New frm_goodCard
            Return card.createNewGood(name, "", groupId, price, 0, 0, 0, 0, "", "", "", "", "", stock, 0, "", 0)
        End Using
    End Function

    Public Function Scalar(query As String, ParamArray p() As SQLiteParameter) As Object
        Return SQL.SQLSelectWithParams(query, p).Tables(0).Rows(0)(0)
    End Function

    Public Function Stock(goodId As Integer) As Decimal
        Return CDec(Scalar("SELECT stock FROM goods WHERE id=@id", New SQLiteParameter("@id", goodId)))
    End Function

    Public Function Cash() As Decimal
        Return CyvaZa.main.moneyInBox()
    End Function

    ''' <summary>
    ''' Sells count x price of each good, paid in cash, as _salingGoods hands the basket to the sale:
    ''' paymentsList is {status, cash, card, non-cash, bonus, certificate}.
    ''' </summary>
    Public Function Sell(cashPaid As Decimal, ParamArray lines() As IList) As Integer
        Dim total As Decimal = lines.Sum(Function(l) CDec(l(1)) * CDec(l(2)))
        Dim data As New Main.sale.saleData With {.totalSumm = total, .paymentsList = New List(Of Decimal) From {1, cashPaid, 0, 0, 0, 0}}
        For Each l In lines
            data.goodsList.Add(New Main.sale.saleData.good With {.id = CInt(l(0)), .count = CDec(l(1)), .price = CDec(l(2))})
        Next
        Return New Main.sale With {.data = data}.save()
    End Function

    ''' <summary>
    ''' A received waybill made with the waybill card's own method: lines are {good, count, in-price}.
    ''' </summary>
    Public Function NewWaybill(ParamArray lines() As IList) As Integer
        Dim goods As New DataTable
        For Each c In {"id", "count", "inPrice", "modId"}
            goods.Columns.Add(c)
        Next
        For Each l In lines
            goods.Rows.Add(l(0), l(1), l(2), -1)
        Next
        Return frm_waybillCard.createNewWaybill("Н-15", -1, Now, False, "поставка", goods)
    End Function

    Public Function CallPrivate(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Function

    Public Sub SetPrivate(target As Object, name As String, value As Object)
        target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(target, value)
    End Sub

End Module
