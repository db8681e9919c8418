' Loads pending delta files from a folder under the remote-control data path and applies their
' changes to the local goods database. checkDeltas lists the .gml files in name order and checks
' that each one is free and has the right shape. It then parses each file into an XmlDocument and
' passes it to parseDelta. parseDelta dispatches on the root element name to one handler per
' action kind: goods, waybills, write-offs, groups and copies. A successful file is deleted; a
' failed one gets an _error_ time suffix so that later scans skip it.
Imports System.IO
Imports System.Xml

Namespace RenviZo
Public Class tellavelShop
    ''' <summary>
    ''' Returns True whenever the scan finishes, even if single files failed. It returns False only
    ''' when an exception escapes the per-file handling, for example from File.Move, File.Delete or
    ''' the directory listing. Such an exception stops processing of the remaining files.
    ''' </summary>
    Public Shared Function checkDeltas() As Boolean
        Try
            ' The folder is dataPath, then "\Delta_v3\", then the value KEY.getTellavelID returns
            ' for "key.tellavel".
            Dim deltaFolder As String = CyvaZa.remoteControl.dataPath & "\Delta_v3\" & KEY.getTellavelID("key.tellavel")
            ' When the directory helper reports False there is nothing to read, so the scan counts
            ' as a success.
            If Not Funcs.fileSystem.exitsOrCreateDirectory(deltaFolder) Then Return True

            Dim dirDelta As New DirectoryInfo(deltaFolder)
            Dim fGML() As FileSystemInfo = dirDelta.GetFileSystemInfos("*.gml")
            ' OrderBy with the default string comparer sorts by file name, so the files are
            ' applied in ascending name order.
            Dim files() As FileSystemInfo = fGML.OrderBy(Function(f) f.Name).ToArray()

            Dim deltaCount As Integer = 0
            For Each fDelta As FileSystemInfo In files
                ' The Windows "*.gml" pattern also matches longer extensions that begin with gml,
                ' such as renamed "x.gml_error_..." files. This exact-suffix check skips those.
                If Not fDelta.FullName.EndsWith(".gml") Then Continue For
                ' Main.blockForms is called with False before each file and with True only after
                ' the loop or in the outer Catch.
                Main.blockForms(False)
                ' A busy file is neither moved nor deleted, so it stays in the folder and is
                ' retried on the next call.
                If Not isFileFree(fDelta.FullName) Then
                    Nlogger.Error("Дельта-файл " & fDelta.Name & " недоступен для записи, разбор прерван")
                    Continue For
                End If
                Dim fContent As String = String.Empty
                Try
                    ' A read failure also leaves the file in place for a later retry.
                    fContent = File.ReadAllText(fDelta.FullName)
                Catch ex2 As Exception
                    Nlogger.Error(ex2, "Ошибка чтения дельта-файла")
                    Continue For
                End Try
                ' NUL characters are removed only from this text copy, which serves the shape
                ' check below. The XmlDocument is loaded from the file on disk, not from this
                ' string.
                fContent = Replace(fContent, Char.ConvertFromUtf32(0), "")
                ' The whole text must start with "<delta_document>" and end with
                ' "</delta_document>". An XML declaration, surrounding whitespace or attributes on
                ' the root therefore fail here. Bare action roots such as newgood never get past
                ' this check, so they reach parseDelta only as children of delta_document.
                If Not fContent Like "<delta_document>*</delta_document>" Then
                    Nlogger.Error("Дельта-файл " & fDelta.Name & " имеет некорректный формат, разбор прерван")
                    ' The rename appends "_error_" and the current time in yyyy_MM_dd-HH_mm_ss
                    ' form. The file ends in neither ".gml" nor the scan's exact suffix, so it is
                    ' never processed again.
                    File.Move(fDelta.FullName, fDelta.FullName & "_error_" & Now.ToString("yyyy_MM_dd-HH_mm_ss"))
                    Continue For
                End If
                Dim xmlStream As New FileStream(fDelta.FullName, FileMode.Open, FileAccess.Read)
                Dim xmlDoc As New XmlDocument()
                ' With no resolver, XmlDocument does not fetch external DTDs or entities that the
                ' file refers to.
                xmlDoc.XmlResolver = Nothing
                Try
                    xmlDoc.Load(xmlStream)
                Catch exLoad As XmlException
                    ' The stream is closed before File.Move, because an open handle on the file
                    ' would make the rename fail on Windows.
                    xmlStream.Close()
                    Nlogger.Error(exLoad, "Дельта-файл " & fDelta.Name & " имеет некорректный формат, разбор прерван")
                    File.Move(fDelta.FullName, fDelta.FullName & "_error_" & Now.ToString("yyyy_MM_dd-HH_mm_ss"))
                    Continue For
                End Try

                ' parseDelta works only on the in-memory document, so the stream can be closed
                ' right after it returns.
                Dim solvingResult As Boolean = parseDelta(xmlDoc)
                xmlStream.Close()
                xmlStream.Dispose()
                xmlDoc = Nothing

                ' Each file gets its own outcome: a success deletes it and counts it, and a
                ' failure renames it and shows a notification.
                If solvingResult Then
                    Nlogger.Debug("Дельта-файл загружен, удаляю")
                    File.Delete(fDelta.FullName)
                    deltaCount += 1
                Else
                    File.Move(fDelta.FullName, fDelta.FullName & "_error_" & Now.ToString("yyyy_MM_dd-HH_mm_ss"))
                    showNotification("Не удалось загрузить изменения", "Изменения, сделанные из Дом\Офиса, не были загружены в базу из-за возникшей ошибки.", 10, False)
                    Nlogger.Debug("Дельта-файл не был загружен, проверяю следующий")
                End If
            Next
            Main.blockForms(True)
            ' Main.add_zip and the summary notification run only when at least one file was
            ' applied in this pass.
            If deltaCount > 0 Then
                Main.add_zip(True, False)
                showNotification("TELLAVEL.Market - изменения загружены", "Изменения из Дом\Офиса успешно внесены в базу данных.", 10, False)
                Nlogger.Debug("Изменения из дельта-файлов успешно загружены в базу данных")
            End If
            Return True
        Catch ex As Exception
            Main.blockForms(True)
            Nlogger.Error(ex, "Ошибка при проверке delta-файлов")
            ZidiumHelper.sendError(ex, "Ошибка при проверке дельта-файлов")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Works recursively. The root name is lowercased before matching, so "NewGood" and "newgood"
    ''' reach the same handler. The two handlers that return an Integer count as successful for any
    ''' value of 0 or above, so only -1 means failure. An unknown root name, or any exception raised
    ''' here, gives False.
    ''' </summary>
    Private Shared Function parseDelta(ByVal xmlDoc As XmlDocument) As Boolean
        Nlogger.Debug("Начинаю разбор дельта-файла")
        Try
            Dim rootNode As XmlElement = xmlDoc.DocumentElement
            Select Case rootNode.Name.ToLower()
                Case "newgood"
                    Return createNewGood(rootNode) >= 0
                Case "newwaybill"
                    Return crateNewWaybill(rootNode) >= 0
                Case "deletegood"
                    Return deleteGood(rootNode)
                Case "editgood"
                    Return editGood(rootNode)
                Case "newwriteoff"
                    Return newWriteOff(rootNode)
                Case "newgroup", "editgroup"
                    Return createUpdateGroup(rootNode)
                Case "creategoodcopy"
                    Return createGoodCopy(rootNode)
                Case "delta_document"
                    Dim fResult As Boolean = True

                    ' A missing uid element throws NullReferenceException, which the Catch below
                    ' turns into False.
                    Dim uid As String = rootNode.SelectSingleNode("uid").InnerText

                    Dim dataCheck As DataTable = SQLSelect("SELECT id, status FROM delta_documents WHERE uid='" & TextSQL(uid) & "'").Tables(0)
                    ' Any existing row refuses the document, whatever its status. A file resent
                    ' after an earlier success is therefore renamed as an error as well.
                    If dataCheck.Rows.Count > 0 Then
                        Dim status = dataCheck.Rows(0)("status")
                        Nlogger.Debug("Дельта-документ с uid " & uid & " уже зафиксирован в базе со статусом: " & status.ToString)
                        Return False
                    End If

                    ' The uid row is written with status 0 before any action runs. If an action
                    ' fails, the row stays at 0, and later files with the same uid are refused at
                    ' the check above.
                    SQLInsertUpdate("INSERT INTO delta_documents (uid, date_time, status) VALUES ('" & TextSQL(uid) & "', " & dateSQL(Now) & ", 0)", True)

                    ' Each child of Actions is copied into its own XmlDocument whose root has the
                    ' child's name and inner XML, so the recursive call dispatches on that name.
                    ' Attributes of the child are not copied.
                    For Each sDeltaAction As XmlNode In rootNode.SelectSingleNode("Actions").ChildNodes
                        Dim actionDoc As New XmlDocument()
                        Dim actionRoot As XmlElement = actionDoc.createElement(sDeltaAction.Name)
                        actionRoot.InnerXml = sDeltaAction.InnerXml
                        actionDoc.appendChild(actionRoot)

                        Dim actResult As Boolean = parseDelta(actionDoc)

                        ' Later actions still run after one fails. fResult only latches to False,
                        ' and actions that already succeeded stay applied.
                        If Not actResult Then fResult = False
                    Next

                    ' Status 1 is written only when every action in the list returned True. For
                    ' example, three actions with one failure leave status 0 and return False.
                    If fResult Then SQLInsertUpdate("UPDATE delta_documents SET status=1 WHERE uid='" & TextSQL(uid) & "'", True)

                    Debug.WriteLine("uid: " & uid & ", result: " & fResult)
                    Return fResult
            End Select
            Nlogger.Debug("Не удалось разобрать дельта-файл для заголовка: " & rootNode.Name)
            Return False
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка при разборе delta-файла")
            ZidiumHelper.sendError(ex, "ошибка разбора дельта файла")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads every child's text as a good id, using VB's implicit String-to-Integer conversion, and
    ''' copies all of those goods in one call. A non-numeric id throws and yields False. Errors are
    ''' reported through frm_errorMsg.error, not through Nlogger and ZidiumHelper as in the other
    ''' handlers.
    ''' </summary>
    Private Shared Function createGoodCopy(sNode As XmlNode) As Boolean
        Nlogger.Debug("Начинаю создавать копии товаров из дельта-файла")
        Try
            ' The array is sized to the number of children, so a node with no children passes an
            ' empty array.
            Dim goodIds() As Integer = New Integer(sNode.ChildNodes.Count - 1) {}
            For ix = 0 To sNode.ChildNodes.Count - 1
                goodIds(ix) = sNode.ChildNodes(ix).InnerText
            Next

            Nlogger.Debug("Создание копии товара из дельта-файла завершено")
            ' Success means only that createGoodCopy returned an object rather than Nothing.
            Return Not IsNothing(frm_goodsCatalog.createGoodCopy(goodIds))
        Catch ex As Exception
            frm_errorMsg.error("Ошибка создания копии из дельта-файла", ex, False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Serves both newgroup and editgroup. groupId stays -1 for newgroup, and only editgroup reads
    ''' an id element. Every other element listed is required: a missing one throws
    ''' NullReferenceException and yields False.
    ''' </summary>
    Private Shared Function createUpdateGroup(groupNode As XmlNode) As Boolean
        Nlogger.Debug("Начинаю запись новой категории из дельта-файла")
        Try
            Dim groupId As Integer = -1
            If groupNode.Name.ToLower() = "editgroup" Then
                groupId = groupNode.SelectSingleNode("id").InnerText
            End If
            Dim name As String = groupNode.SelectSingleNode("name").InnerText
            Dim parentGroupId As Integer = groupNode.SelectSingleNode("id_parent").InnerText
            Dim goodsType As Integer = groupNode.SelectSingleNode("goodsType").InnerText
            Dim fractionalDigits As Integer = groupNode.SelectSingleNode("digits").InnerText
            Dim units As String = groupNode.SelectSingleNode("units").InnerText
            Dim maxDiscount As Decimal = xmlHelper.xmlToDec(groupNode.SelectSingleNode("maxDiscount").InnerText)
            ' The Boolean fields use VB's implicit conversion, which accepts "True"/"False" and
            ' numeric text such as "1" or "0".
            Dim needComment As Boolean = groupNode.SelectSingleNode("needComment").InnerText
            Dim taxType As Integer = groupNode.SelectSingleNode("taxType").InnerText
            Dim nonFiscal As Boolean = groupNode.SelectSingleNode("nonFiscal").InnerText
            Dim freePrice As Integer = groupNode.SelectSingleNode("freePrice").InnerText
            Dim nds As Decimal = xmlHelper.xmlToDec(groupNode.SelectSingleNode("nds").InnerText)
            Dim taxSystem As Integer = groupNode.SelectSingleNode("taxSystem").InnerText

            Nlogger.Debug("Запись о новой категории из дельта-файла завершена")
            ' The arguments after taxSystem, and the 0 and 1 between them, are fixed values that
            ' the delta cannot set.
            Return frm_CategoryCard.createUpdateCategory(groupId, name, parentGroupId, goodsType, units, fractionalDigits, maxDiscount, needComment, 0, taxType, nonFiscal, 1, freePrice, nds, taxSystem, 0, 0, False, "")
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка при создании новой категории из дельта-файла")
            ZidiumHelper.sendError(ex, "Ошибка создания категории из дельта-файла")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a table of goods to write off and hands it to createWriteOff together with the
    ''' comment. The comment and goods elements are required, and a missing one throws and yields
    ''' False.
    ''' </summary>
    Private Shared Function newWriteOff(wroNode As XmlNode) As Boolean
        Nlogger.Debug("Начинаю запись нового списания из xml-файла")
        Try
            Dim comment As String = wroNode.SelectSingleNode("comment").InnerText
            Dim goods As XmlNode = wroNode.SelectSingleNode("goods")

            ' The columns are added without a type, so they are String columns. The numbers are
            ' stored as text when each row is added.
            Dim tGoods As New DataTable()
            Dim tgCols() As String = {"id", "count", "mod_id"}
            For Each strCol As String In tgCols
                tGoods.Columns.Add(strCol)
            Next

            For Each goodNode As XmlNode In goods.ChildNodes
                Dim goodId As Integer = goodNode.SelectSingleNode("id").InnerText
                Dim goodCount As Decimal = xmlHelper.xmlToDec(goodNode.SelectSingleNode("count").InnerText)
                Dim modificationId As Integer = -1
                ' mod_id is optional and is used only when exactly one such element exists;
                ' otherwise -1 is passed for the row.
                If goodNode.SelectNodes("mod_id").Count = 1 Then modificationId = goodNode.SelectSingleNode("mod_id").InnerText
                tGoods.Rows.Add(goodId, goodCount, modificationId)
            Next

            Nlogger.Debug("Запись о новом списании из xml-файла завершена")
            Return frm_goodsListForActions.createWriteOff(comment, tGoods, -1)
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка при создании списания из xml-файла")
            ZidiumHelper.sendError(ex, "Ошибка создания списания из дельта-файла")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Overwrites every editable field of the good with the given id in a single UPDATE, so all
    ''' listed elements must be present. Prices and minStock go through xmlHelper.xmlToDec, and text
    ''' fields through TextSQL. The result is whatever SQLInsertUpdate returns.
    ''' </summary>
    Private Shared Function editGood(goodNode As XmlNode) As Boolean
        Nlogger.Debug("Начинаю редактировать товар в каталоге из xml-файла")
        Try
            Dim goodId As Integer = goodNode.SelectSingleNode("id").InnerText
            Dim name As String = goodNode.SelectSingleNode("name").InnerText
            Dim barCode As String = goodNode.SelectSingleNode("barcode").InnerText
            Dim groupId As Integer = goodNode.SelectSingleNode("groupId").InnerText
            Dim price As Decimal = xmlHelper.xmlToDec(goodNode.SelectSingleNode("price").InnerText)
            Dim price1 As Decimal = xmlHelper.xmlToDec(goodNode.SelectSingleNode("price1").InnerText)
            Dim price2 As Decimal = xmlHelper.xmlToDec(goodNode.SelectSingleNode("price2").InnerText)
            Dim price3 As Decimal = xmlHelper.xmlToDec(goodNode.SelectSingleNode("price3").InnerText)
            Dim priceC As Decimal = xmlHelper.xmlToDec(goodNode.SelectSingleNode("priceC").InnerText)
            Dim ext1 As String = goodNode.SelectSingleNode("ext1").InnerText
            Dim ext2 As String = goodNode.SelectSingleNode("ext2").InnerText
            Dim ext3 As String = goodNode.SelectSingleNode("ext3").InnerText
            Dim ext4 As String = goodNode.SelectSingleNode("ext4").InnerText
            Dim ext5 As String = goodNode.SelectSingleNode("ext5").InnerText
            Dim minStock As Decimal = xmlHelper.xmlToDec(goodNode.SelectSingleNode("minStock").InnerText)
            Dim comment As String = goodNode.SelectSingleNode("comment").InnerText

            Dim strQuery As String = "UPDATE goods SET group_id='" & groupId & "', barcode='" & TextSQL(barCode) &
                                     "', name ='" & TextSQL(name) & "', price='" & SummSQL(price) &
                                     "', price1='" & SummSQL(price1) & "', price2='" & SummSQL(price2) &
                                     "', price3='" & SummSQL(price3) & "', priceC='" & SummSQL(priceC) &
                                     "', ext1='" & TextSQL(ext1) & "', ext2='" & TextSQL(ext2) &
                                     "', ext3='" & TextSQL(ext3) & "', ext4='" & TextSQL(ext4) &
                                     "', ext5='" & TextSQL(ext5) & "', comment='" & TextSQL(comment) &
                                     "',  minimum_stock=" & SummSQL(minStock) & " WHERE id='" & goodId & "'"

            Nlogger.Debug("Редактирование товара в каталоге из xml-файла завершено")
            Return SQLInsertUpdate(strQuery, True)
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка при редактировании товара в каталоге по xml-файлу")
            ZidiumHelper.sendError(ex, "Ошибка редактирования товара из дельта-файла")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Marks the good as deleted by setting is_deleted=1; the row itself remains. goodid is an
    ''' Integer, so non-numeric text throws and yields False.
    ''' </summary>
    Private Shared Function deleteGood(goodNode As XmlNode) As Boolean
        Nlogger.Debug("Удаление товаров из каталога из дельта-файла")
        Try
            Dim goodid As Integer = goodNode.SelectSingleNode("id").InnerText

            Return SQLInsertUpdate("UPDATE goods SET is_deleted=1 WHERE id=" & goodid, True)
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка при удалении товаров из каталога по дельта-файлу")
            ZidiumHelper.sendError(ex, "Ошибка удаления товаров по дельта-файлу")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the id from createNewWaybill, or -1 on any exception. Every goods child becomes one
    ''' row of the waybill table. Before a row is added, the good's retail price is set to the
    ''' item's price. The good can be an existing one, a copy, or a newly created good.
    ''' </summary>
    Private Shared Function crateNewWaybill(wbNode As XmlNode) As Integer
        Nlogger.Debug("Начинаю создание новой накладной из дельта-файла")
        Try
            Dim waybillNumner As String = wbNode.SelectSingleNode("number").InnerText
            Dim supplierId As Integer = wbNode.SelectSingleNode("supplierId").InnerText
            ' The date uses VB's implicit String-to-Date conversion, which follows the current
            ' culture.
            Dim waybillDate As Date = wbNode.SelectSingleNode("date").InnerText
            Dim inWay As Boolean = wbNode.SelectSingleNode("inWay").InnerText
            Dim comment As String = wbNode.SelectSingleNode("comment").InnerText
            Dim goods As XmlNode = wbNode.SelectSingleNode("goods")

            Dim tNewPse As New DataTable()

            Dim tnpCols() As String = {"id", "count", "inPrice", "modId"}
            For Each sCol As String In tnpCols
                tNewPse.Columns.Add(sCol)
            Next

            For Each gdNode As XmlNode In goods.ChildNodes
                Dim goodId As Integer = gdNode.SelectSingleNode("id").InnerText
                Dim price As Decimal = xmlHelper.xmlToDec(gdNode.SelectSingleNode("price").InnerText)
                Dim modificationId As Integer = -1
                If gdNode.SelectNodes("mod_id").Count = 1 Then modificationId = gdNode.SelectSingleNode("mod_id").InnerText

                ' goodId -1 marks an item that does not exist yet. If exactly one copy_id element
                ' is present and is not -1, the good is copied; otherwise a new good is created
                ' from the item's fields.
                If goodId = -1 Then
                    Dim copyId As Integer = -1
                    If gdNode.SelectNodes("copy_id").Count = 1 Then copyId = gdNode.SelectSingleNode("copy_id").InnerText
                    If copyId <> -1 Then
                        ' The new id is taken from the copyId column of the first returned row. If
                        ' nothing is returned, the exception fails the whole waybill with -1.
                        goodId = frm_goodsCatalog.createGoodCopy({copyId}).Rows(0)("copyId")
                        SQLInsertUpdate("UPDATE goods SET price=" & SummSQL(price) & " WHERE id=" & goodId, True)

                        Dim modCopyId As Integer = -1
                        ' Example: mod_copy_id 5 reads the name of modification 5 on the source
                        ' good. It then looks up the non-deleted modification with that name on
                        ' the new copy. If there is no match, Rows(0) throws and the whole waybill
                        ' fails.
                        If gdNode.SelectNodes("mod_copy_id").Count = 1 Then modCopyId = gdNode.SelectSingleNode("mod_copy_id").InnerText
                        If modCopyId <> -1 Then
                            Dim modName As String = SQLSelect("SELECT name FROM goods_modifications WHERE id='" & modCopyId & "'").Tables(0).Rows(0)("name").ToString
                            modificationId = SQLSelect("SELECT id FROM goods_modifications WHERE good_id='" & goodId & "' and name='" & TextSQL(modName) & "' and is_deleted=0").Tables(0).Rows(0)(0)
                        End If
                    Else
                        Dim groupId As Integer = gdNode.SelectSingleNode("groupId").InnerText
                        Dim barCode As String = gdNode.SelectSingleNode("barcode").InnerText
                        Dim name As String = gdNode.SelectSingleNode("name").InnerText
                        Dim ext1 As String = gdNode.SelectSingleNode("ext1").InnerText
                        Dim ext2 As String = gdNode.SelectSingleNode("ext2").InnerText
                        Dim ext3 As String = gdNode.SelectSingleNode("ext3").InnerText
                        Dim ext4 As String = gdNode.SelectSingleNode("ext4").InnerText
                        Dim ext5 As String = gdNode.SelectSingleNode("ext5").InnerText

                        ' A new good gets only its name, barcode, group, price and ext fields. The
                        ' other prices, stock, min stock and comment are passed as zero or empty.
                        goodId = frm_goodCard.createNewGood(name, barCode, groupId, price, 0, 0, 0, 0, ext1, ext2, ext3, ext4, ext5, 0, 0, "", 0, 0, 0)
                        If goodId = -1 Then
                            Nlogger.Error("Не удалось создать новый товар из дельта-файла накладной, товар будет пропущен.")
                            ' Only this item is dropped; the waybill is still created from the
                            ' remaining rows.
                            Continue For
                        End If
                    End If
                Else
                    ' An existing good keeps its id, but its retail price is overwritten with the
                    ' item's price.
                    SQLInsertUpdate("UPDATE goods SET price=" & SummSQL(price) & " WHERE id=" & goodId, True)
                End If

                ' count and inPrice are read after the good is resolved, and are required for
                ' every item that is not skipped.
                Dim count As Decimal = xmlHelper.xmlToDec(gdNode.SelectSingleNode("count").InnerText)
                Dim inPrice As Decimal = xmlHelper.xmlToDec(gdNode.SelectSingleNode("inPrice").InnerText)
                tNewPse.Rows.Add(goodId, count, inPrice, modificationId)
            Next

            Nlogger.Debug("Создание накладной из дельта-файла завершено")
            Return frm_waybillCard.createNewWaybill(waybillNumner, supplierId, waybillDate, inWay, comment, tNewPse, -1, False)
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка при создании новой накладной из дельта-файла")
            ZidiumHelper.sendError(ex, "Ошибка создания новой накладной из дельта-файла")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Creates the good through frm_goodCard.createNewGood and returns its id, which is -1 on
    ''' failure or on any exception. If setStatus is above zero and exactly one set element exists,
    ''' it then adds either set components or assortment modifications.
    ''' </summary>
    Private Shared Function createNewGood(newGoodNode As XmlNode) As Integer
        Nlogger.Debug("Начинаю создание нового товара из дельта-файла")
        Try
            Dim name As String = newGoodNode.SelectSingleNode("name").InnerText
            Dim barCode As String = newGoodNode.SelectSingleNode("barcode").InnerText
            Dim groupId As Integer = newGoodNode.SelectSingleNode("groupId").InnerText
            Dim price As Decimal = xmlHelper.xmlToDec(newGoodNode.SelectSingleNode("price").InnerText)
            Dim price1 As Decimal = xmlHelper.xmlToDec(newGoodNode.SelectSingleNode("price1").InnerText)
            Dim price2 As Decimal = xmlHelper.xmlToDec(newGoodNode.SelectSingleNode("price2").InnerText)
            Dim price3 As Decimal = xmlHelper.xmlToDec(newGoodNode.SelectSingleNode("price3").InnerText)
            Dim priceC As Decimal = xmlHelper.xmlToDec(newGoodNode.SelectSingleNode("priceC").InnerText)
            Dim ext1 As String = newGoodNode.SelectSingleNode("ext1").InnerText
            Dim ext2 As String = newGoodNode.SelectSingleNode("ext2").InnerText
            Dim ext3 As String = newGoodNode.SelectSingleNode("ext3").InnerText
            Dim ext4 As String = newGoodNode.SelectSingleNode("ext4").InnerText
            Dim ext5 As String = newGoodNode.SelectSingleNode("ext5").InnerText
            Dim stock As Decimal = xmlHelper.xmlToDec(newGoodNode.SelectSingleNode("stock").InnerText)
            Dim minStock As Decimal = xmlHelper.xmlToDec(newGoodNode.SelectSingleNode("minStock").InnerText)
            Dim comment As String = newGoodNode.SelectSingleNode("comment").InnerText

            Dim setStatus As Integer = 0
            ' setStatus is optional and defaults to 0, which creates a plain good without
            ' components.
            If newGoodNode.SelectNodes("setStatus").Count = 1 Then setStatus = newGoodNode.SelectSingleNode("setStatus").InnerText

            Dim newId As Integer = frm_goodCard.createNewGood(name, barCode, groupId, price, price1, price2, price3, priceC, ext1, ext2, ext3, ext4, ext5, stock, minStock, comment, setStatus, 0, 0)
            ' The results of the inserts below are not checked. The new id is returned even if
            ' some of them fail.
            If setStatus > 0 AndAlso newId <> -1 Then
                If newGoodNode.SelectNodes("set").Count = 1 Then
                    Dim setNode As XmlNode = newGoodNode.SelectSingleNode("set")
                    Select Case setStatus
                        ' For Set, each component is stored with its count and a fixed discount of
                        ' 0.
                        Case tellavel.db.goodsAndCategories.goodsSetStatuses.Set
                            For Each sGood As XmlElement In setNode.ChildNodes
                                Dim good_id As Integer = sGood.SelectSingleNode("good_id").InnerText
                                Dim count As Decimal = xmlHelper.xmlToDec(sGood.SelectSingleNode("count").InnerText)

                                SQLInsertUpdate("INSERT INTO good_sets (parent_id, good_id, count, discount, is_deleted) VALUES ('" & newId & "', '" & good_id & "'," & SummSQL(count) & ", " & SummSQL(0) & ",0)", True)
                            Next
                        ' For Bundle, each component also carries its own discount from the file.
                        Case tellavel.db.goodsAndCategories.goodsSetStatuses.Bundle
                            For Each sGood As XmlElement In setNode.ChildNodes
                                Dim good_id As Integer = sGood.SelectSingleNode("good_id").InnerText
                                Dim count As Decimal = xmlHelper.xmlToDec(sGood.SelectSingleNode("count").InnerText)
                                Dim discount As Decimal = xmlHelper.xmlToDec(sGood.SelectSingleNode("discount").InnerText)

                                SQLInsertUpdate("INSERT INTO good_sets (parent_id, good_id, count, discount, is_deleted) VALUES ('" & newId & "', '" & good_id & "'," & SummSQL(count) & ", " & SummSQL(discount) & ",0)", True)
                            Next
                        ' For Assortiment, each child adds a modification with its name and a
                        ' stock of 0. Any other setStatus value matches no case and inserts
                        ' nothing.
                        Case tellavel.db.goodsAndCategories.goodsSetStatuses.Assortiment
                            For Each sNode As XmlElement In setNode.ChildNodes
                                Dim modName As String = sNode.SelectSingleNode("name").InnerText
                                SQLInsertUpdate("INSERT INTO goods_modifications (good_id, name, stock) VALUES (" & newId & ", '" & TextSQL(modName) & "', '" & SummSQL(0) & "')", True)
                            Next
                    End Select
                End If
            End If

            Nlogger.Debug("Создание нового товара из дельта-файла завершено")
            Return newId
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка при создании нового товара из дельта-файла")
            ZidiumHelper.sendError(ex, "Ошибка создания нового товара из дельта-файла")
            Return -1
        End Try
    End Function
End Class
End Namespace
