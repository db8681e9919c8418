' Stores a customer record and moves it between local storage, a server and other points. save
' picks one route from the work mode and network state: a delta document, TellavelClient, or
' direct SQL INSERT/UPDATE. Reads build clients from the clients table and join paid, credit and
' deposit totals in memory by client id. CloudSync writes every active client, with its group and
' totals, to a JSON file in a shared folder named by this point's ID. download reads the other
' points' files, and the cloud totals and the card or phone lookups search those lists.
Imports RenviZo.tellavel.db.clientsAndGroups
Imports Newtonsoft.Json
Namespace RenviZo.tellavel.db.clientsAndGroups
Public Class client
    ''' <summary>
    ''' -1 marks a client that is not yet stored. writeToDb inserts it, getGroup and getSumms return
    ''' empty objects for it, and getClientById returns a new client for it.
    ''' </summary>
    Property id As Integer = -1
    ''' <summary>
    ''' Only the INSERT writes date_in and startSaleSumm. The UPDATE leaves both columns as they
    ''' were first saved.
    ''' </summary>
    Property dateIn As DateTime = Now
    Property startSaleSumm As Decimal = 0
    Property groupId As Integer
    Property name As String = String.Empty
    Property phone As String = String.Empty
    ''' <summary>
    ''' email, address, comment, uid and card start as Nothing on a new client. Clients read through
    ''' getClientsList get empty strings from ToString instead.
    ''' </summary>
    Property email As String
    Property address As String
    Property comment As String
    Property companyInfo As New companyInformation
    ''' <summary>
    ''' 1, 2, 3
    ''' </summary>
    Property extFields As New Dictionary(Of Integer, String) From {{1, ""}, {2, ""}, {3, ""}}
    ''' <summary>
    ''' The 1900 date is the default written through dateSQL when no birthday is set.
    ''' </summary>
    Property birthday As DateTime = #1/1/1900#
    ''' <summary>
    ''' Stored as 1 or 0 and read back by comparing is_deleted with 1. Deleted clients are left out
    ''' of upload and out of every cloud match.
    ''' </summary>
    Property isDeleted As Boolean = False
    Property uid As String
    Property card As String
    Class companyInformation
        Property inn As String
        Property kpp As String
        Property ks As String
        Property rs As String
        Property bik As String
        Property bank As String

    End Class

    ''' <summary>
    ''' Per-client totals keyed by client id. sourses tells getSumms which store to read from.
    ''' </summary>
    Class clientSumms
        Enum sourses
            local
            cloud
            both
        End Enum
        Property id As Integer
        Property salesSumm As Decimal
        Property creditSum As Decimal
        Property depositSum As Decimal
    End Class
    ''' <summary>
    ''' Сохранить/выгрузить в облако
    ''' </summary>
    Public Function save() As Boolean
        ' Home mode is checked first, so it wins even when the network state is client.
        If CyvaZa.main.workMode = CyvaZa.workModes.home Then
            'режим домашнего менеджера
            Return sendFromHome()
        ElseIf CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
            'режим клиент
            Return TellavelClient.sendClientToSErver(Me)
        Else
            'режим сервер или автономно
            Return writeToDb()
        End If
        ' Not reached, because every branch returns its own result.
        Return True
    End Function
    ''' <summary>
    ''' Wraps this client in a delta document with a single clientAddOrEdit action and returns that
    ''' document's save result. Nothing is written to the local tables on this path.
    ''' </summary>
    Private Function sendFromHome() As Boolean
        Dim delta As New tellavelHome_json.deltaDocument
        With delta.actions
            Dim action As New tellavelHome_json.deltaDocument.action
            action.data = Me
            action.type = tellavelHome_json.deltaDocument.actionTypes.clientAddOrEdit
            .Add(action)
        End With
        Return delta.save
    End Function

    ''' <summary>
    ''' After an INSERT, the new id is read back as the highest id in clients. A second save of the
    ''' same object then runs the UPDATE branch instead of inserting again.
    ''' </summary>
    Private Function writeToDb() As Boolean
        If id = -1 Then
            'вставляем нового
            SQL.SQLInsertUpdate("INSERT INTO clients (name, phone,  date_in,  card_barcode, address, ext1, ext2, ext3, bank, bik, email, inn, kpp, rs, ks,  startSaleSumm, is_deleted, comment, birthday, group_id, uid)" +
                       " VALUES ('" & Funcs.TextSQL(name) & "','" & Funcs.TextSQL(phone) & "' , " & Funcs.dateSQL(dateIn) & ", '" & Funcs.TextSQL(card) & "', '" & Funcs.TextSQL(address) & "'," +
                       " '" & Funcs.TextSQL(extFields(1)) & "', '" & Funcs.TextSQL(extFields(2)) & "', '" & Funcs.TextSQL(extFields(3)) & "'," +
                       " '" & Funcs.TextSQL(companyInfo.bank) & "', '" & Funcs.TextSQL(companyInfo.bik) & "', '" & Funcs.TextSQL(email) & "', '" & Funcs.TextSQL(companyInfo.inn) & "', '" & Funcs.TextSQL(companyInfo.kpp) & "', '" & Funcs.TextSQL(companyInfo.rs) & "', '" & Funcs.TextSQL(companyInfo.ks) & "', '" & Funcs.SummSQL(startSaleSumm) & "', '" & If(isDeleted, 1, 0) & "', '" & Funcs.TextSQL(comment) & "', " & Funcs.dateSQL(birthday) & ", " & groupId & ",'" & Funcs.TextSQL(uid) & "')", True)
            id = SQL.SQLSelect("SELECT id FROM clients ORDER BY id DESC LIMIT 1").Tables(0).Rows(0).Item(0)
        Else
            'обновляем 
            SQL.SQLInsertUpdate("UPDATE clients SET name='" & Funcs.TextSQL(name) & "', phone='" & Funcs.TextSQL(phone) & "', card_barcode='" & Funcs.TextSQL(card) & "'," +
                       " address='" & Funcs.TextSQL(address) & "'," +
                       " ext1='" & Funcs.TextSQL(extFields(1)) & "', ext2='" & Funcs.TextSQL(extFields(2)) & "', ext3='" & Funcs.TextSQL(extFields(3)) & "', comment='" & Funcs.TextSQL(comment) & "'," +
                       " email='" & Funcs.TextSQL(email) & "'," +
                       " inn='" & Funcs.TextSQL(companyInfo.inn) & "', kpp='" & Funcs.TextSQL(companyInfo.kpp) & "', rs='" & Funcs.TextSQL(companyInfo.rs) & "', bik='" & Funcs.TextSQL(companyInfo.bik) & "', bank='" & Funcs.TextSQL(companyInfo.bank) & "', ks='" & Funcs.TextSQL(companyInfo.ks) & "', birthday=" & Funcs.dateSQL(birthday) & ", group_id=" & groupId & ", is_deleted =" & If(isDeleted, 1, 0) & ", uid='" & Funcs.TextSQL(uid) & "' WHERE id=" & id, True)
        End If
        Return True
    End Function
    ''' <summary>
    ''' An unsaved client gets an empty group instead of a lookup by groupId.
    ''' </summary>
    Public Function getGroup() As group
        If id = -1 Then Return New group
        Return group.getGroupById(groupId)
    End Function
    ''' <summary>
    ''' Получает суммы по клиенту
    ''' </summary>
    ''' <param name="sourse">sourses.local - локальные суммы, sourses.cloud - получение данных из облака, sourses.both - из обоих источников</param>
    Public Function getSumms(sourse As clientSumms.sourses) As clientSumms
        ' An unsaved client gets zero totals without any query.
        If id = -1 Then Return New clientSumms
        Dim result = New clientSumms With {.id = id}
        Select Case sourse
            Case clientSumms.sourses.local
                'локальные суммы
                result = getLocalSummForAllClients(id).First
            Case clientSumms.sourses.cloud
                'получение из облака
                result = cloudSumms()
            ' Adds the two sources field by field, and result keeps the id set above. For example,
            ' local sales of 100 plus cloud sales of 250 give 350.
            Case clientSumms.sourses.both
                'локальные суммы
                Dim local = getLocalSummForAllClients(id).First
                'получение из облака
                Dim cloud = cloudSumms()
                result.salesSumm = local.salesSumm + cloud.salesSumm
                result.creditSum = local.creditSum + cloud.creditSum
                result.depositSum = local.depositSum + cloud.depositSum
        End Select
        ' Runs after every source branch, so a group with nonUseBonus always reports a deposit of
        ' 0. getGroup queries the group again on each call.
        If getGroup.nonUseBonus Then result.depositSum = 0
        Return result
    End Function
    ''' <summary>
    ''' Compares only the digits, so "(12) 345-67" equals "1234567". Two strings with no digits at
    ''' all compare equal.
    ''' </summary>
    Function phoneEqual(oPhone As String) As Boolean
        Dim _phone = New String((From c In phone Where Char.IsDigit(c)).ToArray)
        Dim _oPhone = New String((From c In oPhone Where Char.IsDigit(c)).ToArray)
        Return _phone = _oPhone
    End Function
    ''' <summary>
    ''' Returns zero totals when sync is off, when the key is neither card nor phone, or when the
    ''' card or phone is too short. On an exception it reports the error and falls through to zero
    ''' totals.
    ''' </summary>
    Private Function cloudSumms() As clientSumms
        Try
            If CyvaZa.clients.syncClients = True Then
                'Загружаем список:
                Dim list As IEnumerable(Of IEnumerable(Of client.CloudSync.cloudClientInfo)) = client.CloudSync.download()
                Dim oSumms As New clientSumms With {.id = id}
                Select Case CyvaZa.clients.syncClientsKey
                    Case CyvaZa.clients.syncClientsKeys.card
                        ' Cards of 3 characters or fewer get zero totals instead of a search.
                        If card.Length > 3 Then
                            Dim items = (From points In list
                                         From point In points
                                         Where point.client.card = card And point.client.isDeleted = False
                                         Select point).ToList
                            ' Totals are summed over the matches from every point. Two points
                            ' reporting sales of 100 and 40 give 140.
                            oSumms.salesSumm = items.Sum(Function(x) x.clientSumm.salesSumm)
                            oSumms.creditSum = items.Sum(Function(x) x.clientSumm.creditSum)
                            oSumms.depositSum = items.Sum(Function(x) x.clientSumm.depositSum)
                        End If
                    Case CyvaZa.clients.syncClientsKeys.phone
                        ' The phone needs more than 5 characters and at least one digit. Matching
                        ' goes through phoneEqual, so formatting differences are ignored.
                        If phone.Length > 5 AndAlso phone.Any(Function(c) Char.IsDigit(c)) Then
                            Dim items = (From points In list
                                         From point In points
                                         Where phoneEqual(point.client.phone) And point.client.isDeleted = False
                                         Select point).ToList
                            oSumms.salesSumm = items.Sum(Function(x) x.clientSumm.salesSumm)
                            oSumms.creditSum = items.Sum(Function(x) x.clientSumm.creditSum)
                            oSumms.depositSum = items.Sum(Function(x) x.clientSumm.depositSum)

                        End If


                End Select
                Return oSumms

            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка получения сумм по клиенту из облака", ex, False)
        End Try

        Return New clientSumms With {.id = id}
    End Function
    ''' <summary>
    ''' Runs two queries, one for paid and credit and one for deposit points. With the default id of
    ''' -1 it loads every client. Each deposit row is attached to the totals with the same id, and a
    ''' client without a deposit row keeps a depositSum of 0.
    ''' </summary>
    Shared Function getLocalSummForAllClients(Optional id As Integer = -1) As IEnumerable(Of clientSumms)
        Dim result = New List(Of clientSumms)
        PublicSub.Nlogger.Debug("Начало получения локальных сумм")
        ' The WHERE clause is added only when a specific id is requested, and the same rule
        ' applies to the deposit query.
        Dim qSumms = "SELECT id as id, payed as payed, credit as credit FROM clients_with_summs" & If(id <> -1, " WHERE id=" & id, "")
        Console.WriteLine("q1: " & qSumms)
        Dim rSumms = SQL.SQLSelect(qSumms)
        Dim dtSumms = rSumms.Tables(0)
        PublicSub.Nlogger.Debug("Суммы получены")
        Dim rDeposit = SQL.SQLSelect("SELECT id as id, points as points FROM clients_with_deposit" & If(id <> -1, " WHERE id=" & id, ""))
        Dim dtDeposit = rDeposit.Tables(0)
        PublicSub.Nlogger.Debug("Депозит получен")
        For Each _row As DataRow In dtSumms.Rows
            result.Add(New clientSumms With {.id = _row.Item("id"), .creditSum = _row.Item("credit"), .salesSumm = _row.Item("payed")})
        Next
        For Each row As DataRow In dtDeposit.Rows
            ' A deposit row whose id has no matching row in the first query makes First throw.
            result.Where(Function(c) c.id = CInt(row.Item("id"))).First.depositSum = row.Item("points")
        Next
        PublicSub.Nlogger.Debug("Заверешние получения сумм")
        Return result
    End Function
    ''' <summary>
    ''' A missing id gives an empty list from getClientsList, and First then throws
    ''' InvalidOperationException.
    ''' </summary>
    Shared Function getClientById(id As Integer) As client
        If id = -1 Then Return New client
        Return getClientsList(, id).First
    End Function
    ''' <summary>
    ''' Returns the first non-deleted match across other points by card or phone, following
    ''' syncClientsKey. When nothing matches, the result is a fresh cloudClientInfo whose client id
    ''' is -1. Unlike cloudSumms, this lookup applies no length check to query.
    ''' </summary>
    Shared Function getClientFromOtherPoint(query As String) As client.CloudSync.cloudClientInfo
        Dim list As IEnumerable(Of IEnumerable(Of client.CloudSync.cloudClientInfo)) = client.CloudSync.download
        Dim result = New client.CloudSync.cloudClientInfo
        Select Case CyvaZa.clients.syncClientsKey
            Case CyvaZa.clients.syncClientsKeys.card
                Dim _m = From points In list
                         From point In points
                         Where point.client.card = query And point.client.isDeleted = False
                         Select point
                If _m.Any Then result = _m.First
            Case CyvaZa.clients.syncClientsKeys.phone
                Dim m = From points In list
                        From item In points
                        Where item.client.phoneEqual(query) And item.client.isDeleted = False
                        Select item

                If m.Any Then result = m.First
        End Select
        Return result
    End Function
    ''' <summary>
    ''' "WHERE 1=1" lets each optional filter be appended with " and ". If loading fails, the error
    ''' is reported and the empty list is returned.
    ''' </summary>
    Shared Function getClientsList(Optional onlyActive As Boolean = False, Optional id As Integer = -1) As IEnumerable(Of client)
        Dim result = New List(Of client)
        Dim _sw As New Stopwatch
        _sw.Start()
        Try
            Dim rClients = SQL.SQLSelect("SELECT id as id, name as name, phone as phone, email as email," &
                 " date_in, comment, card_barcode, startSaleSumm, address, ext1, ext2, ext3," &
                 " inn, kpp, rs, bik, bank, ks, is_deleted, uid, birthday, group_id FROM clients WHERE 1=1" & If(onlyActive, " and is_deleted=0", "") & If(id <> -1, " and id=" & id, ""))
            Dim dtClients = rClients.Tables(0)
            ' The query is deferred, so conversion errors surface in ToList inside the Try block.
            Dim clientsLIst = From r As DataRow In dtClients
                              Select New client With {.id = r.Item("id"),
                              .name = r.Item("name").ToString, .address = r.Item("address").ToString, .birthday = r.Item("birthday"),
                              .comment = r.Item("comment").ToString, .companyInfo = New companyInformation With {.bank = r.Item("bank").ToString, .bik = r.Item("bik").ToString, .inn = r.Item("inn").ToString,
                              .kpp = r.Item("kpp").ToString, .ks = r.Item("ks").ToString, .rs = r.Item("rs").ToString}, .dateIn = r.Item("date_in"), .email = r.Item("email").ToString,
                              .groupId = r.Item("group_id"), .isDeleted = CInt(r.Item("is_deleted")) = 1, .phone = r.Item("phone").ToString, .startSaleSumm = r.Item("startSaleSumm"),
                              .uid = r.Item("uid").ToString,
                              .extFields = New Dictionary(Of Integer, String) From {{1, r.Item("ext1").ToString}, {2, r.Item("ext2").ToString}, {3, r.Item("ext3").ToString}},
                              .card = r.Item("card_barcode").ToString}
            result = clientsLIst.ToList
        Catch ex As Exception
            frm_errorMsg.error("Ошибка получения списка покупателей", ex, True)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Синхронизация клиентов через облако
    ''' </summary>
    Public NotInheritable Class CloudSync
        ''' <summary>
        ''' The unit serialized for each client: the client itself, its group and its totals.
        ''' </summary>
        Class cloudClientInfo
            Property client As New client
            Property group As New group
            Property clientSumm As New client.clientSumms
        End Class


        ''' <summary>
        ''' Built once from dataPath when CloudSync is first used. upload and download both read and
        ''' write this folder.
        ''' </summary>
        Private Shared ReadOnly syncPath As String = CyvaZa.remoteControl.dataPath & "\clients"

        ''' <summary>
        ''' Returns False when sync is disabled, when the folder cannot be created, or when any step
        ''' throws.
        ''' </summary>
        Shared Function upload() As Boolean

            Try
                PublicSub.Nlogger.Debug("Начинаю выгрузку информации о клиентах в облако")
                If Not CyvaZa.clients.syncClients Then Return False
                If Not Funcs.fileSystem.exitsOrCreateDirectory(syncPath) Then Return False
                Dim sw As New Stopwatch
                sw.Start()
                'Получаем список клиентов
                Dim clientsList = getClientsList(True).ToList
                Debug.WriteLine(" 1:" & (sw.ElapsedMilliseconds / 1000).ToString("N3"))
                sw.Restart()
                'Получаем все суммы
                Dim allSumms = getLocalSummForAllClients.ToList
                Debug.WriteLine(" 2:" & (sw.ElapsedMilliseconds / 1000).ToString("N3"))
                sw.Restart()
                'Получаем список групп
                Dim _gList = group.getGroupsList(False, -1).ToList
                Debug.WriteLine(" 3:" & (sw.ElapsedMilliseconds / 1000).ToString("N3"))
                sw.Restart()
                'Создаем информацию о каждом клиенте
                Dim listOfClients = clientsList.Select(
                                Function(c) New cloudClientInfo With {.client = c, .group = _gList.Where(Function(g) g.id = c.groupId).First,
                                 .clientSumm = allSumms.Where(
                                Function(cs) cs.id = c.id
                                 ).First}).ToList
                Debug.WriteLine(" 4:" & (sw.ElapsedMilliseconds / 1000).ToString("N3"))
                sw.Restart()
                Dim s = JsonConvert.SerializeObject(listOfClients, Formatting.Indented)
                ' The file is named after this point's tellavel ID and replaces its previous
                ' upload. download only reads names of exactly 32 characters.
                System.IO.File.WriteAllText(syncPath & "\" & KEY.getTellavelID("key.tellavel") & ".json", s)

                'Игнорируемые точки:
                Dim q = "SELECT tellavel_id FROM SECTIONS WHERE IS_DELETED=0"
                Dim r As DataSet = SQL.SQLSelect(q)
                Dim ignorePointID As New List(Of String)
                For Each d As DataRow In r.Tables(0).Rows
                    ignorePointID.Add(d(0).ToString)
                Next
                ' No .ignore file is written when the query returns no IDs.
                If ignorePointID.Count > 0 Then
                    Dim igS = JsonConvert.SerializeObject(ignorePointID, Formatting.Indented)
                    System.IO.File.WriteAllText(syncPath & "\" & KEY.getTellavelID("key.tellavel") & ".ignore", igS)
                End If
                Debug.WriteLine(" 5:" & (sw.ElapsedMilliseconds / 1000).ToString("N3"))
                sw.Restart()
                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка выгрузки клиентов", ex, False)
                Return False
            End Try

        End Function

        ''' <summary>
        ''' Each inner list holds the clients from one other point's file. On failure, the lists
        ''' read so far are returned.
        ''' </summary>
        Shared Function download() As IEnumerable(Of IEnumerable(Of cloudClientInfo))
            Dim result = New List(Of List(Of cloudClientInfo))
            Try
                If Not CyvaZa.clients.syncClients Then Return result
                If Not IO.Directory.Exists(syncPath) Then Return result
                PublicSub.Nlogger.Debug("Начинаю загрузку данных о клиентах из облака")
                Dim thisTellavelID As String = KEY.getTellavelID("key.tellavel")
                Dim thisPointID = thisTellavelID
                ' In home mode, the selected point's file counts as its own and is skipped. Ignore
                ' lists are still checked against this installation's ID.
                If CyvaZa.main.workMode = CyvaZa.workModes.home Then thisPointID = Main.selectedPoint.id
                For Each file As String In IO.Directory.GetFiles(syncPath, "*.json", IO.SearchOption.TopDirectoryOnly)
                    'определяем имя файла без расширения
                    Dim fName As String = IO.Path.GetFileNameWithoutExtension(file)
                    If fName.Length <> 32 Then Continue For
                    Dim ignoreFilePath As String = syncPath & "\" & fName & ".ignore"
                    If IO.File.Exists(ignoreFilePath) Then
                        Dim ignoreStr = System.IO.File.ReadAllText(ignoreFilePath)
                        Dim ignorelist = JsonConvert.DeserializeObject(Of List(Of String))(ignoreStr)
                        ' IDs are compared without regard to case.
                        If ignorelist.Any(Function(x) x.ToLower = thisTellavelID.ToLower) Then
                            PublicSub.Nlogger.Debug("Файл " & fName & " игнорируется для загрузки")
                            Continue For

                        End If

                    End If

                    'Если точка не наша:
                    If fName <> thisPointID Then
                        ' The file is read again from its base name, so only names that differ
                        ' from this point's ID are loaded.
                        Dim s As String = System.IO.File.ReadAllText(syncPath & "\" & fName & ".json")
                        Dim l As List(Of cloudClientInfo) = JsonConvert.DeserializeObject(Of List(Of cloudClientInfo))(s)
                        result.Add(l)
                    End If

                Next
                Return result
            Catch ex As Exception
                frm_errorMsg.error("Ошибка загрузки данных о клиентах из облака", ex, False)
                Return result
            End Try
        End Function

    End Class

End Class
End Namespace
