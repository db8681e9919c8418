' Sends cash-register operations to the driver that matches the configured receipt printer type in
' CyvaZa.devices.receiptPrinter. The operations are a driver-version check, X, Z and goods
' reports, reading the cash in the drawer, and a rounding-difference calculation. Most types use a
' short-lived tellavel baseKkm that is connected, used and disposed inside one Using block. The
' mgtKKM and ikcKKM types instead use COM driver objects created once with CreateObject and kept
' in Main.mgtKkm and Main.ikcKkm, which later calls reuse. For those cached drivers the order is
' load, then connect, then the command. The nested shtrihm and mgtKkkm helpers turn driver errors
' into dialogs and return a DialogResult, where Retry signals that the action may be repeated.
Namespace RenviZo
Partial Public Class kkmPrinters

    ''' <summary>
    ''' Runs only when FfdVersion is above 1. It connects to the device and reads its driver
    ''' version, and if that version is too old it warns the user and forces FfdVersion down to 1.
    ''' If the connection fails, no check is made and the setting is kept.
    ''' </summary>
    Public Shared Sub checkFfdDriverCompatible()
        If CyvaZa.devices.receiptPrinter.FfdVersion > 1 Then
            Dim notCompatible As Boolean = False
            If CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.atolKKM Then
                Using myKkm As New tellavel.devices.kkm.baseKkm(tellavel.devices.kkm.baseKkm.kkmTypes.notSet)
                    If myKkm.connect(False).result = tellavel.devices.kkm.actionResult.results.done Then
                        Dim ver As tellavel.devices.kkm.IKkm.version = myKkm.driverVersion()
                        ' VB's And binds tighter than Or, so this reads as n1 < 8 Or (n1 = 8 And
                        ' n2 < 15), meaning any version below 8.15 is rejected; for example 8.14
                        ' is rejected while 8.15 and 9.0 pass.
                        If ver.n1 < 8 Or ver.n1 = 8 And ver.n2 < 15 Then notCompatible = True
                    End If
                End Using
            End If
            If CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.shtrihMKKM Then
                Using myKkm As New tellavel.devices.kkm.baseKkm(tellavel.devices.kkm.baseKkm.kkmTypes.notSet)
                    If myKkm.connect(False).result = tellavel.devices.kkm.actionResult.results.done Then
                        Dim ver As tellavel.devices.kkm.IKkm.version = myKkm.driverVersion()
                        ' The same rule with a 4.14 threshold: 4.13 is rejected, while 4.14 and
                        ' 5.0 pass.
                        If ver.n1 < 4 Or ver.n1 = 4 And ver.n2 < 14 Then notCompatible = True
                    End If
                End Using
            End If
            If notCompatible Then
                MessageBox.Show("Включена версия ФФД, которая не поддерживается текущей версией драйвера. Версия ФФД будет установлена равной 1.0. " & vbCrLf & vbCrLf & "Необходимо обновить драйвер ККМ до актуальной версии. ", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                PublicSub.Nlogger.Debug("Драйвер ККМ не поддерживает ФФД 1.05")
                ' Lowering the setting here means later code sees version 1 even though the user
                ' had chosen a higher one.
                CyvaZa.devices.receiptPrinter.FfdVersion = 1
            End If
        End If
    End Sub

    Public Shared Sub getXreport()
        ' A client station set to print on the server is refused here, so the report is only taken
        ' on the machine that owns the device; And evaluates both operands, which is harmless
        ' since both are plain reads.
        If CyvaZa.netWork.state = CyvaZa.netWorkState.client And CyvaZa.devices.receiptPrinter.printOnServer Then
            MessageBox.Show("Это действие нельзя выполнить, т.к. включена опция ""Печатать чека на сервере"". Выполните действие на сервере.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Select Case CyvaZa.devices.receiptPrinter.type
                Case CyvaZa.devices.receiptPrinter.types.atolKKM,
                    CyvaZa.devices.receiptPrinter.types.shtrihMKKM, CyvaZa.devices.receiptPrinter.types.vikiPrintKkm,
                    CyvaZa.devices.receiptPrinter.types.impulsKKM,
                    CyvaZa.devices.receiptPrinter.types.helpMicro, CyvaZa.devices.receiptPrinter.types.atol10Kkm
                    ' The Using block disposes the driver wrapper even when connect fails; the
                    ' report is requested only on a successful connect, and a failure is not
                    ' reported to the user.
                    Using myKkm As New tellavel.devices.kkm.baseKkm(tellavel.devices.kkm.baseKkm.kkmTypes.notSet)
                        If myKkm.connect(False).result = tellavel.devices.kkm.actionResult.results.done Then myKkm.getReport(tellavel.devices.kkm.reportTypes.xReport)
                    End Using
                Case CyvaZa.devices.receiptPrinter.types.mgtKKM
                    getXreportMgtKKM()
                Case CyvaZa.devices.receiptPrinter.types.ikcKKM
                    getXreportIkcKKM()
            End Select
        End If
    End Sub

    Public Shared Sub getZreport()
        If CyvaZa.netWork.state = CyvaZa.netWorkState.client And CyvaZa.devices.receiptPrinter.printOnServer Then
            MessageBox.Show("Это действие нельзя выполнить, т.к. включена опция ""Печатать чека на сервере"". Выполните действие на сервере.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Dim answer As DialogResult
            ' Types handled by baseKkm close the session at once with no confirmation and leave
            ' through Exit Sub, so the Yes/No question below is only reached by the other types.
            Select Case CyvaZa.devices.receiptPrinter.type
                Case CyvaZa.devices.receiptPrinter.types.atolKKM,
                    CyvaZa.devices.receiptPrinter.types.shtrihMKKM, CyvaZa.devices.receiptPrinter.types.vikiPrintKkm,
                    CyvaZa.devices.receiptPrinter.types.impulsKKM,
                    CyvaZa.devices.receiptPrinter.types.helpMicro, CyvaZa.devices.receiptPrinter.types.atol10Kkm
                    Using myKkm As New tellavel.devices.kkm.baseKkm(tellavel.devices.kkm.baseKkm.kkmTypes.notSet)
                        ' closeSession is the Z-report path for these types; shtrihm.showError
                        ' case 78 relies on this when it calls getZreport.
                        If myKkm.connect(False).result = tellavel.devices.kkm.actionResult.results.done Then myKkm.closeSession()
                    End Using
                    Exit Sub
            End Select
            ' Any type not matched above also gets this question, but only mgtKKM and ikcKKM have
            ' an action after Yes.
            answer = MessageBox.Show("Вы уверены, что хотите снять Z-отчет?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If answer = DialogResult.Yes Then
                Select Case CyvaZa.devices.receiptPrinter.type
                    Case CyvaZa.devices.receiptPrinter.types.mgtKKM
                        getZreportMgtKKM()
                    Case CyvaZa.devices.receiptPrinter.types.ikcKKM
                        getZreportIkcKKM()
                End Select
            End If
        End If
    End Sub

    Public Shared Sub getGoodsReport()
        If CyvaZa.netWork.state = CyvaZa.netWorkState.client And CyvaZa.devices.receiptPrinter.printOnServer Then
            MessageBox.Show("Это действие нельзя выполнить, т.к. включена опция ""Печатать чека на сервере"". Выполните действие на сервере.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Only mgtKKM and helpMicro produce a goods report; for any other type the call does
            ' nothing.
            Select Case CyvaZa.devices.receiptPrinter.type
                Case CyvaZa.devices.receiptPrinter.types.mgtKKM
                    getGoodReportMgtKMM()
                Case CyvaZa.devices.receiptPrinter.types.helpMicro
                    Using myKkm As New tellavel.devices.kkm.baseKkm(tellavel.devices.kkm.baseKkm.kkmTypes.notSet)
                        If myKkm.connect(False).result = tellavel.devices.kkm.actionResult.results.done Then myKkm.getReport(tellavel.devices.kkm.reportTypes.xWithGoodsReport)
                    End Using
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Проверяет разницу суммы при пробитии на онлайн-кассе попозиционно и итога короба
    ''' </summary>
    Public Shared Function getCorrectionWithOnlineKkm(ByVal goodsT As DataTable, ByVal payments() As Decimal, ByVal discountOnSale As Decimal) As Decimal
        ' Compares the receipt total computed position by position, with a line-level discount, to
        ' the total the online device reaches when the whole-receipt discount is spread over unit
        ' prices, and returns the difference. Any exception is logged and yields 0.
        Try
            ' The calculation applies only to online devices whose type is not atolKKM; every
            ' other case returns 0 without touching the arguments.
            If (CyvaZa.devices.receiptPrinter.isOnlineKkm And (CyvaZa.devices.receiptPrinter.type <> CyvaZa.devices.receiptPrinter.types.atolKKM)) = False Then
                Return 0
            End If

            Dim totalAllitemSumm As Decimal
            totalAllitemSumm = Decimal.Zero

            Dim paymentsForCorrectionAndOnline() As Decimal
            ' payments is read at indexes 1 to 4, so it needs at least five elements; a shorter
            ' array throws and the Catch returns 0.
            ReDim paymentsForCorrectionAndOnline(payments.Length - 1)
            Array.Copy(payments, paymentsForCorrectionAndOnline, payments.Length)

            For ii = 1 To 3
                totalAllitemSumm += paymentsForCorrectionAndOnline(ii)
            Next

            Dim totalSummByCash As Decimal = paymentsForCorrectionAndOnline(1)
            Dim totalSummByNonCash As Decimal = paymentsForCorrectionAndOnline(2)
            Dim totalSummByCredit As Decimal = paymentsForCorrectionAndOnline(3)
            Dim totalSummByCorrect As Decimal = paymentsForCorrectionAndOnline(4)


            Dim shouldRecieveSumm As Decimal = Decimal.Zero
            Dim totalCalculatedSummByOnlineKkm As Decimal = Decimal.Zero

            ' The discount to spread is the correction payment at index 4 plus the sale-wide
            ' discount.
            Dim totalBargain As Decimal = totalSummByCorrect + discountOnSale

            For Each gr As DataRow In goodsT.Rows
                ' Columns 1, 2 and 3 are quantity, price and discount percent; a DBNull or
                ' non-numeric cell fails the conversion and ends in the Catch.
                Dim qnt As Decimal = gr(1)
                Dim price As Decimal = gr(2)
                Dim discount As Decimal = gr(3)

                ' The line discount is rounded on its own and then taken from the rounded line
                ' total: qnt 3, price 3.33 and discount 10 give 9.99 - round(0.999) = 9.99 - 1.00
                ' = 8.99.
                Dim allBargain As Decimal = ((price * qnt * discount) / 100)
                allBargain = Math.Round(allBargain, 2, MidpointRounding.AwayFromZero)

                Dim priceWithBargain As Decimal = Math.Round(qnt * price, 2, MidpointRounding.AwayFromZero) - allBargain

                shouldRecieveSumm += priceWithBargain
            Next


            For Each gr As DataRow In goodsT.Rows
                Dim qnt As Decimal = gr(1)
                Dim price As Decimal = gr(2)
                Dim discount As Decimal = gr(3)

                ' allBargainMain is the unit price after the percent discount, rounded to cents;
                ' for price 3.33 at 10 percent it is round(2.997) = 3.00.
                Dim allBargainMain As Decimal = ((price * (100 - discount)) / 100)
                allBargainMain = Math.Round(allBargainMain, 2, MidpointRounding.AwayFromZero)


                'Найду долю скидок, приходящихся на эту позицию
                Dim allBargain As Decimal

                ' This guard keeps the division below from dividing by zero when the receipt total
                ' is zero, for example on an empty table.
                If shouldRecieveSumm = 0 Then
                    allBargain = 0
                Else
                    ' The share is the discounted unit price over the whole receipt total. With
                    ' the example row, 3.00 / 8.99 ≈ 0.3337, and a totalBargain of 1.00 gives
                    ' 0.33, so the unit price becomes 2.67.
                    Dim share As Decimal = allBargainMain / shouldRecieveSumm
                    Dim bargainForEveryPos As Decimal = Math.Round(share * totalBargain, 2, MidpointRounding.AwayFromZero)
                    allBargain = allBargainMain - bargainForEveryPos
                End If

                'Затем скидки на каждую единицу
                Dim bargainForUnit As Decimal
                ' The adjusted unit price is multiplied back by quantity and rounded; 2.67 × 3 =
                ' 8.01, which is added to the device-side total.
                bargainForUnit = Math.Round(allBargain * qnt, 2, MidpointRounding.AwayFromZero)

                totalCalculatedSummByOnlineKkm += bargainForUnit
            Next

            Debug.WriteLine("Итог: " & (shouldRecieveSumm - totalSummByCorrect - discountOnSale) & " Итог для онлайн-ккм: " & totalCalculatedSummByOnlineKkm)
            ' Positive means the position-wise total exceeds the device total. In the example,
            ' (8.99 - 1.00) - 8.01 = -0.02.
            Return (shouldRecieveSumm - totalSummByCorrect - discountOnSale) - totalCalculatedSummByOnlineKkm
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка расчета разницы для онлайн-кассы")
            Return Decimal.Zero
        End Try

    End Function

    ''' <summary>
    ''' Получение из ККМ фактической суммы наличных в ящике.
    ''' </summary>
    Public Shared Function getSummInKKM() As Decimal
        ' Returns the cash the device reports in its drawer, or 0 when the type is unsupported,
        ' the connection fails, the user cancels, or an exception occurs.
        Try
            PublicSub.Nlogger.Debug("Получение суммы наличных из ККМ")

            Select Case CyvaZa.devices.receiptPrinter.type
#Region "1 и 3 Атол, Штрих-М ККМ и импульс"
                Case CyvaZa.devices.receiptPrinter.types.atolKKM,
                    CyvaZa.devices.receiptPrinter.types.shtrihMKKM, CyvaZa.devices.receiptPrinter.types.vikiPrintKkm,
                    CyvaZa.devices.receiptPrinter.types.impulsKKM,
                    CyvaZa.devices.receiptPrinter.types.helpMicro, CyvaZa.devices.receiptPrinter.types.atol10Kkm
                    ' Return inside Using still disposes the wrapper; a failed connect silently
                    ' gives 0.
                    Using myKkm As New tellavel.devices.kkm.baseKkm(tellavel.devices.kkm.baseKkm.kkmTypes.notSet)
                        If myKkm.connect(False).result = tellavel.devices.kkm.actionResult.results.done Then
                            Return myKkm.cashSumm
                        Else
                            Return Decimal.Zero
                        End If
                    End Using
#End Region
#Region "2 MGT"
                Case CyvaZa.devices.receiptPrinter.types.mgtKKM
                    ' The loop retries the connection as long as the user keeps choosing Retry;
                    ' any other answer returns 0.
                    Do While connectMGTkkm() = False
                        If MessageBox.Show("Не удалось проверить сумму наличных в ККМ, т.к. нет связи.", "TELLAVEL.Market - ККМ MGT", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error) <> Windows.Forms.DialogResult.Retry Then
                            Return Decimal.Zero
                        End If
                    Loop
                    ' Driver exceptions here go to the MGT error dialog and not to the outer
                    ' handler, so the user sees the translated driver text.
                    Try
                        With Main.mgtKkm
                            ' The driver value is divided by 100, so a reading of 12345 becomes
                            ' 123.45.
                            Return CDec(.GetSafeSum()) / 100
                        End With
                    Catch ex As Exception
                        mgtKkkm.showError("", ex.Message)
                        Return Decimal.Zero
                    End Try

#End Region
#Region "4 ИКС"
                Case CyvaZa.devices.receiptPrinter.types.ikcKKM
                    ' Same retry loop as for MGT; this branch has no inner Try, so a driver
                    ' exception reaches the outer Catch and the generic error form.
                    Do While connectIKCkkm() = False
                        If MessageBox.Show("Не удалось проверить сумму наличных в ККМ, т.к. нет связи.", "TELLAVEL.Market - ККМ IKC", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error) <> Windows.Forms.DialogResult.Retry Then
                            Return Decimal.Zero
                        End If
                    Loop
                    With Main.ikcKkm
                        ' The same division by 100 applies to the IKC reading.
                        Return CDec(.GetMoneyInBox) / 100
                    End With
#End Region
#Region "Все остальные"
                Case Else
                    Return Decimal.Zero
#End Region

            End Select
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при получении суммы наличных в ККМ", ex, True)
            Return Decimal.Zero
        End Try
    End Function

#Region "Счетчики"
    ''' <summary>
    ''' Печать Z-отчета ККМ ИКС
    ''' </summary>
    Private Shared Sub getZreportIkcKKM()
        ' The driver is loaded first so a missing driver gets its own message; connectIKCkkm would
        ' also load it, but that second call only finds the cached object.
        Try
            If loadIKCkkm() = False Then
                MessageBox.Show("Ошибка подключения к драйверу ИКС ККМ", "TELLAVEL.Market - Ошибка ККМ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            With Main.ikcKkm
                If connectIKCkkm() = False Then
                    MessageBox.Show("Не удалось подключиться к ИКС ККМ. Z-отчет не снят.", "TELLAVEL.Market - Ошибка ККМ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' Closes the day on the IKC device; errors thrown by the COM call end in the Catch
                ' below.
                .FPDayClrReport(0)
            End With
        Catch ex As Exception
            frm_errorMsg.error("Ошибка снятия Z-отчета", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Печать Х-отчета ККм ИКС
    ''' </summary>
    Private Shared Sub getXreportIkcKKM()
        ' Same load-then-connect sequence as the Z report, but it ends in the X-report call.
        Try
            If loadIKCkkm() = False Then
                MessageBox.Show("Ошибка подключения к драйверу ИКС ККМ", "TELLAVEL.Market - Ошибка ККМ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            With Main.ikcKkm
                If connectIKCkkm() = False Then
                    MessageBox.Show("Не удалось подключиться к ИКС ККМ. Х-отчет не снят.", "TELLAVEL.Market - Ошибка ККМ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' The X report does not close the day, so it is not guarded by a confirmation.
                .FPDayReport(0)
            End With
        Catch ex As Exception
            frm_errorMsg.error("Ошибка снятия Х-отчета", ex, True)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Only the two COM-based types need their driver loaded and connected in advance; the result
    ''' of connect is ignored, and the other types connect through baseKkm on each call.
    ''' </summary>
    Public Shared Sub InitializeDriversForPrintingDevice()
        PublicSub.Nlogger.Debug("Инициализация драйверов ККМ")
        Select Case CyvaZa.devices.receiptPrinter.type
            Case CyvaZa.devices.receiptPrinter.types.mgtKKM
                If loadMGTkkm() Then connectMGTkkm()
            Case CyvaZa.devices.receiptPrinter.types.ikcKKM
                If loadIKCkkm() Then connectIKCkkm()
        End Select
    End Sub

    ''' <summary>
    ''' Creates the IKC COM object the first time and caches it in Main.ikcKkm; later calls just log
    ''' and return True.
    ''' </summary>
    Public Shared Function loadIKCkkm() As Boolean
        Try
            If IsNothing(Main.ikcKkm) Then
                PublicSub.Nlogger.Debug("Подключаю драйвер ИКС ККМ")
                Main.ikcKkm = CreateObject("ICSFP.ICS_EP_02")
                PublicSub.Nlogger.Debug("Подключение к драйверу ИКС ККМ выполнено")
            Else
                PublicSub.Nlogger.Debug("Драйвер ИКС ККТ уже был подключен")
            End If
            Return True
        Catch ex As Exception
            ' 429 is the VB runtime error for a COM object that cannot be created, such as an
            ' unregistered class, so it is treated as a missing driver and the user is asked to
            ' install it. Other errors are logged and sent to the monitoring helper without a
            ' dialog.
            If Err.Number = 429 Then
                MessageBox.Show("Не удалось подключиться к ККМ ICS, т.к. драйвер не найден. Необходимо установить драйвер и перезапустить программу.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                PublicSub.Nlogger.Error(ex, "Ошибка подключения драйвера ИКС")
                ZidiumHelper.sendError(ex, "Ошибка загрузки драйвера ИКС")
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True only if the driver is loaded and FPInit accepts the configured port; any
    ''' exception is logged, reported and turned into False.
    ''' </summary>
    Public Shared Function connectIKCkkm() As Boolean
        Try
            If loadIKCkkm() = False Then
                Return False
            End If
            PublicSub.Nlogger.Debug("Подключаюсь к ИКС ККМ")
            With Main.ikcKkm
                ' FPInit takes the bare port number, so the text is upper-cased and COM is
                ' removed: "com3" becomes "3".
                Dim portNumber As String = Replace(CyvaZa.devices.receiptPrinter.port.Number.ToUpper(), "COM", "")
                If .FPInit(portNumber, CyvaZa.devices.receiptPrinter.port.Speed, 3, 3) Then
                    PublicSub.Nlogger.Debug("Подключение к ИКС ККМ выполнено успешно")
                    Return True
                Else
                    PublicSub.Nlogger.Debug("Не удалось занять порт для ИКС ККМ")
                    Return False
                End If
            End With
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка подключения к ИКС ККМ")
            ZidiumHelper.sendError(ex, "Ошибка подключения к ИКС ККМ")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same lazy-creation pattern as loadIKCkkm, cached in Main.mgtKkm. If reading the version
    ''' throws after the object is stored, this call returns False but the next call finds the
    ''' object and returns True.
    ''' </summary>
    Public Shared Function loadMGTkkm() As Boolean
        Try
            If IsNothing(Main.mgtKkm) Then
                PublicSub.Nlogger.Debug("Подключаем драйвер MG-T808")
                Main.mgtKkm = CreateObject("MGT808TL.FiscalPrinter")
                PublicSub.Nlogger.Debug("Версия драйвера MG-T808: " & Main.mgtKkm.version.ToString())
            Else
                PublicSub.Nlogger.Debug("Драйвер MG-T808 уже был подключен")
            End If
            Return True
        Catch ex As Exception
            If Err.Number = 429 Then
                MessageBox.Show("Не удалось подключиться к ККМ MG-T808, т.к. драйвер не найден. Необходимо установить драйвер и перезапустить программу.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                PublicSub.Nlogger.Error(ex, "Ошибка подключения драйвера MG-T808")
                ZidiumHelper.sendError(ex, "Ошибка подключения драйвера MGT")
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True when a ShtrihMkkm driver object already exists and its version is 4.13 or
    ''' above. Any failure to read or parse the version returns False.
    ''' </summary>
    Public Shared Function shtrih54FzReady() As Boolean
        Try
            If Not IsNothing(Main.ShtrihMkkm) Then
                Dim driverVer As String = String.Empty
                PublicSub.Nlogger.Debug("Получаю версию драйвера ШТРИХ-М для 54-фз")
                Dim versionParts() As String
                Try
                    ' This read has its own Try so that a driver without the DriverVersion
                    ' property gives False with a specific log message.
                    driverVer = Main.ShtrihMkkm.DriverVersion.ToString()
                Catch ex As Exception
                    PublicSub.Nlogger.Error("Версию драйвера не удалось определить, вероятно, она ниже 4.9")
                    PublicSub.Nlogger.Error(ex, "Ошибка определения версии драйвера Штрих-М")
                    Return False
                End Try
                PublicSub.Nlogger.Debug("Версия: " & driverVer)
                versionParts = driverVer.Split("."c)
                ' Same precedence rule as above: "4.13.0" and "5.0" pass, while "4.9" fails. A
                ' part that CInt cannot parse throws into the outer Catch and gives False.
                If CInt(versionParts(0)) > 4 Or CInt(versionParts(0)) = 4 And CInt(versionParts(1)) >= 13 Then
                    PublicSub.Nlogger.Debug("Версия драйвера подходит для отправки чека ")
                    ' Reads model parameter 71 only to log its value; the result does not affect
                    ' the return value.
                    Main.ShtrihMkkm.ModelParamNumber = 71
                    Main.ShtrihMkkm.ReadModelParam()
                    PublicSub.Nlogger.Debug("model param71(CapFN): " & Main.ShtrihMkkm.ModelParamValue)
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Не удалось определить, готов ли ШТРИХ-М к 54ФЗ")
            ZidiumHelper.sendError(ex, "Ошибка определния готовносит Штрих-М ККМ к 54ФЗ")
            Return False
        End Try
    End Function

    Public Class impulsKkm
    End Class

    Public Structure shtrihm
        Private reserved As Integer

        ''' <summary>
        ''' Latest result code of the cached ShtrihMkkm driver, or 0 if reading it throws.
        ''' </summary>
        Public Shared ReadOnly Property errCode As Integer
            Get
                Try
                    Return Main.ShtrihMkkm.ResultCode
                Catch ex As Exception
                    PublicSub.Nlogger.Error(ex, "Ошибка получения кода ошибка из ККМ Штрих-М")
                    ZidiumHelper.sendError(ex, "Ошибка получения кода ошибки из ККМ Штрих-М")
                    Return 0
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Formats the result as "code | description", for example "22 | &lt;driver text&gt;"; on
        ''' failure it returns a fixed message instead of throwing.
        ''' </summary>
        Public Shared ReadOnly Property errCodeAndDisctiprion As String
            Get
                Try
                    Return Main.ShtrihMkkm.ResultCode.ToString() & " | " & Main.ShtrihMkkm.ResultCodeDescription.ToString()
                Catch ex As Exception
                    ZidiumHelper.sendError(ex, "Ошибка получения кода ошибки из ККМ Штрих-М")
                    PublicSub.Nlogger.Error(ex, "Ошибка получения кода ошибка из ККМ Штрих-М")
                    Return "Не удалось получить описание ошибки ККМ Штрих-М"
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Logs the failed action, picks a message from the driver's current ResultCode and returns
        ''' a DialogResult. Retry is returned only for 78 after Yes, for 88 once printing resumes,
        ''' always for 107, and for 113 when the user picks Retry. The other codes show an OK-only
        ''' box and return OK, and Cancel is returned when 78 is declined or 88 times out.
        ''' </summary>
        Public Shared Function showError(ByVal actionDescription As String) As DialogResult
            With Main.ShtrihMkkm
                Dim msgStart As String = "Не удалось выполнить действие: " & actionDescription & " на ККМ Штрих-М." & vbCrLf & vbCrLf
                PublicSub.Nlogger.Error("Ошибка выполнения действия: " & actionDescription & " на ККМ Штрих-М: " & errCodeAndDisctiprion)
                Select Case CInt(.ResultCode)
                    Case -1, -4, -5, -6
                        Return MessageBox.Show(msgStart & "К ККМ Штрих-М не удалось подключиться, т.к. нет связи с устройством. " & vbCrLf & vbCrLf & "Проверьте настройки подключения к ККМ.", "TELLAVEL.Market - ККМ Штрих-М", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case -2
                        Return MessageBox.Show(msgStart & "К ККМ Штрих-М не удалось подключиться, т.к. указанный в настройках порт недоступен. " & vbCrLf & vbCrLf & "Проверьте настройки подключения к ККМ.", "TELLAVEL.Market - ККМ Штрих-М", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case -3
                        Return MessageBox.Show(msgStart & "К ККМ Штрих-М не удалось подключиться, т.к. порт ККМ занят другим приложением. " & vbCrLf & vbCrLf & "Проверьте, не запущены ли другие приложения, использующие порт ККМ.", "TELLAVEL.Market - ККМ Штрих-М", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case -8
                        Return MessageBox.Show(msgStart & "К ККМ Штрих-М не удалось подключиться из-за неопознанной ошибки (код: -8). " & vbCrLf & vbCrLf & "Проверьте настройки подключения к ККМ.", "TELLAVEL.Market - ККМ Штрих-М", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case 22
                        Return MessageBox.Show(msgStart & "Смена не была открыта или превысила 24 часа (Ошибка 22)." & vbCrLf & vbCrLf & "Чтобы открыть смену сделайте продажу, для закрытия смены снимите Z-отчет.", "TELLAVEL.Market - ККМ Штрих-М", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case 78
                        ' Answering Yes runs getZreport, which for this device type closes the
                        ' session without asking again. The two-second pause gives the device time
                        ' to finish before the caller retries.
                        If MessageBox.Show(msgStart & "Смена превысила 24 часа, необходимо снять Z-отчет." & vbCrLf & vbCrLf & "Снять Z-отчет и продолжить выполнение действия?", "TELLAVEL.Market - ККМ Штрих-М", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.Yes Then
                            kkmPrinters.getZreport()
                            Threading.Thread.Sleep(2000)
                            Return DialogResult.Retry
                        End If
                        Return DialogResult.Cancel
                    Case 79
                        Return MessageBox.Show(msgStart & "Указан неверный пароль для подключения к ККМ" & vbCrLf & vbCrLf & "Необходимо ввести корректный пароль в настройках подключения к ККМ.", "TELLAVEL.Market - ККМ Штрих-М", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case 88
                        ' Code 88 means printing was interrupted. After ContinuePrint,
                        ' WaitForPrinting is polled 21 times at 100 ms, about 2.1 s, and Retry is
                        ' returned as soon as it reports 0.
                        .ContinuePrint()
                        For i As Integer = 0 To 20
                            Threading.Thread.Sleep(100)
                            If .WaitForPrinting = 0 Then Return DialogResult.Retry
                        Next
                        Return DialogResult.Cancel
                    Case 107
                        ' The answer to this box is ignored; Retry is always returned once the
                        ' user closes it.
                        MessageBox.Show(msgStart & "В устройстве нет бумаги." & vbCrLf & vbCrLf & "Проверьте наличие бумаги и нажмите ""ОК""", "TELLAVEL.Market - ККМ Штрих-М", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return DialogResult.Retry
                    Case 113
                        Return MessageBox.Show(msgStart & "Возникла ошибка отрезчика." & vbCrLf & vbCrLf & "Проверьте состояние ККМ или обратитесь в сервисный центр.", "TELLAVEL.Market - ККМ Штрих-М", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
                    Case 168
                        Return MessageBox.Show(msgStart & "Время или дата в ККМ указаны некорректно." & vbCrLf & vbCrLf & "Необходимо установить корректные значения времени и даты в настройках ККМ.", "TELLAVEL.Market - ККМ Штрих-М", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case 2, 20, 100, 166
                        Return MessageBox.Show(msgStart & "В ККМ Штрих-М возникла ошибка: " & errCodeAndDisctiprion & vbCrLf & vbCrLf & "Обратитесь в сервисный центр.", "TELLAVEL.Market - ККМ Штрих-М", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case Else
                        ' Unlisted codes are also sent as an alarm event, keyed by the action text
                        ' followed by the code, for example "print" and 115 give "print115".
                        ZidiumHelper.sendEvent("Ошибка пр выполнении действия: " & actionDescription & " на ККМ Штрих-М: " & errCodeAndDisctiprion, actionDescription & errCode, Zidium.Api.EventImportance.Alarm, True)
                        Return MessageBox.Show(msgStart & "Возникла ошибка:  " & errCodeAndDisctiprion & vbCrLf & vbCrLf & "Обратитесь в службу технической поддержки.", "TELLAVEL.Market - ККМ Штрих-М", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select
            End With
        End Function
    End Structure

    Public Class mgtKkkm

        ''' <summary>
        ''' Matches the lower-cased driver error text against known substrings in order, and the
        ''' first match decides the dialog. Retry means repeat the action, either chosen by the user
        ''' or returned after an accepted Z report. A Nothing errorText makes ToLower throw, which
        ''' the Catch turns into Cancel.
        ''' </summary>
        Public Shared Function showError(ByVal actionDescriprion As String, ByVal errorText As String) As DialogResult
            Dim msgStart As String = "Не удалось выполнить действие: " & actionDescriprion & " на ККМ MGT." & vbCrLf & vbCrLf
            PublicSub.Nlogger.Error("Ошибка выполнения действия: " & actionDescriprion & " на ККМ MGT:" & errorText)
            Try
                errorText = errorText.ToLower()
                Select Case True
                    Case errorText.Contains("нет ответа от принтера")
                        Return MessageBox.Show(msgStart & "Нет ответа от ККМ." & vbCrLf & vbCrLf & " Проверьте подключение к ККМ.", "TELLAVEL.Market - ККМ MGT", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
                    Case errorText.Contains("истекло время ожидания выполнения команды")
                        Return MessageBox.Show(msgStart & "Истекло время выполнения команды." & vbCrLf & vbCrLf & "Попробуйте еще раз или обратитесь в службу технической поддержки.", "TELLAVEL.Market - ККМ MGT", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
                    Case errorText.Contains("ошибка в описании артикула")
                        Dim answer As DialogResult = MessageBox.Show(msgStart & "Для одной или нескольких из позиции не удалось произвести запись в ККМ, т.к. с момента предыдущей продажи название позиции было изменено. Изменение названия позиции (товара) допустимо только при закрытой смене." & vbCrLf & vbCrLf & "Для устранения данной ошибки необходимо снять Z-отчет. " & vbCrLf & vbCrLf & "Снять Z-отчет сейчас?", "TELLAVEL.Market - ККМ MGT", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
                        If answer = DialogResult.Yes Then
                            ' The Z report is taken through getZreport, which for mgtKKM asks for
                            ' its own confirmation, so the user confirms twice; the pause lets the
                            ' device settle before Retry.
                            kkmPrinters.getZreport()
                            Threading.Thread.Sleep(300)
                            Return DialogResult.Retry
                        Else
                            Return DialogResult.Cancel
                        End If
                    Case errorText.Contains("ошибка модема")
                        Return MessageBox.Show(msgStart & "Возникла ошибка модема в ККМ" & vbCrLf & vbCrLf & "Попробуйте еще раз или обратитесь в службу технической поддержки.", "TELLAVEL.Market - ККМ MGT", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
                    Case errorText.Contains("ошибка протокола обмена")
                        Return MessageBox.Show(msgStart & "Возникла ошибка протокола обмена с ККМ" & vbCrLf & vbCrLf & "Попробуйте перезагрузить компьютер и проверьте правильностью подключения ККМ или обратитесь в службу технической поддержки.", "TELLAVEL.Market - ККМ MGT", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
                    Case errorText.Contains("закончилась бумага")
                        Return MessageBox.Show(msgStart & "Закончилась бумага в ККМ." & vbCrLf & vbCrLf & "Вставьте бумагу в ККМ и нажмите ""Повторить"".", "TELLAVEL.Market - ККМ MGT", MessageBoxButtons.RetryCancel, MessageBoxIcon.Exclamation)
                    Case errorText.Contains("команда не существует или запрещена в данном режиме")
                        Return MessageBox.Show(msgStart & "ККМ сообщила об ошибке: Команда не существует или запрещена в данном режиме." & vbCrLf & vbCrLf & "Попробуйте еще раз или обратитесь в службу технической поддержки.", "TELLAVEL.Market - ККМ MGT", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error)
                    Case errorText.Contains("превышение продолжительности смены")
                        Dim answer As DialogResult = MessageBox.Show(msgStart & "Длительность смены превышает 24 часа. Необходимо закрыть смену (снять Z-отчет)" & vbCrLf & vbCrLf & "Снять Z-отчет сейчас?", "TELLAVEL.Market - ККМ MGT", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
                        If answer = DialogResult.Yes Then
                            kkmPrinters.getZreport()
                            Threading.Thread.Sleep(300)
                            Return DialogResult.Retry
                        Else
                            Return DialogResult.Cancel
                        End If
                    Case Else
                        ' Unrecognised errors are reported as alarm events keyed only by the
                        ' action text, then shown with the raw lower-cased text.
                        ZidiumHelper.sendEvent("Ошибка пр выполнении действия: " & actionDescriprion & " на ККМ MGT:", actionDescriprion, Zidium.Api.EventImportance.Alarm, True)
                        Return MessageBox.Show(msgStart & "Возникла ошибка:  " & errorText & vbCrLf & vbCrLf & "Обратитесь в службу технической поддержки.", "TELLAVEL.Market - ККМ MGT", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select
            Catch ex As Exception
                Return DialogResult.Cancel
            End Try
        End Function
    End Class

End Class
End Namespace
