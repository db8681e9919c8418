Namespace RenviZo.tellavel.devices.kkm

    ''' <summary>
    ''' Общий интерфейс драйвера ККМ. Atol10 реализует его над mainKkmDriver, baseKkm передаёт
    ''' каждый вызов выбранному в настройках драйверу.
    ''' </summary>
    Public Interface IKkm

        ''' <summary>
        ''' Версия драйвера: n1 - старший номер, n2 - младший.
        ''' </summary>
        Class version
            ''' <summary>
            ''' Both numbers start at 0. ShtrihM.driverVersion leaves a part at 0 when it is missing
            ''' or is not a number.
            ''' </summary>
            Public n1 As Integer
            Public n2 As Integer

            ''' <summary>
            ''' Joins the two numbers with a dot, so n1 = 4 and n2 = 15 give "4.15". Any further
            ''' parts of a driver version are not kept.
            ''' </summary>
            Public Overrides Function ToString() As String
                Return n1 & "." & n2
            End Function
        End Class

        ''' <summary>
        ''' This is the result of getStatus. ShtrihM reports ready when its status query returns
        ''' code 0, and notConnected for any other code.
        ''' </summary>
        Class kkmStatus
            Public status As statuses

            Enum statuses
                ready
                notConnected
            End Enum
        End Class

        Enum barcodeTypes
            qrCode
        End Enum

        ''' <summary>
        ''' Значение - номер реквизита ФФД, writeOfdAttribute передаёт его драйверу как есть.
        ''' </summary>
        Enum FfdAttributes
            ''' <summary>
            ''' ShtrihM's overload that takes this enum just converts the member with CInt and calls
            ''' the Integer overload. A member's value must therefore stay equal to its tag number.
            ''' </summary>
            CashierName = 1021
            CashierInn = 1203
            NalogSystem = 1055
        End Enum

        Function showProperties() As actionResult
        Function openSession(userName As String) As actionResult
        Function closeSession() As actionResult
        Function getReport(reportType As reportTypes) As actionResult
        Function openCheque(data As chequeData) As actionResult
        Function closeCheque() As actionResult
        Function cancelCheque() As actionResult
        Function cashOut(summ As Decimal, Optional userName As String = "Кассир") As actionResult
        Function cashInput(summ As Decimal, Optional userName As String = "Кассир") As actionResult
        ''' <summary>
        ''' The Integer overload takes tags that have no member in FfdAttributes. One example is
        ''' 1008, which ShtrihM.openCheque writes with the buyer's address.
        ''' </summary>
        Function writeOfdAttribute(ffdAttribute As Integer, value As Object) As actionResult
        Function writeOfdAttribute(ffdAttribute As FfdAttributes, value As Object) As actionResult
        ReadOnly Property cashSumm As Decimal
        Function registerGood(good As chequeGood, chequeType As chequeTypes) As actionResult
        Function registerPayment(payment As chequePayment) As actionResult
        Function registerDiscountForCheque(discountSumm As Decimal, Optional text As String = "") As actionResult
        Function connect(Optional onlyLoadDriver As Boolean = False) As actionResult
        Function disconnect() As actionResult
        ''' <summary>
        ''' This returns only success or failure as a Boolean, like cutPaper. ShtrihM's versions of
        ''' both also store their full outcome in lastActionResult, where it can be read afterwards.
        ''' </summary>
        Function printNonFiscalString(text As String, Optional position As textPosition = textPosition.left, Optional wide As Boolean = False) As Boolean
        Function printBarcode(code As String, type As barcodeTypes) As Boolean
        Function sendDigitalCheque(address As String) As actionResult
        Function continuePrint() As actionResult
        ReadOnly Property lastActionResult As actionResult
        Function cutPaper() As Boolean
        Function getStatus() As kkmStatus
        ReadOnly Property isSessionOpen As Boolean
        ReadOnly Property isSessionMore24hours As Boolean
        ReadOnly Property isCheckOpen As Boolean
        ''' <summary>
        ''' In ShtrihM this is the registered line total minus the payments collected so far. It
        ''' goes negative when payments exceed the total.
        ''' </summary>
        ReadOnly Property checkReminder As Decimal
        ReadOnly Property isOnlineKkm As Boolean
        ReadOnly Property sessionNumber As Integer
        ReadOnly Property chequeNumber As Integer
        Function driverVersion() As version

    End Interface

End Namespace
