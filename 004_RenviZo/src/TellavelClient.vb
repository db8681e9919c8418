Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.CompilerServices

Namespace RenviZo
Public Class TellavelClient

    ''' <summary>
    ''' Command codes carried in networkData.command. Members take the values 0, 1, 2 … in
    ''' declaration order, so adding new commands at the end keeps the existing numbers unchanged.
    ''' </summary>
    Public Enum Commands
        sendSale
        sendUserStatus
        sqlSelect
        ping
        sendClient
        sendOutMoney
        sendInputMoney
        sendCheckMoney
        sendCreditPayment
        sendCafeSaveOrder
        closeCafeOrder
        sendInventoryResult
        printCheck
        sendReturn
        sendInventory
        getUsersList
        getClientsNamePhone
    End Enum

    ''' <summary>Одиночная отправка команды на сервер с получением ответа</summary>
    ''' <param name="data">Данные, передаваемые на сервер</param>
    ''' <param name="timeout">Время в секундах в течение которого ожидается ответ. По умолчанию 60.</param>
    Private Shared Function sendData2(ByVal data As networkData, Optional timeout As Integer = 60) As networkData
        ' Declared outside the Try so the Finally block can close the socket on every exit path,
        ' including the early returns.
        Dim newSocket As Socket = Nothing
        Try
            PublicSub.Nlogger.Debug("Начинаю обмен данными с сервером. Отправляю команду: " + data.command.ToString())
            ' The address must parse as an IP literal; a host name or malformed text throws here
            ' and lands in the outer Catch, which returns a failed result.
            Dim ipAddress As IPAddress = System.Net.IPAddress.Parse(Main.serverIpAddress)
            Dim remoteEP As New IPEndPoint(ipAddress, 6110)
            ' The timeout is given in seconds and the socket wants milliseconds, so the default of
            ' 60 becomes 60000 for both sending and receiving.
            newSocket = New Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.Tcp) With {.ReceiveTimeout = (timeout * 1000), .SendTimeout = (timeout * 1000)}
            Try
                newSocket.Connect(remoteEP)
            Catch ex As Exception
                newSocket.Dispose()
                PublicSub.Nlogger.Error(ex, "Не удалось установить соединение с сервером")
                ' A failed connect yields a result with data left as Nothing and
                ' sendToServerResult False. Every caller tests one of these to detect failure.
                Return New networkData() With {.sendToServerResult = False}
            End Try

            Dim bData() As Byte = TellavelClientServer.dataToByte(data)
            newSocket.SendBufferSize = 1024
            newSocket.ReceiveBufferSize = 1024
            ' The payload length is written as 10 zero-padded decimal digits in UTF-8, so a
            ' 1234-byte payload gets the header "0000001234". Since the prefix is fixed at 10
            ' digits, the receiver can cut it off without a delimiter.
            Dim lenArray() As Byte = System.Text.Encoding.UTF8.GetBytes(bData.Length.ToString().PadLeft(10, "0"c))
            bData = Enumerable.Concat(lenArray, bData).ToArray()
            ' The logged count subtracts the 10 header bytes, so it reports only the payload size.
            PublicSub.Nlogger.Debug("Отправляю на сервер " & (bData.Length - 10) & " байт")
            Dim myNetworkStream As New NetworkStream(newSocket)
            Dim i As Integer = 0
            Do
                ' Writes in slices of at most 1024 bytes. For 2058 bytes (header plus 2048
                ' payload) the loop writes 1024, 1024 and then 10 bytes. The last slice is
                ' shortened so the offset never runs past the array.
                myNetworkStream.Write(bData, i, If(bData.Length - i < 1024, bData.Length - i, 1024))
                i += 1024
            Loop While i < bData.Length
            System.Threading.Thread.Sleep(2)
            'получаем ответ
            Dim bufferSize As Integer = If(CyvaZa.netWork.bigBuffer = True, 1024000, 1024)
            PublicSub.Nlogger.Debug("Начинаю получать ответ от сервера. Размер буфера: " & bufferSize)
            Dim myReadNetworkStream As New NetworkStream(newSocket)
            ' Accumulates the reply payload across reads, without the 10-byte length header.
            Dim myCompleteMessage As Byte() = New Byte() {}
            Dim byteReceived As Integer = 0
            Try
                Dim numberOfBytesRead As Integer = 0
                Do
                    Dim myReadBuffer As Byte() = New Byte(bufferSize - 1) {}
                    ' Read returns as soon as some data arrives, so one call may return fewer
                    ' bytes than the buffer holds. The loop keeps reading until the declared
                    ' length is reached.
                    numberOfBytesRead = myReadNetworkStream.Read(myReadBuffer, 0, bufferSize)
                    ' Zero bytes means the server closed the connection. Throwing sends control to
                    ' the inner Catch, which logs the problem and returns a failed result instead
                    ' of looping forever.
                    If numberOfBytesRead = 0 Then Throw New System.IO.IOException("Соединение закрыто сервером до получения всех данных")
                    ' The header is parsed only on the first read that delivers at least 10 bytes.
                    ' After that byteReceived is non-zero and later chunks are taken whole.
                    If byteReceived = 0 And numberOfBytesRead >= 10 Then
                        ' Turns the 10 ASCII digits back into the expected payload size;
                        ' "0000003000" gives 3000.
                        byteReceived = CInt(System.Text.Encoding.UTF8.GetString(myReadBuffer.Take(10).ToArray()))
                        ' Drops the header from the chunk, so only payload bytes are appended
                        ' below.
                        myReadBuffer = myReadBuffer.Skip(10).ToArray()
                        numberOfBytesRead -= 10
                    End If
                    ' Trims the buffer to the bytes actually read, so the unused tail of the
                    ' fixed-size buffer is not appended. With a 3000-byte reply and a 1024-byte
                    ' buffer, the first pass keeps 1014 bytes and later passes add the rest until
                    ' 3000 are collected.
                    ReDim Preserve myReadBuffer(numberOfBytesRead - 1)
                    myCompleteMessage = Enumerable.Concat(myCompleteMessage, myReadBuffer).ToArray()
                Loop While myCompleteMessage.Length < byteReceived
            Catch ex As Exception
                PublicSub.Nlogger.Error(ex, "Ошибка получения данных от сервера")
                Return New networkData() With {.sendToServerResult = False}
            End Try
            PublicSub.Nlogger.Debug("Байт с сервера ожидалось\получено: " & byteReceived & "\" & myCompleteMessage.Length)
            ' Converts the assembled payload back into a networkData through the shared converter,
            ' the reverse of dataToByte used for sending.
            Dim result As networkData = TellavelClientServer.byteToData(myCompleteMessage)
            System.Threading.Thread.Sleep(2)
            newSocket.Shutdown(SocketShutdown.Both)
            newSocket.Close()
            ' The flag is set locally after decoding, so whatever value came from the server is
            ' overwritten. True here means the whole round trip completed.
            result.sendToServerResult = True
            Return result
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка обмена данными с сервером")
            ZidiumHelper.sendError(ex, "Ошибка обмена данными с сервером")
            Return New networkData() With {.sendToServerResult = False}
        Finally
            ' Runs after the normal close as well as on every error return. It guarantees the
            ' socket is released whichever path was taken.
            If newSocket IsNot Nothing Then newSocket.Close()
        End Try
    End Function

    ''' <summary>
    ''' Public entry point for all commands. It stamps the terminal id read through KEY onto the
    ''' request, then does one blocking round trip.
    ''' </summary>
    Public Shared Function sendData(data As networkData, Optional timeOutSec As Integer = 60) As networkData
        data.tellavelId = KEY.getTellavelID("key.tellavel")
        Return sendData2(data, timeOutSec)
    End Function

    ''' <summary>
    ''' Returns Nothing when the exchange fails. Otherwise the server's first data element is
    ''' treated as a JSON array of users.
    ''' </summary>
    Public Shared Function getUsersList() As List(Of RenviZo.entity.user)
        Dim infoArray() As Object = sendData(New networkData() With {.command = Commands.getUsersList}).data
        ' A failed exchange leaves data as Nothing, so this check covers both connection and
        ' receive errors.
        If IsNothing(infoArray) Then Return Nothing
        Dim userList As String = infoArray(0).ToString
        Return Newtonsoft.Json.JsonConvert.DeserializeObject(Of List(Of RenviZo.entity.user))(userList)
    End Function

    Public Shared Function sendOutMoneyToServer(outSum As Decimal, comment As String, outCategory As Integer, forUser As Integer, userId As Integer) As Boolean
        Try
            PublicSub.Nlogger.Debug("Отправка снятия на сервер")
            ' The values are packed by position, so their order here is the order the server
            ' receives them. The terminal id goes last, in addition to the one sendData puts on
            ' the envelope.
            Dim data() As Object = {outSum, comment, outCategory, forUser, userId, KEY.getTellavelID("key.tellavel")}
            Dim infoArray() As Object = sendData(New networkData() With {.command = Commands.sendOutMoney, .data = data}).data
            If IsNothing(infoArray) Then
                PublicSub.Nlogger.Error("Не удалось отправить данные о снятии или ответ не получен от сервера")
                Return False
            End If
            ' The server's first element is taken as the success flag. A missing or non-boolean
            ' element throws and ends up in the Catch as False.
            Return CBool(infoArray(0))
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка отправки снятия на сервер")
            ZidiumHelper.sendError(ex, "Ошибка отправки снятий на сервер")
            Return False
        End Try
    End Function

    Public Shared Function sendInputMoneyToServer(inputSum As Decimal, comment As String, userId As Integer) As Boolean
        Try
            PublicSub.Nlogger.Debug("Отправка внесения на сервер")
            ' Same positional layout as the cash withdrawal: amount, comment and user, then the
            ' terminal id.
            Dim data() As Object = {inputSum, comment, userId, KEY.getTellavelID("key.tellavel")}
            Dim infoArray() As Object = sendData(New networkData() With {.command = Commands.sendInputMoney, .data = data}).data
            If IsNothing(infoArray) Then
                PublicSub.Nlogger.Error("Не удалось отправить данные о внесении наличных или ответ не получен от сервера")
                Return False
            End If
            Return CBool(infoArray(0))
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка отправки внесения наличных на сервер")
            ZidiumHelper.sendError(ex, "Ошибка отправки внесения на сервер")
            Return False
        End Try
    End Function

    Public Shared Function sendCheckMoneyToServer(correctSum As Decimal, ByVal userId As Integer) As Boolean
        Try
            PublicSub.Nlogger.Debug("Отправка результата проверки наличных")
            ' Sends the counted cash amount and the user. The Boolean result comes from the
            ' server's first reply element.
            Dim data() As Object = {correctSum, userId, KEY.getTellavelID("key.tellavel")}
            Dim infoArray() As Object = sendData(New networkData() With {.command = Commands.sendCheckMoney, .data = data}).data
            If IsNothing(infoArray) Then
                PublicSub.Nlogger.Error("Не удалось отправить данные о пересчете наличных или ответ не получен от сервера")
                Return False
            End If
            Return CBool(infoArray(0))
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка отправки пересчета наличных на сервер")
            ZidiumHelper.sendError(ex, "Ошибка отправки пересчета наличных на сервер")
            Return False
        End Try
    End Function

    Public Shared Function sendPrintCheckToServer(iGoodsList As DataTable, iSaleNum As Integer, iPayments() As Decimal, Optional iNonFiscalDoc As Integer = 0, Optional iDiscountOnSale As Decimal = 0, Optional iTableNumber As Integer = 0, Optional authUserId As Integer = -1, Optional iIsExtDoc As Boolean = False, Optional showInPrice As Boolean = False, Optional dateOfDoc As Date = #1/1/2001#, Optional iPrePayments() As Decimal = Nothing, Optional iSaleComm As String = "", Optional iBonusForSale As Decimal = 0, Optional clientId As Integer = -1) As Boolean
        PublicSub.Nlogger.Debug("Отправка чека на печать на сервер")
        Try
            ' All fifteen arguments, including the goods DataTable and the payment arrays, travel
            ' as one positional object array. Changing the order or count here changes what the
            ' server receives.
            Dim data() As Object = {iGoodsList, iSaleNum, iPayments, iNonFiscalDoc, iDiscountOnSale, iTableNumber, authUserId, iIsExtDoc, showInPrice, dateOfDoc, iPrePayments, iSaleComm, iBonusForSale, clientId, KEY.getTellavelID("key.tellavel")}
            Dim infoArray() As Object = sendData(New networkData() With {.command = Commands.printCheck, .data = data}).data
            If IsNothing(infoArray) Then
                PublicSub.Nlogger.Error("Не удалось отправить данные о печати чека или ответ не получен от сервера")
                Return False
            End If
            Return CBool(infoArray(0))
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка при отправке чека на печать на сервер")
            ZidiumHelper.sendError(ex, "Ошибка при отправке чека на печать на сервер")
            Return False
        End Try
    End Function

    Public Shared Function sendCloseCafeOrderToServer(orderId As Integer, saleId As Integer, summIn As Decimal) As Boolean
        Try
            PublicSub.Nlogger.Debug("Отправка закрытия заказа на сервер")
            ' Unlike the other senders, this payload carries no terminal id of its own; only the
            ' envelope id set by sendData identifies the terminal.
            Dim data() As Object = {orderId, saleId, summIn}
            Dim infoArray() As Object = sendData(New networkData() With {.command = Commands.closeCafeOrder, .data = data}).data
            If IsNothing(infoArray) Then
                PublicSub.Nlogger.Error("Не удалось отправить информацию о закрытии заказ в кафе на сервер или не получен ответ от сервера")
                Return False
            End If
            Return CBool(infoArray(0))
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка при отправке закрытия заказа кафе на сервер")
            ZidiumHelper.sendError(ex, "Ошибка при отправке закрытия заказа кафе на сервер")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the server's first reply element as an integer. The value -1 means the send failed
    ''' or an exception occurred.
    ''' </summary>
    Public Shared Function sendSaveOrderToServer(ByVal goods As DataTable, ByVal orderId As Integer, ByVal tableNum As Integer, ByVal peoplesCount As Integer, ByVal clienId As Integer) As Integer
        Try
            PublicSub.Nlogger.Debug("Отправка команды сохранения заказа на сервер")
            Dim data() As Object = {goods, orderId, tableNum, peoplesCount, clienId, KEY.getTellavelID("key.tellavel")}
            Dim infoArray() As Object = sendData(New networkData() With {.command = Commands.sendCafeSaveOrder, .data = data}).data
            If IsNothing(infoArray) Then
                PublicSub.Nlogger.Error("Не удалось отправить данные о заказе или ответ не получен от сервера")
                Return -1
            End If
            Return CInt(infoArray(0))
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка при отправке заказа на сервер")
            ZidiumHelper.sendError(ex, "ОШибка при отправке заказа на сервер")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' The client is sent as a JSON string. Because the parameter is ByRef, the id returned by the
    ''' server is written back into the caller's object on success.
    ''' </summary>
    Public Shared Function sendClientToSErver(ByRef client As tellavel.db.clientsAndGroups.client) As Boolean
        Try
            Dim command = New networkData With {.command = Commands.sendClient}
            command.data = New Object() {Newtonsoft.Json.JsonConvert.SerializeObject(client)}
            Dim infoArray() As Object = sendData(command).data
            If IsNothing(infoArray) Then
                PublicSub.Nlogger.Error("Не удалось отправить данные о продаже или ответ не получен от сервера.")
                Return False
            End If
            ' The caller's client takes the id assigned by the server; on failure the id is left
            ' untouched.
            client.id = CInt(infoArray(0))
            Return True
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка при отправке клиента на сервер")
            ZidiumHelper.sendError(ex, "Ошибка при отправке клиента на сервер")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The payment goes to the fiscal register through the credits form first, and only then to the
    ''' server. If that first call throws, the server is never contacted and False is returned.
    ''' </summary>
    Public Shared Function sendCreditPaymentToServer(ByVal saleId As Integer, ByVal summ As Decimal, ByVal payMethod As Integer, ByVal userId As Integer) As Boolean
        Try
            My.Forms.frm_Credits.sendCreditPaymentToKkm(saleId, summ, payMethod, userId)
            PublicSub.Nlogger.Debug("Отправка платежа по кредиту на сервер")
            Dim data() As Object = {saleId, summ, payMethod, userId, KEY.getTellavelID("key.tellavel")}
            ' The result only reflects whether the round trip completed, not any content of the
            ' server's reply.
            Return sendData(New networkData() With {.command = Commands.sendCreditPayment, .data = data}).sendToServerResult
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при отправке платежа по задолженности на сервер", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True whenever any reply data arrives; the content of the reply is not examined.
    ''' </summary>
    Public Shared Function sendChangeUserStatusToServer(ByVal userId As Integer, ByVal userStatus As Boolean) As Boolean
        Try
            PublicSub.Nlogger.Debug("Отправка изменения статуса пользователя на сервер")
            Dim data() As Object = {userId, userStatus, KEY.getTellavelID("key.tellavel")}
            Dim infoArray() As Object = sendData(New networkData() With {.command = Commands.sendUserStatus, .data = data}).data
            If IsNothing(infoArray) Then
                PublicSub.Nlogger.Error("Не удалось сменить статус сотрудника, т.п. получены пустые данные в ответе")
                Return False
            End If
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при отправке изменения статуса пользователя на сервер", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Tries the query up to four times with growing pauses before each attempt: 0, 500, 1000 and
    ''' 1500 ms. A notification is shown after every failed attempt.
    ''' </summary>
    Public Shared Function getDtFromServer(sqlQuery As String) As DataTable
        Try
            Dim serverCounter As Integer = 0
            Dim cmd As networkData = Nothing
            While True
                ' The delay is taken from the counter before it is incremented, so the first
                ' attempt starts at once.
                Threading.Thread.Sleep(serverCounter * 500)
                serverCounter += 1
                Dim queryToServer = New networkData With {.command = Commands.sqlSelect}
                queryToServer.data = New Object() {sqlQuery}
                queryToServer.tellavelId = KEY.getTellavelID("key.tellavel")
                cmd = TellavelClient.sendData(queryToServer)
                If cmd.sendToServerResult Then Exit While
                PublicSub.Nlogger.Error("Данные от сервера не были получены")
                Funcs.showNotification("Нет ответа от сервера", "Данные от сервера не удалось получить. Возможно, нет связи.", 10, False)
                ' The counter has already been incremented, so it first exceeds 3 after the fourth
                ' failed attempt, which gives up with Nothing.
                If serverCounter > 3 Then Return Nothing
                PublicSub.Nlogger.Debug("Будет предпринята еще одна попытка получения данных")
            End While
            Dim infoArray = cmd.data
            ' The first reply element is expected to be a JSON-serialized table. A missing or
            ' malformed element throws and is reported through the error form and a message box.
            Return Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(infoArray(0).ToString())
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка получения DataTable от сервера. Запрос: " & sqlQuery)
            frm_errorMsg.error("Ошибка получения DataTable от сервера", ex, False)
            MessageBox.Show("Возникла ошибка при получении данных от сервера, возможно, нет связи.", "TELLAVEL.Market - получение данных от сервера", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' A ping goes out only when this station works as a network client or the call comes from
    ''' settings. In every other mode the method reports success without any network traffic.
    ''' </summary>
    Public Shared Function sendPingToServer(Optional fromSetting As Boolean = False, Optional pingTime As Integer = 3) As Boolean
        Try
            If CyvaZa.netWork.state = CyvaZa.netWorkState.client Or fromSetting Then
                PublicSub.Nlogger.Debug("Отправляю команду ПИНГ на сервер: " & Main.serverIpAddress)
                Dim pingBeginTime = Now
                ' The ping uses its own short timeout, 3 seconds by default, instead of the usual
                ' 60.
                Dim infoArray() As Object = sendData(New networkData() With {.command = Commands.ping}, pingTime).data
                If IsNothing(infoArray) Then
                    PublicSub.Nlogger.Debug("Пинг: false, isNothing(infoArray)=true")
                    Return False
                Else
                    'сервер не отвечает не на пинг, а на какую-то другую команду. Скорее всего, связь только что была оборвана или слишком большая нагрузка на сервер.
                    If (Now - pingBeginTime).TotalSeconds > pingTime + 1 Then
                        PublicSub.Nlogger.Debug("Ping: false, время на установку связи превышено, потребовалось " & (Now - pingBeginTime).TotalSeconds.ToString("N2") & " сек")
                        Return False
                    End If

                    ' The server's first element is compared case-insensitively as text, so "True"
                    ' and "true" both pass.
                    If infoArray(0).ToString.ToLower = "true" Then
                        PublicSub.Nlogger.Debug("Ping: true, time: " & (Now - pingBeginTime).TotalSeconds.ToString("N4"))
                        Return True
                    Else
                        PublicSub.Nlogger.Debug("Ping: false, infoArray(0).tostring: (" & infoArray(0).ToString.ToLower & ")")
                        Return False
                    End If
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка отправки команды пинг на сервер")
            Funcs.showNotification("Нет подключения к серверу", "Не удалось получить ответ от сервера, возможно, связь оборвалась.", 10, False)
            Return False
        End Try
    End Function

End Class

''' <summary>
''' One envelope for both the request and the reply. The whole object passes through the shared
''' dataToByte and byteToData converters.
''' </summary>
<Serializable>
Public Class networkData
    Public command As TellavelClient.Commands
    ''' <summary>
    ''' Filled in by sendData before every send; callers do not need to set it.
    ''' </summary>
    Public tellavelId As String = String.Empty
    ''' <summary>
    ''' Positional command payload. In a reply it stays Nothing when the exchange fails, and callers
    ''' rely on that.
    ''' </summary>
    Public data() As Object = Nothing
    ''' <summary>
    ''' Stays False unless sendData2 completes a full send-and-receive. It is set on the client
    ''' side, not taken from the server.
    ''' </summary>
    Public sendToServerResult As Boolean = False
End Class
End Namespace
