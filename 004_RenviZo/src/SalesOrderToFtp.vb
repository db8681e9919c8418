' Builds a tab-separated report of recent sales and uploads it to an FTP path. CreateFile reads
' non-deleted sales newer than five days ago, sums each sale's non-deleted item rows, and wraps
' each sale in an Info record. The records' GetString lines are joined, written to a temporary
' file, uploaded with the QualerioFtpOrder credentials, and then the file and its folder are
' deleted. Any exception is logged and not rethrown.
Imports System.Net

Namespace RenviZo
Public Class SalesOrderToFtp



    Public Sub CreateFile()
        Try
            ' An empty ftpPath turns the export off before any query runs.
            If QualerioFtpOrder.ftpPath.Length = 0 Then Return
            Nlogger.Debug("Начинаю выгрузку отчет на FTP")
            ' The cutoff is midnight five days before today, so only sales strictly after that
            ' moment are included.
            Dim dtSale As DataTable = SQL.SQLSelect("SELECT date_time, id FROM sales WHERE is_deleted=false AND date_time> " & dateSQL(Date.Now.Date.AddDays(-5))).Tables(0)
            Dim txt As String = String.Empty
            Dim lst As New List(Of SalesOrderToFtp.Info)
            For Each row As DataRow In dtSale.Rows
                Dim idSale As String = row("id").ToString
                Dim dtItems As DataTable = SQL.SQLSelect("SELECT price, discount, count FROM sale_items WHERE is_deleted=false AND sale_id=" & idSale).Tables(0)
                Dim itemsQty As Integer = 0
                Dim totalSumWithDiscount As Decimal = 0.0D
                Dim totalSumWithoutDiscount As Decimal = 0.0D

                For Each r As DataRow In dtItems.Rows
                    Dim itemPrice As Decimal = r("price")
                    Dim itemQty As Decimal = r("count")
                    Dim itemDiscount As Decimal = r("discount")
                    Dim rowWithoutDiscount As Decimal = itemPrice * itemQty
                    ' Discount is a percentage, so price 100, count 2 and discount 10 give 200 *
                    ' 90 / 100 = 180.
                    Dim rowWithDiscount As Decimal = (itemPrice * itemQty) * (100.0 - itemDiscount) / 100
                    totalSumWithDiscount += rowWithDiscount
                    totalSumWithoutDiscount += rowWithoutDiscount
                    ' This counts item rows, not units, so one row with count 3 adds 1.
                    itemsQty += 1
                Next

                Dim saleDate As Date = row("date_time")

                Dim info As New Info(saleDate, idSale, "Наличные", totalSumWithoutDiscount, totalSumWithDiscount, itemsQty)
                lst.Add(info)
            Next
            For Each t As Info In lst
                txt += t.GetString
            Next
            ' A random suffix gives each run its own folder under Temp.
            Dim dirPath As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\TELLAVEL_market_" & randomText(10, False)
            IO.Directory.CreateDirectory(dirPath)
            Dim fullPath As String = dirPath & "\ftp_order.txt"
            IO.File.WriteAllText(fullPath, txt)
            Dim client As WebClient = New WebClient With {.Credentials = New NetworkCredential(QualerioFtpOrder.ftpLogin, QualerioFtpOrder.ftpPass)}
            client.UploadFile(QualerioFtpOrder.ftpPath, WebRequestMethods.Ftp.UploadFile, fullPath)
            ' If UploadFile throws, control jumps to the Catch and these deletes are skipped.
            IO.File.Delete(fullPath)
            IO.Directory.Delete(dirPath)
        Catch ex As Exception
            Nlogger.Error(ex)
        End Try
    End Sub



    Private Class Info


        Public OperationDate As Date = DateTime.Now
        Public Number As String = "00000000"
        Public PayMethod As String = "Наличными"
        Public SumWithoutDiscount As Decimal = 0
        Public Discount As Decimal = 0
        Public TotalSum As Decimal = 0
        Public ItemsQty As Integer = 0

        Public Function GetString() As String
            ' d is the discount as a fraction: with totals 200 and 180 it is 1 - 0.9 = 0.1,
            ' printed as 0.1000. A zero gross sum gives 0 and avoids dividing by zero.
            Dim d As Double = If(SumWithoutDiscount = 0, 0, 1 - CDbl(TotalSum / SumWithoutDiscount))
            ' Commas from the current-culture "F" formats (no group separators) are turned into dots.
            Return OperationDate.ToString("yyyyMMdd") & vbTab & OperationDate.ToString("HH:mm:ss") & vbTab & _
                Number & vbTab & PayMethod & vbTab & SumWithoutDiscount.ToString("F2").Replace(",", ".") & vbTab & _
                ItemsQty.ToString("N0") & vbTab & d.ToString("F4").Replace(",", ".") & vbTab & TotalSum.ToString("F2").Replace(",", ".") & vbNewLine
        End Function

        Public Sub New(_Date As Date, _number As String, _method As String, _sumWithoutDiscount As Decimal, _totalSum As Decimal, _itemsQty As Integer)
            OperationDate = _Date
            Number = _number
            PayMethod = _method
            SumWithoutDiscount = _sumWithoutDiscount
            TotalSum = _totalSum
            ItemsQty = _itemsQty
        End Sub
    End Class
End Class
End Namespace
