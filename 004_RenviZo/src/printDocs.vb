Namespace RenviZo
''' <summary>
''' Prints one sale or return document per call. State sits in instance fields that printShopCheck
''' or returnGoodsOnKKM fill before dispatching, so one instance serves one document at a time.
''' </summary>
Public Class printDocs
    ''' <summary>
    ''' Created anew in initializeNonFiscalPrint and closed and disposed in cutNonFiscalDoc, so it
    ''' is usable only between those two calls.
    ''' </summary>
    Dim sp As IO.Ports.SerialPort       'последовательный порт для подключения к принтеру ESC/Pos
    Dim goodsTable As DataTable             'таблица с товарами, которые нужно напечатать
    Public fromClient As Boolean = False        'знак того, что печать на клиенте. Необходимо чтобы знать, на каком принтере печатать
    ''' <summary>
    ''' Indexed 1 to 5: 1 cash, 2 card, 3 non-cash, 4 bonuses, 5 certificate. Index 0 is never read
    ''' here, so the array needs at least six elements or printShopCheck throws at its log line.
    ''' </summary>
    Dim payments() As Decimal                   'массив с суммами оплат
    ''' <summary>
    ''' Indexed 0 to 2 and added onto payments 1 to 3 (cash, card, non-cash). Bonuses and
    ''' certificates have no prepayment slot.
    ''' </summary>
    Dim prePayments() As Decimal                'массив с суммами предварительных товаров
    Dim saleNumber As Integer                   'номер чека
    Dim saleComment As String                   'коммент чека
    Dim userName As String                      'Имя пользователя
    Dim userId As Integer                       'ИД авторизоавнного юзера
    Dim discountOnSale As Decimal               'Сумма скидки на весь чек
    Dim bonusForSale As Decimal                 'Сумма бонусов, потраченная на данную покупку
    Dim isExtDoc As Boolean                     'Признак сторонего документа. При печати стороннего док-та FR не должен быть полошен на печать напрямую
    Dim showIn_price As Boolean                 'Показывать входную цену
    Dim docDate As DateTime                     'Дата документа
    Public clientId As Integer = -1                 'ИД клиента по чеку
    Dim tableNumber As Integer                  'Номер столика по чеку
    ''' <summary>
    ''' Only 0, 1 and 2 are handled. For any other value newPrintMehtod leaves the fiscal type at
    ''' its default, and sendToPrinter prints nothing on an MGT register.
    ''' </summary>
    Dim nonFiscalDoc As Integer                   'Нефискальный документ? 0-фискальный, 1-нефискальный, 2-сервисный чек

    ''' <summary>
    ''' Entry point for a sale. Returns True after dispatching and False only when an exception
    ''' escapes. On a network client with server printing it returns the server's answer instead and
    ''' prints nothing locally.
    ''' </summary>
    Public Function printShopCheck(iGoodsList As DataTable,
                                 iSaleNum As Integer,
                                 iPayments() As Decimal,
                                 Optional iNonFiscalDoc As Integer = 0,
                                 Optional iDiscountOnSale As Decimal = 0,
                                 Optional iTableNumber As Integer = 0,
                                 Optional authUserId As Integer = -1,
                                 Optional iIsExtDoc As Boolean = False,
                                 Optional showInPrice As Boolean = False,
                                 Optional dateOfDoc As DateTime = #1/1/2001#,
                                 Optional iPrePayments() As Decimal = Nothing,
                                 Optional iSaleComm As String = "",
                                 Optional iBonusForSale As Decimal = 0) As Boolean
        Nlogger.Debug("Начинаю печать чека\документа")


        Try
            'Помещаем все данные по print class
            If dateOfDoc = #1/1/2001# Then dateOfDoc = Now
            docDate = dateOfDoc

            If IsNothing(iPrePayments) Then
                ' ReDim(2) gives three zero slots, matching prePayments indices 0 to 2.
                ReDim iPrePayments(2)
            End If

            'Отправляем чек на сервер (если надо)
            If CyvaZa.netWork.state = CyvaZa.netWorkState.client And iIsExtDoc = False Then
                If CyvaZa.devices.receiptPrinter.printOnServer = True Then
                    ' Forwarding happens before any field is filled, so nothing from this call
                    ' stays on the instance. External documents are never forwarded.
                    Return TellavelClient.sendPrintCheckToServer(iGoodsList, iSaleNum, iPayments, iNonFiscalDoc, iDiscountOnSale, iTableNumber, authUserId, iIsExtDoc, showInPrice, docDate, iPrePayments, iSaleComm, iBonusForSale, clientId)
                End If
            End If

            prePayments = iPrePayments

            ' Runs before any printing path reads userName. On lookup failure it leaves a blank
            ' signature line instead of throwing.
            selectUser(authUserId)
            userId = authUserId
            goodsTable = iGoodsList
            saleNumber = iSaleNum
            saleComment = iSaleComm
            payments = iPayments
            isExtDoc = iIsExtDoc                'Это сторонний документ или чек?


            Dim useNewPrintMethods As Boolean = False
            ' Keep this list equal to the one in returnGoodsOnKKM. These registers get their
            ' cheque built in newPrintMehtod; all other types go through sendToPrinter.
            If (CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.atolKKM Or
                CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.impulsKKM Or
                CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.vikiPrintKkm Or
                CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.helpMicro Or
                CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.shtrihMKKM Or
                CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.atol10Kkm) And
                isExtDoc = False Then

                useNewPrintMethods = True
            Else
                For i = 0 To 2
                    ' The older paths take no prepayment argument, so prepayments are added onto
                    ' cash, card and non-cash here. payments refers to the caller's iPayments
                    ' array, so the caller sees the raised sums too. newPrintMehtod adds
                    ' prepayments itself, which is why this step is skipped for it. Either way,
                    ' cash 500 with 200 prepaid cash is printed as 700.
                    payments(i + 1) += prePayments(i)
                Next
            End If

            bonusForSale = iBonusForSale
            discountOnSale = iDiscountOnSale
            tableNumber = iTableNumber

            Nlogger.Debug($"В printCheck поступили способы оплаты: наличными {payments(1)}, картой {payments(2)}, безнал {payments(3)}, бонусы {payments(4)}, сертификат {payments(5)}")

            nonFiscalDoc = iNonFiscalDoc
            showIn_price = showInPrice

            ' Every field either path reads is set above. Moving an assignment below this dispatch
            ' would print values left from the previous document.
            If useNewPrintMethods Then
                newPrintMehtod(iPayments, iPrePayments)
            Else
                sendToPrinter()
            End If

            Nlogger.Debug("Печать чека\документа завершена")
            Return True

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при попытке печати чека", ex, True)
            Return False
        End Try
    End Function

    'Новая печать, сразу через спец. классы принтеров
    Private Function newPrintMehtod(iPayments() As Decimal, iPrePayments() As Decimal, Optional isReturn As Boolean = False) As Boolean
        ' Builds a device-neutral cheque and hands it to baseKkm. Returns False when the register
        ' cannot be connected or an exception occurs, and True otherwise, including when the user
        ' cancels after a failed print.
        Try
            Dim chequeToPrint As New tellavel.devices.kkm.chequeData  'Чек, который необходимо напечатать

            Select Case nonFiscalDoc
                Case tellavel.devices.kkm.chequeFiscalTypes.fiscalCheque      'Фискальный чек
                    chequeToPrint.fiscalType = tellavel.devices.kkm.chequeFiscalTypes.fiscalCheque
                Case tellavel.devices.kkm.chequeFiscalTypes.nonFiscalCheque      'Нефискальный чек
                    chequeToPrint.fiscalType = tellavel.devices.kkm.chequeFiscalTypes.nonFiscalCheque
                Case tellavel.devices.kkm.chequeFiscalTypes.serviceCheque      'Сервисный чек
                    chequeToPrint.fiscalType = tellavel.devices.kkm.chequeFiscalTypes.serviceCheque

            End Select

            With chequeToPrint
                .userId = userId
                .userName = userName
                .clientId = clientId
                .saleNumber = saleNumber
                .cafeTableNum = tableNumber
                .chequeDate = docDate

                If isReturn = True Then
                    Nlogger.Debug("Это возврат, устанавливаем тип чека для возврата")
                    .chequeType = tellavel.devices.kkm.chequeTypes.returnCheque
                End If
            End With

            'Добавляем товары в чек
            chequeToPrint.discountSumOnCheque = discountOnSale
            For Each rw As DataRow In goodsTable.Rows
                ' Goods table layout: column 0 good id, 1 quantity, 2 price, 3 discount in
                ' percent, 4 position comment, and an optional column 5 with the modification id,
                ' where -1 means none. A good id missing from goods throws on Rows(0) and aborts
                ' the whole cheque.
                Dim goodId As Integer = rw(0)
                'Достаем связанные данные по товару
                Dim linkedData As DataRow = SQL.SQLSelect("SELECT g.barcode, gc.name, g.name as goodName, g.ext1, g.ext2, g.ext3, g.ext4, g.ext5, gc.taxSystem, gc.taxType, gc.sectionNumber, gc.ffdGoodType as ffdGoodType, g.id as goodId, gc.is_marked as is_marked, gc.ukr_uktzed, gc.is_ukr_excise FROM goods as g, goodsCategories as gc WHERE gc.id=g.group_id and g.id=" & goodId).Tables(0).Rows(0)

                Dim modId As Integer = -1                           'ИД модификации
                If rw.Table.Columns.Count > 5 Then modId = rw(5)    'Если таблица товаров содержит колонку с ИД модификации, то берем ее

                Dim modName As String = String.Empty                'Имя модификации

                If modId <> -1 Then                                 'Если установлена модификация, то получаем ее имя
                    Dim modInfo As DataRow = SQL.SQLSelect("SELECT name as name FROM goods_modifications WHERE id=" & modId).Tables(0).Rows(0)
                    modName = modInfo("name").ToString
                End If

                Dim newRow As New tellavel.devices.kkm.chequeGood With {
                    .id = linkedData("goodId"),
                    .name = linkedData("goodName").ToString,
                    .quantity = rw(1),
                    .price = rw(2),
                    .discount = rw(3),
                    .taxNumber = linkedData("taxType"),
                    .kkmSectiona = linkedData("sectionNumber"),
                    .modName = modName,
                    .comment = rw(4).ToString,
                    .ffdGoodType = linkedData("ffdGoodType"),
                    .markedType = linkedData("is_marked"),
                    .urkUktzed = linkedData("ukr_uktzed").ToString,
                    .isUkrExcise = CBool(linkedData("is_ukr_excise"))
                }

                With newRow
                    'применяем ффд по-умолчанию
                    If .ffdGoodType = tellavel.db.goodsAndCategories.ffdGoodsTypes.nonSet Then .ffdGoodType = tellavel.db.goodsAndCategories.ffdGoodsTypes.simpleGood
                    'Применяем налоговую систему
                    Select Case CInt(linkedData("taxSystem"))
                        ' Stored codes 0 to 5 map in this order; any other value becomes none.
                        Case 0
                            .taxSystem = entity.taxSystems_RU.OSN
                        Case 1
                            .taxSystem = entity.taxSystems_RU.USN_dohod
                        Case 2
                            .taxSystem = entity.taxSystems_RU.USN_dohod_rashod
                        Case 3
                            .taxSystem = entity.taxSystems_RU.ENVD
                        Case 4
                            .taxSystem = entity.taxSystems_RU.ESN
                        Case 5
                            .taxSystem = entity.taxSystems_RU.PSN
                        Case Else
                            .taxSystem = entity.taxSystems_RU.none
                    End Select

                End With

                chequeToPrint.goodsList.Add(newRow)

            Next
            With chequeToPrint.payments
                ' Prepayments are added here rather than in printShopCheck.
                .Add(New tellavel.devices.kkm.chequePayment() With {.method = tellavel.devices.kkm.paymentTypes.cashPayment, .summ = iPayments(1) + iPrePayments(0)})
                .Add(New tellavel.devices.kkm.chequePayment() With {.method = tellavel.devices.kkm.paymentTypes.cardPayment, .summ = iPayments(2) + iPrePayments(1)})
                .Add(New tellavel.devices.kkm.chequePayment() With {.method = tellavel.devices.kkm.paymentTypes.nonCashPayment, .summ = iPayments(3) + iPrePayments(2)})
                .Add(New tellavel.devices.kkm.chequePayment() With {.method = tellavel.devices.kkm.paymentTypes.bonusPayment, .summ = iPayments(4)})
                .Add(New tellavel.devices.kkm.chequePayment() With {.method = tellavel.devices.kkm.paymentTypes.certificatePayment, .summ = iPayments(5)})
            End With

            Dim printOk As Boolean = False
            ' A cheque printed here for a LAN client (fromClient) offers no electronic receipt.
            Dim receiptOffered As Boolean = fromClient
            Do
                ' A new device object is created and connected on every attempt, so a retry also
                ' reconnects.
                Using kkm As New tellavel.devices.kkm.baseKkm(tellavel.devices.kkm.baseKkm.kkmTypes.notSet)
                    Dim connectResult As tellavel.devices.kkm.actionResult = kkm.connect(False)

                    'Печатаем чек
                    If connectResult.result = tellavel.devices.kkm.actionResult.results.done Then
                        ' On an online register the customer of a sale is offered an electronic receipt (tag 1008), once per receipt.
                        If Not receiptOffered AndAlso kkm.isOnlineKkm AndAlso chequeToPrint.chequeType = tellavel.devices.kkm.chequeTypes.saleCheque Then chequeToPrint.sendAddress = New frm_sendChequeToClient()._show(clientId)
                        receiptOffered = True
                        printOk = kkm.printCheque(chequeToPrint)
                    Else
                        ' A failed connection returns at once, without offering a retry.
                        Return False
                    End If
                End Using

                If printOk = True Then
                    Exit Do
                End If

                'Дергаем юзера
                Dim dr As DialogResult = MessageBox.Show("Не удалось напечатать чек." & vbCrLf & vbCrLf & " Нажмите ""Повторить"", чтобы попробовать еще раз.", "TELLAVEL.Market", MessageBoxButtons.RetryCancel, MessageBoxIcon.Warning)
                If dr <> DialogResult.Retry Then Exit Do

                ' One second passes between attempts.
                System.Threading.Thread.Sleep(1000)
            Loop

            Return True

        Catch ex As Exception
            frm_errorMsg.error("Ошибка в методе печати", ex, True)
            Return False
        End Try
    End Function

    'Возврат на ККМ
    Public Sub returnGoodsOnKKM(iGoodList As DataTable, iPayments() As Decimal,
                                iDiscountOnSale As Decimal,
                                Optional nonFiscal As Integer = 0,
                              Optional iClientId As Integer = -1,
                              Optional iUserName As String = "Кассир")
        goodsTable = iGoodList
        payments = iPayments
        discountOnSale = iDiscountOnSale
        nonFiscalDoc = nonFiscal
        clientId = iClientId
        userName = iUserName
        docDate = Now
        userId = -1
        saleNumber = 0
        tableNumber = 0

        ' Registers not listed in any branch print no return and show no message.
        Select Case CyvaZa.devices.receiptPrinter.type
            Case CyvaZa.devices.receiptPrinter.types.atolKKM, CyvaZa.devices.receiptPrinter.types.shtrihMKKM, CyvaZa.devices.receiptPrinter.types.vikiPrintKkm,
                CyvaZa.devices.receiptPrinter.types.impulsKKM, CyvaZa.devices.receiptPrinter.types.helpMicro, CyvaZa.devices.receiptPrinter.types.atol10Kkm

                ' Returns carry no prepayments; the zeros keep indices 0 to 2 valid in
                ' newPrintMehtod.
                newPrintMehtod(iPayments, {0, 0, 0}, True)
            Case CyvaZa.devices.receiptPrinter.types.mgtKKM
                printOnMGTkkm(True)

            Case CyvaZa.devices.receiptPrinter.types.ikcKKM
                printOnIKCkkm(True)
        End Select
    End Sub

    'Отправляем документ на печать
    Private Sub sendToPrinter()
        ' External documents always go to a FastReport template, whatever receipt printer is
        ' configured.
        If isExtDoc = True Then
            printOnUsualPrinter(False)
            Exit Sub
        End If

        Select Case CyvaZa.devices.receiptPrinter.type
            ' In café mode nothing is printed and no warning is shown.
            Case CyvaZa.devices.receiptPrinter.types.none          'Если тип принтера не указан
                If CyvaZa.main.workMode <> CyvaZa.workModes.cafe Then
                    MessageBox.Show(locate.getMsg(locate.stringsForMsgs.выОтправилиЧекНаПечатьНоНеУказанТипПринтера), "TELLAVEL.Market - печать чека", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

            Case CyvaZa.devices.receiptPrinter.types.receipt
                printOnUsualPrinter(True)

            Case CyvaZa.devices.receiptPrinter.types.usual
                If CyvaZa.main.workMode = CyvaZa.workModes.cafe Then
                    printOnUsualPrinter(True)
                Else
                    printOnUsualPrinter(False)
                End If

            Case CyvaZa.devices.receiptPrinter.types.escPos            'Если есть принтер ESC/POS, то загружаем его
                printNonFiscalDocoument()

            ' printShopCheck sends a Shtrih-M register to newPrintMehtod, and external documents
            ' return above, so nothing is left to do here.
            Case CyvaZa.devices.receiptPrinter.types.shtrihMKKM


            Case CyvaZa.devices.receiptPrinter.types.mgtKKM
                Select Case nonFiscalDoc
                    Case tellavel.devices.kkm.chequeFiscalTypes.fiscalCheque  'Фискальный
                        printOnMGTkkm(False)
                    Case tellavel.devices.kkm.chequeFiscalTypes.nonFiscalCheque  'Нефискальный
                        printNonFiscalDocoument()
                    Case tellavel.devices.kkm.chequeFiscalTypes.serviceCheque  'Сервисный чек (по сути - фискальный)
                        ' Same call as case 0. The service flag is applied inside printOnMGTkkm
                        ' through nonFiscalDoc.
                        printOnMGTkkm()

                End Select


            Case CyvaZa.devices.receiptPrinter.types.ikcKKM
                printOnIKCkkm(False)

        End Select

    End Sub

    ''' <summary>
    ''' Prints a plain-text receipt line by line through printNonFiscalString. Totals are recomputed
    ''' here from the goods table, not taken from the caller.
    ''' </summary>
    Private Sub printNonFiscalDocoument()
        Try

            ' For ESC/POS this opens the serial port that cutNonFiscalDoc later closes. For other
            ' types it does nothing and returns True.
            If Not initializeNonFiscalPrint() Then Exit Sub

            Nlogger.Debug("Начинаю печать нефискального документа")

            'Если нефискальный док-т печатает АТОЛ'ом на самой ККМ, то тут нам делать нечего
            If CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.atolKKM Then Exit Sub
            If CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.shtrihMKKM Then Exit Sub

            Dim kkmMGT As Boolean = (CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.mgtKKM)

            ' MGT skips the blank lead lines, company name, welcome line and footer block.
            If kkmMGT = False Then
                For AddingStr As Integer = 1 To 2
                    printNonFiscalString(" ")
                Next
            End If

            If kkmMGT = False Then
                printNonFiscalString(CyvaZa.company.name, True)
            End If

            If CyvaZa.main.workMode = CyvaZa.workModes.cafe Then
                If kkmMGT = False Then
                    printNonFiscalString("Добро пожаловать!", False, 1)
                End If

                printNonFiscalString(" ")
                printNonFiscalString("Счет № " & saleNumber)
                printNonFiscalString("Столик: " & tableNumber)
            Else
                printNonFiscalString("ТОВАРНЫЙ ЧЕК №" & saleNumber, True, 1)
                printNonFiscalString(" ")
            End If

            Nlogger.Debug("isNothing docDate: " & IsNothing(docDate))
            printNonFiscalString("Дата/время: " & docDate.ToString("dd.MM.yyyy HH:mm"))
            Dim lineStr As String = "-----------------------------"
            If CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.mgtKKM Then lineStr = "* * * * * * * * * * * * * * * * * * * "

            printNonFiscalString(lineStr)
            Dim goodsCount As Integer = 0
            Dim goodTotalSumm As Decimal = 0            'Сумма всех товаров. Копим ее, чтобы вести контроль над скидкой
            For Each Rw As DataRow In goodsTable.Rows
                goodsCount += 1
                Dim goodId As Integer = Rw(0)
                'Достаем связанные данные по товару
                Dim linkedData As DataRow = SQL.SQLSelect("SELECT g.barcode, gc.name, g.name, g.ext1, g.ext2, g.ext3, g.ext4, g.ext5 FROM goods as g, goodsCategories as gc WHERE gc.id=g.group_id and g.id=" & goodId).Tables(0).Rows(0)

                Dim goodName As String = linkedData(2).ToString
                Dim goodCount As Decimal = Rw(1)                'количество
                Dim goodPrice As Decimal = Rw(2)                'цена
                Dim goodDiscount As Decimal = Rw(3)             'скидка
                ' The discount is rounded per line, away from zero, before it is subtracted. E.g.
                ' 3 x 99.99 at 10%: 299.97 x 10 / 100 = 29.997, rounded to 30.00, so the line
                ' total is 299.97 - 30.00 = 269.97.
                Dim discountSumm As Decimal = Math.Round((goodPrice * goodCount * goodDiscount) / 100, 2, MidpointRounding.AwayFromZero)  'Сумма скидки на позицию
                Dim summWithDiscount As Decimal = Math.Round(goodCount * goodPrice, 2, MidpointRounding.AwayFromZero) - discountSumm       'итоговая сумма по позиции после всех скидок
                printNonFiscalString(goodsCount & "." & goodName) 'печатаем наименование товара
                printNonFiscalString(goodCount.ToString("0.###") & " x " & goodPrice.ToString("# ##0.00") & " = " & summWithDiscount.ToString("# ##0.00"), False, 2)

                If goodDiscount > 0 Then
                    printNonFiscalString("Скидка: " & discountSumm.ToString("# ##0.00") & " (" & goodDiscount.ToString("0.##") & "%)", False, 2)
                End If
                goodTotalSumm += summWithDiscount

            Next

            printNonFiscalString(lineStr)

            If discountOnSale > 0 Then
                printNonFiscalString("ПРЕД.ИТОГ: " & goodTotalSumm.ToString("# ##0.00"), False, 2)
                printNonFiscalString("СКИДКА: " & discountOnSale.ToString("# ##0.00"), False, 2)
            End If

            ' The cheque discount is an amount, not a percent, and is taken after all line
            ' discounts.
            Dim totalSumm As Decimal = goodTotalSumm - discountOnSale

            If kkmMGT = True Then
                printNonFiscalString("____________________________________")
            End If

            printNonFiscalString("ИТОГО: " & totalSumm.ToString("# ##0.00"), True, 2)

            Dim receivedSumm As Decimal = 0                 'принятые средства итоговая сумма
            ' Includes bonuses and certificates.
            For payIter As Integer = 1 To 5               'Получаем сумму всех платежей
                receivedSumm += payments(payIter)
            Next
            ' With no payments at all, the received and change lines are omitted. A negative
            ' remainder is printed as credit with its absolute value: a total of 269.97 with
            ' 200.00 received prints credit 69.97.
            If receivedSumm <> 0 Then
                Dim rest As Decimal = receivedSumm - totalSumm
                ' The 0 passed for wide converts to False.
                printNonFiscalString("ПОЛУЧЕНО: " & receivedSumm.ToString("# ##0.00"), 0, 2)
                printNonFiscalString(If(rest >= 0, "СДАЧА: ", "КРЕДИТОМ: ") & Math.Abs(rest).ToString("# ##0.00"), 0, 2)
            End If

            ' Outside shop mode the cashier line appears only when nonFiscalDoc = 1.
            If CyvaZa.main.workMode = CyvaZa.workModes.shop Or nonFiscalDoc = tellavel.devices.kkm.chequeFiscalTypes.nonFiscalCheque Then
                printNonFiscalString(" ")
                printNonFiscalString("Кассир: ____________  (" & userName & ")")
            End If

            printNonFiscalString(" ")

            If kkmMGT = False Then
                printNonFiscalString(lineStr)

                Nlogger.Debug("Получаю данные об организации для печати")
                Dim infoSrt As String = CyvaZa.company.Info
                Nlogger.Debug("infoSrt isnothing: " & IsNothing(infoSrt))
                If IsNothing(infoSrt) = False Then
                    If infoSrt.Length > 0 Then
                        Nlogger.Debug("Информацию длиннее нуля, печатаю")

                        ' Only Environment.NewLine splits the text. Empty lines are dropped so
                        ' they feed no paper.
                        Dim lines() As String = infoSrt.Split({Environment.NewLine}, StringSplitOptions.None)
                        For Each info As String In lines
                            If info.Length > 0 Then
                                printNonFiscalString(info, 0, 1)
                            End If
                        Next
                    End If
                End If

                Nlogger.Debug("Печатаю три пустых строки для прогона")
                For l As Integer = 1 To 3
                    printNonFiscalString(" ")
                Next
            End If

            Nlogger.Debug("Перехожу к обрезке нефискального документа")
            cutNonFiscalDoc()

        Catch ex As Exception
            If sp IsNot Nothing AndAlso sp.IsOpen Then sp.Close()
            frm_errorMsg.error("Ошибка при печати нефискального документа", ex, True)
        End Try
    End Sub

    'инициализация принтера для печати нефискального документа
    Public Function initializeNonFiscalPrint() As Boolean
        ' Only ESC/POS needs setup; every other type returns True at once. Returns False after a
        ' message if the port cannot be opened.
        Try

            Select Case CyvaZa.devices.receiptPrinter.type

                Case CyvaZa.devices.receiptPrinter.types.escPos            'ESC/POS принтер инициализируется и подключает последовательный порт
                    sp = New IO.Ports.SerialPort
                    With sp
                        .PortName = CyvaZa.devices.receiptPrinter.port.Number
                        .BaudRate = CyvaZa.devices.receiptPrinter.port.Speed
                        ' Code page 866 maps Cyrillic to single bytes, so each character is
                        ' written as one byte.
                        .Encoding = System.Text.Encoding.GetEncoding(866)

                        Try
                            If Not .IsOpen Then .Open()
                            ' ESC @ clears the earlier print mode and alignment before the first
                            ' line.
                            .Write(Chr(27) & "@")           'reset принтера
                        Catch ex As Exception
                            MessageBox.Show("Не удалось подключиться к принтеру чеков. Пожалуйста, проверьте правильность настроек: Файл-Настройки-Оборудование.", "TELLAVEL.Market - Ошибка печати чека", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Nlogger.Error(ex, "Ошибка инициализации ESC\POS принтера")
                            Return False
                        End Try

                    End With
            End Select
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка инициализации принтера для нефискальной печати", ex, True)
            Return False
        End Try
    End Function

    'Печатает на принтере нефискальный шк. Только для фискальных ККМ с принтером
    Public Function printBarcode(code As String, type As Integer) As Boolean
        Try
            Select Case CyvaZa.devices.receiptPrinter.type
                Case CyvaZa.devices.receiptPrinter.types.atolKKM
                    Return True
                Case CyvaZa.devices.receiptPrinter.types.shtrihMKKM
                    Return False
                Case Else
                    Return False

            End Select
        Catch ex As Exception
            Nlogger.Error(ex)
            ZidiumHelper.sendError(ex, "Ошибка печати ШК на ККМ")
            Return False
        End Try
    End Function

    'Печатаем нефискальную строку
    Public Function printNonFiscalString(str As String, Optional wide As Boolean = False, Optional position As Integer = 0) As Boolean
        ' Each device honours wide and position only as far as shown below. ESC/POS uses both;
        ' Shtrih-M uses wide and indents any non-zero position by three spaces. MGT uses position
        ' only, and Impuls uses neither. usual, receipt and Atol print nothing and still return
        ' True.
        Try
            Debug.WriteLine("Печатаю нефиск. строку: " & str)
            Select Case CyvaZa.devices.receiptPrinter.type
                Case CyvaZa.devices.receiptPrinter.types.impulsKKM
                    With Main.devices.kkm.impulsKkm
                        .Caption = str
                        .printString()
                    End With
                Case CyvaZa.devices.receiptPrinter.types.shtrihMKKM
                    With Main.ShtrihMkkm
                        .StringForPrinting = (If(position > 0, "   ", "") & str)
                        If wide Then
                            .PrintWideString()
                        Else
                            .PrintString()
                        End If

                    End With

                Case CyvaZa.devices.receiptPrinter.types.escPos
                    ' ESC ! with 48 sets both the double-height (16) and double-width (32) bits; 0
                    ' returns to normal size.
                    sp.Write(Chr(27) & "!" & Chr(If(wide = True, 48, 0)))
                    ' ESC a takes 0 for left, 1 for centre and 2 for right, so position must stay
                    ' within 0 to 2.
                    sp.Write(Chr(27) & "a" & Chr(position))
                    sp.WriteLine(str)

                Case CyvaZa.devices.receiptPrinter.types.none
                    Debug.WriteLine((If(position > 0, "   ", "") & str & " |" & wide & "|" & position))

                Case CyvaZa.devices.receiptPrinter.types.mgtKKM
                    ' печатаем на MGT в случае, если длина строки не превышает 32 символа.
                    With Main.mgtKkm
                        ' Cutting to 32 first keeps the padding widths below at least the string
                        ' length.
                        If str.Length > 32 Then str = Mid(str, 1, 32)
                        ' A device error is logged here and not rethrown, so MGT still returns
                        ' True.
                        Try
                            Select Case position
                                Case 0  'Слева
                                Case 1  'По центру
                                    ' (32 + length) / 2 is a Double and is rounded to even when it
                                    ' becomes the width. Length 10 gives 21 (11 spaces); length 11
                                    ' gives 21.5, rounded to 22 (11 spaces).
                                    str = str.PadLeft((32 + str.Length) / 2, " ")
                                Case 2  'Справа
                                    str = str.PadLeft(32, " ")

                            End Select
                            .PrintComment(str)
                        Catch ex As Exception
                            Nlogger.Error(ex, "Ошибка печати нефискальной строки на MGT. Строка:""" & str & """")
                        End Try
                    End With


                Case CyvaZa.devices.receiptPrinter.types.usual, CyvaZa.devices.receiptPrinter.types.receipt

                Case CyvaZa.devices.receiptPrinter.types.atolKKM

            End Select
            Return True
        Catch ex As Exception
            Nlogger.Error(ex)
            ZidiumHelper.sendError(ex, "Ошибка печати нефискальной строки")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Ends a non-fiscal document. Always returns True; errors are only logged and reported.
    ''' </summary>
    Public Function cutNonFiscalDoc() As Boolean
        Try
            Select Case CyvaZa.devices.receiptPrinter.type
                Case CyvaZa.devices.receiptPrinter.types.atolKKM

                Case CyvaZa.devices.receiptPrinter.types.shtrihMKKM     'Для ШтихМ ККМ
                    With Main.ShtrihMkkm
                        .CutType = True
                        If .CutCheck <> 0 Then
                            Nlogger.Debug("Ошибка отрезки чека " & .ResultCodeDescription)
                        End If
                    End With

                Case CyvaZa.devices.receiptPrinter.types.escPos
                    ' GS V followed by the character "1" (49) asks for a partial cut. The port is
                    ' closed and disposed right after, so on ESC/POS initializeNonFiscalPrint must
                    ' run again before the next line.
                    sp.Write(Chr(29) & "V1")
                    If sp.IsOpen Then sp.Close()
                    sp.Dispose()
                Case CyvaZa.devices.receiptPrinter.types.mgtKKM
                    With Main.mgtKkm
                        Try
                            ' An empty comment line is what ends the document on MGT.
                            .PrintComment("")
                        Catch ex As Exception
                            Nlogger.Error(ex, "Ошибка отрезнки чека MGT отправкой пустой строки")
                        End Try
                    End With

            End Select
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка отрезки нефискального документа")
            ZidiumHelper.sendError(ex, "Ошибка отрезки нефискального документа")
        End Try
        Return True
    End Function

    'выбираем юзера
    Private Sub selectUser(authUserId As Integer)
        ' userName always ends up set. It is a row of underscores when no user id is given (-1) or
        ' the lookup fails.
        Try
            userName = "________________"

            Dim user As String = "________________"                 'имя текущего пользователя
            If authUserId = -1 Then Exit Sub                  'Если Ид юзера не указан
            Dim fullName As Boolean = CyvaZa.devices.receiptPrinter.FullUserNameInDoc  'Вывод полного Ф.И.О продавца 
            user = SQL.SQLSelect("SELECT c.name FROM users as u, clients as c WHERE c.id=u.client_id and u.id=" & authUserId).Tables(0).Rows(0)(0)
            userName = If(fullName,
                                user,                          'Полное имя и фамилия пользователя
                                Funcs.short_name(user)         'Короткое имя юзера
                                )

            Nlogger.Debug("user name: " & userName)
        Catch ex As Exception
            userName = "________________"
            Nlogger.Error(ex)
            ZidiumHelper.sendError(ex, "Ошибка получения имени пользоваетля для печати на чеке")
        End Try
    End Sub

    'Печатаем чек на обычном принтере
    Private Sub printOnUsualPrinter(isReceipt As Boolean)
