' Imports a goods catalog and a client list from XML files in the sync folder's in subfolder into
' the local database, and exports daily sales and single waybill, write-off and inventory
' documents as XML into the out subfolder. Every public entry point returns False at once when the
' work mode is home or the network state is client. The two imports first set is_deleted=1 on
' every target row, then clear it on (or insert) each row found in the file, so rows missing from
' the file stay marked deleted. Both imports run between SQLbegin and SQLcommit, call SQLrollback
' and rename the source file on any exception, and delete it on success. Exports read rows with
' SQLSelect, build an XmlDocument through createChild and decToXml, and save it, returning False
' after showing an error if anything throws.
Imports System.Data.SQLite
Imports System.IO
Imports System.Globalization
Imports System.Xml
Imports System.Xml.Serialization
Imports RenviZo.tellavel.db.clientsAndGroups
Imports RenviZo.Funcs.xmlHelper
Imports RenviZo.Funcs.fileSystem
Imports NLog

Namespace RenviZo
''' <summary>
''' Holds only Shared members plus the two nested serialization types, so there is no instance
''' state; every call depends only on the database and the CyvaZa settings it reads for mode,
''' network state and paths.
''' </summary>
Public Class syncXml

    ''' <summary>
    ''' Returns True when the catalog was loaded or when there is no file to load, and False when it
    ''' is blocked by mode, declined by the user, empty, or failed. Groups are written in a first
    ''' pass and goods in a second, because each good looks up its group id by uid and needs that
    ''' group to exist already.
    ''' </summary>
    Public Shared Function loadCatalog(Optional filePath As String = "", Optional confirm As Boolean = True) As Boolean
        Try
            ' Or does not short-circuit, so both settings are read; either condition alone blocks
            ' the import.
            If CyvaZa.main.workMode = CyvaZa.workModes.home Or CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                Nlogger.Debug("В режиме дом\офис или клиент действие не выполняется")
                Return False
            End If

            ' Any path of three characters or fewer, including the empty default, is replaced by
            ' catalog.xml in the incoming folder under the getTellavelID id.
            If filePath.Length <= 3 Then
                filePath = CyvaZa.remoteControl.syncXMLpath & "\in\" & getTellavelID("key.tellavel") & "\catalog.xml"
            End If
            ' A missing file counts as success with nothing to do, so scheduled callers do not
            ' treat an empty in-folder as an error; only a warning is logged.
            If Not File.Exists(filePath) Then
                Nlogger.Warn("Файл для загрузки каталога из xml по пути " & filePath & " не найден")
                Return True
            End If

            ' Declining the prompt returns False before anything is read or written.
            If confirm Then
                If MessageBox.Show("Обновить каталог товаров из файла XML?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then
                    Return False
                End If
            End If
            Nlogger.Debug("Начинаю загрузку каталога из xml")

            ' Считываем файл
            Dim xmlDoc As New XmlDocument
            ' With no resolver, Load does not fetch external DTDs or entities referenced by the
            ' file.
            xmlDoc.XmlResolver = Nothing
            Dim fs As New FileStream(filePath, IO.FileMode.Open, IO.FileAccess.Read)
            ' The parse here makes malformed XML throw before any database work starts, so the
            ' Catch only renames the file and the rollback has nothing to undo.
            xmlDoc.Load(fs)
            fs.Close()
            Dim catalog As New DataSet
            ' ReadXml infers tables from the element structure; only Tables(0) is used after this,
            ' where each row is one good that also repeats its group's columns.
            catalog.ReadXml(filePath)
            ' A file that yields no table at all is rejected before the transaction starts and is
            ' left in place.
            If catalog.Tables.Count = 0 Then
                MessageBox.Show("Файл не содержит необходимые данные для загрузки", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            ' показываем окошко с ожиданием
            Dim waitThread = New Threading.Thread(AddressOf wait.ShowSplashScreen) With {
                .IsBackground = True
            }
            waitThread.Start()
            wait.UdpateStatusText("Идет загрузка товаров из файла")

            ' Everything from here to SQLcommit forms one span; the Catch calls SQLrollback, so a
            ' single bad row aborts the whole catalog and not just that row.
            SQLbegin()
            Debug.WriteLine("-")
            ' Soft-deletes every good and category up front; the loops below set is_deleted=0 only
            ' on rows named in the file, so anything absent from the file stays deleted after
            ' commit.
            SQLInsertUpdate("UPDATE goods SET is_deleted=1", True)
            SQLInsertUpdate("UPDATE goodsCategories SET is_deleted=1", True)

            ' Создаем группы
            Dim groupsTable = catalog.Tables(0).DefaultView.ToTable(True, "group_uid")
            Dim groupRow As DataRow
            For Each groupRow In groupsTable.Rows
                Dim gr_uid As String = groupRow("group_uid").ToString
                ' Single quotes are doubled for the DataTable.Select expression syntax, e.g. uid
                ' a'b becomes the filter group_uid='a''b'.
                Dim gr_filter As String = "group_uid='" & gr_uid.Replace("'", "''") & "'"
                ' Name and all other group attributes come from the first good row with this uid;
                ' differing values on later rows of the same group are ignored.
                Dim gr_name As String = catalog.Tables(0).Select(gr_filter)(0)("group_name").ToString
                ' Looked up by uid, not by name, so renaming a group in the file updates the
                ' existing category instead of creating another.
                Dim dt As DataTable = SQLSelect("SELECT id FROM goodsCategories WHERE uid='" & TextSQL(gr_uid) & "'").Tables(0)
                Dim gr_id As Integer = 0
                ' 100.0 is used when the column is missing or blank; any other text goes through
                ' SqlNumber, which throws on a non-number and fails the whole load.
                Dim gr_max_discount As String = "100.0"
                ' Indexing a column that the file does not contain throws; the empty Catch keeps
                ' the default, so optional columns may be absent entirely.
                Try
                    gr_max_discount = catalog.Tables(0).Select(gr_filter)(0)("group_maxDiscount").ToString
                    If gr_max_discount.Length = 0 Then
                        gr_max_discount = "100.0"
                    End If
                Catch ex As Exception
                End Try

                ' 0 means "not given": an update then leaves taxType unchanged, and an insert
                ' turns it into 1.
                Dim gr_taxType As Integer = 0
                Try
                    Dim s As String = catalog.Tables(0).Select(gr_filter)(0)("group_taxType").ToString
                    If Trim(s).Length > 0 Then
                        ' A non-integer value throws in CType and is swallowed, leaving 0 exactly
                        ' as if the column were blank.
                        gr_taxType = CType(s, Integer)
                    End If
                Catch ex As Exception

                End Try
                ' -1 means "not given": an update skips goods_type and an insert writes 0.
                Dim gr_goodsType As Integer = -1
                Try
                    Dim s As String = catalog.Tables(0).Select(gr_filter)(0)("group_goodsType").ToString
                    If Trim(s).Length > 0 Then
                        gr_goodsType = CType(s, Integer)
                    End If
                Catch ex As Exception

                End Try
                ' -1 means "not given": an update skips digits and an insert writes 3.
                Dim gr_digits As Integer = -1
                Try
                    Dim s As String = catalog.Tables(0).Select(gr_filter)(0)("digits").ToString
                    If Trim(s).Length > 0 Then
                        gr_digits = CType(s, Integer)
                    End If
                Catch ex As Exception

                End Try
                ' Nothing means "not given": an update skips units, while an insert still passes
                ' it to TextSQL for the units column.
                Dim gr_units As String = Nothing
                Try
                    Dim s As String = catalog.Tables(0).Select(gr_filter)(0)("units").ToString
                    If Trim(s).Length > 0 Then
                        gr_units = s
                    End If
                Catch ex As Exception

                End Try
                ' Anything that is not Nothing goes through SqlNumber, where an unparsable value
                ' throws and rolls back the whole load.
                Dim gr_is_ukr_excise As String = Nothing
                Try
                    Dim s As String = catalog.Tables(0).Select(gr_filter)(0)("is_ukr_excise").ToString
                    If Trim(s).Length > 0 Then
                        gr_is_ukr_excise = s
                    End If
                Catch ex As Exception

                End Try
                ' Unlike is_ukr_excise, this value is kept as text and quoted, so any string is
                ' accepted.
                Dim gr_ukr_uktzed As String = Nothing
                Try
                    Dim s As String = catalog.Tables(0).Select(gr_filter)(0)("ukr_uktzed").ToString
                    If Trim(s).Length > 0 Then
                        gr_ukr_uktzed = s
                    End If
                Catch ex As Exception
                End Try
                ' Exactly one matching row is updated; zero rows, and also more than one row with
                ' the same uid, go to the insert branch.
                If dt.Rows.Count = 1 Then
                    ' The UPDATE always sets name, is_deleted=0 and max_discount, and appends each
                    ' optional column only when its value differs from the "not given" default, so
                    ' a missing column leaves the stored value untouched. For example, blank
                    ' taxType with goodsType 2 gives SET name=..., is_deleted=0,
                    ' max_discount=100.0, goods_type=2.
                    gr_id = dt.Rows(0)("id")
                    ' Обновляем группу
                    SQLInsertUpdate("UPDATE goodsCategories SET name='" & TextSQL(gr_name) & "', is_deleted=0, max_discount=" & SqlNumber(gr_max_discount) & If(gr_taxType > 0, ", taxType=" & gr_taxType, "") & If(gr_goodsType <> -1, ", goods_type=" & gr_goodsType, "") & If(gr_digits <> -1, ", digits=" & gr_digits, "") & If(gr_units IsNot Nothing, ", units='" & TextSQL(gr_units) & "'", "") & If(gr_is_ukr_excise IsNot Nothing, ", is_ukr_excise=" & SqlNumber(gr_is_ukr_excise), "") & If(gr_ukr_uktzed IsNot Nothing, ", ukr_uktzed='" & TextSQL(gr_ukr_uktzed) & "'", "") & " WHERE id=" & gr_id, True)
                Else
                    ' New categories never get taxType 0; a missing or zero value becomes 1.
                    If gr_taxType = 0 Then gr_taxType = 1

                    ' New categories are created at the top level (id_parent -1), and every
                    ' optional field falls back to a fixed default: goods_type 0, digits 3,
                    ' is_ukr_excise 0, ukr_uktzed empty. gr_id is not set here; goods look their
                    ' group up again by uid.
                    Dim s2 As String = "INSERT INTO goodsCategories (name, id_parent, goods_type, units, digits, uid, max_discount, taxType, is_ukr_excise, ukr_uktzed) VALUES ('" & TextSQL(gr_name) & "', -1, " & If(gr_goodsType = -1, "0", gr_goodsType.ToString) & ", '" & TextSQL(gr_units) & "', " & If(gr_digits <> -1, gr_digits, 3) & ", '" & TextSQL(gr_uid) & "', " & SqlNumber(gr_max_discount) & "," & gr_taxType & ", " & If(gr_is_ukr_excise IsNot Nothing, SqlNumber(gr_is_ukr_excise), "0") & "," & If(gr_ukr_uktzed IsNot Nothing, "'" & TextSQL(gr_ukr_uktzed) & "'", "''") & ")"
                    SQLInsertUpdate(s2, True)
                End If
            Next

            ' Создаем товары
            Dim weightPrefix = CyvaZa.devices.barcodeScaner.weightBarcodePrefix
            For Each itemRow As DataRow In catalog.Tables(0).Rows
                Dim gd_uid As String = itemRow("uid").ToString
                Dim gd_name As String = itemRow("name").ToString
                Dim gd_barcode As String = itemRow("barcode").ToString
                Dim gd_group_uid As String = itemRow("group_uid").ToString
                Dim gd_price As String = itemRow("price").ToString
                Dim gd_stock As String = itemRow("stock").ToString
                ' price1..price5 default to 0.0 when the column is absent or blank, so the SQL
                ' always receives five numbers.
                Dim gd_price_AR(0 To 4) As String
                Dim k1 As Integer
                For k1 = 0 To 4
                    gd_price_AR(k1) = "0.0"
                    Try
                        gd_price_AR(k1) = itemRow("price" & (k1 + 1)).ToString
                        If Trim(gd_price_AR(k1)).Length = 0 Then
                            gd_price_AR(k1) = "0.0"
                        End If
                    Catch
                    End Try
                Next

                ' Blank price or stock would make SqlNumber throw; 0.0 is substituted instead.
                If Trim(gd_price).Length = 0 Then gd_price = "0.0"
                If Trim(gd_stock).Length = 0 Then gd_stock = "0.0"

                ' Rows without a uid are logged and skipped, so such goods are neither inserted
                ' nor revived.
                If gd_uid.Length = 0 Then
                    Nlogger.Debug("УИД товара пустой")
                Else
                    ' ext1..ext5 default to empty strings when the column is missing.
                    Dim gd_ext_AR(0 To 4) As String
                    Dim k As Integer
                    For k = 0 To 4
                        gd_ext_AR(k) = String.Empty
                        Try
                            gd_ext_AR(k) = itemRow("ext" & (k + 1)).ToString
                        Catch
                        End Try
                    Next

                    Dim gd_comment As String = String.Empty
                    Try
                        gd_comment = itemRow("comment").ToString
                    Catch
                    End Try

                    Dim plu As String = String.Empty
                    Try
                        ' A non-empty plu overrides the barcode column. A plu that is not an
                        ' integer throws in CType, is swallowed, and leaves the file's barcode in
                        ' place.
                        plu = itemRow("plu").ToString
                        If plu.Length > 0 Then
                            ' The plu is zero-padded to five digits between the weight prefix and
                            ' five zero digits, e.g. plu 42 gives prefix & "00042" & "00000"; a
                            ' plu above 99999 produces more than five digits.
                            Dim s1 As String = weightPrefix & CType(plu, Integer).ToString("00000") & "00000"
                            ' controlSumEAN13 computes the check digit over s1, and that digit is
                            ' appended to form the final barcode.
                            gd_barcode = s1 & barcodes.controlSumEAN13(s1)
                        End If
                    Catch
                    End Try

                    Dim minStock As String = String.Empty
                    Try
                        minStock = itemRow("minStock").ToString
                    Catch
                    End Try
                    ' Blank or missing minStock becomes 0.0 so SqlNumber does not throw.
                    If Trim(minStock).Length = 0 Then
                        minStock = "0.0"
                    End If

                    ' Rows(0) would throw if the group were absent, but the first pass inserted or
                    ' updated every distinct group_uid in this same table, so the lookup finds a
                    ' row.
                    Dim gr_id = CType(SQLSelect("SELECT id FROM goodsCategories WHERE uid='" & TextSQL(gd_group_uid) & "'").Tables(0).Rows(0)("id"), Integer)
                    Dim dt = SQLSelect("SELECT id FROM goods WHERE uid='" & TextSQL(gd_uid) & "'")
                    ' One match updates by uid and sets is_deleted=0; zero or several matches
                    ' insert a new good. Every UPDATE statement overwrites all listed fields,
                    ' including ext and comment, with the file's values or defaults.
                    If dt.Tables(0).Rows.Count = 1 Then
                        ' Обновляем товар
                        SQLInsertUpdate("UPDATE goods SET is_deleted=0, name='" & TextSQL(gd_name) & "', barcode='" & TextSQL(gd_barcode) & "',group_id=" & gr_id & ", stock= " & SqlNumber(gd_stock) & ",price=" & SqlNumber(gd_price) & ", price1=" & SqlNumber(gd_price_AR(0)) & ", price2=" & SqlNumber(gd_price_AR(1)) & ", price3=" & SqlNumber(gd_price_AR(2)) & ", price4=" & SqlNumber(gd_price_AR(3)) & ", price5=" & SqlNumber(gd_price_AR(4)) & ", ext1='" & TextSQL(gd_ext_AR(0)) & "', ext2='" & TextSQL(gd_ext_AR(1)) & "', ext3='" & TextSQL(gd_ext_AR(2)) & "', ext4='" & TextSQL(gd_ext_AR(3)) & "', ext5='" & TextSQL(gd_ext_AR(4)) & "', comment='" & TextSQL(gd_comment) & "', minimum_stock=" & SqlNumber(minStock) & " WHERE uid='" & TextSQL(gd_uid) & "'", True)
                    Else
                        ' Создаем товар
                        SQLInsertUpdate("INSERT INTO goods (name, barcode, group_id, price, stock, ext1, ext2, ext3, ext4, ext5, comment, uid, price1, price2, price3, price4, price5, minimum_stock) VALUES ('" & TextSQL(gd_name) & "', '" & TextSQL(gd_barcode) & "', " & gr_id & ", " & SqlNumber(gd_price) & ", " & SqlNumber(gd_stock) & ", '" & TextSQL(gd_ext_AR(0)) & "', '" & TextSQL(gd_ext_AR(1)) & "', '" & TextSQL(gd_ext_AR(2)) & "', '" & TextSQL(gd_ext_AR(3)) & "', '" & TextSQL(gd_ext_AR(4)) & "', '" & TextSQL(gd_comment) & "', '" & TextSQL(gd_uid) & "', " & SqlNumber(gd_price_AR(0)) & ", " & SqlNumber(gd_price_AR(1)) & ", " & SqlNumber(gd_price_AR(2)) & ", " & SqlNumber(gd_price_AR(3)) & ", " & SqlNumber(gd_price_AR(4)) & ", " & SqlNumber(minStock) & ")", True)
                    End If
                End If
            Next

            Debug.WriteLine("-")
            ' Only reached when every group and good statement succeeded.
            SQLcommit()
            ' Length is used as a Boolean here, nonzero meaning True; after the defaulting above
            ' it is always nonzero, so a successfully loaded file is always deleted and not loaded
            ' again.
            If filePath.Length Then
                File.Delete(filePath)
            End If
            wait.CloseSplashScreen()
            Return True

        Catch ex As Exception
            ' Runs even when the exception came before the splash was started, e.g. while parsing
            ' the file.
            wait.CloseSplashScreen()
            frm_errorMsg.error("Ошибка загрузки товаров из 1С", ex, True)
            SQLrollback()
            ' Renaming moves the file off the fixed catalog.xml name, so the next automatic run
            ' does not retry the same failing file.
            If filePath.Length > 0 Then RenameErrorFile(filePath)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' XmlSerializer shape of one &lt;client&gt; element; elements missing from the file leave the
    ''' property at its initializer or Nothing.
    ''' </summary>
    <XmlRoot(ElementName:="client")>
    Public Class Client
        <XmlElement(ElementName:="uid")>
        Public Property Uid As String

        <XmlElement(ElementName:="name")>
        Public Property Name As String

        <XmlElement(ElementName:="card")>
        Public Property Card As String

        ''' <summary>
        ''' Stays 0 when &lt;discount&gt; is absent; together with PriceId it selects the client's
        ''' group rather than being stored on the client.
        ''' </summary>
        <XmlElement(ElementName:="discount")>
        Public Property Discount As Decimal = 0

        <XmlElement(ElementName:="phone")>
        Public Property Phone As String

        <XmlElement(ElementName:="email")>
        Public Property Email As String

        <XmlElement(ElementName:="address")>
        Public Property Address As String

        ''' <summary>
        ''' Stays 0 when &lt;price_id&gt; is absent; matched against a group's priceColumn.
        ''' </summary>
        <XmlElement(ElementName:="price_id")>
        Public Property PriceId As Integer = 0

        <XmlElement(ElementName:="ext1")>
        Public Property Ext1 As String

        <XmlElement(ElementName:="ext2")>
        Public Property Ext2 As String

        <XmlElement(ElementName:="ext3")>
        Public Property Ext3 As String

        <XmlElement(ElementName:="comment")>
        Public Property Comment As String
    End Class

    <XmlRoot(ElementName:="clients")>
    Public Class Clients
        ''' <summary>
        ''' XmlElement on a list maps repeated &lt;client&gt; elements directly under
        ''' &lt;clients&gt;, with no extra wrapper element.
        ''' </summary>
        <XmlElement(ElementName:="client")>
        Public Property Items As List(Of Client)
    End Class

    ''' <summary>
    ''' Public entry point that forwards both arguments unchanged to loadClients_new.
    ''' </summary>
    Public Shared Function loadClients(Optional filePath As String = "", Optional confirm As Boolean = True) As Boolean
        Return loadClients_new(filePath, confirm)
    End Function

    ''' <summary>
    ''' Return values follow loadCatalog: True for success or no file, False for blocked, declined,
    ''' empty or failed. Each client is assigned a group chosen by its (price_id, discount) pair,
    ''' and the group is created on first use.
    ''' </summary>
    Private Shared Function loadClients_new(Optional filePath As String = "", Optional confirm As Boolean = True) As Boolean
        Try
            If CyvaZa.main.workMode = CyvaZa.workModes.home Or CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                Nlogger.Debug("В режиме дом\офис или клиент действие не выполняется")
                Return False
            End If

            If filePath.Length <= 3 Then
                filePath = CyvaZa.remoteControl.syncXMLpath & "\in\" & getTellavelID("key.tellavel") & "\clients.xml"
            End If
            ' Unlike the catalog import, a missing clients file returns True without logging.
            If Not File.Exists(filePath) Then
                Return True
            End If

            If confirm Then
                If MessageBox.Show("Обновить список покупателей из файла XML?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then
                    Return False
                End If
            End If

            ' Malformed XML, or a root other than <clients>, makes Deserialize throw, which lands
            ' in the Catch and renames the file.
            Dim xmlText = File.ReadAllText(filePath)
            Dim clientsFile As syncXml.Clients
            Using stringReader As TextReader = New StringReader(xmlText)
                Dim xmlSrz = New XmlSerializer(GetType(syncXml.Clients))
                clientsFile = CType(xmlSrz.Deserialize(stringReader), syncXml.Clients)
            End Using
            ' A file with no <client> elements is rejected before the transaction starts and is
            ' left in place.
            If clientsFile.Items.Count = 0 Then
                MessageBox.Show("Файл не содержит необходимые данные для загрузки", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            ' показываем окошко с ожиданием
            Dim waitThread = New Threading.Thread(AddressOf wait.ShowSplashScreen) With {
                .IsBackground = True
            }
            waitThread.Start()
            wait.UdpateStatusText("Идет загрузка покупателей из файла")
            SQLbegin()
            ' Soft-deletes every client first; each client written back below carries isDeleted =
            ' False, so clients missing from the file stay deleted.
            SQLInsertUpdate("UPDATE clients SET is_deleted=1", True)
            ' Both lists are read once before the loop; groups created during the loop are
            ' appended to GroupsSQL, but clientsSQL is never refreshed.
            Dim clientsSQL = tellavel.db.clientsAndGroups.client.getClientsList(False, -1)
            Dim GroupsSQL = tellavel.db.clientsAndGroups.group.getGroupsList(True, -1).ToList

            ' In VB string comparison Nothing equals "", so clients with an empty or missing <uid>
            ' are both skipped.
            For Each cXML In From cli As Client In clientsFile.Items Where cli.Uid <> ""

                ' Загружаем/создаем группу клиента
                Dim grsList = From gr In GroupsSQL Where gr.priceColumn = cXML.PriceId And gr.discount = cXML.Discount
                Dim gr2save As New tellavel.db.clientsAndGroups.group With {
                    .priceColumn = cXML.PriceId,
                    .discount = cXML.Discount
                }
                If grsList.Any Then
                    gr2save.id = grsList.First.id
                Else
                    Console.WriteLine("create new group")
                    ' Generated name, e.g. discount 5 and price 2 give "Группа (скидка: 5%, цена:
                    ' 2)".
                    gr2save.name = "Группа (скидка: " & gr2save.discount & "%, цена: " & gr2save.priceColumn & ")"
                    gr2save.save()
                    ' Adding the new group to the in-memory list lets later clients with the same
                    ' pair find it instead of creating a duplicate group.
                    GroupsSQL.Add(gr2save)
                End If

                ' Matches by uid against the snapshot taken before the loop, so two file entries
                ' with the same new uid both arrive at save without an id.
                Dim p = From cl In clientsSQL Where cl.uid = cXML.Uid
                ' Every field is taken from the file, so an element missing there replaces the
                ' stored value with Nothing; card and discount are handled separately, discount
                ' through the group.
                Dim cli As New tellavel.db.clientsAndGroups.client With {
                    .isDeleted = False,
                    .groupId = gr2save.id,
                    .name = cXML.Name,
                    .card = cXML.Card,
                    .address = cXML.Address,
                    .phone = cXML.Phone,
                    .email = cXML.Email,
                    .extFields = New Dictionary(Of Integer, String) From {
                            {1, cXML.Ext1},
                            {2, cXML.Ext2},
                            {3, cXML.Ext3}
                    },
                    .comment = cXML.Comment,
                    .uid = cXML.Uid
                }
                ' With an id from the snapshot the record is tied to the existing client; without
                ' one it is left unset.
                If p.Any Then
                    cli.id = p.First.id
                End If
                cli.save()
            Next

            ' As in loadCatalog, success deletes the file, while the Catch rolls back and renames
            ' it.
            SQLcommit()
            If filePath.Length > 0 Then File.Delete(filePath)
            wait.CloseSplashScreen()
            Return True
        Catch ex As Exception
            wait.CloseSplashScreen()
            frm_errorMsg.error("Ошибка загрузки клиентов из файла", ex, True)
            SQLrollback()
            If filePath.Length > 0 Then RenameErrorFile(filePath)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Writes one sales_&lt;day&gt;.xml per calendar day from lastDay back to firstDay, each
    ''' holding that day's sales, payments, returns, cash withdrawals and cash deposits. Returns
    ''' True once all files are written.
    ''' </summary>
    Public Shared Function uploadSales(Optional iPath As String = "", Optional firstDay As DateTime = #1/1/2001#, Optional lastDay As DateTime = #1/1/2001#) As Boolean
        Try
            If CyvaZa.main.workMode = CyvaZa.workModes.home Or CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                Nlogger.Debug("В режиме дом\офис или клиент действие не выполняется")
                Return False
            End If

            ' The 1/1/2001 default serves as a "not given" marker: a missing firstDay becomes
            ' seven days ago and a missing lastDay becomes today. Given dates keep only their date
            ' part.
            If firstDay = #1/1/2001# Then
                firstDay = Now.Date.AddDays(-7)
            Else
                firstDay = firstDay.Date
            End If
            If lastDay = #1/1/2001# Then
                lastDay = Now.Date
            Else
                lastDay = lastDay.Date
            End If

            ' Default target is out\<id>; a non-empty iPath replaces the whole path rather than
            ' being appended to it.
            Dim exportPath As String = CyvaZa.remoteControl.syncXMLpath & "\out\" & getTellavelID("key.tellavel")
            ' Length is used as a Boolean, so any non-empty iPath counts.
            If iPath.Length Then
                exportPath = iPath
            End If
            If exitsOrCreateDirectory(exportPath) = False Then
                Nlogger.Error("Выгрузка продаж невозможна, т.к. не удалось найти или создать папку для выгрузки")
                Return False
            End If
            ' Both ends are midnights, so j is a whole number of days. With the defaults j is 7
            ' and eight files are written; if firstDay is after lastDay, j is negative, the loop
            ' never runs and True is returned with no files.
            Dim j As Double = (lastDay - firstDay).TotalDays


            ' Counts backwards from lastDay: i=0 is lastDay itself and i=j is firstDay.
            For i = 0 To j

                ' The window runs from this day's midnight to the next day's. The lower bound is
                ' inclusive, so a record stamped exactly at midnight falls into the day it starts.
                Dim dayStart As String = lastDay.AddDays(-i).ToString("yyyy-MM-dd 0:00:00")
                Dim dayEnd As String = lastDay.AddDays(-i + 1).ToString("yyyy-MM-dd 0:00:00")
                ' The name holds only the day, so exporting the same day again overwrites its
                ' earlier file.
                Dim xmlFileName = "sales_" & lastDay.AddDays(-i).ToString("yyyy-MM-dd") & ".xml"

                ' Получаем продажи
                Dim salesDt = SQLSelect("SELECT id, date_time, user_id, client_id, discount, is_fiscal FROM sales WHERE is_deleted=0 and date_time>=" & dateSQL(dayStart) & " and date_time<" & dateSQL(dayEnd)).Tables(0)
                Dim xmlDoc As XmlDocument = New XmlDocument()
                Dim documentNode As XmlElement = xmlDoc.CreateElement("document")
                xmlDoc.AppendChild(documentNode)

                Dim salesNode As XmlElement = xmlDoc.CreateElement("sales")
                ' salesNode is attached here and attached again below; the second AppendChild
                ' moves it, and the final child order is the one built at the end of the loop.
                documentNode.AppendChild(salesNode)

                For Each r As DataRow In salesDt.Rows
                    Dim saleNode As XmlElement = xmlDoc.CreateElement("sale")
                    Dim saleId As Integer = CType(r("id"), Integer)
                    Dim saleDate As DateTime = CType(r("date_time"), DateTime)
                    Dim userId As Integer = CType(r("user_id"), Integer)
                    Dim clientId As Integer = CType(r("client_id"), Integer)
                    Dim saleDiscount As Decimal = CType(r("discount"), Decimal)
                    Dim isFiscal As Boolean = CType(r("is_fiscal"), Boolean)
                    createChild(xmlDoc, saleNode, "id", saleId.ToString)
                    ' Time parts are separated by hyphens, not colons, in every exported
                    ' date_time.
                    createChild(xmlDoc, saleNode, "date_time", saleDate.ToString("yyyy-MM-dd HH-mm-ss"))
                    createChild(xmlDoc, saleNode, "user_id", userId.ToString)
                    createChild(xmlDoc, saleNode, "client_id", clientId.ToString)
                    Dim clientUid = String.Empty
                    ' client_id -1 means no client, and an empty client_uid is written. A client
                    ' id with no matching row in clients writes neither client element.
                    If clientId <> -1 Then
                        Dim dtClient = SQLSelect("SELECT uid, card_barcode FROM clients WHERE id=" & clientId).Tables(0)
                        If dtClient.Rows.Count = 1 Then
                            clientUid = dtClient.Rows(0)("uid").ToString
                            Dim cardBarcode = dtClient.Rows(0)("card_barcode").ToString
                            createChild(xmlDoc, saleNode, "client_uid", clientUid)
                            createChild(xmlDoc, saleNode, "client_barcode", cardBarcode)
                        Else
                        End If
                    Else
                        createChild(xmlDoc, saleNode, "client_uid", "")
                    End If
                    createChild(xmlDoc, saleNode, "discountOnSale", decToXml(saleDiscount))
                    createChild(xmlDoc, saleNode, "isFiscal", isFiscal.ToString)

                    Dim itemsNode As XmlElement = xmlDoc.CreateElement("items")
                    ' Inner join with goods and their category: a sale item whose good or category
                    ' row is missing is left out of the file. tax_type comes from the good's
                    ' category.
                    Dim itemsDT = SQLSelect("SELECT si.id as sid, g.id, g.uid, si.count, si.discount, si.price, si.comment, g.name, gc.taxType FROM sale_items as si, goods as g, goodsCategories as gc WHERE g.group_id=gc.id and si.is_deleted=0 and si.good_id=g.id and si.sale_id=" & saleId).Tables(0)
                    For Each ri As DataRow In itemsDT.Rows
                        Dim itemNode As XmlElement = xmlDoc.CreateElement("item")
                        Dim saleItemId = ri("sid").ToString
                        Dim goodId = ri("id").ToString
                        Dim goodUid As String = ri("uid").ToString
                        Dim goodName As String = ri("name").ToString
                        Dim goodCount As Decimal = CType(ri("count"), Decimal)
                        Dim goodPrice As Decimal = CType(ri("price"), Decimal)
                        Dim goodDiscount As Decimal = CType(ri("discount"), Decimal)
                        Dim taxType As Integer = CType(ri("taxType"), Integer)
                        Dim scoreAdd As Decimal = 0
                        ' Bonus points are exported only when exactly one non-deleted journal row
                        ' exists for the item; otherwise 0 is written.
                        Dim dtScore = SQLSelect("SELECT points FROM deposit_journal WHERE is_deleted=0 and sale_item_id=" & saleItemId).Tables(0)
                        If dtScore.Rows.Count = 1 Then
                            scoreAdd = CType(dtScore.Rows(0)("points"), Decimal)
                        End If

                        createChild(xmlDoc, itemNode, "good_id", goodId)
                        createChild(xmlDoc, itemNode, "good_uid", goodUid)
                        createChild(xmlDoc, itemNode, "good_name", goodName)
                        createChild(xmlDoc, itemNode, "count", decToXml(goodCount))
                        createChild(xmlDoc, itemNode, "price", decToXml(goodPrice))
                        createChild(xmlDoc, itemNode, "discount", decToXml(goodDiscount))
                        createChild(xmlDoc, itemNode, "tax_type", taxType.ToString)
                        createChild(xmlDoc, itemNode, "bonuses", decToXml(scoreAdd))

                        ' Сохраняем в алиас
                        itemsNode.AppendChild(itemNode)
                    Next
                    saleNode.AppendChild(itemsNode)
                    ' Сохраняем в алиас
                    salesNode.AppendChild(saleNode)
                Next

                Dim paymentsNode As XmlElement = xmlDoc.CreateElement("payments")
                ' Payments are selected by their own timestamp, not by their sale's, so a payment
                ' made on another day than its sale lands in the payment day's file.
                Dim paymentsSQL = SQLSelect("SELECT id, sale_id, date_time, summ, method, comment FROM sales_payments WHERE is_deleted = 0 and date_time>=" & dateSQL(dayStart) & " and date_time<" & dateSQL(dayEnd)).Tables(0)
                For Each r As DataRow In paymentsSQL.Rows
                    Dim paymentNode = xmlDoc.CreateElement("payment")
                    Dim id As Integer = CType(r("id"), Integer)
                    Dim sale_id As Integer = CType(r("sale_id"), Integer)
                    Dim dateT As DateTime = CType(r("date_time"), DateTime)
                    Dim summ As Decimal = CType(r("summ"), Decimal)
                    Dim method As Integer = CType(r("method"), Integer)
                    Dim comment As String = r("comment").ToString

                    createChild(xmlDoc, paymentNode, "id", id.ToString)
                    createChild(xmlDoc, paymentNode, "sale_id", sale_id.ToString)
                    createChild(xmlDoc, paymentNode, "date_time", dateT.ToString("yyyy-MM-dd HH-mm-ss"))
                    createChild(xmlDoc, paymentNode, "summ", decToXml(summ))
                    createChild(xmlDoc, paymentNode, "method", method.ToString)
                    createChild(xmlDoc, paymentNode, "comment", comment)

                    paymentsNode.AppendChild(paymentNode)

                Next

                Dim returnsNode As XmlElement = xmlDoc.CreateElement("returns")

                ' Returns are also selected by their own timestamp within the day.
                Dim returnDt = SQLSelect("SELECT r.id, r.date_time, r.summ, r.comment, r.user_id FROM  sale_returns as r WHERE r.is_deleted=0  and r.date_time>=" & dateSQL(dayStart) & " and r.date_time<" & dateSQL(dayEnd)).Tables(0)

                For Each r2 As DataRow In returnDt.Rows()
                    Dim saleReturnId As Integer = CType(r2("id"), Integer)
                    Dim itemNode As XmlElement = xmlDoc.CreateElement("return")
                    Dim comment As String = r2("comment").ToString
                    Dim userId As Integer = CType(r2("user_id"), Integer)
                    Dim dateTime As DateTime = CType(r2("date_time"), DateTime)
                    createChild(xmlDoc, itemNode, "id", saleReturnId.ToString)
                    createChild(xmlDoc, itemNode, "date_time", dateTime.ToString("yyyy-MM-dd HH-mm-ss"))
                    createChild(xmlDoc, itemNode, "comment", comment)
                    createChild(xmlDoc, itemNode, "user_id", userId.ToString)
                    Dim itemsNode As XmlElement = xmlDoc.CreateElement("items")
                    ' Only non-deleted return rows are used; price and discount are those of the
                    ' original sale item.
                    Dim itemsDT = SQLSelect("SELECT g.uid, ri.count, si.price, si.discount, si.sale_id, g.name FROM goods as g, sale_items as si, sale_return_items as ri WHERE si.good_id=g.id and ri.return_id=" & saleReturnId & " and ri.sale_item_id=si.id and ri.is_deleted=0").Tables(0)
                    ' Stays -1 when the return has no items; otherwise it holds the sale_id of the
                    ' last item row read.
                    Dim saleId As Integer = -1
                    For Each ri As DataRow In itemsDT.Rows
                        Dim itemSaleNode As XmlElement = xmlDoc.CreateElement("item")
                        Dim goodUid As String = ri("uid").ToString
                        Dim goodName As String = ri("name").ToString
                        Dim goodCount As Decimal = CType(ri("count"), Decimal)
                        Dim goodPrice As Decimal = CType(ri("price"), Decimal)
                        Dim goodDiscount As Decimal = CType(ri("discount"), Decimal)
                        saleId = CType(ri("sale_id"), Integer)
                        createChild(xmlDoc, itemSaleNode, "good_uid", goodUid)
                        createChild(xmlDoc, itemSaleNode, "good_name", goodName)
                        createChild(xmlDoc, itemSaleNode, "count", decToXml(goodCount))
                        createChild(xmlDoc, itemSaleNode, "sale_price", decToXml(goodPrice))
                        createChild(xmlDoc, itemSaleNode, "sale_discount", decToXml(goodDiscount))
                        itemsNode.AppendChild(itemSaleNode)
                    Next
                    ' Written after the items loop because the sale id is only known from the item
                    ' rows, yet it is placed before the items node in the element order.
                    createChild(xmlDoc, itemNode, "sale_id", saleId.ToString)
                    itemNode.AppendChild(itemsNode)
                    ' Сохраняем в алиас
                    returnsNode.AppendChild(itemNode)
                Next


                Dim outMoneyNode As XmlElement = xmlDoc.CreateElement("money_out")

                ' Withdrawals use the same half-open day window and the same item layout as
                ' deposits below.
                Dim outMoneySql = SQLSelect("SELECT id, date_time, summ, user_id, comment FROM OutMoney_log WHERE is_deleted=0  and date_time>=" & dateSQL(dayStart) & " and date_time<" & dateSQL(dayEnd)).Tables(0)

                For Each r2 As DataRow In outMoneySql.Rows()
                    Dim inOutId As Integer = CType(r2("id"), Integer)
                    Dim itemNode As XmlElement = xmlDoc.CreateElement("item")
                    Dim dateTime As DateTime = CType(r2("date_time"), DateTime)
                    Dim summ As Decimal = CType(r2("summ"), Decimal)
                    Dim userId As Integer = CType(r2("user_id"), Integer)
                    Dim comment As String = r2("comment").ToString

                    createChild(xmlDoc, itemNode, "id", inOutId.ToString)
                    createChild(xmlDoc, itemNode, "date_time", dateTime.ToString("yyyy-MM-dd HH-mm-ss"))
                    createChild(xmlDoc, itemNode, "summ", decToXml(summ))
                    createChild(xmlDoc, itemNode, "user_id", userId.ToString)
                    createChild(xmlDoc, itemNode, "comment", comment)
                    outMoneyNode.AppendChild(itemNode)
                Next

                Dim inMoneyNode As XmlElement = xmlDoc.CreateElement("money_in")

                Dim inMoneySql = SQLSelect("SELECT id, date_time, summ, user_id, comment FROM inputMoney_log WHERE is_deleted=0  and date_time>=" & dateSQL(dayStart) & " and date_time<" & dateSQL(dayEnd)).Tables(0)

                For Each r2 As DataRow In inMoneySql.Rows()
                    Dim inMoneyId As Integer = CType(r2("id"), Integer)
                    Dim itemNode As XmlElement = xmlDoc.CreateElement("item")
                    Dim dateTime As DateTime = CType(r2("date_time"), DateTime)
                    Dim summ As Decimal = CType(r2("summ"), Decimal)
                    Dim userId As Integer = CType(r2("user_id"), Integer)
                    Dim comment As String = r2("comment").ToString

                    createChild(xmlDoc, itemNode, "id", inMoneyId.ToString)
                    createChild(xmlDoc, itemNode, "date_time", dateTime.ToString("yyyy-MM-dd HH-mm-ss"))
                    createChild(xmlDoc, itemNode, "summ", decToXml(summ))
                    createChild(xmlDoc, itemNode, "user_id", userId.ToString)
                    createChild(xmlDoc, itemNode, "comment", comment)
                    inMoneyNode.AppendChild(itemNode)
                Next


                documentNode.AppendChild(salesNode)
                documentNode.AppendChild(paymentsNode)
                documentNode.AppendChild(returnsNode)
                documentNode.AppendChild(outMoneyNode)
                documentNode.AppendChild(inMoneyNode)
                ' Save overwrites any existing file with the same name.
                xmlDoc.Save(exportPath & "\" & xmlFileName)
                ' Each count is the number of child elements, i.e. records written to this day's
                ' file.
                Nlogger.Debug("Выгрузка в XML за период с " & dayStart & " до " & dayEnd & " завершена. Выгружено продаж: " & salesNode.ChildNodes.Count & ", платежей: " & paymentsNode.ChildNodes.Count & ", возвратов: " & returnsNode.ChildNodes.Count & ", снятий: " & outMoneyNode.ChildNodes.Count & ", внесений: " & inMoneyNode.ChildNodes.Count)
            Next
            Return True
        Catch ex As Exception
            ' Days saved before the exception keep their files; the message is shown and False is
            ' returned without retrying.
            MessageBox.Show("Не удалось выгрузить файл XML с данными о продажах из-за возникшей ошибки.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            frm_errorMsg.error("Ошибка при выгрузке продажи в XML", ex, False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Exports one waybill with its header, supplier short name and items to a new timestamped
    ''' file. Returns False when blocked by mode, when the folder cannot be made, or on any
    ''' exception.
    ''' </summary>
    Public Shared Function UploadWaybill(id As Integer) As Boolean
        Try
            Nlogger.Debug("Начинаю выгрузку накладной в XML")

            If CyvaZa.main.workMode = CyvaZa.workModes.home Or CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                Nlogger.Debug("В режиме дом\офис или клиент действие не выполняется")
                Return False
            End If

            Dim exportPath As String = CyvaZa.remoteControl.syncXMLpath & "\out\" & getTellavelID("key.tellavel")
            If exitsOrCreateDirectory(exportPath) = False Then
                Nlogger.Error("Выгрузка накладной отменена, тк. не удалось найти или создать папку для выгрузки")
                Return False
            End If
            ' The name is unique only to the second; two exports within the same second write to
            ' the same path.
            Dim xmlFilePath As String = exportPath & "\waybill_" & Now.ToString("yyyy-MM-dd_HH-mm-ss") & ".xml"
            Dim waybillDT = SQLSelect("SELECT date_time, user_id, supplier_id, comment, number FROM waybills WHERE id=" & id).Tables(0)
            ' An id with no waybill row throws here, which shows the error and returns False.
            Dim waybillRow As DataRow = waybillDT.Rows(0)
            Dim supplierId As Integer = CType(waybillRow("supplier_id"), Integer)
            Dim supplierName As String = String.Empty
            ' Only positive supplier ids are looked up; otherwise an empty supplier element is
            ' written.
            If supplierId > 0 Then
                Dim ds = SQLSelect("SELECT short_name FROM suppliers WHERE id=" & supplierId).Tables(0).Rows(0)
                supplierName = ds("short_name").ToString
            End If

            Dim xmlDoc As New XmlDocument
            Dim rootNode As XmlElement
            rootNode = xmlDoc.CreateElement("waybill")
            xmlDoc.AppendChild(rootNode)
            Dim dateT As DateTime = CType(waybillRow("date_time"), DateTime)
            Dim userId As Integer = CType(waybillRow("user_id"), Integer)

            createChild(xmlDoc, rootNode, "id", id.ToString)
            createChild(xmlDoc, rootNode, "date_time", dateT.ToString("yyyy-MM-dd HH-mm-ss"))
            createChild(xmlDoc, rootNode, "comment", waybillRow("comment").ToString)
            createChild(xmlDoc, rootNode, "number", waybillRow("number").ToString)
            createChild(xmlDoc, rootNode, "supplier", supplierName)
            Dim goodsListNode As XmlElement = xmlDoc.CreateElement("items")
            ' Inner join with goods, so items whose good row is missing are left out; count is the
            ' waybill's income column.
            Dim itemsDT = SQLSelect("SELECT wi.good_id as good_id, g.uid as good_uid, wi.income as count, wi.in_price as in_price, g.name as good_name FROM waybill_items as wi, goods as g WHERE wi.good_id=g.id and wi.is_deleted=0 and wi.waybill_id=" & id).Tables(0)

            For Each r As DataRow In itemsDT.Rows
                Dim itemSaleNode As XmlElement = xmlDoc.CreateElement("item")
                Dim goodId As Integer = CType(r("good_id"), Integer)
                Dim goodUid As String = r("good_uid").ToString
                Dim goodName As String = r("good_name").ToString
                Dim goodCount As Decimal = CType(r("count"), Decimal)
                Dim inPrice As Decimal = CType(r("in_price"), Decimal)
                createChild(xmlDoc, itemSaleNode, "good_id", goodId.ToString)
                createChild(xmlDoc, itemSaleNode, "good_uid", goodUid)
                createChild(xmlDoc, itemSaleNode, "good_name", goodName)
                createChild(xmlDoc, itemSaleNode, "count", decToXml(goodCount))
                createChild(xmlDoc, itemSaleNode, "in_price", decToXml(inPrice))
                goodsListNode.AppendChild(itemSaleNode)
            Next

            rootNode.AppendChild(goodsListNode)

            xmlDoc.Save(xmlFilePath)

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка выгрузки накладной в XML", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as UploadWaybill for one write-off document: header with user_id and comment,
    ''' then its non-deleted items, saved to a timestamped writeOff_ file.
    ''' </summary>
    Public Shared Function UploadWriteOff(id As Integer) As Boolean
        Try
            Nlogger.Debug("Начинаю выгрузку списания в XML")

            If CyvaZa.main.workMode = CyvaZa.workModes.home Or CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                Nlogger.Debug("В режиме дом\офис или клиент действие не выполняется")
                Return False
            End If

            Dim exportPath As String = CyvaZa.remoteControl.syncXMLpath & "\out\" & getTellavelID("key.tellavel")
            If exitsOrCreateDirectory(exportPath) = False Then
                Nlogger.Error("Выгрузка накладной отменена, тк. не удалось найти или создать папку для выгрузки")
                Return False
            End If
            Dim xmlFilePath As String = exportPath & "\writeOff_" & Now.ToString("yyyy-MM-dd_HH-mm-ss") & ".xml"
            Dim writeOffTable = SQLSelect("SELECT date_time, user_id, comment FROM write_offs WHERE id=" & id).Tables(0)
            Dim dr As DataRow = writeOffTable.Rows(0)

            Dim xmlDoc As New XmlDocument
            Dim rootNode As XmlElement = xmlDoc.CreateElement("writeoff")
            xmlDoc.AppendChild(rootNode)

            Dim dateT As DateTime = CType(dr("date_time"), DateTime)
            Dim userId As Integer = CType(dr("user_id"), Integer)
            ' Kept as Object; a NULL comment arrives as DBNull, whose ToString is an empty string,
            ' so the element is written empty.
            Dim comment = dr("comment")
            createChild(xmlDoc, rootNode, "id", id.ToString)
            createChild(xmlDoc, rootNode, "date_time", dateT.ToString("yyyy-MM-dd HH-mm-ss"))
            createChild(xmlDoc, rootNode, "user_id", userId.ToString)
            createChild(xmlDoc, rootNode, "comment", comment.ToString)
            Dim rItemsGroup = xmlDoc.CreateElement("items")

            ' Inner join with goods, so items whose good row is missing are left out.
            Dim writeOffItems = SQLSelect("SELECT wi.good_id as good_id, g.uid as good_uid, wi.count as count, g.name as good_name FROM write_offs_items as wi, goods as g WHERE wi.good_id=g.id and wi.is_deleted=0 and wi.write_off_id=" & id).Tables(0)

            For Each r As DataRow In writeOffItems.Rows
                Dim item = xmlDoc.CreateElement("item")
                Dim goodId As Integer = CType(r("good_id"), Integer)
                Dim goodUid As String = r("good_uid").ToString
                Dim goodName As String = r("good_name").ToString
                Dim goodCount As Decimal = CType(r("count"), Decimal)
                createChild(xmlDoc, item, "good_id", goodId.ToString)
                createChild(xmlDoc, item, "good_uid", goodUid)
                createChild(xmlDoc, item, "good_name", goodName)
                createChild(xmlDoc, item, "count", decToXml(goodCount))
                rItemsGroup.AppendChild(item)
            Next

            rootNode.AppendChild(rItemsGroup)

            xmlDoc.Save(xmlFilePath)

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка выгрузки списания в XML", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Normalizes numeric text into an invariant SQL literal, so a comma decimal separator never
    ''' appears in the statement. NumberStyles.Float allows surrounding spaces, a sign, a decimal
    ''' point and an exponent: "100.0" stays "100.0", "1.5e2" becomes "150", and "12,5" throws
    ''' FormatException, which fails the calling import.
    ''' </summary>
    Private Shared Function SqlNumber(value As String) As String
        Return Decimal.Parse(value, NumberStyles.Float, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Failures are logged and not rethrown, so the caller's error path still rolls back and
    ''' returns False.
    ''' </summary>
    Private Shared Sub RenameErrorFile(fileName As String)
        Try
            Dim s = Now.ToString("yyyyMMdd_HHmmss")
            ' The timestamp and _error are appended after the full name, extension included, e.g.
            ' catalog.xml becomes catalog.xml followed by the yyyyMMdd_HHmmss stamp and _error.
            File.Move(fileName, fileName & s & "_error")

        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка переименования xml-файла")
        End Try
    End Sub


    ''' <summary>
    ''' Exports one inventory with its header and, for each non-deleted item, the counted quantity
    ''' alongside the database quantity, to a timestamped inventory_ file. Returns False when
    ''' blocked, when the folder cannot be made, or on any exception, including an invId with no
    ''' row.
    ''' </summary>
    Public Shared Function uploadInventory(invId As Integer) As Boolean
        Try

            If CyvaZa.main.workMode = CyvaZa.workModes.home Or CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                Nlogger.Debug("В режиме дом\офис или клиент действие не выполняется")
                Return False
            End If

            Dim exportPath As String = CyvaZa.remoteControl.syncXMLpath & "\out\" & getTellavelID("key.tellavel")
            If exitsOrCreateDirectory(exportPath) = False Then
                Nlogger.Error("Выгрузка инвентаризации отменена, тк. не удалось найти или создать папку для выгрузки")
                Return False
            End If
            Dim xmlFilePath As String = exportPath & "\inventory_" & Now.ToString("yyyy-MM-dd_HH-mm-ss") & ".xml"
            Dim inventoryTable = SQLSelect("SELECT date_time, user_id, comment FROM inventories WHERE id=" & invId).Tables(0)
            Dim dr As DataRow = inventoryTable.Rows(0)

            Dim xmlDoc As New XmlDocument

            Dim rootNode As XmlElement = xmlDoc.CreateElement("inventory")
            xmlDoc.AppendChild(rootNode)
            Dim dateT As DateTime = CType(dr("date_time"), DateTime)
            Dim userId As Integer = CType(dr("user_id"), Integer)
            Dim comment As String = dr("comment").ToString
            createChild(xmlDoc, rootNode, "id", invId.ToString)
            createChild(xmlDoc, rootNode, "date_time", dateT.ToString("yyyy-MM-dd HH-mm-ss"))
            createChild(xmlDoc, rootNode, "user_id", userId.ToString)
            createChild(xmlDoc, rootNode, "comment", comment)
            Dim rItemsGroup = xmlDoc.CreateElement("items")

            ' count_fact and count_base are exported side by side so the receiver can compute the
            ' difference; items whose good row is missing are dropped by the inner join.
            Dim invItems = SQLSelect("SELECT ii.good_id as good_id, g.uid as good_uid, ii.count_fact as count_fact, ii.count_base as count_base, g.name as good_name  FROM inventories_items as ii, goods as g WHERE ii.good_id=g.id and ii.is_deleted = 0 and inventory_id=" & invId).Tables(0)

            For Each r As DataRow In invItems.Rows
                Dim item = xmlDoc.CreateElement("item")
                Dim goodId As Integer = CType(r("good_id"), Integer)
                Dim goodUid As String = r("good_uid").ToString
                Dim goodName As String = r("good_name").ToString
                Dim countByFact As Decimal = CType(r("count_fact"), Decimal)
                Dim countByBase As Decimal = CType(r("count_base"), Decimal)

                createChild(xmlDoc, item, "good_id", goodId.ToString)
                createChild(xmlDoc, item, "good_uid", goodUid)
                createChild(xmlDoc, item, "good_name", goodName)
                createChild(xmlDoc, item, "count_fact", decToXml(countByFact))
                createChild(xmlDoc, item, "count_base", decToXml(countByBase))
                rItemsGroup.AppendChild(item)
            Next

            rootNode.AppendChild(rItemsGroup)

            xmlDoc.Save(xmlFilePath)

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при сохранении результатов инвентаризации в XML", ex, True)
            Return False
        End Try
    End Function
End Class
End Namespace
