Namespace RenviZo.tellavel.devices.kkm

    ''' <summary>
    ''' ККМ, выбранная в настройках (или переданная в New): создаёт драйвер этого типа и передаёт ему
    ''' каждый вызов IKkm. Создаётся на одно действие в Using; при Dispose порт ККМ освобождается,
    ''' если это включено в настройках (freeKkmPort).
    ''' </summary>
    Public Class baseKkm
        Implements IKkm, IDisposable

        ''' <summary>
        ''' Те же имена, что CyvaZa.devices.receiptPrinter.types; notSet - взять тип из настроек.
        ''' </summary>
        Enum kkmTypes
            notSet = -1
            none
            usual
            receipt
            escPos
            atolKKM
            shtrihMKKM
            mgtKKM
            ikcKKM
            vikiPrintKkm
            impulsKKM
            helpMicro
            atol10Kkm
        End Enum

        Private ReadOnly kkmType As kkmTypes
        ''' <summary>
        ''' Nothing for types that have no driver in the program (ATOL 8, ViKiPrint, Impuls,
        ''' HelpMicro, and the non-register types): connect then reports unknown.
        ''' </summary>
        Private ReadOnly driver As IKkm

        ''' <summary>
        ''' kkmTypes.notSet means "use the configured type". Only atol10Kkm and shtrihMKKM get a
        ''' driver. Every other type, including none and usual, leaves driver as Nothing.
        ''' </summary>
        Sub New(kkmType As kkmTypes)
            If kkmType = kkmTypes.notSet Then
                ' Enum.Parse matches the configured printer type by its name, so both enums must
                ' keep the same member names. A name that is missing here makes Parse throw
                ' ArgumentException, and the constructor fails.
                kkmType = [Enum].Parse(GetType(kkmTypes), CyvaZa.devices.receiptPrinter.type.ToString)
            End If
            Me.kkmType = kkmType
            Select Case kkmType
                Case kkmTypes.atol10Kkm
                    driver = New Atol10
                Case kkmTypes.shtrihMKKM
                    driver = New ShtrihM
            End Select
        End Sub

        Private ReadOnly Property drv As IKkm
            Get
                ' Every pass-through member reads the driver through this property, so calling
                ' them on a type without a driver throws. Only connect, disconnect, getStatus,
                ' Dispose and the Catch in printCheque read the driver field directly, so they do
                ' not throw for that reason.
                If driver Is Nothing Then Throw New NotSupportedException("Для ККМ типа " & kkmType.ToString & " в программе нет драйвера")
                Return driver
            End Get
        End Property

        ''' <summary>
        ''' A Nothing result counts as failure, the same as any result other than done.
        ''' </summary>
        Private Shared Function isDone(r As actionResult) As Boolean
            Return r IsNot Nothing AndAlso r.result = actionResult.results.done
        End Function

#Region "Печать чека"
        ''' <summary>
        ''' Печатает чек целиком: openCheque, registerGood по каждой позиции, скидка на чек,
        ''' registerPayment по каждой ненулевой оплате, closeCheque. Перед этим аннулирует чек, оставшийся
        ''' открытым, закрывает смену старше 24 часов (с согласия пользователя) и открывает смену,
        ''' если она закрыта. Любая ошибка после открытия чека аннулирует его. True - чек закрыт на ККМ.
        ''' </summary>
        Public Function printCheque(data As chequeData) As Boolean
            Try
                ' Non-fiscal cheques skip every session and open-cheque check below and go
                ' straight to line printing.
                If data.fiscalType = chequeFiscalTypes.nonFiscalCheque Then Return printNonFiscalCheque(data)

                ' A cheque left open from an earlier failure must be cancelled first, or
                ' openCheque below would find one already open. If cancelling fails, printing
                ' stops with nothing changed.
                If drv.isCheckOpen Then
                    PublicSub.Nlogger.Debug("В ККМ остался открытый чек, аннулирую его")
                    If Not isDone(drv.cancelCheque()) Then Return False
                End If

                If drv.isSessionMore24hours Then
                    PublicSub.Nlogger.Debug("Смена в ККМ превысила 24 часа")
                    ' Answering No returns False before anything is sent to the register, so the
                    ' shift stays as it is.
                    If MessageBox.Show("Смена превысила 24 часа, необходимо снять Z-отчет." & vbCrLf & vbCrLf & "Снять Z-отчет и продолжить печать чека?", "TELLAVEL.Market - ККМ", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> DialogResult.Yes Then Return False
                    If Not isDone(drv.closeSession()) Then Return False
                End If

                If Not drv.isSessionOpen Then
                    PublicSub.Nlogger.Debug("Смена в ККМ закрыта, открываю смену. Кассир: " & data.userName)
                    If Not isDone(drv.openSession(data.userName)) Then Return False
                    ' closeSession signs the Z report with the cashier who opened the shift.
                    CyvaZa.devices.receiptPrinter.sessionOpenUser = data.userName
                End If

                ' A cheque has one tax system. When the cheque names none, the one its goods share is
                ' used; goods of different systems leave it to the register's default.
                If data.taxSystem = entity.taxSystems_RU.none Then
                    ' An empty goods list gives zero systems, so taxSystem stays none. So do goods
                    ' with two or more systems.
                    Dim systems = data.goodsList.Select(Function(g) g.taxSystem).Distinct().ToList()
                    If systems.Count = 1 Then data.taxSystem = systems(0)
                End If

                ' openCheque receives data with taxSystem possibly filled in by the step above.
                ' That is the only change printCheque makes to data.
                If Not isDone(drv.openCheque(data)) Then Return False

                ' chequeSumm adds the line sums of the lines actually registered, each rounded to
                ' kopecks. The credit check below compares payments against it, not against the
                ' original goods.
                Dim chequeSumm As Decimal = 0
                For Each good In kkmLines(data)
                    ' From here on, a failed step cancels the open cheque through cancelAfterError
                    ' and returns False.
                    If Not isDone(drv.registerGood(good, data.chequeType)) Then Return cancelAfterError("регистрация позиции " & good.name)
                    ' Each line is rounded on its own, half away from zero. For example, price
                    ' 33.33 × quantity 1.5 = 49.995 adds 50.00.
                    chequeSumm += Math.Round(good.price * good.quantity, 2, MidpointRounding.AwayFromZero)
                Next

                ' The lines already carry the cheque discount (see kkmLines); the driver is only told
                ' of it.
                If data.discountSumOnCheque > 0 AndAlso Not isDone(drv.registerDiscountForCheque(data.discountSumOnCheque, "Скидка на чек")) Then Return cancelAfterError("скидка на чек")

                ' paid counts only payments that were sent to the register. Zero or negative sums
                ' are skipped and never reach the driver.
                Dim paid As Decimal = 0
                For Each payment In data.payments
                    If payment.summ <= 0 Then Continue For
                    If Not isDone(drv.registerPayment(payment)) Then Return cancelAfterError("оплата " & payment.method.ToString)
                    paid += payment.summ
                Next
                ' As on MGT and IKC registers, a sum left unpaid is booked as credit.
                If paid < chequeSumm Then
                    ' For example, chequeSumm 205.01 and paid 200.00 give a credit payment of
                    ' 5.01. When paid equals or exceeds chequeSumm, no credit line is added and
                    ' the payments stay as given.
                    Dim credit As New chequePayment With {.method = paymentTypes.creditPayment, .summ = chequeSumm - paid}
                    PublicSub.Nlogger.Debug("Неоплаченный остаток чека вносится кредитом: " & credit.summ)
                    If Not isDone(drv.registerPayment(credit)) Then Return cancelAfterError("оплата кредитом")
                End If

                ' A failed closeCheque still leaves the cheque open on the register, so it is
                ' cancelled like any earlier step.
                If Not isDone(drv.closeCheque()) Then Return cancelAfterError("закрытие чека")
                PublicSub.Nlogger.Debug("Чек напечатан. Сумма: " & chequeSumm & ", оплачено: " & paid)
                Return True
            Catch ex As Exception
                PublicSub.Nlogger.Error(ex, "Ошибка печати чека на ККМ")
                Try
                    ' This uses the driver field, not drv, so a missing driver does not throw
                    ' again here. The nested Try keeps a failed cancel from escaping the Catch.
                    If driver IsNot Nothing AndAlso driver.isCheckOpen Then driver.cancelCheque()
                Catch ex2 As Exception
                    PublicSub.Nlogger.Error(ex2, "Не удалось аннулировать чек после ошибки")
                End Try
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The result of cancelCheque is not checked; the method always returns False so callers
        ''' can Return its value directly. It throws when there is no driver, and printCheque's
        ''' Catch handles that.
        ''' </summary>
        Private Function cancelAfterError(step_ As String) As Boolean
            PublicSub.Nlogger.Error("Ошибка ККМ на шаге: " & step_ & ". Чек аннулируется")
            drv.cancelCheque()
            Return False
        End Function

        ''' <summary>
        ''' Позиции в том виде, в каком их регистрирует онлайн-ККМ: цена за единицу уже со скидкой на
        ''' позицию (в процентах) и с долей скидки на чек, округлённая до копеек, как в
        ''' kkmPrinters.getCorrectionWithOnlineKkm. Имя дополняется модификацией. Позиции чека не
        ''' меняются, так что повторная печать того же чека считает так же.
        ''' </summary>
        Public Shared Function kkmLines(data As chequeData) As List(Of chequeGood)
            ' shouldRecieveSumm is the cheque total before the cheque discount. It adds each line
            ' sum rounded to kopecks, minus that line's percent discount, also rounded. For
            ' example, 100 × 2 at 10% gives 200 − 20 = 180, and 50 × 1 at 0% gives 50, for a total
            ' of 230.
            Dim shouldRecieveSumm As Decimal = 0
            For Each good In data.goodsList
                Dim goodDiscount = Math.Round(good.price * good.quantity * good.discount / 100, 2, MidpointRounding.AwayFromZero)
                shouldRecieveSumm += Math.Round(good.quantity * good.price, 2, MidpointRounding.AwayFromZero) - goodDiscount
            Next

            Dim lines As New List(Of chequeGood)
            For Each good In data.goodsList
                ' A copy is edited so that data.goodsList keeps its original prices and discounts.
                ' A repeat call therefore starts from the same values.
                Dim line As chequeGood = good.copy()
                ' The percent discount is applied to the unit price: 100 at 10% gives 90.00.
                Dim unitPrice = Math.Round(good.price * (100 - good.discount) / 100, 2, MidpointRounding.AwayFromZero)
                ' The zero check keeps the division below from failing when all lines sum to 0.
                ' With no cheque discount, prices carry only the line discount.
                If shouldRecieveSumm <> 0 AndAlso data.discountSumOnCheque <> 0 Then
                    ' Each unit loses its price's share of the cheque discount. With a cheque
                    ' discount of 25 and a total of 230, the 90 unit loses round(90/230 × 25) =
                    ' 9.78 and becomes 80.22. A 50 unit loses 5.43 and becomes 44.57.
                    unitPrice -= Math.Round(unitPrice / shouldRecieveSumm * data.discountSumOnCheque, 2, MidpointRounding.AwayFromZero)
                End If
                line.price = unitPrice
                ' The discount is now inside the price, so it is zeroed to stop a driver from
                ' applying it a second time.
                line.discount = 0
                ' For example, name "Кофе" with modName "L" becomes "Кофе [L]". Without a
                ' modification the name is kept as it is.
                If Not String.IsNullOrEmpty(good.modName) Then line.name = good.name & " [" & good.modName & "]"
                lines.Add(line)
            Next
            Return lines
        End Function

        ''' <summary>
        ''' Нефискальный чек печатается строками на самой ККМ.
        ''' </summary>
        Private Function printNonFiscalCheque(data As chequeData) As Boolean
            ' Steps are joined with And, not AndAlso, so every line is still printed after a
            ' failed one. The result is False if any single call failed.
            Dim ok As Boolean = True
            Dim line As String = "--------------------------------"
            ok = ok And drv.printNonFiscalString("ТОВАРНЫЙ ЧЕК №" & data.saleNumber, textPosition.center, True)
            ok = ok And drv.printNonFiscalString("Дата/время: " & data.chequeDate.ToString("dd.MM.yyyy HH:mm"))
            ok = ok And drv.printNonFiscalString(line)
            Dim n As Integer = 0
            Dim total As Decimal = 0
            ' Lines come from kkmLines, so the printed prices already include both line and cheque
            ' discounts, matching the fiscal path.
            For Each good In kkmLines(data)
                n += 1
                Dim summ = Math.Round(good.price * good.quantity, 2, MidpointRounding.AwayFromZero)
                ok = ok And drv.printNonFiscalString(n & "." & good.name)
                ok = ok And drv.printNonFiscalString(good.quantity.ToString("0.###") & " x " & good.price.ToString("# ##0.00") & " = " & summ.ToString("# ##0.00"), textPosition.right)
                total += summ
            Next
            ok = ok And drv.printNonFiscalString(line)
            ' The cheque discount is printed for information only; total below already has it,
            ' because the line prices carry it.
            If data.discountSumOnCheque > 0 Then ok = ok And drv.printNonFiscalString("СКИДКА: " & data.discountSumOnCheque.ToString("# ##0.00"), textPosition.right)
            ' total is the sum of the rounded printed line sums, not data's payments.
            ok = ok And drv.printNonFiscalString("ИТОГО: " & total.ToString("# ##0.00"), textPosition.right, True)
            For Each payment In data.payments
                ' Only positive payments are printed, as in the fiscal path.
                If payment.summ > 0 Then ok = ok And drv.printNonFiscalString(paymentName(payment.method) & ": " & payment.summ.ToString("# ##0.00"), textPosition.right)
            Next
            ok = ok And drv.printNonFiscalString(" ")
            ok = ok And drv.printNonFiscalString("Кассир: ____________  (" & data.userName & ")")
            ' The paper is cut even when earlier lines failed, and its result joins ok.
            ok = ok And drv.cutPaper()
            Return ok
        End Function

        ''' <summary>
        ''' Case Else covers creditPayment and any value not listed, so every method gets a label.
        ''' </summary>
        Private Shared Function paymentName(method As paymentTypes) As String
            Select Case method
                Case paymentTypes.cashPayment : Return "НАЛИЧНЫМИ"
                Case paymentTypes.cardPayment : Return "КАРТОЙ"
                Case paymentTypes.nonCashPayment : Return "БЕЗНАЛИЧНЫМИ"
                Case paymentTypes.bonusPayment : Return "БОНУСАМИ"
                Case paymentTypes.certificatePayment : Return "СЕРТИФИКАТОМ"
                Case paymentTypes.prePayment : Return "ПРЕДОПЛАТОЙ"
                Case Else : Return "В КРЕДИТ"
            End Select
        End Function
#End Region

#Region "IKkm: передаётся драйверу"
        ''' <summary>
        ''' Unknown when the type has no driver, so callers take their "not connected" branch.
        ''' </summary>
        Public Function connect(Optional onlyLoadDriver As Boolean = False) As actionResult Implements IKkm.connect
            ' A type without a driver is only logged here, not thrown, so a connection check does
            ' not stop the program.
            If driver Is Nothing Then
                PublicSub.Nlogger.Debug("Для ККМ типа " & kkmType.ToString & " в программе нет драйвера")
                Return New actionResult With {.result = actionResult.results.unknown}
            End If
            Return driver.connect(onlyLoadDriver)
        End Function

        Public Function disconnect() As actionResult Implements IKkm.disconnect
            ' With no driver there is nothing to release, so this reports done.
            If driver Is Nothing Then Return New actionResult With {.result = actionResult.results.done}
            Return driver.disconnect()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Try
                ' The port is released only when freeKkmPort is set; otherwise the driver keeps it
                ' for the next baseKkm. Errors are logged rather than thrown, so the end of a
                ' Using block never raises.
                If driver IsNot Nothing AndAlso CyvaZa.devices.receiptPrinter.freeKkmPort Then driver.disconnect()
            Catch ex As Exception
                PublicSub.Nlogger.Error(ex, "Ошибка отключения от ККМ")
            End Try
        End Sub

        ''' <summary>
        ''' Like the members after it, this hands the call straight to drv and throws
        ''' NotSupportedException for a type without a driver.
        ''' </summary>
        Public Function showProperties() As actionResult Implements IKkm.showProperties
            Return drv.showProperties()
        End Function

        Public Function openSession(userName As String) As actionResult Implements IKkm.openSession
            Return drv.openSession(userName)
        End Function

        Public Function closeSession() As actionResult Implements IKkm.closeSession
            Return drv.closeSession()
        End Function

        Public Function getReport(reportType As reportTypes) As actionResult Implements IKkm.getReport
            Return drv.getReport(reportType)
        End Function

        Public Function openCheque(data As chequeData) As actionResult Implements IKkm.openCheque
            Return drv.openCheque(data)
        End Function

        Public Function closeCheque() As actionResult Implements IKkm.closeCheque
            Return drv.closeCheque()
        End Function

        Public Function cancelCheque() As actionResult Implements IKkm.cancelCheque
            Return drv.cancelCheque()
        End Function

        Public Function cashOut(summ As Decimal, Optional userName As String = "Кассир") As actionResult Implements IKkm.cashOut
            Return drv.cashOut(summ, userName)
        End Function

        Public Function cashInput(summ As Decimal, Optional userName As String = "Кассир") As actionResult Implements IKkm.cashInput
            Return drv.cashInput(summ, userName)
        End Function

        Public Function writeOfdAttribute(ffdAttribute As Integer, value As Object) As actionResult Implements IKkm.writeOfdAttribute
            Return drv.writeOfdAttribute(ffdAttribute, value)
        End Function

        Public Function writeOfdAttribute(ffdAttribute As IKkm.FfdAttributes, value As Object) As actionResult Implements IKkm.writeOfdAttribute
            Return drv.writeOfdAttribute(ffdAttribute, value)
        End Function

        ''' <summary>
        ''' Reading this property also goes through drv, so it throws for a type without a driver
        ''' instead of returning 0.
        ''' </summary>
        Public ReadOnly Property cashSumm As Decimal Implements IKkm.cashSumm
            Get
                Return drv.cashSumm
            End Get
        End Property

        Public Function registerGood(good As chequeGood, chequeType As chequeTypes) As actionResult Implements IKkm.registerGood
            Return drv.registerGood(good, chequeType)
        End Function

        Public Function registerPayment(payment As chequePayment) As actionResult Implements IKkm.registerPayment
            Return drv.registerPayment(payment)
        End Function

        Public Function registerDiscountForCheque(discountSumm As Decimal, Optional text As String = "") As actionResult Implements IKkm.registerDiscountForCheque
            Return drv.registerDiscountForCheque(discountSumm, text)
        End Function

        Public Function printNonFiscalString(text As String, Optional position As textPosition = textPosition.left, Optional wide As Boolean = False) As Boolean Implements IKkm.printNonFiscalString
            Return drv.printNonFiscalString(text, position, wide)
        End Function

        Public Function printBarcode(code As String, type As IKkm.barcodeTypes) As Boolean Implements IKkm.printBarcode
            Return drv.printBarcode(code, type)
        End Function

        Public Function sendDigitalCheque(address As String) As actionResult Implements IKkm.sendDigitalCheque
            Return drv.sendDigitalCheque(address)
        End Function

        Public Function continuePrint() As actionResult Implements IKkm.continuePrint
            Return drv.continuePrint()
        End Function

        Public ReadOnly Property lastActionResult As actionResult Implements IKkm.lastActionResult
            Get
                Return drv.lastActionResult
            End Get
        End Property

        Public Function cutPaper() As Boolean Implements IKkm.cutPaper
            Return drv.cutPaper()
        End Function

        Public Function getStatus() As IKkm.kkmStatus Implements IKkm.getStatus
            ' A type without a driver reports notConnected instead of throwing, which matches
            ' connect's unknown result.
            If driver Is Nothing Then Return New IKkm.kkmStatus With {.status = IKkm.kkmStatus.statuses.notConnected}
            Return driver.getStatus()
        End Function

        ''' <summary>
        ''' printCheque reads this after the 24-hour check, so a shift closed there is opened again
        ''' before the cheque.
        ''' </summary>
        Public ReadOnly Property isSessionOpen As Boolean Implements IKkm.isSessionOpen
            Get
                Return drv.isSessionOpen
            End Get
        End Property

        Public ReadOnly Property isSessionMore24hours As Boolean Implements IKkm.isSessionMore24hours
            Get
                Return drv.isSessionMore24hours
            End Get
        End Property

        Public ReadOnly Property isCheckOpen As Boolean Implements IKkm.isCheckOpen
            Get
                Return drv.isCheckOpen
            End Get
        End Property

        Public ReadOnly Property checkReminder As Decimal Implements IKkm.checkReminder
            Get
                Return drv.checkReminder
            End Get
        End Property

        Public ReadOnly Property isOnlineKkm As Boolean Implements IKkm.isOnlineKkm
            Get
                Return drv.isOnlineKkm
            End Get
        End Property

        Public ReadOnly Property sessionNumber As Integer Implements IKkm.sessionNumber
            Get
                Return drv.sessionNumber
            End Get
        End Property

        Public ReadOnly Property chequeNumber As Integer Implements IKkm.chequeNumber
            Get
                Return drv.chequeNumber
            End Get
        End Property

        Public Function driverVersion() As IKkm.version Implements IKkm.driverVersion
            Return drv.driverVersion()
        End Function
#End Region

    End Class

End Namespace