' Target of the retry at the end. A retry rebuilds everything, including the queries and the
' template choice.
checkPrint:
        Dim Fr As FastReport.Report = Nothing
        Try
            Dim fastR As New FastReport.EnvironmentSettings
            fastR.PreviewSettings.Buttons = 133 'кнопки не отображаем (добавка = 0 ), отображаем только поиск (PageNumbers(4) + Find (128))
            fastR.ReportSettings.ShowProgress = False
            fastR.PreviewSettings.ShowInTaskbar = True

            Fr = New FastReport.Report
            Nlogger.Debug("Начинаю печать чека usualPrinter/ SaleNum: " & saleNumber)

            ' Rows are added by position below, so this column order must match the argument order
            ' of dTable.Rows.Add.
            Dim dTable As New DataTable("goods")            'Таблица, в которую мы будем помещать
            Nlogger.Debug("Создание колонок для dTable")
            With dTable.Columns
                .Add("barcode", GetType(String))
                .Add("name", GetType(String))
                .Add("count", GetType(Decimal))
                .Add("price", GetType(Decimal))
                .Add("discount", GetType(Decimal))
                .Add("ext1", GetType(String))
                .Add("ext2", GetType(String))
                .Add("ext3", GetType(String))
                .Add("ext4", GetType(String))
                .Add("ext5", GetType(String))
                .Add("groupName", GetType(String))
                .Add("goodType", GetType(Integer))
                .Add("comment", GetType(String))
                .Add("inPrice", GetType(Decimal))
                .Add("description", GetType(String))
                .Add("units", GetType(String))
                .Add("nds", GetType(Decimal))
                .Add("ndsSumm", GetType(Decimal))
                .Add("summ", GetType(Decimal))
                .Add("discountSumm", GetType(Decimal))
                .Add("price1", GetType(Decimal))
                .Add("price2", GetType(Decimal))
                .Add("price3", GetType(Decimal))
                .Add("price4", GetType(Decimal))
                .Add("price5", GetType(Decimal))
            End With
            Dim goodIdFilter As String = String.Empty

            Nlogger.Debug("Получаю ИД товаров для запроса")
            Dim allGoodIds As String = String.Empty
            For Each rw As DataRow In goodsTable.Rows
                allGoodIds += If(allGoodIds.Length > 0, ", " & CInt(rw(0)).ToString, CInt(rw(0)).ToString)
            Next
            ' With an empty goods table the filter stays empty and both queries return every good.
            ' The loop below then adds no rows.
            If allGoodIds.Length > 0 Then
                goodIdFilter = " AND g.id IN (" & allGoodIds & ") "
            End If

            Nlogger.Debug("Запрос для получения данных по товарам")
            Dim goodTablePreInfo As DataSet = SQL.SQLSelect("SELECT g.barcode, gc.name, g.name, g.ext1, g.ext2, g.ext3, g.ext4, g.ext5, gc.goods_type, g.id as id, g.comment as comment, gc.units as units, gc.nds as nds, g.price1, g.price2, g.price3, g.price4, g.price5 FROM goods as g, goodsCategories as gc WHERE gc.id=g.group_id " & goodIdFilter)

            Dim inPointers As DataSet = SQL.SQLSelect("SELECT gwip.in_price, gwip.id as id FROM active_goods_with_inPrice as gwip, goods as g WHERE gwip.id=g.id " & goodIdFilter)

            'Если таблицы с товарами пустые (не оказалось таковых и т.д. или ошибка), то отменямем печать и выходим
            If IsNothing(goodTablePreInfo) Or IsNothing(inPointers) Then
                MessageBox.Show("Документ не был напечатан, т.к. не удалось получить информацию из базы данных.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Fr.Dispose()
                Exit Try
            End If

            Nlogger.Debug("В таблице goodsTable: " & goodsTable.Rows.Count & " записей, в gt: " & goodTablePreInfo.Tables(0).Rows.Count & " записей, в gwinp: " & inPointers.Tables(0).Rows.Count & " записей")


            'Начинаем перебирать позиции и добавлять даные в таблицу [dTable] (для передачи в шаблон FR)
            Nlogger.Debug("Начинаю цикл")
            For Each goodRw As DataRow In goodsTable.Rows
                ' A good absent from goodTablePreInfo makes Select return an empty array; indexing
                ' it throws into the retry prompt.
                Dim goodId As Integer = goodRw(0)
                'Достаем связанные данные по товару
                Dim linkedData As DataRow = goodTablePreInfo.Tables(0).Select("id=" & goodId)(0)
                Dim barcode As String = linkedData(0).ToString          'штрихкод
                Dim groupName As String = linkedData(1).ToString        'категория
                Dim goodName As String = linkedData(2).ToString         'наименование товара
                If goodsTable.Columns.Count > 5 Then
                    Dim modId As Integer = goodRw(5)
                    Dim modName As String = String.Empty                'Наименование модификации по товару
                    If modId <> -1 Then
                        Dim mod_ As DataRow = SQL.SQLSelect("SELECT name as name FROM goods_modifications WHERE id=" & modId).Tables(0).Rows(0)
                        modName = mod_("name").ToString
                        If modName.Length > 0 Then
                            goodName &= " [" & modName & "]"
                        End If
                    End If
                End If
                Dim ext1 As String = linkedData(3).ToString
                Dim ext2 As String = linkedData(4).ToString
                Dim ext3 As String = linkedData(5).ToString
                Dim ext4 As String = linkedData(6).ToString
                Dim ext5 As String = linkedData(7).ToString
                Dim goodType As Integer = linkedData("goods_type")
                Dim inPrice As Decimal = 0

                If showIn_price = True Then
                    'Входная цена
                    Dim rwIns() As DataRow = inPointers.Tables(0).Select("id='" & goodId & "'")
                    ' The input price is filled only when exactly one matching row exists. No
                    ' match, or several, leave 0.
                    If rwIns.Count = 1 Then
                        inPrice = CDec(rwIns(0)(0))
                    End If
                End If


                Dim goodCount As Decimal = goodRw(1)    'количество товара
                Dim goodPrice As Decimal = goodRw(2)    'цена товара без учета скидки
                Dim gPrice1 As Decimal = linkedData("price1")
                Dim gPrice2 As Decimal = linkedData("price2")
                Dim gPrice3 As Decimal = linkedData("price3")
                Dim gPrice4 As Decimal = linkedData("price4")
                Dim gPrice5 As Decimal = linkedData("price5")
                Dim goodDiscount As Decimal = goodRw(3)   'Скидка на товар
                Dim comment As String = goodRw(4).ToString      'коммент к позиции
                Dim desc As String = linkedData("comment").ToString
                Dim units As String = linkedData("units").ToString
                Dim nds As Decimal = linkedData("nds")
                Dim discountSumm As Decimal = Math.Round((goodPrice * goodCount * goodDiscount) / 100, 2, MidpointRounding.AwayFromZero)  'Сумма скидки на позицию
                Dim summWithDiscount As Decimal = Math.Round(goodPrice * goodCount, 2, MidpointRounding.AwayFromZero) - discountSumm       'итоговая сумма по позиции после всех скидок
                'это сумма НДС по позиции. Если НДС == -1, то ставим НДС=0
                Dim ndsSumm As Decimal = If(nds = -1, 0, Math.Round((summWithDiscount * nds) / (100 + nds), 2, MidpointRounding.AwayFromZero))   'сумма на позицию

                ' ndsSumm treats VAT as included in the price: 120.00 at 20% gives 120 x 20 / 120
                ' = 20.00. nds = -1 means no VAT and gives 0.
                dTable.Rows.Add(barcode,
                                goodName,
                                goodCount,
                                goodPrice,
                                goodDiscount,
                                ext1,
                                ext2,
                                ext3,
                                ext4,
                                ext5,
                                groupName,
                                goodType,
                                comment,
                                inPrice,
                                desc,
                                units,
                                nds,
                                ndsSumm,
                                summWithDiscount,
                                discountSumm,
                                gPrice1,
                                gPrice2,
                                gPrice3,
                                gPrice4,
                                gPrice5)

                Nlogger.Debug($"Товар: {goodName}|{goodPrice} x {goodCount}| discount: {goodDiscount}% ")
            Next
            Nlogger.Debug("Цикл завершен, начинаю обработку данных по покупателю")

            Dim client As tellavel.db.clientsAndGroups.client = tellavel.db.clientsAndGroups.client.getClientById(clientId)

            Dim sumPayments As Decimal = 0                  'Сумма всех платежей от покупателя

            ' NalSumm gets this total of all five methods, bonuses and certificates included.
            For iter As Integer = 1 To 5
                sumPayments += payments(iter)
            Next

            Nlogger.Debug("Начинаю работу с FR")

            'Добавляем пользовательские данные к шаблону Fr
            With Fr
                Dim reportPath As String = If(isExtDoc = True, Funcs.Paths.AppDataPath & "\TemplatesFR\SaleDocs\", CyvaZa.FRpaths.cashMemo)

                Dim templatName As String = CyvaZa.devices.usualPrinter.cashMemoTemplate

                Dim fullFrName As String
                If isExtDoc = True Then
                    'если устанавливается некая запись-документ из документов, то нам необходимо отобразить на экран то,
                    'что хранится в БД, а не шаблон в поле шаблон. Для этого выводим список шаблонов FR в выбранной папке
                    Dim resultt As String = frm_selectFRtemplate._show(reportPath, False)
                    ' An empty selection means the user cancelled, and nothing is shown.
                    If resultt.Length = 0 Then
                        Fr.Dispose()
                        Exit Try
                    End If

                    fullFrName = reportPath & resultt
                Else
                    ' An empty template setting falls back to shop-receipt.frx for a receipt
                    ' printer and to shop-usual.frx otherwise. A set name gets ".frx" appended.
                    fullFrName = reportPath & If(templatName.Length = 0, If(isReceipt = True, "shop-receipt.frx", "shop-usual.frx"), templatName & ".frx")        'Если надо, то заменим шаблон на широкий (все таки 58 мм - мала ширина
                End If

                If IO.File.Exists(fullFrName) = False Then
                    MessageBox.Show("Шаблон, необходимый для печати, не найден." & vbCrLf & vbCrLf & "Проверьте, корректно ли указан шаблон в Файл-Настройки-Оборудование.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Fr.Dispose()
                    Exit Try
                End If

                Nlogger.Debug("Load FR, путь к шаблону: " & fullFrName)
                .Load(fullFrName)
                Nlogger.Debug("Регистрация таблицы FR")
                ' Templates must refer to the data source as goods.
                .RegisterData(dTable, "goods")    'Таблица . Название объекта в шаблоне: [goods] (по умолчанию FR называет товары [Table1])
                Nlogger.Debug("Установка параметров FR")
            End With

            setReportCompanyInfo(Fr)
            With Fr
                ' Sale number -1 prints as blanks.
                .SetParameterValue("SaleNum", If(saleNumber = -1, "       ", saleNumber.ToString))
                .SetParameterValue("SaleDate", docDate)
                .SetParameterValue("SaleComment", saleComment)          'Комментарий в строке с номером чека
                .SetParameterValue("NalSumm", sumPayments)              'сумма наличными (на самом деле это сумма всех платежей кроме кредита)
                .SetParameterValue("cashPaymentSumm", payments(1))
                .SetParameterValue("cardPaymentSumm", payments(2))
                .SetParameterValue("nonCashPaymentSumm", payments(3))
                .SetParameterValue("depositPaymentSumm", payments(4))
                .SetParameterValue("certificatesPaymentSumm", payments(5))

                .SetParameterValue("UserName", userName)
                .SetParameterValue("discountOnSale", discountOnSale)  'Сумма общей скидки на чек (список скидок по пользователям)
                .SetParameterValue("bonusOnSale", bonusForSale)       'сумма скидки в счет Бонусов по чеку
                .SetParameterValue("tableNum", tableNumber)         'номер столика (если есть)
                'клиент (Возможно необходимо), тогда можно будет использовать любые его параметры для красивых надписей для него
                .SetParameterValue("clientName", client.name)
                .SetParameterValue("clientPhone", client.phone)
                .SetParameterValue("clientAddress", client.address)
                .SetParameterValue("clientExt1", client.extFields(1))
                .SetParameterValue("clientExt2", client.extFields(2))
                .SetParameterValue("clientExt3", client.extFields(3))
                .SetParameterValue("clientComment", client.comment)
                .SetParameterValue("clientBarcode", client.card)
                .SetParameterValue("clientEmail", client.email)
                .SetParameterValue("clientCreditSumm", client.getSumms(tellavel.db.clientsAndGroups.client.clientSumms.sourses.both).creditSum)

                .SetParameterValue("clientInn", client.companyInfo.inn)
                .SetParameterValue("clientKpp", client.companyInfo.kpp)
                .SetParameterValue("clientRs", client.companyInfo.rs)
                .SetParameterValue("clientBik", client.companyInfo.bik)
                .SetParameterValue("clientBank", client.companyInfo.bank)
                .SetParameterValue("clientKs", client.companyInfo.ks)
                .SetParameterValue("clientDeposit", client.getSumms(tellavel.db.clientsAndGroups.client.clientSumms.sourses.both).depositSum)
            End With

            If isExtDoc = True Then
                Nlogger.Debug("Отображение FR")
                ' External documents are only previewed, never printed directly.
                Fr.Show()
            Else

                'действия перед печатью чека
                Select Case CyvaZa.devices.usualPrinter.actionBeforePrint
                    Case 0  'печать напрямую
                        If fromClient = True Then
                            'Если чек печатается на клиенте, то печатаем на принтере по-умолчанию (на клиенте access на серваке всегда выбираем дефолтный принтер )
                            Dim ps As New Drawing.Printing.PrinterSettings
                            ' A new PrinterSettings holds the system default printer, so printing
                            ' with fromClient set never shows a dialog.
                            Fr.PrintSettings.Printer = ps.PrinterName
                            Fr.PrintSettings.ShowDialog = False
                            Fr.Print()
                        Else
                            Nlogger.Debug("Отображение FR")
                            Fr.Show()
                        End If

                    Case 2  'печать на принтере, указанном в настройках
                        Dim prn As String = CyvaZa.devices.usualPrinter.printerName
                        Fr.PrintSettings.Printer = prn
                        Nlogger.Debug("Печать на принтере: " & prn)
                        Fr.PrintSettings.ShowDialog = False 'Отображение окна выбора принтера
                        Nlogger.Debug("FR print")
                        Fr.Print()

                    Case Else   'пустое значение или почему-либо по-другому, то помимо печати отображаем форму
                        If fromClient = True Then
                            Dim ps As New Drawing.Printing.PrinterSettings
                            Fr.PrintSettings.Printer = ps.PrinterName
                            Fr.PrintSettings.ShowDialog = False

                            Fr.Print()
                        Else
                            Nlogger.Debug("Выбор принтера")
                            Fr.PrintSettings.ShowDialog = True 'Отображение окна выбора принтера

                            Nlogger.Debug("FR print")
                            Fr.Print()
                        End If
                End Select


            End If


            'Убиваем отчет, чтобы не было ошибок
            Fr.Dispose()
            Nlogger.Debug("Выход из метода печати")
        Catch ex As Exception
            If Fr IsNot Nothing Then Fr.Dispose()
            frm_errorMsg.error("Ошибка печати документа", ex, True)
            Dim dr As DialogResult = MessageBox.Show("При печати документа возникла ошибка. " & vbCrLf & vbCrLf & "Попробовать еще раз?", "TELLAVEL.Market - печать чека", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            ' Yes jumps back to checkPrint and repeats the whole method.
            If dr = DialogResult.Yes Then GoTo checkPrint
        End Try
    End Sub

    ''' <summary>
    ''' Registers a sale or return on the IKC register: items first, then discounts, then payments.
    ''' Amounts are sent in hundredths.
    ''' </summary>
    Private Sub printOnIKCkkm(Optional isReturn As Boolean = False)
        Try
            With Main.ikcKkm
                Nlogger.Debug("Вход кассира в ККМ")

                ' Logs in with a fixed cashier name; the logout at the end uses an empty name.
                .FPSetCashier(0, "Кассир", 0, False)
                Nlogger.Debug("Ошибка ККМ: " & .GetTextErrorMessage)
                Dim goodSn As Integer = 0           'счетчик товара
                Dim goodsSummTELLAVEL As Decimal = 0     'сумма, регистрируемая TELLAVEL

                For Each goodRow As DataRow In goodsTable.Rows
                    Nlogger.Debug("Начинаю цикл")
                    goodSn += 1
                    Dim goodId As Integer = goodRow(0)      'ИД товара
                    Nlogger.Debug("Позиция " & goodSn)
                    Dim linkedData As DataRow = SQL.SQLSelect("Select g.barcode, gc.name, g.name, g.ext1, g.ext2, g.ext3, g.ext4, g.ext5, gc.taxType as taxType, gc.digits as digits FROM goods As g, goodsCategories As gc WHERE gc.id=g.group_id And g.id=" & goodId).Tables(0).Rows(0)
                    Nlogger.Debug("Данные по товару получены")
                    Dim goodName As String = linkedData(2).ToString     'имя товара

                    If goodsTable.Columns.Count > 5 Then
                        Dim modId As Integer = goodRow(5)   'ид мод-и
                        Dim modName As String = String.Empty
                        If modId <> -1 Then
                            Dim mod_ As DataRow = SQL.SQLSelect("SELECT name as name FROM goods_modifications WHERE id=" & modId).Tables(0).Rows(0)
                            modName = mod_("name").ToString
                            If modName.Length > 0 Then goodName &= " [" & modName & "]"
                        End If

                    End If

                    ' The name is cut to 45 characters after the modification is appended, so a
                    ' long name can lose that suffix.
                    goodName = Mid(goodName, 1, 45)
                    Dim goodCount As Decimal = goodRow(1)               'количество товара
                    Dim goodPrice As Decimal = goodRow(2)               'цена товара
                    Dim goodDiscount As Decimal = goodRow(3)            'скидка по товар
                    Dim digits As Integer = linkedData("digits")        'количество цифр после запятой
                    Dim taxType As Integer = linkedData("taxType")      'система налогообложения
                    ' Tax code 0 is treated as 1, so both reach the device as 0 after the -1
                    ' below.
                    If taxType = 0 Then taxType = 1

                    Nlogger.Debug("Начинаю регистрацию (" & If(isReturn, "возврат", "продажа") & ") товара")

                    If isReturn = True Then
                        ' Quantity is scaled by the category's decimal digits, so 1.5 with digits
                        ' 3 is sent as 1500. Price goes in hundredths, so 12.34 is sent as 1234.
                        .FPPayMoneyEx(goodCount * (10 ^ digits), digits, False, goodPrice * 100, taxType - 1, 0, goodName, goodId)
                    Else
                        .FPSaleEx(goodCount * (10 ^ digits), digits, 0, goodPrice * 100, taxType - 1, 0, goodName, goodId)
                    End If
                    Nlogger.Debug("Регистрация завершена")

                    Dim goodSumm As Decimal = Math.Round((goodCount * goodPrice * goodDiscount) / 100, 2, MidpointRounding.AwayFromZero)        'сумма скидки на позицию
                    ' The line discount is sent right after its item, as an amount in hundredths.
                    If goodDiscount > 0 Then
                        Nlogger.Debug("Устанавливаю скидку на позицию")
                        'Скидки устанавливаем на категорию через коэффициент (текст скидки не отображаем)
                        .FPDiscount(0, goodSumm * 100, "")
                    End If

                    Dim goodTotSum As Decimal = Math.Round(goodCount * goodPrice, 2, MidpointRounding.AwayFromZero) - goodSumm      'сумма по Товару после применения скидки на него

                    goodsSummTELLAVEL = goodsSummTELLAVEL + goodTotSum
                    Nlogger.Debug("Перехожу к следующему")

                Next

                'Устанавливаем сумму скидки на чек
                If discountOnSale > 0 Then
                    Nlogger.Debug("Устанавливаю скидку на чек")
                    .FPDiscount(4, discountOnSale * 100, "")
                End If

                'Узнаем общую сумму применяемой скидки из оплат и строки со скидкой
                Dim completeSumm As Decimal = 0             'общая сумма платежей на чек
                ' Payment sums are read from a copy, leaving payments untouched.
                Dim prPayments(payments.Length - 1) As Decimal
                Array.Copy(payments, prPayments, payments.Length)
                For cntr As Integer = 1 To 3
                    completeSumm += prPayments(cntr)        'Собираем сумму оплаты товара за исключением кредита
                Next

                'Снимаем все платежи, так как строка в ККМ будет уменьшаться по мере снятия платежей
                Dim cash As Decimal = prPayments(1) 'Сумма оплаты наличными
                Dim cardSumm As Decimal = prPayments(2) 'Сумма оплаты карточкой
                Dim nonCashSumm As Decimal = prPayments(3) 'Сумма оплаты безналом
                Dim deposit As Decimal = prPayments(4) 'Cумма оплаты бонусами
                Dim certSumm As Decimal = prPayments(5) 'Сумма оплаты сертификатом

                'теперь вычитаем сумму скидки и сумму Бонусов с суммы по чеку, так как скидка по чеку и бонусы на ККМ ставятся вручную
                'a потом в расчет чека не входят
                goodsSummTELLAVEL = goodsSummTELLAVEL - (discountOnSale + deposit + certSumm)

                'Устанавливаем сумму бонусной скидки, если есть
                If deposit > 0 Then .FPDiscount(4, deposit * 100, "Бонуси")
                If certSumm > 0 Then .FPDiscount(4, certSumm * 100, "Сертификатом")

                goodsSummTELLAVEL = Math.Round(goodsSummTELLAVEL, 2)      'оставляем только две цифры после запятой
                ' Example: goods 1000.00, no cheque discount, 100.00 in bonuses, 500.00 cash.
                ' goodsSummTELLAVEL becomes 900.00, completeSumm 500.00 and rest -400.00, so 400.00 is
                ' registered as credit.
                Nlogger.Debug($"Общая сумма оплаты: {completeSumm}, Сумма всех платежей, кроме наличных: {nonCashSumm}, общая сумма товаров с учетом скидки на продажу: {goodsSummTELLAVEL}")

                'Теперь все оплаты засовываем на ККМ
                Dim rest As Decimal = Math.Round(completeSumm - goodsSummTELLAVEL, 2)

                'Если это сервисный или нефискальный чек, то в нем не регистрируется оплата
                Dim setPayment As Boolean = True
                ' A service cheque (2) sends payments with the last flag False. Value 1 still
                ' sends it True.
                If nonFiscalDoc = tellavel.devices.kkm.chequeFiscalTypes.serviceCheque Then
                    setPayment = False
                End If
                'наличные
                If cash > 0 Then
                    Nlogger.Debug("Вношу платеж наличными")
                    .FPPayment(3, cash * 100, False, setPayment)
                End If

                'Если установлена оплата неналичными, то оплата в долг заключается в вычитании из оплаты кассой, а из досрочной => картой
                If cardSumm > 0 Then
                    Nlogger.Debug("Вношу платеж картой")
                    .FPPayment(0, cardSumm * 100, False, setPayment)
                End If

                If nonCashSumm > 0 Then
                    Nlogger.Debug("Вношу платеж безналом")
                    .FPPayment(2, nonCashSumm * 100, False, setPayment)
                End If

                'если был ввод клиента (rest < 0 -> значит, был введен кредит), то регистрируем его как аванс

                If rest < 0 Then
                    Nlogger.Debug("Вношу платеж кредитом")
                    .FPPayment(1, -rest * 100, False, setPayment)  'ПРИХОД В КАССУ за счет ввода клиента (записываем в денежный ящик как ВВОД)
                End If

                .FPSetCashier(0, "", 0, False)
            End With
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при печати чека через ИКС ККМ", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Sale or return on an MGT register. A failed connection and any later device error both offer
    ''' a retry that starts again from the connection.
    ''' </summary>
    Private Sub printOnMGTkkm(Optional isReturn As Boolean = False)
prnt:
        Nlogger.Debug("Подключаюсь к ККМ MGT")
        If Not kkmPrinters.connectMGTkkm() Then
            If MessageBox.Show("Не удалось подключиться к ККМ для печати чека, возможно, что ККМ не включена.", "TELLAVEL.Market - Ошибка ККМ", MessageBoxButtons.RetryCancel, MessageBoxIcon.Warning) = DialogResult.Retry Then GoTo prnt
            Exit Sub
        End If
        Try
            'Сумма в кассе
            With Main.mgtKkm
                Dim moneyInKkm As Decimal = 0

                'узнаем cумму в кассе
                moneyInKkm = CDec(.GetSafeSum) / 100
                Nlogger.Debug("Сумма в кассе: " & moneyInKkm)

                Nlogger.Debug("Команда отмены чека...")
                ' On a retry this runs again before any article is registered.
                .CancelCheck()
                Nlogger.Debug("Вход кассира в ККМ")

                .login(0, 0, "Кассир")

                Dim goodSn As Integer = 0           'счетчик товара
                Dim goodsSummTELLAVEL As Decimal = 0     'Сумма, зарегистированная по продажам (входит оплата бонусом, сертификатами и т.д.)
                Dim totalDiscount As Decimal = 0    'Общий предварительный счетчик по скидкам (чек+позиции)

                Nlogger.Debug("Начинаем регистрацию товаров. Всего позиций: " & goodsTable.Rows.Count)
                For Each goodRow As DataRow In goodsTable.Rows
                    goodSn += 1
                    Dim goodId As Integer = goodRow(0)      'ИД товара
                    Dim linkedData As DataRow = SQL.SQLSelect("Select g.barcode, gc.name, g.name, g.ext1, g.ext2, g.ext3, g.ext4, g.ext5, gc.taxType as taxType FROM goods As g, goodsCategories As gc WHERE gc.id=g.group_id And g.id=" & goodId).Tables(0).Rows(0)
                    Dim goodName As String = linkedData(2).ToString     'имя товара
                    ' As in the other paths, column 5 is read only when the goods table carries
                    ' the modification id; otherwise -1 means none.
                    Dim modId As Integer = If(goodsTable.Columns.Count > 5, CInt(goodRow(5)), -1)                   'ид модификации
                    Dim modName As String = String.Empty                'имя модификации (по этой штуке будем проверять наличие модификации в проате)
                    If modId <> -1 Then
                        Dim mod_ As DataRow = SQL.SQLSelect("SELECT name as name FROM goods_modifications WHERE id=" & modId).Tables(0).Rows(0)
                        modName = mod_("name").ToString
                        If modName.Length > 0 Then goodName &= " [" & modName & "]"
                    End If

                    ' Cut to 49 characters after the modification suffix is appended.
                    goodName = Mid(goodName, 1, 49)     'Обрезаем имя товара

                    Dim goodCount As Decimal = goodRow(1)               'количество товара
                    Dim goodPrice As Decimal = goodRow(2)               'цена товара
                    Dim goodDiscount As Decimal = goodRow(3)            'скидка по товар
                    Dim taxType As Integer = linkedData("taxType")      'система налогообложения
                    Nlogger.Debug(String.Format("Начинаю регистрацию (" & If(isReturn, "возврат", "продажа") & ") товара: {0}, цена: {1}, кол-во: {2}, скидка: {3}", goodName, goodPrice, goodCount, goodDiscount))

                    If isReturn = True Then
                        ' Quantity goes in thousandths and price in hundredths: 0.250 at 80.00 is
                        ' sent as 250 and 8000.
                        .RefundArticle(goodId, goodCount * 1000, goodPrice * 100, taxType + 127, goodName, 83)
                    Else
                        .SaleArticle(goodId, goodCount * 1000, goodPrice * 100, taxType + 127, goodName, 83)
                    End If

                    'Если надо, то устанавливаем скидку на товар
                    Dim goodTotaldiscount As Decimal = Math.Round((goodPrice * goodCount * goodDiscount) / 100, 2, MidpointRounding.AwayFromZero)        'сумма скидки на позицию
                    ' A positive percent that rounds to a 0.00 amount sends no discount.
                    If goodDiscount > 0 And goodTotaldiscount > 0 Then
                        Nlogger.Debug("Скидка " & goodDiscount & "% суммой на позицию: " & goodTotaldiscount)
                        .givediscount(goodTotaldiscount * 100, 0, 1, "")
                        totalDiscount += goodTotaldiscount
                    End If
                    ' Rounding is applied after the discount is subtracted. The non-fiscal and
                    ' template paths round the gross first.
                    Dim goodSummTELLAVEL As Decimal = Math.Round(goodCount * goodPrice - goodTotaldiscount, 2, MidpointRounding.AwayFromZero)  'сумма по Товару после применения скидки на него
                    Nlogger.Debug(goodSn & ". Стоимость товара по TELLAVEL: " & goodSummTELLAVEL)
                    goodsSummTELLAVEL += goodSummTELLAVEL
                    Nlogger.Debug(goodSn & ". Сумма по ККМ: " & .totalsum / 100)

                Next

                Nlogger.Debug("Общая сумма  по товарам: в ККМ: " & .totalsum / 100 & " в TELLAVEL: " & goodsSummTELLAVEL)

                'устанавливаем сумму скидки на чек
                If discountOnSale > 0 Then
                    Nlogger.Debug("Устанавливаю скидку на чек")
                    .givediscount(discountOnSale * 100, 1, 1)
                    totalDiscount += discountOnSale
                End If

                Dim completeSumm As Decimal = 0             'общая сумма платежей на чек

                'получаем сумму всех платежей
                Dim prPayments(payments.Length - 1) As Decimal
                Array.Copy(payments, prPayments, payments.Length)
                For cntr As Integer = 1 To 3
                    completeSumm += prPayments(cntr)        'Собираем сумму оплаты товара за исключением кредита
                Next

                'Снимаем все платежи, так как строка в ККМ будет уменьшаться по мере снятия платежей
                Dim cash As Decimal = prPayments(1) 'Сумма оплаты наличными
                Dim cardSumm As Decimal = prPayments(2) 'Сумма оплаты карточкой
                Dim nonCashSumm As Decimal = prPayments(3) 'Сумма оплаты безналом
                Dim deposit As Decimal = prPayments(4) 'Cумма оплаты бонусами
                Dim certSumm As Decimal = prPayments(5) 'Сумма оплаты сертификатом

                'теперь вычитаем сумму скидки и сумму Бонусов с суммы по чеку, так как скидка по чеку и бонусы на ККМ ставятся вручную
                'a потом в расчет чека не входят
                goodsSummTELLAVEL = goodsSummTELLAVEL - (discountOnSale + deposit + certSumm)

                'Устанавливаем сумму бонусной скидки, если есть
                If deposit > 0 Then
                    Nlogger.Debug("Делаю скидку баллами на сумму: " & deposit)
                    .givediscount(deposit * 100, 1, 1, "Оплата баллами")
                End If
                If certSumm > 0 Then
                    Nlogger.Debug("Делаю скидку сертификатом: " & certSumm)
                    .givediscount(certSumm * 100, 1, 1, "Оплата сертификатом")
                End If

                goodsSummTELLAVEL = Math.Round(goodsSummTELLAVEL, 2)      'оставляем только две цифры после запятой
                Nlogger.Debug($"Общая сумма оплаты: {completeSumm}, Сумма всех платежей, кроме наличных: {nonCashSumm}, общая сумма товаров с учетом скидки на продажу: {goodsSummTELLAVEL}")

                'Теперь все оплаты засовываем на ККМ
                Dim rest As Decimal = Math.Round(completeSumm - goodsSummTELLAVEL, 2)

                ' !!!! ВАЖНО!!!
                ' переменная Cash на данный момент все еще содержит сумму наличных! Это надо учитывать при работе с суммой

                'Если это сервисный или нефискальный чек, системная сумма начала регистрации платежа увеличивается на 64 - чеки не уходят в ОФД
                Dim addSumm As Integer = 0
                If nonFiscalDoc = tellavel.devices.kkm.chequeFiscalTypes.serviceCheque Then
                    addSumm = 64
                End If

                'если наличных в кассе меньше, чем сдача, то мы снимаем наличные только в количестве средств в кассе, тоесть обнуляем кассу

                If moneyInKkm < rest Then
                    ' Example: total 300.00, cash 1000.00, drawer 200.00. The change of 700.00
                    ' exceeds the drawer, so cash is registered as 300.00 and no change is given.
                    Nlogger.Debug("Сумма в кассе меньше суммы сдачи. В кассе" & moneyInKkm & ", сдача: " & rest)
                    MessageBox.Show("Сумма в кассе меньше, чем сумма сдачи по чеку. Сумма полученных наличных будет уменьшена на сумму сдачи, а чек будет напечатан БЕЗ СДАЧИ!", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    cash = cash - rest
                    rest = 0                'сумма сдачи нас больше не интересует
                End If

                If cash > 0 Then
                    Nlogger.Debug("Вношу платеж наличными")
                    .paycheck(CyvaZa.devices.receiptPrinter.kkmPayMethod.cash + addSumm, cash * 100)
                End If
                'Если установлена оплата неналичными, то оплата в долг заключается в вычитании из оплаты кассой, а из досрочной => картой
                If cardSumm > 0 Then
                    Nlogger.Debug("Вношу платеж картой")
                    .paycheck(CyvaZa.devices.receiptPrinter.kkmPayMethod.card + addSumm, cardSumm * 100)
                End If

                If nonCashSumm > 0 Then
                    Nlogger.Debug("Вношу платеж безналом")
                    .paycheck(CyvaZa.devices.receiptPrinter.kkmPayMethod.nonCash + addSumm, nonCashSumm * 100)
                End If

                ' A negative remainder after discounts, bonuses and certificate is booked as
                ' credit.
                If rest < 0 Then
                    Nlogger.Debug("Вношу платеж кредитом")
                    .paycheck(CyvaZa.devices.receiptPrinter.kkmPayMethod.credit + addSumm, -rest * 100)
                End If

                Nlogger.Debug("Неоплаченный остаток: " & .totalsum / 100)

                'делаем maxCount попыток залогаута по проверке корректности завершения чека. Баг mgt с полем #28

                Dim tryToLogOutCount As Integer = 0
                Dim logOutOk As Boolean = False
                ' Makes up to four logout attempts, 300 ms apart. After the fourth failure the
                ' loop ends without an error and the method goes on.
                Do
                    tryToLogOutCount += 1
                    Try
                        Nlogger.Debug("Разлогивание продавца..")
                        .logout(0, 0)   'logout нужен, чтобы не отправлять sNotify в OFD
                        logOutOk = True
                    Catch ex As Exception
                        Nlogger.Error(ex, "Не удалось выполнить logout на MGT ")
                    End Try
                    If logOutOk = True Then
                        Exit Do
                    End If
                    If tryToLogOutCount >= 4 Then   'сделали 4 попытки
                        Exit Do
                    Else
                        Threading.Thread.Sleep(300)
                    End If

                Loop

                'если включена настройка "Печатать чеки с отдельной строкой со скидкой? - то печатаем строку тотальной скидки"
                If CyvaZa.devices.receiptPrinter.MgtCheckWithDiscount Then
                    ' A separate non-fiscal slip follows the fiscal cheque. On MGT the init opens
                    ' nothing, and the cut sends an empty line.
                    initializeNonFiscalPrint()
                    ' goodsSummTELLAVEL is already net of the cheque discount, bonuses and certificate,
                    ' and totalDiscount holds only line and cheque discounts. E.g. gross 1000.00,
                    ' line discounts 50.00, cheque discount 30.00, bonuses 20.00: goodsSummTELLAVEL is
                    ' 900.00, so with bonuses and certificate added back the first line prints
                    ' 1000.00 and the second 80.00.
                    printNonFiscalString("Разом без ЗНИЖКИ: " & (goodsSummTELLAVEL + totalDiscount + deposit + certSumm).ToString("N2"), False, 2)
                    printNonFiscalString("Разом ЗНИЖКА: " & totalDiscount.ToString("N2"), False, 2)
                    cutNonFiscalDoc()
                End If

            End With

        Catch ex As Exception
            Dim errorText As String = Trim(Main.mgtKkm.ErrorDescription().ToString)
            Nlogger.Debug("Ошибка в MGT, номер:  " & Main.mgtKkm.ErrorNumber() & ", номер в ККМ: " & Main.mgtKkm.EcrErrorNumber() & ", описание: " & errorText)
            ' Retry restarts from prnt, reconnecting first.
            Dim dr As DialogResult = kkmPrinters.mgtKkkm.showError("Печать чека", errorText)
            If dr = DialogResult.Retry Then GoTo prnt
        End Try
    End Sub

    'Выставляет данные по нашей организации в отчет
    Public Shared Sub setReportCompanyInfo(ByRef iRep As FastReport.Report)
        ' Shared, so any FastReport report can take the company fields without a printDocs
        ' instance. On error the report keeps the fields set before the failure.
        Try
            With iRep
                .SetParameterValue("CompanyName", CyvaZa.company.name)
                .SetParameterValue("CompanyInfo", CyvaZa.company.Info)
                .SetParameterValue("CompanyPublicPointName", CyvaZa.company.publicPointName)
                .SetParameterValue("CompanyINN", CyvaZa.company.inn)
                .SetParameterValue("CompanyOGRN", CyvaZa.company.ogrn)
                .SetParameterValue("CompanyKPP", CyvaZa.company.kpp)
                .SetParameterValue("CompanyAddress", CyvaZa.company.address)
                .SetParameterValue("CompanyPhone", CyvaZa.company.phone)
                .SetParameterValue("CompanyRs", CyvaZa.company.rs)
                .SetParameterValue("CompanyBik", CyvaZa.company.bik)
                .SetParameterValue("CompanyBank", CyvaZa.company.bank)
                .SetParameterValue("CompanyKs", CyvaZa.company.ks)
            End With
        Catch ex As Exception
            frm_errorMsg.error("Ошибка передачи данных об организации в шаблон", ex, False)
        End Try
    End Sub
End Class
End Namespace
