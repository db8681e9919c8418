Namespace RenviZo.tellavel.devices.kkm

    ''' <summary>
    ''' Implements IKkm over the Shtrih-M driver object Main.ShtrihMkkm (late bound, AddIn.DrvFR).
    ''' connect creates the object once; it stays in Main.ShtrihMkkm after disconnect, because
    ''' printDocs, kkmPrinters and Main.EgaisAndMenu call it directly. Every command reports through
    ''' ResultCode (0 = success).
    ''' </summary>
    Public Class ShtrihM
        Implements IKkm

        ' ECRMode values of GetECRStatus.
        Private Const modeSessionOpen As Integer = 2
        Private Const modeSessionOver24h As Integer = 3
        Private Const modeSessionClosed As Integer = 4
        Private Const modeDocumentOpen As Integer = 8

        ''' <summary>
        ''' It starts as done, so lastActionResult has a value before any command. Every call that
        ''' goes through result, and a few paths that set it directly, replace it.
        ''' </summary>
        Private _lastActionResult As New actionResult With {.result = actionResult.results.done}
        ' Payments are collected by registerPayment and handed over by closeCheque (CloseCheck).
        Private cashPaid, electronicPaid, creditPaid, otherPaid, chequeSumm As Decimal

        ''' <summary>
        ''' Main.ShtrihMkkm is read on each access, so all members share the object that connect
        ''' creates. Every member other than connect and disconnect assumes the object exists.
        ''' </summary>
        Private Shared ReadOnly Property drv As Object
            Get
                Return Main.ShtrihMkkm
            End Get
        End Property

        ''' <summary>
        ''' Turns the driver's ResultCode into an actionResult and logs an error code.
        ''' </summary>
        Private Function result(action As String) As actionResult
            ' ResultCode and ResultCodeDescription describe the driver's last command. This must
            ' therefore be called right after the command it reports on, before any other driver
            ' call.
            Dim code As Integer = drv.ResultCode
            If code <> 0 Then PublicSub.Nlogger.Error("Штрих-М: " & action & ". Ошибка " & code & ": " & drv.ResultCodeDescription)
            ' Any nonzero code is mapped to unknown. The actual code survives only in the log
            ' line.
            _lastActionResult = New actionResult With {.result = If(code = 0, actionResult.results.done, actionResult.results.unknown)}
            Return _lastActionResult
        End Function

        ''' <summary>
        ''' GetECRStatus refreshes the driver's status fields, which is why ECRMode is read after
        ''' it. Each call is a round trip to the register.
        ''' </summary>
        Private Function ecrMode() As Integer
            drv.GetECRStatus()
            Return drv.ECRMode
        End Function

        Public Function connect(Optional onlyLoadDriver As Boolean = False) As actionResult Implements IKkm.connect
            Try
                If IsNothing(Main.ShtrihMkkm) Then
                    PublicSub.Nlogger.Debug("Загружаю драйвер ККМ Штрих-М")
                    Main.ShtrihMkkm = CreateObject("AddIn.DrvFR")
                End If
            Catch ex As Exception
                PublicSub.Nlogger.Error(ex, "Не удалось загрузить драйвер ККМ Штрих-М")
                _lastActionResult = New actionResult With {.result = actionResult.results.unknown}
                Return _lastActionResult
            End Try
            ' With onlyLoadDriver, the driver object is loaded but no link to the register is
            ' opened. lastActionResult is left unchanged.
            If onlyLoadDriver Then Return New actionResult With {.result = actionResult.results.done}
            ' A failed connection does not throw. It shows up as a nonzero ResultCode, which
            ' result turns into unknown.
            drv.Connect()
            Return result("подключение")
        End Function

        Public Function disconnect() As actionResult Implements IKkm.disconnect
            ' When the driver was never loaded there is nothing to disconnect, and this counts as
            ' success.
            If IsNothing(Main.ShtrihMkkm) Then Return New actionResult With {.result = actionResult.results.done}
            drv.Disconnect()
            Return result("отключение")
        End Function

        Public Function showProperties() As actionResult Implements IKkm.showProperties
            drv.ShowProperties()
            Return New actionResult With {.result = actionResult.results.done}
        End Function

        Public Function openSession(userName As String) As actionResult Implements IKkm.openSession
            ' The cashier name is sent as tag 1021 before OpenSession. Its result is ignored, so a
            ' failed tag is only logged and the session still opens.
            writeOfdAttribute(IKkm.FfdAttributes.CashierName, userName)
            drv.OpenSession()
            Return result("открытие смены")
        End Function

        Public Function closeSession() As actionResult Implements IKkm.closeSession
            ' The Z report is stamped with the user who opened the session, taken from
            ' receiptPrinter.sessionOpenUser, not with whoever closes it.
            writeOfdAttribute(IKkm.FfdAttributes.CashierName, CyvaZa.devices.receiptPrinter.sessionOpenUser)
            drv.PrintReportWithCleaning()
            Return result("Z-отчет")
        End Function

        ''' <summary>
        ''' Only the X report exists on this register; other report types report unknown.
        ''' </summary>
        Public Function getReport(reportType As reportTypes) As actionResult Implements IKkm.getReport
            ' Any other report type returns unknown without touching the register or
            ' lastActionResult.
            If reportType <> reportTypes.printXreport Then
                PublicSub.Nlogger.Debug("Штрих-М: отчет " & reportType.ToString & " не поддерживается")
                Return New actionResult With {.result = actionResult.results.unknown}
            End If
            drv.PrintReportWithoutCleaning()
            Return result("X-отчет")
        End Function

        Public Function openCheque(data As chequeData) As actionResult Implements IKkm.openCheque
            writeOfdAttribute(IKkm.FfdAttributes.CashierName, data.userName)
            ' Line and payment totals from the previous cheque are cleared here. registerGood,
            ' registerPayment and checkReminder therefore work per cheque only after openCheque.
            cashPaid = 0 : electronicPaid = 0 : creditPaid = 0 : otherPaid = 0 : chequeSumm = 0
            ' CheckType 0 is a sale, 2 a return of a sale.
            drv.CheckType = If(data.chequeType = chequeTypes.returnCheque, 2, 0)
            drv.OpenCheck()
            Dim r = result("открытие чека")
            ' Tag 1008 is written only when the cheque opened successfully and the address is not
            ' empty. Its outcome replaces lastActionResult, but r, the result of opening the
            ' cheque, is what is returned.
            If r.result = actionResult.results.done AndAlso Not String.IsNullOrEmpty(data.sendAddress) Then writeOfdAttribute(1008, data.sendAddress)
            Return r
        End Function

        Public Function registerGood(good As chequeGood, chequeType As chequeTypes) As actionResult Implements IKkm.registerGood
            ' The driver takes quantity as a Double, hence the conversion from the cheque's value.
            drv.Quantity = CDbl(good.quantity)
            drv.Price = good.price
            drv.Department = good.kkmSectiona
            ' taxNumber 1 is "no VAT" (tax 0); 2 to 6 are the register's tax rates 1 to 5.
            drv.Tax1 = If(good.taxNumber > 1, good.taxNumber - 1, 0)
            drv.StringForPrinting = good.name
            ' This uses the same test as openCheque. A return cheque registers lines with
            ' ReturnSale, and every other type uses Sale.
            If chequeType = chequeTypes.returnCheque Then drv.ReturnSale() Else drv.Sale()
            Dim r = result("регистрация позиции " & good.name)
            ' Only accepted lines count toward chequeSumm, each rounded to two decimals with
            ' halves going away from zero. For example, price 33.33 times 3 gives 99.99, and price
            ' 0.125 times 1 gives 0.13.
            If r.result = actionResult.results.done Then chequeSumm += Math.Round(good.price * good.quantity, 2, MidpointRounding.AwayFromZero)
            Return r
        End Function

        ''' <summary>
        ''' Summ1 is cash, Summ2 electronic (card and non-cash), Summ3 credit, Summ4 prepayment, bonus
        ''' and certificate. They go to the register with CloseCheck.
        ''' </summary>
        Public Function registerPayment(payment As chequePayment) As actionResult Implements IKkm.registerPayment
            ' Nothing is sent to the register here. Amounts accumulate per bucket, so two cash
            ' payments of 50 and 30 leave cashPaid at 80.
            Select Case payment.method
                Case paymentTypes.cashPayment : cashPaid += payment.summ
                Case paymentTypes.cardPayment, paymentTypes.nonCashPayment : electronicPaid += payment.summ
                Case paymentTypes.creditPayment : creditPaid += payment.summ
                ' Every method other than cash, card, non-cash and credit lands in otherPaid, and
                ' from there in Summ4.
                Case Else : otherPaid += payment.summ
            End Select
            ' This always succeeds, since no driver call is made.
            _lastActionResult = New actionResult With {.result = actionResult.results.done}
            Return _lastActionResult
        End Function

        ''' <summary>
        ''' The lines printCheque registers already carry the cheque discount, so nothing is sent.
        ''' </summary>
        Public Function registerDiscountForCheque(discountSumm As Decimal, Optional text As String = "") As actionResult Implements IKkm.registerDiscountForCheque
            ' discountSumm and text are ignored, and lastActionResult is left unchanged.
            Return New actionResult With {.result = actionResult.results.done}
        End Function

        Public Function closeCheque() As actionResult Implements IKkm.closeCheque
            ' The totals gathered since openCheque go to CloseCheck together. They are not cleared
            ' here, so checkReminder still reflects the closed cheque until the next openCheque.
            drv.Summ1 = cashPaid
            drv.Summ2 = electronicPaid
            drv.Summ3 = creditPaid
            drv.Summ4 = otherPaid
            drv.StringForPrinting = ""
            drv.CloseCheck()
            Return result("закрытие чека")
        End Function

        Public Function cancelCheque() As actionResult Implements IKkm.cancelCheque
            drv.CancelCheck()
            Return result("аннулирование чека")
        End Function

        Public Function cashOut(summ As Decimal, Optional userName As String = "Кассир") As actionResult Implements IKkm.cashOut
            ' The amount goes through Summ1, the same field closeCheque uses for cash. userName is
            ' not sent to the register.
            drv.Summ1 = summ
            drv.CashOutcome()
            Return result("выплата")
        End Function

        Public Function cashInput(summ As Decimal, Optional userName As String = "Кассир") As actionResult Implements IKkm.cashInput
            ' As in cashOut, only the amount reaches the driver; userName is not used.
            drv.Summ1 = summ
            drv.CashIncome()
            Return result("внесение")
        End Function

        ''' <summary>
        ''' Sends the tag as a string (TagType 7).
        ''' </summary>
        Public Function writeOfdAttribute(ffdAttribute As Integer, value As Object) As actionResult Implements IKkm.writeOfdAttribute
            drv.TagNumber = ffdAttribute
            drv.TagType = 7
            ' A Nothing value becomes an empty string. Numbers and dates go through their default
            ' ToString, so their text follows the current culture.
            drv.TagValueStr = If(value, "").ToString
            drv.FNSendTag()
            Return result("реквизит " & ffdAttribute)
        End Function

        Public Function writeOfdAttribute(ffdAttribute As IKkm.FfdAttributes, value As Object) As actionResult Implements IKkm.writeOfdAttribute
            ' The member's numeric value is the tag number, so CashierName goes out as tag 1021.
            Return writeOfdAttribute(CInt(ffdAttribute), value)
        End Function

        ''' <summary>
        ''' Cash register 241 holds the cash in the drawer.
        ''' </summary>
        Public ReadOnly Property cashSumm As Decimal Implements IKkm.cashSumm
            Get
                ' RegisterNumber selects which register GetCashReg reads into
                ' ContentsOfCashRegister. Every read of this property queries the register.
                drv.RegisterNumber = 241
                drv.GetCashReg()
                Return CDec(drv.ContentsOfCashRegister)
            End Get
        End Property

        ''' <summary>
        ''' The line width is 32 characters; center and right are padded with spaces.
        ''' </summary>
        Public Function printNonFiscalString(text As String, Optional position As textPosition = textPosition.left, Optional wide As Boolean = False) As Boolean Implements IKkm.printNonFiscalString
            ' Wide text is laid out for 16 characters per line, ordinary text for 32.
            Dim width As Integer = If(wide, 16, 32)
            Select Case position
                ' Padding to (width + length) \ 2 puts the text mid-line. For example, "ИТОГ" at
                ' width 32 pads to 18, adding 14 spaces on the left. Text already at or beyond
                ' that length is left as it is.
                Case textPosition.center : text = text.PadLeft((width + text.Length) \ 2)
                Case textPosition.right : text = text.PadLeft(width)
            End Select
            drv.StringForPrinting = text
            If wide Then drv.PrintWideString() Else drv.PrintString()
            ' This returns only whether the driver reported code 0. The full result stays in
            ' lastActionResult.
            Return result("печать строки").result = actionResult.results.done
        End Function

        ''' <summary>
        ''' Not supported on this register, the same as printDocs.printBarcode.
        ''' </summary>
        Public Function printBarcode(code As String, type As IKkm.barcodeTypes) As Boolean Implements IKkm.printBarcode
            ' This fails without calling the driver or changing lastActionResult.
            Return False
        End Function

        ''' <summary>
        ''' The address travels with the cheque (tag 1008 in openCheque).
        ''' </summary>
        Public Function sendDigitalCheque(address As String) As actionResult Implements IKkm.sendDigitalCheque
            Return New actionResult With {.result = actionResult.results.done}
        End Function

        Public Function continuePrint() As actionResult Implements IKkm.continuePrint
            drv.ContinuePrint()
            Return result("продолжение печати")
        End Function

        Public ReadOnly Property lastActionResult As actionResult Implements IKkm.lastActionResult
            Get
                Return _lastActionResult
            End Get
        End Property

        Public Function cutPaper() As Boolean Implements IKkm.cutPaper
            drv.CutType = True
            drv.CutCheck()
            Return result("отрезка").result = actionResult.results.done
        End Function

        Public Function getStatus() As IKkm.kkmStatus Implements IKkm.getStatus
            ' Any failure of the status query is reported as notConnected, not only a missing
            ' connection.
            drv.GetECRStatus()
            Return New IKkm.kkmStatus With {.status = If(drv.ResultCode = 0, IKkm.kkmStatus.statuses.ready, IKkm.kkmStatus.statuses.notConnected)}
        End Function

        Public ReadOnly Property isSessionOpen As Boolean Implements IKkm.isSessionOpen
            Get
                ' One status query serves all three comparisons. A session counts as open while
                ' ECRMode is 2, 3 or 8, so a session past 24 hours, or one with a document open,
                ' still counts.
                Dim mode = ecrMode()
                Return mode = modeSessionOpen OrElse mode = modeSessionOver24h OrElse mode = modeDocumentOpen
            End Get
        End Property

        Public ReadOnly Property isSessionMore24hours As Boolean Implements IKkm.isSessionMore24hours
            Get
                Return ecrMode() = modeSessionOver24h
            End Get
        End Property

        Public ReadOnly Property isCheckOpen As Boolean Implements IKkm.isCheckOpen
            Get
                Return ecrMode() = modeDocumentOpen
            End Get
        End Property

        ''' <summary>
        ''' What is left to pay of the cheque being registered.
        ''' </summary>
        Public ReadOnly Property checkReminder As Decimal Implements IKkm.checkReminder
            Get
                ' For example, lines worth 150.00 with 100.00 paid in cash and 30.00 by card leave
                ' 20.00. Paying 200.00 in cash instead leaves -50.00. No driver call is made.
                Return chequeSumm - (cashPaid + electronicPaid + creditPaid + otherPaid)
            End Get
        End Property

        Public ReadOnly Property isOnlineKkm As Boolean Implements IKkm.isOnlineKkm
            Get
                ' This comes from the shared receiptPrinter setting rather than from a query to
                ' the register.
                Return CyvaZa.devices.receiptPrinter.isOnlineKkm
            End Get
        End Property

        Public ReadOnly Property sessionNumber As Integer Implements IKkm.sessionNumber
            Get
                ' SessionNumber, like OpenDocumentNumber in chequeNumber, is read after a fresh
                ' GetECRStatus, so each read costs a status query.
                drv.GetECRStatus()
                Return drv.SessionNumber
            End Get
        End Property

        Public ReadOnly Property chequeNumber As Integer Implements IKkm.chequeNumber
            Get
                drv.GetECRStatus()
                Return drv.OpenDocumentNumber
            End Get
        End Property

        ''' <summary>
        ''' DriverVersion is a dotted string such as "4.15.0.0".
        ''' </summary>
        Public Function driverVersion() As IKkm.version Implements IKkm.driverVersion
            Dim parts() As String = drv.DriverVersion.ToString().Split("."c)
            Dim v As New IKkm.version
            ' TryParse leaves 0 when a part is not a number, so a malformed version gives 0
            ' instead of throwing an exception.
            If parts.Length > 0 Then Integer.TryParse(parts(0), v.n1)
            If parts.Length > 1 Then Integer.TryParse(parts(1), v.n2)
            Return v
        End Function

    End Class

End Namespace
