' Moves data between the local database and XML files in remoteControl.dataPath. loadCatalog reads
' a catalog XML into goods and goodsCategories inside one transaction: it first marks every row
' deleted, then revives or inserts each entry the file lists. uploadSales writes one file per day
' for today and the six days before, holding that day's sales, payments, returns and cash
' movements. createChild, decToXml and numToSql are the shared helpers that build elements and
' turn numbers into text with a point separator.
Imports System
Imports System.Xml
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Threading
Imports System.Data.SQLite
Imports System.Globalization

Namespace RenviZo
Public Class sync1C
    ''' <summary>
    ''' Returns True only after the commit. A missing file or a No answer returns False before
    ''' anything is written.
    ''' </summary>
    Public Shared Function loadCatalog(Optional filePath As String = "") As Boolean
        Try
            Dim xmlPath As String = String.Empty
            ' Any filePath of three characters or fewer, including the empty default, falls back
            ' to catalog.xml in the in folder named after this point's getTellavelID value.
            If filePath.Length > 3 Then
                xmlPath = filePath
            Else
                xmlPath = remoteControl.dataPath & "\1C\in\" & getTellavelID("key.tellavel") & "\catalog.xml"
            End If
            If File.Exists(xmlPath) = False Then Return False
            ' The question comes before the splash screen and the transaction, so declining leaves
            ' both the database and the file untouched.
            If MessageBox.Show("Обновить каталог товаров из 1С?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Return False
            ' The splash runs on a background thread, so it cannot keep the process alive. Both
            ' the success path and the Catch block close it.
            Dim splashScreen As New Thread(AddressOf wait.ShowSplashScreen)
            splashScreen.IsBackground = True
            splashScreen.Start()
            wait.UdpateStatusText("Идет загрузка товаров из 1С")
            Dim xmlDoc As New XmlDocument
            Using fileStrem As New FileStream(xmlPath, FileMode.Open, FileAccess.Read)
                xmlDoc.Load(fileStrem)
            End Using
            Dim ds As New System.Data.DataSet
            ' ReadXml infers the tables from the file, and only the first table is read. That
            ' table must carry group_uid, group_name, uid, name, barcode, price and stock, because
            ' a missing column throws and rolls the whole import back.
            ds.ReadXml(xmlPath)
            ' Everything up to SQLcommit sits between SQLbegin and the SQLrollback in the Catch
            ' block, so a failure on any row also undoes the soft-delete below.
            SQLbegin()
            Debug.WriteLine("-")
            ' Every good and category starts out marked deleted. Only those present in the file
            ' are revived below, so anything missing from the catalog ends with is_deleted=1.
            SQLInsertUpdate("UPDATE goods SET is_deleted=1", True)
            SQLInsertUpdate("UPDATE goodsCategories SET is_deleted=1", True)
            'категории
            Dim dv_gl As DataTable = ds.Tables(0).DefaultView.ToTable(True, "group_uid")
            For Each dr As DataRow In dv_gl.Rows
                Dim catUid As String = dr("group_uid").ToString
                ' The name is taken from the first row with this group_uid. If rows disagree on
                ' group_name, the first one wins.
                Dim catName As String = ds.Tables(0).Select("group_uid='" & catUid & "'")(0)("group_name").ToString
                Dim dtGoodCat_id As DataTable = SQLSelect("SELECT id FROM goodsCategories WHERE uid='" & TextSQL(catUid) & "'").Tables(0)
                Dim catID As Integer = 0
                ' Exactly one match is renamed and revived. No match, or several matches, inserts
                ' a new top-level category with id_parent -1.
                If dtGoodCat_id.Rows.Count = 1 Then
                    catID = CInt(dtGoodCat_id.Rows(0)("id"))
                    SQLInsertUpdate("UPDATE goodsCategories SET name='" & TextSQL(catName) & "', is_deleted=0 WHERE id=" & catID, True)
                Else
                    SQLInsertUpdate("INSERT INTO goodsCategories (name, id_parent, goods_type, units, digits, uid) VALUES ('" & TextSQL(catName) & "', -1, 0, '', 3,'" & TextSQL(catUid) & "')", True)
                End If
            Next
            'товары
            Dim dt As DataTable = ds.Tables(0)
            ' This prefix is used only for goods that carry a PLU, as shown below.
            Dim barcodePrefix As String = devices.barcodeScaner.weightBarcodePrefix
            For Each dr As DataRow In dt.Rows
                Dim uid As String = dr("uid").ToString
                Dim name As String = dr("name").ToString
                Dim barcode As String = dr("barcode").ToString
                Dim groupCatId As String = dr("group_uid").ToString
                Dim price As String = numToSql(dr("price").ToString)
                Dim stock As String = numToSql(dr("stock").ToString)
                Dim ext(4) As String
                Dim comment As String
                Dim PLU As String
                Dim groupID As Integer
                Dim goodRow As DataSet
                ' The ext1 to ext5, comment and plu columns are optional. A missing column throws
                ' inside its own Try and leaves that value empty.
                For i As Integer = 0 To 4
                    ext(i) = String.Empty
                    Try
                        ext(i) = dr("ext" & i + 1).ToString
                    Catch ex As Exception

                    End Try
                Next
                comment = String.Empty
                Try
                    comment = dr("comment").ToString
                Catch ex As Exception
                End Try
                PLU = String.Empty
                Try
                    PLU = dr("plu").ToString
                    ' A PLU replaces the file's barcode with prefix, the PLU padded to five
                    ' digits, five zeros and a check digit from barcodes.controlSumEAN13. For PLU
                    ' 42 that is prefix & "00042" & "00000" & check digit. A non-numeric PLU makes
                    ' CInt throw, which is swallowed, and the original barcode is kept.
                    If PLU.Length > 0 Then
                        Dim PLUInt As Integer = CInt(PLU)
                        Dim newBarcode As String = barcodePrefix & PLUInt.ToString("00000") & "00000"
                        barcode = newBarcode & barcodes.controlSumEAN13(newBarcode)
                    End If
                Catch ex As Exception
                End Try

                ' The category loop above inserted a row for every group_uid, so Rows(0) exists.
                ' If a uid has duplicates, the first returned id is used.
                groupID = CInt(SQLSelect("SELECT id FROM goodsCategories WHERE uid='" & TextSQL(groupCatId) & "'").Tables(0).Rows(0)("id"))
                goodRow = SQLSelect("SELECT id FROM goods WHERE uid='" & TextSQL(uid) & "'")
                ' Goods are matched by uid, not by barcode. price and stock go in unquoted, as
                ' numToSql returned them, while text values go through TextSQL inside quotes.
                If goodRow.Tables(0).Rows.Count = 1 Then
                    SQLInsertUpdate("UPDATE goods SET is_deleted=0, name='" & TextSQL(name) & "', barcode='" & TextSQL(barcode) & "',group_id=" & groupID & ", stock= " & stock & ",price=" & price & ", ext1='" & TextSQL(ext(0)) & "', ext2='" & TextSQL(ext(1)) & "', ext3='" & TextSQL(ext(2)) & "', ext4='" & TextSQL(ext(3)) & "', ext5='" & TextSQL(ext(4)) & "', comment='" & TextSQL(comment) & "' WHERE uid='" & TextSQL(uid) & "'", True)
                Else
                    SQLInsertUpdate("INSERT INTO goods (name, barcode, group_id, price, stock, ext1, ext2, ext3, ext4, ext5, comment, uid) VALUES ('" & TextSQL(name) & "', '" & TextSQL(barcode) & "', " & groupID & ", " & price & ", " & stock & ", '" & TextSQL(ext(0)) & "', '" & TextSQL(ext(1)) & "', '" & TextSQL(ext(2)) & "', '" & TextSQL(ext(3)) & "', '" & TextSQL(ext(4)) & "', '" & TextSQL(comment) & "', '" & TextSQL(uid) & "')", True)
                End If
            Next
            Debug.WriteLine("-")
            SQLcommit()
            ' The file is deleted only when filePath was empty. A short non-empty filePath also
            ' reads the default file but leaves it in place.
            If filePath.Length = 0 Then
                File.Delete(xmlPath)
            End If

            wait.CloseSplashScreen()
            Return True
        Catch ex As Exception

            wait.CloseSplashScreen()
            frm_errorMsg._showError("Ошибка загрузки товаров из 1С", ex)
            ' Rollback runs after the error is shown, so the soft-delete and all partial upserts
            ' are discarded.
            SQLrollback()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns False after reporting the first error. Files already saved for the more recent days
    ''' stay on disk.
    ''' </summary>
    Public Shared Function uploadSales(Optional iPath As String = "") As Boolean
        Try
            For dateCounter As Integer = 0 To 6
                ' The window runs from that day's midnight to the next midnight. The lower bound is
                ' inclusive, so a record stamped exactly at midnight falls into the day it starts.
                Dim beginData As String = Now.AddDays(0 - dateCounter).ToString("yyyy-MM-dd 0:00:00")
                ' For dateCounter 2 the window runs from midnight two days ago up to midnight of
                ' the following day.
                Dim EndDate As String = Now.AddDays(0 - dateCounter + 1).ToString("yyyy-MM-dd 0:00:00")
                ' When iPath is given it replaces the folder for every day, and the folder is
                ' created if it is missing.
                Dim xmlPath As String = remoteControl.dataPath & "\1C\out\" & getTellavelID("key.tellavel")
                If iPath.Length > 0 Then
                    xmlPath = iPath
                End If
                ' The name carries the day's date, so each run overwrites that day's earlier
                ' export and resends the whole week.
                Dim xmlName As String = "sales_" & Now.AddDays(0 - dateCounter).ToString("yyyy-MM-dd") & ".xml"
                If Directory.Exists(xmlPath) = False Then
                    Directory.CreateDirectory(xmlPath)
                End If
                'продажи
                Dim dtSales As DataTable = SQLSelect("SELECT id, date_time, user_id, client_id, discount FROM sales WHERE is_deleted=0 and date_time>=" & dateSQL(CDate(beginData)) & " and date_time<" & dateSQL(CDate(EndDate))).Tables(0)
                Dim xmlDoc As New XmlDocument
                Dim xmlRoot As XmlElement = xmlDoc.CreateElement("document")
                xmlDoc.AppendChild(xmlRoot)
                Dim xmlSales As XmlElement = xmlDoc.CreateElement("sales")
                xmlRoot.AppendChild(xmlSales)
                For Each d As DataRow In dtSales.Rows
                    Dim xmlSale As XmlElement = xmlDoc.CreateElement("sale")
                    Dim DocID As Integer = CInt(d("id"))
                    Dim date_time As Date = CDate(d("date_time"))
                    Dim user_id As Integer = CInt(d("user_id"))
                    Dim client_id As Integer = CInt(d("client_id"))
                    Dim disc As Decimal = CDec(d("discount"))
                    createChild(xmlDoc, xmlSale, "id", DocID.ToString)
                    createChild(xmlDoc, xmlSale, "date_time", date_time.ToString("yyyy-MM-dd HH-mm-ss"))
                    createChild(xmlDoc, xmlSale, "user_id", user_id.ToString)
                    createChild(xmlDoc, xmlSale, "client_id", client_id.ToString)
                    ' This is the discount on the whole sale. Per-item discounts go on each item.
                    createChild(xmlDoc, xmlSale, "discountOnSale", decToXml(disc))
                    Dim xmlItems As XmlElement = xmlDoc.CreateElement("items")
                    ' The implicit join with goods drops any sale item whose good_id has no goods
                    ' row, and good_uid identifies the product.
                    Dim dtItem As DataTable = SQLSelect("SELECT g.uid, si.count, si.discount, si.price, si.comment FROM sale_items as si, goods as g WHERE si.is_deleted=0 and si.good_id=g.id and si.sale_id=" & DocID).Tables(0)
                    For Each item As DataRow In dtItem.Rows
                        Dim xmlItem As XmlElement = xmlDoc.CreateElement("item")
                        Dim good_uid As String = item("uid").ToString
                        Dim count As Decimal = CDec(item("count"))
                        Dim price As Decimal = CDec(item("price"))
                        Dim discount As Decimal = CDec(item("discount"))
                        createChild(xmlDoc, xmlItem, "good_uid", good_uid)
                        createChild(xmlDoc, xmlItem, "count", decToXml(count))
                        createChild(xmlDoc, xmlItem, "price", decToXml(price))
                        createChild(xmlDoc, xmlItem, "discount", decToXml(discount))
                        xmlItems.AppendChild(xmlItem)
                    Next
                    xmlSale.AppendChild(xmlItems)
                    xmlSales.AppendChild(xmlSale)
                Next
                'оплаты
                Dim xmlPayments As XmlElement = xmlDoc.CreateElement("payments")
                ' Payments are chosen by their own date_time, not by their sale's, so a payment
                ' can land in a different day's file from its sale.
                Dim dtPayments As DataTable = SQLSelect("SELECT sale_id, date_time, summ, method, comment FROM sales_payments WHERE is_deleted = 0 and date_time>=" & dateSQL(CDate(beginData)) & " and date_time<" & dateSQL(CDate(EndDate))).Tables(0)
                For Each pmt As DataRow In dtPayments.Rows
                    Dim xmlPayment As XmlElement = xmlDoc.CreateElement("payment")
                    Dim sale_id As Integer = CInt(pmt("sale_id"))
                    Dim date_time As Date = CDate(pmt("date_time"))
                    Dim summ As Decimal = CDec(pmt("summ"))
                    Dim method As Integer = CInt(pmt("method"))
                    Dim comment As String = pmt("comment").ToString
                    createChild(xmlDoc, xmlPayment, "sale_id", sale_id.ToString)
                    createChild(xmlDoc, xmlPayment, "date_time", date_time.ToString("yyyy-MM-dd HH-mm-ss"))
                    createChild(xmlDoc, xmlPayment, "summ", decToXml(summ))
                    createChild(xmlDoc, xmlPayment, "method", method.ToString)
                    createChild(xmlDoc, xmlPayment, "comment", comment)
                    xmlPayments.AppendChild(xmlPayment)
                Next

                'возвраты
                Dim xmlReturns As XmlElement = xmlDoc.CreateElement("returns")
                Dim dtReturn As DataTable = SQLSelect("SELECT r.id, r.date_time, r.summ, r.comment, r.user_id FROM  sale_returns as r WHERE r.is_deleted=0 " & " and r.date_time>=" & dateSQL(CDate(beginData)) & " and r.date_time<" & dateSQL(CDate(EndDate))).Tables(0)
                For Each ret As DataRow In dtReturn.Rows
                    Dim retID As Integer = CInt(ret("id"))
                    Dim xmlReturn As XmlElement = xmlDoc.CreateElement("return")
                    Dim comment As String = ret("comment").ToString
                    Dim user_id As Integer = CInt(ret("user_id"))
                    Dim date_time As Date = CDate(ret("date_time"))
                    createChild(xmlDoc, xmlReturn, "id", retID.ToString)
                    createChild(xmlDoc, xmlReturn, "date_time", date_time.ToString("yyyy-MM-dd HH-mm-ss"))
                    createChild(xmlDoc, xmlReturn, "comment", comment)
                    createChild(xmlDoc, xmlReturn, "user_id", user_id.ToString)
                    Dim xmlItems As XmlElement = xmlDoc.CreateElement("items")
                    Dim xmlItem As XmlElement
                    ' Only count comes from the return item. Price and discount are taken from the
                    ' original sale item.
                    Dim dtRetItems As DataTable = SQLSelect("SELECT g.uid, ri.count, si.price, si.discount, si.sale_id FROM goods as g, sale_items as si, sale_return_items as ri WHERE si.good_id=g.id and ri.return_id=" & retID & " and ri.sale_item_id=si.id and ri.is_deleted=0").Tables(0)
                    ' sale_id stays -1 when a return has no items. Otherwise it is the last item's
                    ' sale_id, so a return that spans several sales reports only one of them.
                    Dim sale_id As Integer = -1
                    For Each retItem As DataRow In dtRetItems.Rows
                        sale_id = CInt(retItem("sale_id"))
                        xmlItem = xmlDoc.CreateElement("item")
                        Dim uid As String = retItem("uid").ToString
                        Dim count As Decimal = CDec(retItem("count"))
                        Dim sale_price As Decimal = CDec(retItem("price"))
                        Dim sale_discount As Decimal = CDec(retItem("discount"))
                        createChild(xmlDoc, xmlItem, "good_uid", uid)
                        createChild(xmlDoc, xmlItem, "count", decToXml(count))
                        createChild(xmlDoc, xmlItem, "sale_price", decToXml(sale_price))
                        createChild(xmlDoc, xmlItem, "sale_discount", decToXml(sale_discount))
                        xmlItems.AppendChild(xmlItem)
                    Next
                    ' This is written after the item loop because sale_id is only known once the
                    ' items have been read.
                    createChild(xmlDoc, xmlReturn, "sale_id", sale_id.ToString)
                    xmlReturn.AppendChild(xmlItems)
                    xmlReturns.AppendChild(xmlReturn)
                Next

                'выплаты
                Dim dtMoneyOut As DataTable = SQLSelect("SELECT id, date_time, summ, user_id, comment FROM OutMoney_log WHERE is_deleted=0 " & " and date_time>=" & dateSQL(CDate(beginData)) & " and date_time<" & dateSQL(CDate(EndDate))).Tables(0)
                Dim xmlMoneyOut As XmlElement = xmlDoc.CreateElement("money_out")
                For Each OutR As DataRow In dtMoneyOut.Rows
                    Dim xmlMoneyOutLn As XmlElement = xmlDoc.CreateElement("item")
                    Dim id As Integer = CInt(OutR("id"))
                    Dim date_time As Date = CDate(OutR("date_time"))
                    Dim summ As Decimal = CDec(OutR("summ"))
                    Dim user_id As Integer = CInt(OutR("user_id"))
                    Dim comment As String = OutR("comment").ToString
                    createChild(xmlDoc, xmlMoneyOutLn, "id", id.ToString)
                    createChild(xmlDoc, xmlMoneyOutLn, "date_time", date_time.ToString("yyyy-MM-dd HH-mm-ss"))
                    createChild(xmlDoc, xmlMoneyOutLn, "summ", decToXml(summ))
                    createChild(xmlDoc, xmlMoneyOutLn, "user_id", user_id.ToString)
                    createChild(xmlDoc, xmlMoneyOutLn, "comment", comment)
                    xmlMoneyOut.AppendChild(xmlMoneyOutLn)
                Next
                'внесения
                Dim dtMoneyIn As DataTable = SQLSelect("SELECT id, date_time, summ, user_id, comment FROM inputMoney_log WHERE is_deleted=0 " & " and date_time>=" & dateSQL(CDate(beginData)) & " and date_time<" & dateSQL(CDate(EndDate))).Tables(0)
                Dim xmlMoneyIn As XmlElement = xmlDoc.CreateElement("money_in")
                For Each OutR As DataRow In dtMoneyIn.Rows
                    Dim xmlMoneyInLn As XmlElement = xmlDoc.CreateElement("item")
                    Dim id As Integer = CInt(OutR("id"))
                    Dim date_time As Date = CDate(OutR("date_time"))
                    Dim summ As Decimal = CDec(OutR("summ"))
                    Dim user_id As Integer = CInt(OutR("user_id"))
                    Dim comment As String = OutR("comment").ToString
                    createChild(xmlDoc, xmlMoneyInLn, "id", id.ToString)
                    createChild(xmlDoc, xmlMoneyInLn, "date_time", date_time.ToString("yyyy-MM-dd HH-mm-ss"))
                    createChild(xmlDoc, xmlMoneyInLn, "summ", decToXml(summ))
                    createChild(xmlDoc, xmlMoneyInLn, "user_id", user_id.ToString)
                    createChild(xmlDoc, xmlMoneyInLn, "comment", comment)
                    xmlMoneyIn.AppendChild(xmlMoneyInLn)
                Next

                ' xmlSales is already a child, and AppendChild moves an existing node instead of
                ' duplicating it. The sections come out in this order: sales, payments, returns,
                ' money_out, money_in.
                xmlRoot.AppendChild(xmlSales)
                xmlRoot.AppendChild(xmlPayments)
                xmlRoot.AppendChild(xmlReturns)
                xmlRoot.AppendChild(xmlMoneyOut)
                xmlRoot.AppendChild(xmlMoneyIn)
                xmlDoc.Save(xmlPath & "\" & xmlName)
            Next
            Return True
        Catch ex As Exception
            frm_errorMsg._showError("Ошибка при выгрузке продажи для 1С", ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Values set through InnerText are escaped on save, so comments containing &lt; or &amp; still
    ''' produce well-formed XML.
    ''' </summary>
    Private Shared Sub createChild(xmlDoc As XmlDocument, parent As XmlElement, childName As String, childValue As String)
        Dim elm As XmlElement = xmlDoc.CreateElement(childName)
        elm.InnerText = childValue
        parent.AppendChild(elm)
    End Sub
    Private Shared Function decToXml(value As Decimal) As String
        ' Keeps one to three decimals, e.g. 3 gives "3.0" and 1.236 gives "1.236". A comma decimal
        ' separator from the current culture becomes a point.
        Return Replace(value.ToString("#0.0##"), ",", ".")
    End Function
    ''' <summary>
    ''' Parses with the invariant culture, which accepts a point as the decimal separator and also
    ''' accepts an exponent. The result keeps trailing zeros, so " 12.50 " gives "12.50" and "1E3"
    ''' gives "1000". A comma as in "12,5", or an empty value, throws and aborts loadCatalog.
    ''' </summary>
    Private Shared Function numToSql(value As String) As String
        Return Decimal.Parse(value.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function
End Class
End Namespace
