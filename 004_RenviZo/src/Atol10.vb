' Drives an ATOL cash register through one shared COM driver object held in
' tellavel.devices.kkm.mainKkmDriver, turning the till's IKkm calls into the driver's
' set-then-call protocol. Nearly every method first loads values with setParam and then runs one
' driver command, which consumes them. Results come back as the command's return code, as
' errorCode, or through getParam* after queryData. Receipt work runs openCheque, then registerGood
' and registerPayment, then closeCheque or cancelCheque, each acting on the receipt that
' openReceipt opened in the driver. Connection settings pass from showProperties to connect
' through receiptPrinter.Atol10Connection, and disconnect releases the COM object so the next
' connect builds a new one.
Imports System.Runtime.InteropServices

Namespace RenviZo
''' <summary>
''' Implements IKkm over the shared COM object tellavel.devices.kkm.mainKkmDriver. Apart from connect and
''' disconnect, methods use it without a Nothing check, so connect has to run first.
''' </summary>
Public Class Atol10
    Implements tellavel.devices.kkm.IKkm

    ''' <summary>
    ''' Показать окно настроек драйвера
    ''' </summary>
    Public Function showProperties() As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.showProperties
        ' Opens the driver's own settings dialog. A return of 0 counts as success, and only then
        ' is the driver's current settings string saved into receiptPrinter.Atol10Connection,
        ' which connect later passes back to setSettings. Any other return leaves the saved string
        ' as it was.
        Dim r = tellavel.devices.kkm.mainKkmDriver.showProperties(Nothing, Nothing)
        If r = 0 Then
            CyvaZa.devices.receiptPrinter.Atol10Connection = tellavel.devices.kkm.mainKkmDriver.getSettings.ToString
        End If
        ' Done is returned for every dialog outcome; only whether the settings were saved differs.
        Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.done}
    End Function

    ''' <summary>
    ''' Opens a shift in userName's name. The cashier name is written as an attribute before
    ''' operatorLogin, which consumes it, and then openShift runs. A return code of 0 gives done and
    ''' any other code gives unknown; the code is logged either way.
    ''' </summary>
    Function openSession(userName As String) As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.openSession
        writeOfdAttribute(tellavel.devices.kkm.IKkm.FfdAttributes.CashierName, userName)
        tellavel.devices.kkm.mainKkmDriver.operatorLogin()
        Dim err = tellavel.devices.kkm.mainKkmDriver.openShift
        Dim res = err = 0
        nlogger.Debug("open session. Err code: " & err)
        If res Then
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.done}
        Else
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.unknown}
        End If
    End Function

    ''' <summary>
    ''' Closes the shift by printing the close-shift report. The cashier is taken from
    ''' receiptPrinter.sessionOpenUser rather than from a parameter, and is written and logged in
    ''' before the report, as in openSession. The result is done only when report returns 0.
    ''' </summary>
    Public Function closeSession() As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.closeSession
        Dim cashierName = CyvaZa.devices.receiptPrinter.sessionOpenUser
        writeOfdAttribute(tellavel.devices.kkm.IKkm.FfdAttributes.CashierName, cashierName)
        tellavel.devices.kkm.mainKkmDriver.operatorLogin()

        ' The report call on the next line consumes this report type; a different type here would
        ' print that report instead of closing the shift.
        tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_REPORT_TYPE, tellavel.devices.kkm.mainKkmDriver.LIBFPTR_RT_CLOSE_SHIFT)
        Dim err = tellavel.devices.kkm.mainKkmDriver.report
        Dim res = err = 0
        nlogger.Debug("ATOL10. close session . Err code: " & err)
        If res Then
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.done}
        Else
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.unknown}
        End If

    End Function

    ''' <summary>
    ''' Supports only printXreport, which selects the X report type before report runs; a 0 code
    ''' gives done.
    ''' </summary>
    Function getReport(reportType As tellavel.devices.kkm.reportTypes) As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.getReport
        Select Case reportType
            Case tellavel.devices.kkm.reportTypes.printXreport
                tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_REPORT_TYPE, tellavel.devices.kkm.mainKkmDriver.LIBFPTR_RT_X)
            Case Else
                ' Any other report type throws here, before any setParam or report call, so the
                ' driver receives nothing.
                Throw New ArgumentOutOfRangeException("reportType", reportType, Nothing)
        End Select
        Dim err = tellavel.devices.kkm.mainKkmDriver.report
        Dim res = err = 0
        nlogger.Debug("ATOL10. get report . Err code: " & err)
        If res Then
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.done}
        Else
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.unknown}
        End If
    End Function

    ''' <summary>
    ''' Prepares and opens a receipt. The cashier name and INN, tax system, buyer details, send
    ''' address and receipt type are all set before openReceipt, which consumes them. The result
    ''' comes from errorCode read after openReceipt, not from openReceipt's return value.
    ''' </summary>
    Public Function openCheque(data As tellavel.devices.kkm.chequeData) As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.openCheque
        writeOfdAttribute(tellavel.devices.kkm.IKkm.FfdAttributes.CashierName, data.userName)
        writeOfdAttribute(tellavel.devices.kkm.IKkm.FfdAttributes.CashierInn, data.userInn)
        tellavel.devices.kkm.mainKkmDriver.operatorLogin()

        ' Each tax system gets its own bit value from 1 through 32; for example, usnIncome gives
        ' 4, which is then written as the NalogSystem attribute.
        Dim taxSystem As Integer = 0
        Select Case data.taxSystem
            Case entity.taxSystems_RU.noTaxSystem
                taxSystem = 0
            Case entity.taxSystems_RU.osno
                taxSystem = 1
            Case entity.taxSystems_RU.usnDefault
                taxSystem = 2
            Case entity.taxSystems_RU.usnIncome
                taxSystem = 4
            Case entity.taxSystems_RU.usnIncomeMinusExpense
                taxSystem = 8
            Case entity.taxSystems_RU.Psn
                taxSystem = 16
            Case entity.taxSystems_RU.Watent
                taxSystem = 32
        End Select


        ' noTaxSystem, and any value not listed above, leave taxSystem at 0, so no tax system
        ' attribute is sent.
        If taxSystem > 0 Then
            writeOfdAttribute(tellavel.devices.kkm.IKkm.FfdAttributes.NalogSystem, taxSystem)
        End If

        ' A clientId of -1 means there is no buyer. Otherwise the client is loaded, and attributes
        ' 1228 (INN) and 1227 (client name) are written only when its INN is non-empty; a client
        ' without an INN adds nothing.
        If data.clientId <> -1 Then
            Dim client = tellavel.db.clientsAndGroups.client.getClientById(data.clientId)

            If client.companyInfo.inn.Length > 0 Then
                nlogger.Debug("АТОЛ 10: ИНН покупателя заполнен, передаю атрибуты 1227, 1228")
                writeOfdAttribute(1228, client.companyInfo.inn)
                writeOfdAttribute(1227, client.name)
            End If

        End If

        nlogger.Debug("check send to: " & data.sendAddress)
        ' The send address is set as attribute 1008 on every receipt, whatever it contains.
        tellavel.devices.kkm.mainKkmDriver.setParam(1008, data.sendAddress)


        ' The receipt type starts as a sale, so any cheque type other than returnCheque opens a
        ' sale receipt.
        Dim chequeType = tellavel.devices.kkm.mainKkmDriver.LIBFPTR_RT_SELL
        Select Case data.chequeType
            Case tellavel.devices.kkm.chequeTypes.saleCheque
                chequeType = tellavel.devices.kkm.mainKkmDriver.LIBFPTR_RT_SELL
            Case tellavel.devices.kkm.chequeTypes.returnCheque
                chequeType = tellavel.devices.kkm.mainKkmDriver.LIBFPTR_RT_SELL_RETURN
        End Select
        tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_RECEIPT_TYPE, chequeType)

        tellavel.devices.kkm.mainKkmDriver.openReceipt()
        ' openReceipt's own return value is not used; the driver's errorCode after the call
        ' decides between done and unknown.
        Dim err = tellavel.devices.kkm.mainKkmDriver.errorCode
        nlogger.Debug("ATOL10. open check . Err code: " & err)
        Dim res = err = 0
        If res Then
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.done}
        Else
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.unknown}
        End If
    End Function

    ''' <summary>
    ''' Finishes the open receipt. closeReceipt is followed by checkDocumentClosed, and then the
    ''' DOCUMENT_CLOSED flag is read. The result is done only when that flag is True; closeReceipt's
    ''' error code is not consulted.
    ''' </summary>
    Function closeCheque() As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.closeCheque
        tellavel.devices.kkm.mainKkmDriver.closeReceipt()
        tellavel.devices.kkm.mainKkmDriver.checkDocumentClosed
        Dim result As Boolean = tellavel.devices.kkm.mainKkmDriver.getParamBool(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_DOCUMENT_CLOSED)
        nlogger.Debug("ATOL10. close check. result: " & result)
        If result Then
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.done}
        Else
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.unknown}
        End If
    End Function

    ''' <summary>
    ''' Cancels the open receipt; the result is done when errorCode is 0 after cancelReceipt.
    ''' </summary>
    Public Function cancelCheque() As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.cancelCheque
        tellavel.devices.kkm.mainKkmDriver.cancelReceipt()
        Dim err = tellavel.devices.kkm.mainKkmDriver.errorCode
        Dim res = err = 0
        nlogger.Debug("ATOL10. cancel check . Err code: " & err)
        If res Then
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.done}
        Else
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.unknown}
        End If
    End Function

    Public Function cashOut(summ As Decimal, Optional userName As String = "Кассир") As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.cashOut
        ' The Decimal sum is passed to the driver as Double. The method returns done only when the
        ' driver reports no error.
        tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_SUM, CDbl(summ))
        tellavel.devices.kkm.mainKkmDriver.cashOutcome()
        Dim res = tellavel.devices.kkm.mainKkmDriver.errorCode = 0
        Return New tellavel.devices.kkm.actionResult With {.result = If(res, tellavel.devices.kkm.actionResult.results.done, tellavel.devices.kkm.actionResult.results.unknown)}
    End Function

    Public Function cashInput(summ As Decimal, Optional userName As String = "Кассир") As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.cashInput
        ' As in cashOut, the sum is passed as Double and done is returned only when the driver
        ' reports no error.
        tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_SUM, CDbl(summ))
        tellavel.devices.kkm.mainKkmDriver.cashIncome()
        Dim res = tellavel.devices.kkm.mainKkmDriver.errorCode = 0
        Return New tellavel.devices.kkm.actionResult With {.result = If(res, tellavel.devices.kkm.actionResult.results.done, tellavel.devices.kkm.actionResult.results.unknown)}
    End Function

    ''' <summary>
    ''' Записать дополнительный атрибут в ОФД
    ''' </summary>
    Function writeOfdAttribute(ffdAttribute As Integer, value As Object) As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.writeOfdAttribute
        ' Writes any attribute by number as a driver parameter. The value passes as an Object, so
        ' it keeps whatever type the caller gave. errorCode is read right after the write to judge
        ' it. Callers in this class do not inspect the returned result, so a failed write shows up
        ' only in the debug log.
        tellavel.devices.kkm.mainKkmDriver.setParam(ffdAttribute, value)
        Dim err = tellavel.devices.kkm.mainKkmDriver.errorCode
        nlogger.Debug("Результат записи атрибута: " & err)
        If err = 0 Then
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.done}
        Else
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.unknown}
        End If
    End Function

    Function writeOfdAttribute(ffdAttribute As tellavel.devices.kkm.IKkm.FfdAttributes, value As Object) As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.writeOfdAttribute
        ' Casts the enum to its integer number and delegates, so both overloads behave the same
        ' way.
        Return writeOfdAttribute(CInt(ffdAttribute), value)
    End Function

    Public ReadOnly Property cashSumm As Decimal Implements tellavel.devices.kkm.IKkm.cashSumm
        Get
            ' Setting the cash-sum data type and calling queryData fills the driver's output. The
            ' sum is then read as a Double and converted to Decimal on return.
            tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_DATA_TYPE, tellavel.devices.kkm.mainKkmDriver.LIBFPTR_DT_CASH_SUM)
            tellavel.devices.kkm.mainKkmDriver.queryData()
            Return tellavel.devices.kkm.mainKkmDriver.getParamDouble(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_SUM)
        End Get
    End Property

    ''' <summary>
    ''' Registers one receipt line: name, price, quantity, department, tax rate, and attributes 1212
    ''' and 1214 from the good. For marked goods with a recognised code length it also adds
    ''' attribute 1162, built from the marking code in good.comment. registration consumes all of
    ''' these, and a 0 code gives done.
    ''' </summary>
    Public Function registerGood(good As tellavel.devices.kkm.chequeGood, chequeType As tellavel.devices.kkm.chequeTypes) As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.registerGood
        Dim gtin As String
        Dim serial As String
        Dim codeHex As String
        tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_TAX_TYPE, tellavel.devices.kkm.mainKkmDriver.LIBFPTR_TAX_NO)

        tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_COMMODITY_NAME, good.name)
        ' Price and quantity go to the driver as Double, like the sums elsewhere in this class.
        tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_PRICE, CDbl(good.price))
        tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_QUANTITY, CDbl(good.quantity))
        tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_DEPARTMENT, good.kkmSectiona)
        ' good.taxNumber values 1 to 6 pick the constants from LIBFPTR_TAX_NO through
        ' LIBFPTR_TAX_VAT120 in the order listed; for example, 4 gives LIBFPTR_TAX_VAT20. Any
        ' other number keeps LIBFPTR_TAX_NO. The value replaces the tax type set at the start of
        ' the method.
        Dim taxNumber = tellavel.devices.kkm.mainKkmDriver.LIBFPTR_TAX_NO
        Select Case good.taxNumber
            Case 1
                taxNumber = tellavel.devices.kkm.mainKkmDriver.LIBFPTR_TAX_NO
            Case 2
                taxNumber = tellavel.devices.kkm.mainKkmDriver.LIBFPTR_TAX_VAT0
            Case 3
                taxNumber = tellavel.devices.kkm.mainKkmDriver.LIBFPTR_TAX_VAT10
            Case 4
                taxNumber = tellavel.devices.kkm.mainKkmDriver.LIBFPTR_TAX_VAT20
            Case 5
                taxNumber = tellavel.devices.kkm.mainKkmDriver.LIBFPTR_TAX_VAT110
            Case 6
                taxNumber = tellavel.devices.kkm.mainKkmDriver.LIBFPTR_TAX_VAT120
        End Select
        tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_TAX_TYPE, taxNumber)
        tellavel.devices.kkm.mainKkmDriver.setParam(1212, good.ffdGoodType)
        tellavel.devices.kkm.mainKkmDriver.setParam(1214, good.ffdPaymentMode)

        ' Splits the marking code into a GTIN and a serial, based on product type and code length.
        ' Types not listed here, and lengths that match no case, leave codeHex as Nothing, so the
        ' line is registered without attribute 1162.
        Select Case good.markedType
            Case tellavel.db.goodsAndCategories.MarkedProductionTypes.Tobacco
                nlogger.Debug("Товар подлежит маркировке, табак, кода товара: " & good.comment)
                Select Case good.comment.Length
                    ' For tobacco, characters 0–13 are the GTIN and the next 11 are the serial.
                    ' The two added spaces give 13 characters, the same serial length the other
                    ' branches take.
                    Case 29, 25
                        gtin = good.comment.Substring(0, 14)
                        serial = good.comment.Substring(14, 11) & "  "
                        codeHex = "444d"
                    Case Else
                        nlogger.Debug("Длина кода товара не равна 29\25")
                End Select
            Case tellavel.db.goodsAndCategories.MarkedProductionTypes.Tires
                nlogger.Debug("Товар подлежит маркировке, обувь, кода товара: " & good.comment)
                Select Case good.comment.Length
                    ' Characters 0–1 are skipped, 2–15 are the GTIN, and 18–30 are the
                    ' 13-character serial. The 31-character form ends exactly at index 30.
                    Case 127, 31 'полный и сокращенный вариант
                        gtin = good.comment.Substring(2, 14)
                        serial = good.comment.Substring(18, 13)
                        codeHex = "444d"
                    Case Else
                        nlogger.Debug("Длина кода товара не равна 127 или 31")
                End Select
            Case tellavel.db.goodsAndCategories.MarkedProductionTypes.Fur, tellavel.db.goodsAndCategories.MarkedProductionTypes.MedicinesAndBio, tellavel.db.goodsAndCategories.MarkedProductionTypes.Photo, tellavel.db.goodsAndCategories.MarkedProductionTypes.InflatorOfLiquid
                nlogger.Debug("Товар подлежит маркировке, тип: " & good.markedType & ", кода товара: " & good.comment)
                Select Case good.comment.Length
                    ' Uses the same offsets as the Tires branch: GTIN at 2–15 and serial at 18–30,
                    ' for both 83- and 31-character codes.
                    Case 83, 31 'полный и сокращенный вариант
                        gtin = good.comment.Substring(2, 14)
                        serial = good.comment.Substring(18, 13)
                        codeHex = "444d"
                    Case Else
                        nlogger.Debug("Длина кода товара не равна 83 или 31")
                End Select

        End Select

        ' Builds the attribute as spaced hex bytes: the codeHex prefix, then the GTIN as a number
        ' in hex padded to 12 digits, then two hex digits per serial character. A 14-digit GTIN is
        ' below 16^12, so 12 digits are enough. With a 13-character serial the string has 4 + 12 +
        ' 26 = 42 hex digits, which is 21 bytes.
        If codeHex IsNot Nothing AndAlso codeHex.Length > 0 Then
            Dim markingCodeHex As String
            markingCodeHex = Hex(gtin).PadLeft(12, "0")
            For Each s As Char In serial
                ' Asc gives the character's code; for example, "A" becomes 41 and a space becomes
                ' 20.
                markingCodeHex &= Hex(Asc(s)).PadLeft(2, "0")
            Next
            markingCodeHex = codeHex & markingCodeHex
            ' The regex appends a space after every pair of characters and Trim removes the
            ' trailing one, so "0A1B" becomes "0A 1B", the form passed to setParamStrHex.
            markingCodeHex = System.Text.RegularExpressions.Regex.Replace(markingCodeHex, ".{2}", "$0 ").Trim
            ' The return value of setParamStrHex is only logged. The method's result depends on
            ' registration's code alone.
            Dim attributeResult = tellavel.devices.kkm.mainKkmDriver.setParamStrHex(1162, markingCodeHex)
            nlogger.Debug("Значение реквизита 1162: " & markingCodeHex & "result code: " & attributeResult)
        End If

        Dim err = tellavel.devices.kkm.mainKkmDriver.registration()
        nlogger.Debug("Регистрация позиции. Код: " & err)
        Dim res = (err = 0)
        If res Then
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.done}
        Else
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.unknown}
        End If
    End Function

    ''' <summary>
    ''' Sets the payment type from payment.method, then the sum as a Double, and calls payment; a 0
    ''' code gives done. cardPayment maps to the electronic type and nonCashPayment to LIBFPTR_PT_6.
    ''' bonusPayment and certificatePayment set no payment type, so for them only the sum is passed
    ''' before payment runs.
    ''' </summary>
    Public Function registerPayment(payment As tellavel.devices.kkm.chequePayment) As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.registerPayment
        Select Case payment.method
            Case tellavel.devices.kkm.paymentTypes.bonusPayment
            Case tellavel.devices.kkm.paymentTypes.cardPayment
                tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_PAYMENT_TYPE, tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PT_ELECTRONICALLY)
            Case tellavel.devices.kkm.paymentTypes.cashPayment
                tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_PAYMENT_TYPE, tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PT_CASH)
            Case tellavel.devices.kkm.paymentTypes.certificatePayment
            Case tellavel.devices.kkm.paymentTypes.creditPayment
                tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_PAYMENT_TYPE, tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PT_CREDIT)
            Case tellavel.devices.kkm.paymentTypes.nonCashPayment
                tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_PAYMENT_TYPE, tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PT_6)
            Case tellavel.devices.kkm.paymentTypes.prePayment
                tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_PAYMENT_TYPE, tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PT_PREPAID)
        End Select
        tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_PAYMENT_SUM, CDbl(payment.summ))
        Dim err = tellavel.devices.kkm.mainKkmDriver.payment()
        Dim res = err = 0
        nlogger.Debug("ATOL10. register payment. Err code: " & err)
        If res Then
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.done}
        Else
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.unknown}
        End If
    End Function

    ''' <summary>
    ''' Returns done without any driver call; the discount sum and text never reach the device.
    ''' </summary>
    Public Function registerDiscountForCheque(discountSumm As Decimal, Optional text As String = "") As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.registerDiscountForCheque
        Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.done}
    End Function

    ''' <summary>
    ''' Подключиться к ККМ
    ''' </summary>
    Public Function connect(Optional onlyLoadDriver As Boolean = False) As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.connect

        ' The shared driver object is reused only when it exists and its lowercased TypeName is
        ' "ifptr". Otherwise a new object is created from "AddIn.Fptr10" and stored in the shared
        ' field, replacing any other object held there.
        If IsNothing(tellavel.devices.kkm.mainKkmDriver) Then
            nlogger.Debug("Объект драйвера не существует, создаю новый")
            tellavel.devices.kkm.mainKkmDriver = CreateObject("AddIn.Fptr10")
        Else
            If TypeName(tellavel.devices.kkm.mainKkmDriver).ToLower <> "ifptr" Then
                nlogger.Debug("Тип объекта драйвера не подходит. Тип: " & TypeName(tellavel.devices.kkm.mainKkmDriver).ToLower)
                tellavel.devices.kkm.mainKkmDriver = CreateObject("AddIn.Fptr10")
            Else
                nlogger.Debug("Объект драйвера ККМ АТОЛ 10 уже существует")
            End If
        End If
        ' Without a driver object, unknown is returned and nothing else runs.
        If tellavel.devices.kkm.mainKkmDriver Is Nothing Then Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.unknown}

        ' Applies the settings string saved by showProperties when there is one; with none stored,
        ' the driver keeps its own settings.
        Dim conStr = CyvaZa.devices.receiptPrinter.Atol10Connection
        If conStr IsNot Nothing AndAlso conStr.Length > 0 Then
            tellavel.devices.kkm.mainKkmDriver.setSettings(conStr)
        End If

        ' With onlyLoadDriver set to True, the object is created and configured but no device
        ' connection is opened, and done is returned. Otherwise open runs only when isOpened is
        ' False, so connecting again on an open driver does not reopen it; a non-zero open code
        ' gives unknown.
        If onlyLoadDriver = False Then
            If tellavel.devices.kkm.mainKkmDriver.isOpened = False Then
                Dim err = tellavel.devices.kkm.mainKkmDriver.open
                nlogger.Debug("Подклчюение к АТОЛ 10. Код: " & err)
                If err <> 0 Then

                    Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.unknown}
                End If
            Else
                nlogger.Debug("Статус подклчюеная ККМ АТОЛ 10: подключена")
            End If
        End If

        Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.done}
    End Function

    ''' <summary>
    ''' Отключиться от ККМ
    ''' </summary>
    Public Function disconnect() As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.disconnect
        nlogger.Debug("Отключаюсь от АТОЛ 10 ККМ")

        ' With no driver object there is nothing to close, and done is returned. Otherwise close
        ' runs, the COM reference is released if the object is a COM object, and the shared field
        ' is cleared so the next connect creates a new driver.
        If tellavel.devices.kkm.mainKkmDriver Is Nothing Then Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.done}
        tellavel.devices.kkm.mainKkmDriver.close()
        If Marshal.IsComObject(tellavel.devices.kkm.mainKkmDriver) Then Marshal.ReleaseComObject(tellavel.devices.kkm.mainKkmDriver)
        tellavel.devices.kkm.mainKkmDriver = Nothing
        Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.done}
    End Function

    ''' <summary>
    ''' Prints one line of plain text. wide turns on both double width and double height, wrapping
    ''' is always on, and alignment codes 0, 1 and 2 are used for left, center and right. True is
    ''' returned without checking what printText did.
    ''' </summary>
    Public Function printNonFiscalString(text As String, Optional position As tellavel.devices.kkm.textPosition = tellavel.devices.kkm.textPosition.left, Optional wide As Boolean = False) As Boolean Implements tellavel.devices.kkm.IKkm.printNonFiscalString
        tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_TEXT, text)
        tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_FONT_DOUBLE_WIDTH, wide)
        tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_FONT_DOUBLE_HEIGHT, wide)
        tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_TEXT_WRAP, 1)

        Select Case position
            Case tellavel.devices.kkm.textPosition.center
                tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_ALIGNMENT, 1)
            Case tellavel.devices.kkm.textPosition.left
                tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_ALIGNMENT, 0)
            Case tellavel.devices.kkm.textPosition.right
                tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_ALIGNMENT, 2)
        End Select
        tellavel.devices.kkm.mainKkmDriver.printText()

        Return True

    End Function

    ''' <summary>
    ''' Returns True only when the driver's printBarcode returns 0.
    ''' </summary>
    Public Function printBarcode(code As String, type As tellavel.devices.kkm.IKkm.barcodeTypes) As Boolean Implements tellavel.devices.kkm.IKkm.printBarcode
        ' qrCode is the only barcode type.
        tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_BARCODE, code)
        tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_BARCODE_TYPE, tellavel.devices.kkm.mainKkmDriver.LIBFPTR_BT_QR)
        Return tellavel.devices.kkm.mainKkmDriver.printBarcode() = 0
    End Function

    ''' <summary>
    ''' Returns done without any driver call. The send address reaches the device only through
    ''' attribute 1008 in openCheque.
    ''' </summary>
    Public Function sendDigitalCheque(address As String) As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.sendDigitalCheque
        Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.done}
    End Function

    ''' <summary>
    ''' Returns done without any driver call.
    ''' </summary>
    Public Function continuePrint() As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.continuePrint
        Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.done}
    End Function

    ''' <summary>
    ''' Builds a new done result on each read; it does not reflect the outcome of any earlier call.
    ''' </summary>
    Public ReadOnly Property lastActionResult As tellavel.devices.kkm.actionResult Implements tellavel.devices.kkm.IKkm.lastActionResult
        Get
            Return New tellavel.devices.kkm.actionResult With {.result = tellavel.devices.kkm.actionResult.results.done}
        End Get
    End Property

    ''' <summary>
    ''' Обрезать бумагу
    ''' </summary>
    Public Function cutPaper() As Boolean Implements tellavel.devices.kkm.IKkm.cutPaper
        ' Calls cut and returns True without checking the outcome.
        tellavel.devices.kkm.mainKkmDriver.cut()
        Return True
    End Function

    ''' <summary>
    ''' Reports ready without asking the device.
    ''' </summary>
    Public Function getStatus() As tellavel.devices.kkm.IKkm.kkmStatus Implements tellavel.devices.kkm.IKkm.getStatus
        Dim r As New tellavel.devices.kkm.IKkm.kkmStatus
        r.status = tellavel.devices.kkm.IKkm.kkmStatus.statuses.ready
        Return r
    End Function

    ''' <summary>
    ''' Открыта ли смена
    ''' </summary>
    Public ReadOnly Property isSessionOpen As Boolean Implements tellavel.devices.kkm.IKkm.isSessionOpen
        Get
            Dim res As Boolean
            ' Queries the shift state. 0 gives False, while 1 and 2 give True, so a shift in state
            ' 2, the state isSessionMore24hours tests for, still counts as open. Any other value
            ' leaves res at its default of False.
            tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_DATA_TYPE, tellavel.devices.kkm.mainKkmDriver.LIBFPTR_DT_SHIFT_STATE)
            tellavel.devices.kkm.mainKkmDriver.queryData()
            Dim val = tellavel.devices.kkm.mainKkmDriver.getParamInt(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_SHIFT_STATE)
            Select Case CInt(val)
                Case 0
                    res = False
                Case 1
                    res = True
                Case 2
                    res = True
            End Select
            Return res
        End Get
    End Property

    Public ReadOnly Property isSessionMore24hours As Boolean Implements tellavel.devices.kkm.IKkm.isSessionMore24hours
        Get
            ' True only for shift state 2. It runs its own queryData, so it does not depend on a
            ' preceding isSessionOpen call.
            tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_DATA_TYPE, tellavel.devices.kkm.mainKkmDriver.LIBFPTR_DT_SHIFT_STATE)
            tellavel.devices.kkm.mainKkmDriver.queryData()
            Dim val = tellavel.devices.kkm.mainKkmDriver.getParamInt(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_SHIFT_STATE)
            Return val = 2
        End Get
    End Property

    Public ReadOnly Property isCheckOpen As Boolean Implements tellavel.devices.kkm.IKkm.isCheckOpen
        Get
            ' Queries the receipt state and compares the receipt type with LIBFPTR_RT_CLOSED; any
            ' other type, such as a sale or return, means a receipt is open.
            tellavel.devices.kkm.mainKkmDriver.setParam(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_DATA_TYPE, tellavel.devices.kkm.mainKkmDriver.LIBFPTR_DT_RECEIPT_STATE)
            tellavel.devices.kkm.mainKkmDriver.queryData()
            Dim val = tellavel.devices.kkm.mainKkmDriver.getParamInt(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_RECEIPT_TYPE)
            Return val <> CInt(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_RT_CLOSED)
        End Get
    End Property

    Public ReadOnly Property checkReminder As Decimal Implements tellavel.devices.kkm.IKkm.checkReminder
        Get
            ' Reads the receipt sum without running a queryData of its own, so the value is
            ' whatever the most recent driver query left.
            Return tellavel.devices.kkm.mainKkmDriver.getParamDouble(tellavel.devices.kkm.mainKkmDriver.LIBFPTR_PARAM_RECEIPT_SUM)
        End Get
    End Property

    Public ReadOnly Property isOnlineKkm As Boolean Implements tellavel.devices.kkm.IKkm.isOnlineKkm
        Get
            ' Returns True without consulting the device.
            Return True
        End Get
    End Property

    ''' <summary>
    ''' sessionNumber and chequeNumber are read-only auto-properties with no driver query behind
    ''' them.
    ''' </summary>
    Public ReadOnly Property sessionNumber As Integer Implements tellavel.devices.kkm.IKkm.sessionNumber

    Public ReadOnly Property chequeNumber As Integer Implements tellavel.devices.kkm.IKkm.chequeNumber

    ''' <summary>
    ''' Only n1 is set, to 10; the other fields keep their defaults.
    ''' </summary>
    Public Function driverVersion() As tellavel.devices.kkm.IKkm.version Implements tellavel.devices.kkm.IKkm.driverVersion
        Dim x As New tellavel.devices.kkm.IKkm.version()
        x.n1 = 10
        Return x
    End Function

End Class
End Namespace
