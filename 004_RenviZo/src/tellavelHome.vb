' Builds XML change documents for goods, categories, write-offs, waybills, deletions and copies,
' and writes each one to a per-point delta folder as a .gml file. Every public function builds its
' own root element with one child per field, using xmlHelper.createChild, and passes the finished
' document to writeXmlDelta. writeXmlDelta wraps that root in a delta_document envelope with a
' fresh uid and saves it. Each function returns writeXmlDelta's result, or False after reporting
' through frm_errorMsg.error when building fails. The class keeps no state between calls, so each
' call produces one independent file.
Imports System.IO
Imports System.Xml

Namespace RenviZo
Public Class tellavelHome
    ''' <summary>
    ''' Builds a newGood document. Prices, stock and minStock go through xmlHelper.decToXml, groupId
    ''' through ToString, and text fields are written as given. setStatus -1 is the "not supplied"
    ''' value: no setStatus element is written and setDt is ignored. For setStatus 2 with a two-row
    ''' setDt, the root gets setStatus "2" and a set element holding two item elements.
    ''' </summary>
    Public Shared Function newGood(ByVal name As String, ByVal barcode As String, ByVal groupId As Integer, ByVal price As Decimal, ByVal price1 As Decimal, ByVal price2 As Decimal, ByVal price3 As Decimal, ByVal priceC As Decimal, ByVal ext1 As String, ByVal ext2 As String, ByVal ext3 As String, ByVal ext4 As String, ByVal ext5 As String, ByVal stock As Decimal, ByVal minStock As Decimal, ByVal comment As String, Optional ByVal setStatus As Integer = -1, Optional ByVal setDt As DataTable = Nothing) As Boolean
        'Подготавливаем xml-delta для добавления в очередь создания/редактирования нового товара
        Nlogger.Debug("Начинаю подготовку дельта-файла для создания товара")
        Try
            Dim xmlDoc As New XmlDocument
            'Корневой элемент
            Dim xml_root As XmlElement = xmlDoc.CreateElement("newGood")
            xmlDoc.AppendChild(xml_root)
            'Включаем в xml входные параметры
            xmlHelper.createChild(xmlDoc, xml_root, "name", name)
            xmlHelper.createChild(xmlDoc, xml_root, "barcode", barcode)
            xmlHelper.createChild(xmlDoc, xml_root, "groupId", groupId.ToString())
            xmlHelper.createChild(xmlDoc, xml_root, "price", xmlHelper.decToXml(price))
            xmlHelper.createChild(xmlDoc, xml_root, "price1", xmlHelper.decToXml(price1))
            xmlHelper.createChild(xmlDoc, xml_root, "price2", xmlHelper.decToXml(price2))
            xmlHelper.createChild(xmlDoc, xml_root, "price3", xmlHelper.decToXml(price3))
            xmlHelper.createChild(xmlDoc, xml_root, "priceC", xmlHelper.decToXml(priceC))
            xmlHelper.createChild(xmlDoc, xml_root, "ext1", ext1)
            xmlHelper.createChild(xmlDoc, xml_root, "ext2", ext2)
            xmlHelper.createChild(xmlDoc, xml_root, "ext3", ext3)
            xmlHelper.createChild(xmlDoc, xml_root, "ext4", ext4)
            xmlHelper.createChild(xmlDoc, xml_root, "ext5", ext5)
            xmlHelper.createChild(xmlDoc, xml_root, "stock", xmlHelper.decToXml(stock))
            xmlHelper.createChild(xmlDoc, xml_root, "minStock", xmlHelper.decToXml(minStock))
            xmlHelper.createChild(xmlDoc, xml_root, "comment", comment)
            ' The set block is nested inside this check, so a setDt is written only when a
            ' setStatus is also given.
            If setStatus <> -1 Then
                xmlHelper.createChild(xmlDoc, xml_root, "setStatus", setStatus.ToString())
                If Not IsNothing(setDt) Then
                    Dim xml_set As XmlElement = xmlDoc.CreateElement("set")
                    ' Each row becomes one item element, with one child per column named after the
                    ' column and holding row(col).ToString. A DBNull cell therefore becomes an
                    ' empty string. An empty table still adds an empty set element.
                    For Each row As DataRow In setDt.Rows
                        Dim xml_row As XmlElement = xmlDoc.CreateElement("item")
                        For Each col As DataColumn In setDt.Columns
                            xmlHelper.createChild(xmlDoc, xml_row, col.ColumnName, row(col).ToString)
                        Next
                        xml_set.AppendChild(xml_row)
                    Next
                    xml_root.AppendChild(xml_set)
                End If
            End If
            Nlogger.Debug("Создание дельта-файла для нового товара завершено")
            ' A failure to save is reported inside writeXmlDelta itself and comes back here as
            ' False; the Catch below only sees errors raised while building.
            Return writeXmlDelta(xmlDoc)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при создания delta-файла для нового товара", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds one document for both creating and editing a category. The default groupId of -1
    ''' selects a newGroup root, and any other value selects editGroup. The id element is written
    ''' either way, so a new group carries id "-1". The nds and taxSystem defaults of -1 are written
    ''' as "-1", and freePrice defaults to "0".
    ''' </summary>
    Public Shared Function createUpdateGroup(ByVal name As String, ByVal id_parent As Integer, ByVal goodsType As Integer, ByVal units As String, ByVal digits As Integer, ByVal maxDiscount As Decimal, ByVal needComment As Boolean, ByVal salaryPercent As Decimal, ByVal taxType As Integer, ByVal nonFiscal As Boolean, Optional ByVal freePrice As Integer = 0, Optional ByVal nds As Decimal = -1, Optional ByVal groupId As Integer = -1, Optional ByVal taxSystem As Integer = -1) As Boolean
        'Подготавливаем xml-delta для добавления в очередь создания новой категории
        Nlogger.Debug("Начинаю подготовку дельта-файла для создания категории")
        Try
            Dim xmlDoc As New XmlDocument
            Dim xml_root As XmlElement

            'Корневой элемент
            If groupId = -1 Then
                xml_root = xmlDoc.CreateElement("newGroup")
            Else
                xml_root = xmlDoc.CreateElement("editGroup")
            End If

            xmlDoc.AppendChild(xml_root)
            'Включаем в xml входные параметры
            xmlHelper.createChild(xmlDoc, xml_root, "id", groupId.ToString)
            xmlHelper.createChild(xmlDoc, xml_root, "name", name)
            xmlHelper.createChild(xmlDoc, xml_root, "id_parent", id_parent.ToString)
            xmlHelper.createChild(xmlDoc, xml_root, "goodsType", goodsType.ToString)
            xmlHelper.createChild(xmlDoc, xml_root, "units", units)
            xmlHelper.createChild(xmlDoc, xml_root, "digits", digits.ToString())
            xmlHelper.createChild(xmlDoc, xml_root, "maxDiscount", xmlHelper.decToXml(maxDiscount))
            ' Booleans are written with ToString, so needComment and nonFiscal appear as "True" or
            ' "False".
            xmlHelper.createChild(xmlDoc, xml_root, "needComment", needComment.ToString())
            xmlHelper.createChild(xmlDoc, xml_root, "taxType", taxType.ToString())
            xmlHelper.createChild(xmlDoc, xml_root, "nonFiscal", nonFiscal.ToString())
            xmlHelper.createChild(xmlDoc, xml_root, "freePrice", freePrice.ToString())
            xmlHelper.createChild(xmlDoc, xml_root, "nds", xmlHelper.decToXml(nds))
            xmlHelper.createChild(xmlDoc, xml_root, "taxSystem", taxSystem.ToString)
            Nlogger.Debug("Создание дельта-файла для новой категории завершено")
            Return writeXmlDelta(xmlDoc)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при создании delta-файла для новой категории", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a newWriteOff document with a comment and one good element per row of goodsT. Each
    ''' row must have id, count and mod_id columns that convert to Integer, Decimal and Integer. A
    ''' missing column or a DBNull value throws, which goes to the Catch, so nothing is written. An
    ''' empty table still produces a document with an empty goods element.
    ''' </summary>
    Public Shared Function newWriteOff(ByVal comment As String, ByVal goodsT As DataTable) As Boolean
        'Подготавливаем xml-delta для добавления в очередь создания нового списания
        Nlogger.Debug("Начинаю создание дельта-файла для нового списания")
        Try
            Dim xmlDoc As New XmlDocument
            'Корневой элемент
            Dim xml_root As XmlElement = xmlDoc.CreateElement("newWriteOff")
            xmlDoc.AppendChild(xml_root)
            'Включаем в xml входные параметры
            xmlHelper.createChild(xmlDoc, xml_root, "comment", comment)
            'Товары в списании
            Dim xml_goods As XmlElement = xmlDoc.CreateElement("goods")
            For Each row As DataRow In goodsT.Rows
                ' The row values are Object and are converted to Integer and Decimal by implicit
                ' late-bound conversion; a value that cannot convert throws.
                Dim id As Integer = row.Item("id")
                Dim count As Decimal = row.Item("count")
                Dim mod_id As Integer = row.Item("mod_id")
                Dim xml_good As XmlElement = xmlDoc.CreateElement("good")
                xmlHelper.createChild(xmlDoc, xml_good, "id", id.ToString)
                xmlHelper.createChild(xmlDoc, xml_good, "count", xmlHelper.decToXml(count))
                xmlHelper.createChild(xmlDoc, xml_good, "mod_id", mod_id.ToString)
                xml_goods.AppendChild(xml_good)
            Next
            xml_root.AppendChild(xml_goods)
            Nlogger.Debug("Создание дельта-файла для нового списания завершено")
            Return writeXmlDelta(xmlDoc)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при создании xml-файла для нового списания", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a newWaybill document. The header holds number, supplier, date, inWay and comment,
    ''' followed by one good element per goodsT row. Each row needs id, count, inPrice, groupId,
    ''' price, mod_id, copy_id and mod_copy_id as numeric values, and a DBNull in any of them
    ''' throws. barcode, name and ext1 to ext5 are read with ToString, so empty cells become empty
    ''' strings.
    ''' </summary>
    Public Shared Function newWaybill(ByVal number As String, ByVal supplierId As Integer, ByVal inDate As Date, ByVal inWay As Boolean, ByVal comment As String, ByVal goodsT As DataTable) As Boolean
        'Подготавливаем xml-delta для добавления в очередь создания новой накладной
        Nlogger.Debug("Начинаю создание дельта-файла для новой накладной")
        Try
            Dim xmlDoc As New XmlDocument
            'Корневой элемент
            Dim xml_root As XmlElement = xmlDoc.CreateElement("newWaybill")
            xmlDoc.AppendChild(xml_root)
            'Включаем в xml входные параметры
            xmlHelper.createChild(xmlDoc, xml_root, "number", number)
            xmlHelper.createChild(xmlDoc, xml_root, "supplierId", supplierId.ToString)
            ' The date is written day first, such as 05-03-2021 14:07:09, so any reader must parse
            ' it with this same pattern rather than a default one.
            xmlHelper.createChild(xmlDoc, xml_root, "date", inDate.ToString("dd-MM-yyyy HH:mm:ss"))
            xmlHelper.createChild(xmlDoc, xml_root, "inWay", inWay.ToString)
            xmlHelper.createChild(xmlDoc, xml_root, "comment", comment)
            'Товары в накладной
            Dim xml_goods As XmlElement = xmlDoc.CreateElement("goods")
            ' Every listed column is read before the good element is created, so a bad value in
            ' any row aborts the whole document.
            For Each row As DataRow In goodsT.Rows
                Dim id As Integer = row.Item("id")
                Dim count As Decimal = row.Item("count")
                Dim inPrice As Decimal = row.Item("inPrice")
                Dim groupId As Integer = row.Item("groupId")
                Dim barcode As String = row.Item("barcode").ToString
                Dim name As String = row.Item("name").ToString
                Dim ext1 As String = row.Item("ext1").ToString
                Dim ext2 As String = row.Item("ext2").ToString
                Dim ext3 As String = row.Item("ext3").ToString
                Dim ext4 As String = row.Item("ext4").ToString
                Dim ext5 As String = row.Item("ext5").ToString
                Dim price As Decimal = row.Item("price")
                Dim mod_id As Integer = row.Item("mod_id")
                Dim copy_id As Integer = row.Item("copy_id")
                Dim mod_copy_id As Integer = row.Item("mod_copy_id")
                Dim xml_good As XmlElement = xmlDoc.CreateElement("good")
                xmlHelper.createChild(xmlDoc, xml_good, "id", id.ToString)
                xmlHelper.createChild(xmlDoc, xml_good, "count", xmlHelper.decToXml(count))
                xmlHelper.createChild(xmlDoc, xml_good, "inPrice", xmlHelper.decToXml(inPrice))
                xmlHelper.createChild(xmlDoc, xml_good, "groupId", groupId.ToString)
                xmlHelper.createChild(xmlDoc, xml_good, "barcode", barcode)
                xmlHelper.createChild(xmlDoc, xml_good, "name", name)
                xmlHelper.createChild(xmlDoc, xml_good, "ext1", ext1)
                xmlHelper.createChild(xmlDoc, xml_good, "ext2", ext2)
                xmlHelper.createChild(xmlDoc, xml_good, "ext3", ext3)
                xmlHelper.createChild(xmlDoc, xml_good, "ext4", ext4)
                xmlHelper.createChild(xmlDoc, xml_good, "ext5", ext5)
                xmlHelper.createChild(xmlDoc, xml_good, "price", xmlHelper.decToXml(price))
                xmlHelper.createChild(xmlDoc, xml_good, "mod_id", mod_id.ToString)
                xmlHelper.createChild(xmlDoc, xml_good, "copy_id", copy_id.ToString)
                xmlHelper.createChild(xmlDoc, xml_good, "mod_copy_id", mod_copy_id.ToString)
                xml_goods.AppendChild(xml_good)
            Next
            xml_root.AppendChild(xml_goods)
            Nlogger.Debug("Создание дельта-файла для накладной завершено")
            Return writeXmlDelta(xmlDoc)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при создании xml-файла для новой накладной", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes a deleteGood document with a single id element for one catalogue item.
    ''' </summary>
    Public Shared Function deleteGood(ByVal goodId As Integer) As Boolean
        'Подготавливаем xml-delta для добавления в очередь удаления товаров в каталоге
        Try
            Nlogger.Debug("Начинаю создание xml-файла для удаления товаров из каталога")
            Dim xmlDoc As New XmlDocument
            'Корневой элемент
            Dim xml_root As XmlElement = xmlDoc.CreateElement("deleteGood")
            xmlDoc.AppendChild(xml_root)
            'Включаем в xml входные параметры
            xmlHelper.createChild(xmlDoc, xml_root, "id", goodId.ToString)
            Nlogger.Debug("Создание xml-файла для удаления товаров из каталога завершено")
            Return writeXmlDelta(xmlDoc)
        Catch ex As Exception
            frm_errorMsg.error("ОШибка при создании xml-файла для удаления товаров из каталога", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes one createGoodCopy document with an id child per array element, in array order. For
    ''' {5, 9} the root holds id "5" and then id "9". An empty array still writes a document with no
    ''' ids, and a Nothing array throws into the Catch.
    ''' </summary>
    Public Shared Function copyGood(ByVal goodIds() As Integer) As Boolean
        'Подготавливаем xml-delta для добавления в очередь создания копии товаров каталога
        Try
            Nlogger.Debug("Начинаю создание xml файла для создания копии товара из каталога")
            Dim xmlDoc As New XmlDocument
            'Корневой элемент
            Dim xml_root As XmlElement = xmlDoc.CreateElement("createGoodCopy")
            xmlDoc.AppendChild(xml_root)
            'Включаем в xml входные параметры
            For Each id As Integer In goodIds
                xmlHelper.createChild(xmlDoc, xml_root, "id", id.ToString())
            Next
            Nlogger.Debug("Создание xml-файла для создания копии товаров из каталога завершено")
            Return writeXmlDelta(xmlDoc)
        Catch ex As Exception
            frm_errorMsg.error("ОШибка при создании xml-файла для создания копии товаров из каталога", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds an editGood document. It carries the same fields as newGood with the item id added,
    ''' and has no stock, setStatus or set elements, so an edit document never carries a stock
    ''' value.
    ''' </summary>
    Public Shared Function editGood(ByVal goodId As Integer, ByVal name As String, ByVal barcode As String, ByVal groupId As Integer, ByVal price As Decimal, ByVal price1 As Decimal, ByVal price2 As Decimal, ByVal price3 As Decimal, ByVal priceC As Decimal, ByVal ext1 As String, ByVal ext2 As String, ByVal ext3 As String, ByVal ext4 As String, ByVal ext5 As String, ByVal minStock As Decimal, ByVal comment As String) As Boolean
        'Подготавливаем xml-delta для добавления в очередь изменения товаров в каталоге
        Nlogger.Debug("Начинаю создание xml-файла для редактирования товара")
        Try
            Dim xmlDoc As New XmlDocument
            'Корневой элемент
            Dim xml_root As XmlElement = xmlDoc.CreateElement("editGood")
            xmlDoc.AppendChild(xml_root)
            'Включаем в xml входные параметры
            xmlHelper.createChild(xmlDoc, xml_root, "id", goodId.ToString)
            xmlHelper.createChild(xmlDoc, xml_root, "name", name)
            xmlHelper.createChild(xmlDoc, xml_root, "barcode", barcode)
            xmlHelper.createChild(xmlDoc, xml_root, "groupId", groupId.ToString)
            xmlHelper.createChild(xmlDoc, xml_root, "price", xmlHelper.decToXml(price))
            xmlHelper.createChild(xmlDoc, xml_root, "price1", xmlHelper.decToXml(price1))
            xmlHelper.createChild(xmlDoc, xml_root, "price2", xmlHelper.decToXml(price2))
            xmlHelper.createChild(xmlDoc, xml_root, "price3", xmlHelper.decToXml(price3))
            xmlHelper.createChild(xmlDoc, xml_root, "priceC", xmlHelper.decToXml(priceC))
            xmlHelper.createChild(xmlDoc, xml_root, "ext1", ext1)
            xmlHelper.createChild(xmlDoc, xml_root, "ext2", ext2)
            xmlHelper.createChild(xmlDoc, xml_root, "ext3", ext3)
            xmlHelper.createChild(xmlDoc, xml_root, "ext4", ext4)
            xmlHelper.createChild(xmlDoc, xml_root, "ext5", ext5)
            xmlHelper.createChild(xmlDoc, xml_root, "minStock", xmlHelper.decToXml(minStock))
            xmlHelper.createChild(xmlDoc, xml_root, "comment", comment)
            Nlogger.Debug("Создание дельта-файла для редактирования товара завершено")
            Return writeXmlDelta(xmlDoc)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при создании xml-файла для редактирования товара", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Wraps a prepared document in the envelope and saves it. The original root becomes
    ''' delta_document/Actions/&lt;root&gt;, next to a uid child holding a new lowercase Guid, so
    ''' newGood ends up under delta_document/Actions/newGood. The file goes to
    ''' remoteControl.dataPath\Delta_v3\&lt;Main.selectedPoint.id&gt;. The folder is created on
    ''' first use.
    ''' </summary>
    Private Shared Function writeXmlDelta(ByVal xmlDoc As XmlDocument) As Boolean
        'Записываем подготовленный xml-файл в delta-папку
        Nlogger.Debug("Начинаю запись в xml-delta файл")
        Try
            Dim folder As String = Main.selectedPoint.id
            Dim dir_temp = remoteControl.dataPath & "\Delta_v3\" & folder
            If Not Directory.Exists(dir_temp) Then
                Nlogger.Debug("Папка для обмена дельта-файлами не была найдена, создаю новую")
                Directory.CreateDirectory(dir_temp)
            End If
            'Заменяем корневой элемент
            Dim xml_root_data As XmlElement = xmlDoc.DocumentElement
            xmlDoc.RemoveAll()
            Dim xml_root As XmlElement = xmlDoc.CreateElement("delta_document")
            xmlDoc.AppendChild(xml_root)
            xmlHelper.createChild(xmlDoc, xml_root, "uid", Guid.NewGuid.ToString.ToLower())
            Dim xml_Actions As XmlElement = xmlDoc.CreateElement("Actions")
            xml_Actions.AppendChild(xml_root_data)
            xml_root.AppendChild(xml_Actions)
            'Сохраняем xml
            xmlDoc.Save(dir_temp & "\" & Now.ToString("yyyy-MM-dd_HH-mm-ss") & randomText(10, False) & ".gml")
            Nlogger.Debug("Создание дельта-файла  завершено")
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при записи данных в xml-delta файл", ex, True)
            Return False
        End Try
    End Function
End Class
End Namespace
