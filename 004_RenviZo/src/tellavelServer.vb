Imports System.Net
Imports System.Net.Sockets

Namespace RenviZo
''' <summary>
''' Accepts TCP connections on port 6110 and handles one request per connection: it reads a message
''' with a length prefix, runs the matching command against the database or printer routines, sends
''' back a reply with the same kind of prefix, and closes the socket. start and newListerner drive
''' the asynchronous path into serverAsync, while serverV3 runs the same steps in a blocking loop on
''' its own socket.
''' </summary>
Public Class tellavelServer
    ''' <summary>
    ''' Shared listening socket, created once for the type. start binds and listens on it, and
    ''' newListerner re-arms BeginAccept on it after each connection is handled.
    ''' </summary>
    Private Shared listener As New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
    ''' <summary>
    ''' Shared flag that serverAsync sets to True when a connection callback fires. serverV3 resets
    ''' it to False while it waits in Accept and sets it to True once a client is accepted.
    ''' </summary>
    Public Shared isConnected = False 'для проверки коннекта с клиентами
    ''' <summary>
    ''' Binds the shared listener to every local IPv4 interface on port 6110 and arms the first
    ''' asynchronous accept. It must be called only once, because a second Bind on the same socket
    ''' throws.
    ''' </summary>
    Public Shared Sub start()
        Dim hostAddress As IPAddress = IPAddress.Any
        Dim ipe As New IPEndPoint(hostAddress, 6110)
        listener.Bind(ipe) 'слушаем на этом порту
        ' Backlog of 10: up to ten pending connections can queue while the current one is being
        ' handled.
        listener.Listen(10)
        ' Timeouts are in milliseconds, so 60000 is 60 seconds.
        listener.ReceiveTimeout = 60000 '60 секунд
        listener.SendTimeout = 60000 '60 секунд
        ' Starts the accept chain. From here on, each completed connection re-arms the next accept
        ' itself.
        newListerner()
    End Sub

    'начинает слушать подключения
    Private Shared Sub newListerner()
        ' Passes the listener as the async state, so serverAsync can recover it from ar.AsyncState
        ' and call EndAccept on the same socket. Only one accept is pending at a time, so
        ' connections are served one after another.
        listener.BeginAccept(AddressOf serverAsync, listener)
    End Sub

    ''' <summary>
    ''' Callback for one accepted connection. It receives the whole request, dispatches on the
    ''' command, sends the framed reply and closes the socket. Every exit path calls newListerner
    ''' exactly once, either in the receive error branch or at the end, so the server keeps
    ''' accepting.
    ''' </summary>
    Public Shared Sub serverAsync(ByVal ar As IAsyncResult)
        isConnected = True
        ' Declared outside the Try so the outer Catch can close the socket if an error happens
        ' after the accept.
        Dim handler As Socket = Nothing
        Try
            Dim asyncState As Object = ar.AsyncState
            ' AsyncState is typed Object, so EndAccept is a late-bound call on the listener passed
            ' in by newListerner. This completes the accept and returns the socket for this
            ' client.
            handler = asyncState.EndAccept(ar) 'этой командой мы отвечаем клиенту, что подсоединились
            Dim clientAddr As String = CType(handler.RemoteEndPoint, System.Net.IPEndPoint).Address.ToString
            Nlogger.Debug("Запрос от клиента с адреса: " & clientAddr)

            'Данные
            handler.ReceiveBufferSize = 1024
            ' The stream wraps the accepted socket for both reading the request here and, later,
            ' writing the reply through a second stream.
            Dim myNetworkStream As New NetworkStream(handler)
            ' Starts empty and grows by concatenation with each read, so it ends up holding only
            ' the payload bytes, without the 10-byte header.
            Dim incomingData As Byte() = {}
            ' Expected payload length taken from the header. It stays 0 until a read of at least
            ' 10 bytes has been seen.
            Dim waitBytes As Integer = 0
            Try
                Dim cnt = 0
                Do
                    Dim inBuffer(1024 - 1) As Byte
                    ' Reads at most 1024 bytes per pass. Read may return fewer, so the number of
                    ' passes depends on how the data arrives.
                    cnt = myNetworkStream.Read(inBuffer, 0, 1024)
                    ' A count of 0 means the client closed its side before the full message
                    ' arrived. Throwing sends control to the Catch below, which closes the socket
                    ' and re-arms.
                    If cnt = 0 Then Throw New IO.EndOfStreamException()
                    ' The first 10 bytes of the message are a zero-padded decimal byte count. For
                    ' example, the header "0000000250" sets waitBytes to 250 through implicit
                    ' string-to-Integer conversion.
                    If (waitBytes = 0 And cnt >= 10) Then
                        waitBytes = System.Text.Encoding.UTF8.GetString(inBuffer.Take(10).ToArray)
                        Nlogger.Debug("Ожидается байт с клиента: " & waitBytes)
                        ' Drops the header from this chunk and reduces cnt to match. If a first
                        ' read returned 260 bytes, cnt becomes 250 and those 250 payload bytes
                        ' remain.
                        inBuffer = inBuffer.Skip(10).ToArray
                        cnt -= 10
                    End If
                    ' Trims the 1024-byte (or, after Skip, 1014-byte) buffer to the bytes actually
                    ' received. If a read returned exactly the 10 header bytes, cnt is 0 and ReDim
                    ' to -1 leaves an empty array.
                    ReDim Preserve inBuffer(cnt - 1)
                    ' Appends this chunk. The loop condition then compares the total with
                    ' waitBytes and keeps reading until at least that many payload bytes are
                    ' collected.
                    incomingData = incomingData.Concat(inBuffer).ToArray
                Loop While incomingData.Length < waitBytes 'ждём пока не придут все данные
            Catch ex As Exception
                ' Any receive failure, including the end-of-stream case above, is logged with the
                ' client address.
                Nlogger.Error(ex, "Ошибка получения данных от клиента " & clientAddr & " ")
                handler.Close()
                ' Re-arms before Exit Sub, because the Exit skips the newListerner call at the end
                ' of the method. Without it the server would stop accepting.
                newListerner()
                Exit Sub
            End Try

            ' Logs the expected and received payload sizes side by side.
            Nlogger.Debug("Байт с клиента " & clientAddr & " ожидалось\получено: " & waitBytes & "\" & incomingData.Length)

            ' Decodes the payload into a networkData that carries the command, its argument array
            ' and the tellavelId of the sending till.
            Dim getData As networkData = TellavelClientServer.byteToData(incomingData)
            ' Each handled command replaces this with a one-element array holding its result. An
            ' unknown command leaves it empty, so the client gets an empty data array.
            Dim toData() As Object = {}
            Dim command As TellavelClient.Commands = getData.command
            Dim data() As Object = getData.data

            ' Reply object. Only its data field is filled in below before serialization.
            Dim returnData As New networkData


            Nlogger.Debug("Обработка команды от клиента " & clientAddr & " : " & command.ToString)
            ' Arguments are read from data by fixed position for each command and converted
            ' implicitly from Object. A client must send them in exactly this order and with
            ' convertible values, or the conversion throws into the outer Catch.
            Select Case command
                Case TellavelClient.Commands.ping
                    toData = {True}
                Case TellavelClient.Commands.sqlSelect
                    Dim query As String = data(0).ToString
                    ' Besides returning the id, this call creates or restores the sections row for
                    ' the calling till.
                    Dim sectionId = getSectionIdFromTELLAVEL(getData.tellavelId)
                    ' Runs the client's query text as given and returns only the first result
                    ' table.
                    toData = {SQL.SQLSelect(query).Tables(0)}


                Case TellavelClient.Commands.sendUserStatus
                    Dim userId As Integer = data(0)
                    Dim logon As Boolean = data(1)
                    Dim tellavel_id As String = getData.tellavelId
                    ' Records the user's logon or logoff in the action log with the till id. The
                    ' client then gets True back.
                    RenviZo.PublicSub.logon_write(userId, logon, tellavel_id) 'пишем в журнал действий
                    'возвращаем ок на клиент
                    toData = {True}
                Case TellavelClient.Commands.sendSale
                    ' Argument 0 is the sale as a JSON string, deserialized into saleData.
                    Dim sale As New Main.sale With {
                        .data = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Main.sale.saleData)(data(0).ToString)
                    }
                    ' Overrides whatever section the JSON carried with the section resolved from
                    ' the sending till's id, so the sale is stored under that till's section.
                    sale.data.sectionId = getSectionIdFromTELLAVEL(getData.tellavelId)
                    toData = {sale.save}
                Case TellavelClient.Commands.sendClient
                    Dim client As tellavel.db.clientsAndGroups.client
                    ' The client record arrives as JSON in argument 0 and is saved without any
                    ' section assignment.
                    client = Newtonsoft.Json.JsonConvert.DeserializeObject(Of tellavel.db.clientsAndGroups.client)(data(0).ToString)
                    toData = {client.save}
                Case TellavelClient.Commands.sendOutMoney
                    ' Argument order: sum, comment, expense category id, the user it is for, and
                    ' the acting user.
                    Dim sum As Decimal = data(0)
                    Dim comment As String = data(1).ToString
                    Dim outCategoryId As Integer = data(2)
                    Dim forUserId As Integer = data(3)
                    Dim userId As Integer = data(4)
                    Dim tellavelId As String = getData.tellavelId
                    Dim sectionId = getSectionIdFromTELLAVEL(tellavelId)
                    ' Returns whatever writeOutMoneyToDB returns, wrapped as the single reply
                    ' value.
                    toData = {out_money.writeOutMoneyToDB(sum, comment, outCategoryId, forUserId, userId, sectionId)}
                Case TellavelClient.Commands.sendInputMoney
                    ' Argument order: sum, comment, acting user. The section again comes from the
                    ' till id, not from the payload.
                    Dim sum As Decimal = data(0)
                    Dim comment As String = data(1).ToString
                    Dim userId As Integer = data(2)
                    Dim tellavelId As String = getData.tellavelId
                    Dim sectionId = getSectionIdFromTELLAVEL(tellavelId)
                    toData = {frm_moneyInput.writeInputMoneyToDB(sum, comment, userId, sectionId)}
                Case TellavelClient.Commands.sendCheckMoney
                    ' Argument order: counted cash amount, then user id. The result of the cash
                    ' recount is written for the till's section.
                    Dim nal As Decimal = data(0)
                    Dim userId As Integer = data(1)
                    Dim tellavelId As String = getData.tellavelId
                    Dim sectionId = getSectionIdFromTELLAVEL(tellavelId)
                    toData = {Check_money.writeRecalcResulToBD(nal, userId, sectionId)}
                Case TellavelClient.Commands.sendCreditPayment
                    ' Argument order: sale id, sum, payment method, user id.
                    Dim saleId As Integer = data(0)
                    Dim sum As Decimal = data(1)
                    Dim payMethod As Integer = data(2)
                    Dim userId As Integer = data(3)
                    Dim tellavelId As String = getData.tellavelId
                    Dim sectionId = getSectionIdFromTELLAVEL(tellavelId)
                    toData = {frm_Credits.writeCreditPaymentToDB(saleId, sum, payMethod, userId, sectionId)}

                Case TellavelClient.Commands.sendCafeSaveOrder
                    ' The order lines arrive as a JSON-serialized DataTable in argument 0,
                    ' followed by order id, table number, people count and client id.
                    Dim Table_tkan As DataTable = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(data(0).ToString)
                    Dim orderId As Integer = data(1)
                    Dim tableNum As Integer = data(2)
                    Dim peopleCount As Integer = data(3)
                    Dim clientId As Integer = data(4)
                    toData = {Sens_main.writeOrderToBase(orderId, tableNum, peopleCount, Table_tkan, clientId)}
                Case TellavelClient.Commands.closeCafeOrder
                    ' Closes the cafe order by order id, linking it to sale id and sum.
                    Dim orderId As Integer = data(0)
                    Dim saleId As Integer = data(1)
                    Dim sum As Decimal = data(2)
                    toData = {Sens_main.closeOrder(orderId, saleId, sum)}

                Case TellavelClient.Commands.printCheck
                    ' Receipt arguments are read from positions 0 through 13. Position 0 is the
                    ' basket as a JSON DataTable, and positions 2 and 10 are JSON decimal arrays
                    ' for payment amounts and the cash/non-cash split.
                    Dim Table_korz As DataTable = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(data(0).ToString)
                    Dim saleNumber As Integer = data(1)
                    Dim oplata As Decimal() = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Decimal())(data(2).ToString)
                    Dim nonFiscalDoc As Integer = data(3)
                    Dim discount As Decimal = data(4)
                    Dim tableNumber As Integer = data(5)
                    Dim authUserId As Integer = data(6)
                    Dim isExtDoc As Boolean = data(7)
                    ' Fixed to False for receipts requested by a client, whatever the payload
                    ' contains.
                    Dim showInPrice As Boolean = False
                    Dim docDate As Date = data(9)
                    Dim nal_beznal As Decimal() = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Decimal())(data(10).ToString)
                    Dim saleComment As String = data(11)
                    Dim bonusForSale As Decimal = data(12) 'сумма бонусов, потраченная на данную покупку
                    Dim clientId As Integer = data(13)
                    Dim tellavelId As String = getData.tellavelId
                    Dim sectionId = getSectionIdFromTELLAVEL(tellavelId)

                    ' fromClient marks the print as coming from a client request, and clientId
                    ' binds the receipt to the buyer.
                    Dim printDoc As New printDocs With {.clientId = clientId, .fromClient = True}
                    ' The Boolean result of the print is returned to the client as is.
                    Dim e As Boolean = printDoc.printShopCheck(Table_korz, saleNumber, oplata, nonFiscalDoc, discount, tableNumber, authUserId, isExtDoc, showInPrice, docDate, nal_beznal, saleComment, bonusForSale)
                    toData = {e}
                Case TellavelClient.Commands.sendReturn

                    ' The return document arrives as JSON in argument 0 and is deserialized into
                    ' returnData.
                    Dim goodsReturnDoc As New frm_GoodsReturn.goodsReturn With {.data = Newtonsoft.Json.JsonConvert.DeserializeObject(Of frm_GoodsReturn.goodsReturn.returnData)(data(0).ToString)}

                    ' As with sales, the section is replaced by the one resolved from the till id
                    ' before saving.
                    goodsReturnDoc.data.sectionId = getSectionIdFromTELLAVEL(getData.tellavelId)
                    toData = {goodsReturnDoc.save}
                Case TellavelClient.Commands.sendInventory
                    ' The inventory document is saved with the section from its own JSON. No
                    ' till-based section is applied.
                    Dim inventory As New frm_revision.goodsInventory With {.data = Newtonsoft.Json.JsonConvert.DeserializeObject(Of frm_revision.goodsInventory.inventoryData)(data(0).ToString)}
                    toData = {inventory.save}
                Case TellavelClient.Commands.getUsersList
                    ' Returns the user list prepared for clients. No arguments are read.
                    toData = {entity.tellavel_users.getListForClient}
                Case Else
                    ' Unknown commands show a 10-second notification on the server. No exception
                    ' is raised, so a reply is still sent.
                    Funcs.showNotification("Ошибка сервера", "От клиента поступила команда, которую не удалось распознать: " & command, 10, False)
            End Select

            returnData.data = toData
            ' Serializes the reply. The same framing is applied on the way out as on the way in.
            Dim byteData As Byte() = TellavelClientServer.dataToByte(returnData)

            'Добавляем размер
            Dim appendix As Byte() = System.Text.Encoding.UTF8.GetBytes(byteData.Length.ToString.PadLeft(10, "0"))
            ' Prefixes the 10-digit, zero-padded length. For example, a 1234-byte payload gets the
            ' header "0000001234", giving 1244 bytes in total.
            byteData = appendix.Concat(byteData).ToArray


            Dim stopWatch As New Stopwatch
            stopWatch.Start()
            ' Chunk size for sending is 1,024,000 bytes when netWork.bigBuffer is set, otherwise
            ' 1024. The socket's send buffer is set to the same value.
            Dim BufferSize As Integer = If(netWork.bigBuffer = True, 1024 * 1000, 1024)

            ' Subtracts 10 so the log shows payload bytes without the header.
            Nlogger.Debug("Отправляю на клиент " & clientAddr & " : " & byteData.Length - 10 & " байт. Размер буфера: " & BufferSize)
            handler.SendBufferSize = BufferSize
            Dim outStream As New NetworkStream(handler)
            Dim outps = 0

            Do
                ' Each pass writes one full chunk, or whatever remains if that is smaller. With
                ' 2500 bytes and a 1024 chunk, the writes are 1024, 1024 and 452 at offsets 0,
                ' 1024 and 2048.
                outStream.Write(byteData, outps, If((byteData.Length - outps) < BufferSize, (byteData.Length - outps), BufferSize))
                ' Advances by a full chunk even after a short final write. The loop ends once the
                ' offset passes the end, for example 3072 ≥ 2500.
                outps = outps + BufferSize
            Loop While outps < byteData.Length
            ' Pauses 2 ms before shutting down both directions and closing, so the connection ends
            ' right after the last write.
            Threading.Thread.Sleep(2)
            handler.Shutdown(SocketShutdown.Both)
            handler.Close() 'клиент всё получил, разрываем подключение
            stopWatch.Stop()
            Nlogger.Debug("Отправка данных на клиент " & clientAddr & "  завершена. Данные отправлены за " & stopWatch.Elapsed.TotalSeconds.ToString("N3") & " секунд")
        Catch ex As Exception
            ' Any failure after the accept is reported through the error form without stopping the
            ' server.
            frm_errorMsg.error("Ошибка обработки подключения от клиента", ex, False)
            ' The socket is closed only if EndAccept succeeded. Otherwise handler is still
            ' Nothing.
            If handler IsNot Nothing Then handler.Close()
        End Try
        ' Re-arms the accept after a normal or failed handling, keeping the one-at-a-time chain
        ' going.
        newListerner()
    End Sub


    ''' <summary>
    ''' Blocking form of the server. It creates and binds its own local socket on port 6110 and
    ''' handles connections one by one in an endless loop on the calling thread, so it never
    ''' returns. Because it binds the same endpoint, it cannot run while start holds port 6110 in
    ''' this process.
    ''' </summary>
    Public Shared Sub serverV3()
        Dim hostAddress As IPAddress = IPAddress.Any
        Dim ipe As New IPEndPoint(hostAddress, 6110)
        Dim listener As Socket = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
        listener.Bind(ipe) 'слушаем на этом порту
        listener.Listen(10)
        listener.ReceiveTimeout = 60000 '60 секунд
        listener.SendTimeout = 60000 '60 секунд
        Debug.WriteLine("server start///")
        Do While (True)
            Try
                ' Cleared while waiting so the flag shows whether a client is currently being
                ' served.
                isConnected = False
                ' Accept blocks this thread until a client connects.
                Dim handler As Socket = listener.Accept 'этой командой мы отвечаем клиенту, что подсоединились
                isConnected = True
                Dim clientAddr As String = CType(handler.RemoteEndPoint, System.Net.IPEndPoint).Address.ToString
                Nlogger.Debug("Запрос от клиента с адреса: " & clientAddr)

                'Данные
                handler.ReceiveBufferSize = 1024
                Dim myNetworkStream As New NetworkStream(handler)
                Dim incomingData As Byte() = {}
                Dim waitBytes As Integer = 0
                Try
                    Dim cnt = 0
                    Do
                        Dim inBuffer(1024 - 1) As Byte
                        cnt = myNetworkStream.Read(inBuffer, 0, 1024)
                        ' Same header handling as in serverAsync: the first read of at least 10
                        ' bytes supplies the expected payload length.
                        If (waitBytes = 0 And cnt >= 10) Then
                            waitBytes = System.Text.Encoding.UTF8.GetString(inBuffer.Take(10).ToArray)
                            inBuffer = inBuffer.Skip(10).ToArray
                            cnt -= 10
                        End If
                        ' Trims the buffer to the bytes actually read before appending.
                        ReDim Preserve inBuffer(cnt - 1)
                        incomingData = incomingData.Concat(inBuffer).ToArray
                    Loop While incomingData.Length < waitBytes 'ждём пока не придут все данные
                Catch ex As Exception
                    Nlogger.Error(ex, "Ошибка получения данных от клиента " & clientAddr & " ")
                    handler.Close()
                    ' Skips the rest of this pass after closing the socket and goes back to Accept
                    ' for the next client.
                    Continue Do
                End Try

                Nlogger.Debug("Байт с клиента " & clientAddr & " ожидалось\получено: " & waitBytes & "\" & incomingData.Length)

                ' From here to the Select, the handling matches serverAsync: decode, dispatch by
                ' command, then frame and send the reply.
                Dim getData As networkData = TellavelClientServer.byteToData(incomingData)
                Dim toData() As Object = {}
                Dim command As TellavelClient.Commands = getData.command
                Dim data() As Object = getData.data

                Dim returnData As New networkData


                Nlogger.Debug("Обработка команды от клиента " & clientAddr & " : " & command.ToString)
                ' The command cases and argument positions below are the same as in serverAsync,
                ' so a client sees the same protocol from either server.
                Select Case command
                    Case TellavelClient.Commands.ping
                        toData = {True}
                    Case TellavelClient.Commands.sqlSelect
                        Dim query As String = data(0).ToString
                        ' Called for its side effect of registering or restoring the till's
                        ' section row.
                        Dim sectionId = getSectionIdFromTELLAVEL(getData.tellavelId)
                        toData = {SQL.SQLSelect(query).Tables(0)}


                    Case TellavelClient.Commands.sendUserStatus
                        Dim userId As Integer = data(0)
                        Dim logon As Boolean = data(1)
                        Dim tellavel_id As String = getData.tellavelId
                        RenviZo.PublicSub.logon_write(userId, logon, tellavel_id) 'пишем в журнал действий
                        'возвращаем ок на клиент
                        toData = {True}
                    Case TellavelClient.Commands.sendSale
                        Dim sale As New Main.sale With {
                            .data = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Main.sale.saleData)(data(0).ToString)
                        }
                        ' Forces the sale into the section derived from the sending till.
                        sale.data.sectionId = getSectionIdFromTELLAVEL(getData.tellavelId)
                        toData = {sale.save}
                    Case TellavelClient.Commands.sendClient
                        Dim client As tellavel.db.clientsAndGroups.client
                        client = Newtonsoft.Json.JsonConvert.DeserializeObject(Of tellavel.db.clientsAndGroups.client)(data(0).ToString)
                        toData = {client.save}
                    Case TellavelClient.Commands.sendOutMoney
                        Dim sum As Decimal = data(0)
                        Dim comment As String = data(1).ToString
                        Dim outCategoryId As Integer = data(2)
                        Dim forUserId As Integer = data(3)
                        Dim userId As Integer = data(4)
                        Dim tellavelId As String = getData.tellavelId
                        Dim sectionId = getSectionIdFromTELLAVEL(tellavelId)
                        ' Writes the expense with the section resolved from the till id.
                        toData = {out_money.writeOutMoneyToDB(sum, comment, outCategoryId, forUserId, userId, sectionId)}
                    Case TellavelClient.Commands.sendInputMoney
                        Dim sum As Decimal = data(0)
                        Dim comment As String = data(1).ToString
                        Dim userId As Integer = data(2)
                        Dim tellavelId As String = getData.tellavelId
                        Dim sectionId = getSectionIdFromTELLAVEL(tellavelId)
                        toData = {frm_moneyInput.writeInputMoneyToDB(sum, comment, userId, sectionId)}
                    Case TellavelClient.Commands.sendCheckMoney
                        Dim nal As Decimal = data(0)
                        Dim userId As Integer = data(1)
                        Dim tellavelId As String = getData.tellavelId
                        Dim sectionId = getSectionIdFromTELLAVEL(tellavelId)
                        toData = {Check_money.writeRecalcResulToBD(nal, userId, sectionId)}
                    Case TellavelClient.Commands.sendCreditPayment
                        Dim saleId As Integer = data(0)
                        Dim sum As Decimal = data(1)
                        Dim payMethod As Integer = data(2)
                        Dim userId As Integer = data(3)
                        Dim tellavelId As String = getData.tellavelId
                        Dim sectionId = getSectionIdFromTELLAVEL(tellavelId)
                        toData = {frm_Credits.writeCreditPaymentToDB(saleId, sum, payMethod, userId, sectionId)}

                    Case TellavelClient.Commands.sendCafeSaveOrder
                        Dim Table_tkan As DataTable = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(data(0).ToString)
                        Dim orderId As Integer = data(1)
                        Dim tableNum As Integer = data(2)
                        Dim peopleCount As Integer = data(3)
                        Dim clientId As Integer = data(4)
                        ' Saves the cafe order from the JSON table and the numeric arguments 1 to
                        ' 4.
                        toData = {Sens_main.writeOrderToBase(orderId, tableNum, peopleCount, Table_tkan, clientId)}
                    Case TellavelClient.Commands.closeCafeOrder
                        Dim orderId As Integer = data(0)
                        Dim saleId As Integer = data(1)
                        Dim sum As Decimal = data(2)
                        toData = {Sens_main.closeOrder(orderId, saleId, sum)}

                    Case TellavelClient.Commands.printCheck
                        Dim Table_korz As DataTable = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(data(0).ToString)
                        Dim saleNumber As Integer = data(1)
                        Dim oplata As Decimal() = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Decimal())(data(2).ToString)
                        Dim nonFiscalDoc As Integer = data(3)
                        Dim discount As Decimal = data(4)
                        Dim tableNumber As Integer = data(5)
                        Dim authUserId As Integer = data(6)
                        Dim isExtDoc As Boolean = data(7)
                        Dim showInPrice As Boolean = False
                        ' Position 8 of data is not read. The document date comes from position 9.
                        Dim docDate As Date = data(9)
                        Dim nal_beznal As Decimal() = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Decimal())(data(10).ToString)
                        Dim saleComment As String = data(11)
                        Dim bonusForSale As Decimal = data(12) 'сумма бонусов, потраченная на данную покупку
                        Dim clientId As Integer = data(13)
                        Dim tellavelId As String = getData.tellavelId
                        Dim sectionId = getSectionIdFromTELLAVEL(tellavelId)

                        Dim printDoc As New printDocs With {.clientId = clientId, .fromClient = True}
                        Dim e As Boolean = printDoc.printShopCheck(Table_korz, saleNumber, oplata, nonFiscalDoc, discount, tableNumber, authUserId, isExtDoc, showInPrice, docDate, nal_beznal, saleComment, bonusForSale)
                        toData = {e}
                    Case TellavelClient.Commands.sendReturn

                        Dim goodsReturnDoc As New frm_GoodsReturn.goodsReturn With {.data = Newtonsoft.Json.JsonConvert.DeserializeObject(Of frm_GoodsReturn.goodsReturn.returnData)(data(0).ToString)}

                        ' Forces the return into the section derived from the sending till.
                        goodsReturnDoc.data.sectionId = getSectionIdFromTELLAVEL(getData.tellavelId)
                        toData = {goodsReturnDoc.save}
                    Case TellavelClient.Commands.sendInventory
                        Dim inventory As New frm_revision.goodsInventory With {.data = Newtonsoft.Json.JsonConvert.DeserializeObject(Of frm_revision.goodsInventory.inventoryData)(data(0).ToString)}
                        toData = {inventory.save}
                    Case TellavelClient.Commands.getUsersList
                        toData = {entity.tellavel_users.getListForClient}
                    Case Else
                        ' Unknown command: the server shows a notification and sends back an empty
                        ' data array.
                        Funcs.showNotification("Ошибка сервера", "От клиента поступила команда, которую не удалось распознать: " & command, 10, False)
                End Select

                returnData.data = toData
                Dim byteData As Byte() = TellavelClientServer.dataToByte(returnData)

                'Добавляем размер
                Dim appendix As Byte() = System.Text.Encoding.UTF8.GetBytes(byteData.Length.ToString.PadLeft(10, "0"))
                ' Adds the same 10-digit zero-padded length header the client expects.
                byteData = appendix.Concat(byteData).ToArray


                Dim stopWatch As New Stopwatch
                stopWatch.Start()
                Dim BufferSize As Integer = If(netWork.bigBuffer = True, 1024 * 1000, 1024)

                Nlogger.Debug("Отправляю на клиент " & clientAddr & " : " & byteData.Length - 10 & " байт. Размер буфера: " & BufferSize)
                handler.SendBufferSize = BufferSize
                Dim outStream As New NetworkStream(handler)
                Dim outps = 0

                Do
                    ' Writes in chunks of BufferSize, with the last chunk cut to the remaining
                    ' length.
                    outStream.Write(byteData, outps, If((byteData.Length - outps) < BufferSize, (byteData.Length - outps), BufferSize))
                    outps = outps + BufferSize
                Loop While outps < byteData.Length
                Threading.Thread.Sleep(2)
                handler.Shutdown(SocketShutdown.Both)
                ' One request and one reply per connection, then the socket is closed.
                handler.Close() 'клиент всё получил, разрываем подключение
                stopWatch.Stop()
                Nlogger.Debug("Отправка данных на клиент " & clientAddr & "  завершена. Данные отправлены за " & stopWatch.Elapsed.TotalSeconds.ToString("N3") & " секунд")
            Catch ex As Exception
                ' Errors are shown and the loop continues to the next Accept. In this path the
                ' handler is not closed here.
                frm_errorMsg.error("Ошибка обработки подключения от клиента", ex, False)
            End Try
        Loop

    End Sub
    ''' <summary>
    ''' Resolves the sections.id for a till id and creates the row on first sight. An existing row
    ''' also gets is_deleted cleared. It returns -1 when more than one row matches or when any
    ''' database call fails.
    ''' </summary>
    Public Shared Function getSectionIdFromTELLAVEL(tellavel_id As String) As Integer
        Try
            ' Nothing becomes an empty string, and each single quote is doubled so the value stays
            ' inside the quoted SQL literal. For example, O'Neil becomes O''Neil.
            Dim safeId As String = If(tellavel_id, "").Replace("'", "''")
            Dim res As DataTable = SQL.SQLSelect("SELECT id FROM sections WHERE tellavel_id='" & safeId & "'").Tables(0)
            ' Exactly one match means the section exists. It is marked not deleted so a till that
            ' reconnects revives its section.
            If res.Rows.Count = 1 Then
                SQL.SQLInsertUpdate("UPDATE sections SET is_deleted=0 WHERE tellavel_id='" & safeId & "'", True)
                Return res.Rows(0)(0)
            ElseIf res.Rows.Count = 0 Then
                ' No match: inserts a row with only the till id, then calls itself again. The
                ' second call finds the new row and returns its id through the branch above.
                SQL.SQLInsertUpdate("INSERT INTO sections (tellavel_id) VALUES ('" & safeId & "')", True)
                Return getSectionIdFromTELLAVEL(tellavel_id)
            Else
                ' Several rows share this till id, so no single section can be chosen.
                Return -1
            End If
        Catch ex As Exception
            Dim m As String = ("Ошибка получения номера секции")
            Nlogger.Error(ex, m)
            ' The error is both logged and passed to sendError before the -1 result.
            sendError(ex, m)
            Return -1
        End Try

    End Function
End Class
End Namespace
