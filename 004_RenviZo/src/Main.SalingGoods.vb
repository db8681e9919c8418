' Completes a point-of-sale checkout from a table of basket rows and returns the new sale id, or
' -1 whenever a check fails, the user cancels or an exception occurs. It checks the server link,
' totals the basket and rejects mixes that certain fiscal printers cannot close. It then collects
' the payment split, routes underpaid sales through a credit dialog and reports alcohol rows to
' ЕГАИС. After that it decides fiscal versus non-fiscal printing, saves the sale, credits bonus
' points and prints the check, in that order. A shared helper computes deposit points for one
' saved sale item from its group's rule and journals them.
Imports System.Drawing.Printing
Imports RenviZo.frm_printDocs_ext
Imports RenviZo.tellavel.utils
Imports RenviZo.printFiscal.atolKKM
Imports Gma.QrCodeNet.Encoding.Windows.Render

Imports RenviZo.devices.receiptPrinters.kkmPrinters.helioKKM
Imports RenviZo.frm_printDocs_ext.printBy
Imports RenviZo.Main.sale

Imports RenviZo.devices.receiptPrinters

Namespace RenviZo
Partial Public Class Main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Basket columns are read by position: 0 good id, 1 count, 2 unit price, 3 line discount
    ''' percent, 4 comment or alcohol code, and optionally 5 a modifier id. The default payedSumm of
    ''' -1 means the basket is paid exactly. All early exits return -1 before the sale is saved,
    ''' except failures after saving.
    ''' </summary>
    Public Function _salingGoods(dt_goodsToSale As DataTable, Optional clientIdForSale As Integer = -1, Optional printDoc As Boolean = False, Optional payedSumm As Decimal = -1, Optional discountOnSale As Decimal = 0.0, Optional cafeInfo() As Object = Nothing, Optional certificates As List(Of Integer) = Nothing) As Integer
        Nlogger.Debug("Начинаю продажу")
        Try
            Dim comment As String = String.Empty
            If CyvaZa.main.commentForSale Then
                Nlogger.Debug("Запрашиваю комментарий к продаже")
                comment = InputBox(locate.getMsg(locate.stringsForMsgs.введитеКомментарийКПродаже))
            End If


            ' The server is pinged before anything is written, so a lost connection cancels the
            ' sale with nothing recorded.
            If Not TellavelClient.sendPingToServer(False, 3) Then
                MessageBox.Show("Продажа не была завершена, т.к. нет связи с сервером. ", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End If


            Dim totalSumm As Decimal = 0
            ' Alcohol rows are added with four values, so the fifth column, volume, stays empty
            ' for the ЕГАИС call.
            Const fieldsOut As String = "id,alcBarcode,price,barcode,volume"
            Dim dtAlcgooods As New DataTable
            For Each c As String In fieldsOut.Split(",")
                dtAlcgooods.Columns.Add(c)
            Next

            Nlogger.Debug("Считаю сумму для всех товаров")
            Dim useEgais As Boolean = CyvaZa.main.egais.isOn
            Dim taxSysemInTheCheck As Integer = -1
            Dim different_taxSysem As Boolean = False
            Dim goodIdsCsv As String = String.Empty
            ' Builds a comma-separated id list, for example "12,15,40", which is spliced directly
            ' into the IN clause below.
            For Each dr As DataRow In dt_goodsToSale.Rows
                If goodIdsCsv.Length > 0 Then goodIdsCsv += ","

                goodIdsCsv += dr(0).ToString

            Next

            ' One query fetches category type, barcode and tax system for every basket good; later
            ' lookups read these by column position 0, 1 and 2.
            Dim adp As DataSet = SQLSelect("SELECT gc.goods_type, g.barcode, gc.taxSystem, g.id as id FROM goods as g, goodscategories as gc WHERE g.group_id=gc.id  and g.id IN (" & goodIdsCsv & ")")
            If IsNothing(adp) Then
                Nlogger.Error("Получены пустые данные в ответе на запрос информации о товарах, отменяем продажу")
                Return -1
            End If
            Dim goodsTypeFromCheck As Integer = -1
            Dim different_goods_types = False
            Nlogger.Debug("Работа с циклом: подсчет суммы, ЕГАИС, проверка СНО")
            For Each dr As DataRow In dt_goodsToSale.Rows
                Dim goodid As Integer = dr(0)
                Dim datas As String = dr(4)?.ToString
                Dim amount As Decimal = dr(2)
                Dim discount As Decimal = dr(3)
                Dim count As Decimal = dr(1)
                ' Select(...)(0) throws if a basket id has no matching goods row; the Catch then
                ' rolls back and returns -1.
                Dim goods_type As Integer = adp.Tables(0).Select("id='" & goodid & "'")(0)(0)
                If goodsTypeFromCheck = -1 Then
                    goodsTypeFromCheck = goods_type
                End If
                ' The first row's type is the reference, and the flag is set only when a later row
                ' is a certificate whose type differs from that reference.
                If goods_type <> goodsTypeFromCheck And goods_type = tellavel.db.goodsAndCategories.goodsTypes.certificates Then 'coupon
                    different_goods_types = True
                End If
                If useEgais Then
                    Dim goodBarcode As String = adp.Tables(0).Select("id='" & goodid & "'")(0)(1).ToString
                    If goods_type = tellavel.db.goodsAndCategories.goodsTypes.strongAlcohol Then
                        ' Stores the per-unit price after the line discount, not the line total,
                        ' for example price 500 with 10% gives 450.
                        dtAlcgooods.Rows.Add(goodid, datas, amount * (100 - discount) / 100, goodBarcode)
                    End If
                End If
                Dim taxSysem As Integer = adp.Tables(0).Select("id='" & goodid & "'")(0)(2)


                ' A category tax system of -1 falls back to the receipt printer's default, so
                ' mixed defaults are compared after substitution.
                If taxSysem = -1 Then taxSysem = CyvaZa.devices.receiptPrinter.defaultTaxSystem

                If taxSysemInTheCheck = -1 Then
                    taxSysemInTheCheck = taxSysem
                End If
                If taxSysem <> taxSysemInTheCheck Then
                    different_taxSysem = True

                End If

                ' The discount and the gross line are rounded separately to kopecks, for example
                ' 99.99 × 3 at 5% gives a discount of 14.9985, rounded to 15.00, and a line of
                ' 299.97 − 15.00 = 284.97.
                Dim discountResult As Decimal = Math.Round((amount * count * discount) / 100, 2, MidpointRounding.AwayFromZero)

                Dim summ As Decimal = Math.Round(amount * count, 2, MidpointRounding.AwayFromZero) - discountResult

                totalSumm += summ

            Next

            'onlyGiftCertificates


            If different_goods_types Then
                MessageBox.Show("В одном чеке не могут быть товары и подарочные сертификаты. " & vbCrLf & vbCrLf &
                                "Создайте раздельные чеки для товаров и для подарочных сертификатов.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return -1
            End If

            ''''''''''''''''''''''''''''''''' Онлайн-ККМ: проверка СНО
            If different_taxSysem Then
                ' Mixed tax systems block the sale only on these two online-KKM types; other
                ' printers proceed.
                If CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.atolKKM Or
              CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.shtrihMKKM Then

                    Nlogger.Debug("В чеке есть товары с разной СНО, отменяем продажу")
                    MessageBox.Show("В чеке есть товары с разной системой налогообложения. Продажа не может быть выполнена. " & vbCrLf & vbCrLf &
                                    "Чек может содержать товары только с одинаковой СНО.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return -1

                End If
            End If
            '''''''''''''''''''''''''''''''''
            discountOnSale = Math.Round(discountOnSale, 2)
            ' The receipt-level discount is subtracted once from the sum of already-rounded lines.
            totalSumm -= discountOnSale
            totalSumm = Math.Round(totalSumm, 2, MidpointRounding.AwayFromZero)


            ' A zero total is refused only for the MGT printer type; other types continue with a
            ' zero check.
            If totalSumm = 0 Then
                Nlogger.Debug("Общая сумма по чеку равна нулю")
                If CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.mgtKKM Then
                    Nlogger.Debug("Используется MGT, отмена продажи")
                    MessageBox.Show("Сумма по чеку равна нулю и такой чек не может быть закрыт при использовании ККМ. Необходимо изменить скидку или кол-во товаров так, чтобы сумма по чеку была больше нуля.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return -1
                End If
            End If


            If payedSumm = -1 Then payedSumm = totalSumm

            Nlogger.Debug(String.Format("Сумма товаров: {0}, скидка по чеку: {1}, оплачено: {2}", totalSumm, discountOnSale, payedSumm))

            ' Index 0 is the payment status (1 means accepted), and indexes 1 to 4 are cash, card,
            ' non-cash and bonus amounts, as the log below labels them.
            Dim paymentSumm As New List(Of Decimal) From {0, 0, 0, 0, 0, 0}


            If IsNothing(certificates) Then certificates = New List(Of Integer)

            ' The wallet dialog is shown when any extended payment source could apply: extra
            ' methods, deposits, a client order, certificates or a customer display.
            If CyvaZa.main.useExtPayMethods Or
               CyvaZa.discount.depositSystemOn Or
               clientOrder IsNot Nothing Or
               certificates.Count > 0 Or
               CyvaZa.devices.display.type Then
                displays.sendText({"К ОПЛАТЕ: " & totalSumm.ToString("# ##0.00")})
                Dim walletResult() As Decimal = frm_selectWallet_new._show(totalSumm, payedSumm, clientIdForSale, False, If(IsNothing(clientOrder), -1, clientOrder.id), certificates)

                paymentSumm = walletResult.ToList

            Else

                ' Without the dialog, the whole paid amount is treated as accepted cash.
                paymentSumm = New List(Of Decimal) From {1, payedSumm, 0, 0, 0, 0}
            End If


            Dim correctionForPrinter As Decimal = kkmPrinters.getCorrectionWithOnlineKkm(dt_goodsToSale, paymentSumm.ToArray, discountOnSale)
            If correctionForPrinter <> 0 Then
                ' The difference is shown in kopecks, for example a correction of 0.03 shows "3",
                ' and the printed total becomes totalSumm − correction.
                If MessageBox.Show("При печати на Онлайн-ККМ сумма чека будет отличаться на " & (Math.Abs(correctionForPrinter) * 100).ToString("##0") & " копеек от расчета программы и составит:  " & (totalSumm - correctionForPrinter).ToString("N2") & vbCrLf &
                                vbCrLf & "Данная ситуация связана с необходимостью выполнения требований 54-ФЗ, где информация о ценах передается с учетом скидок\округлений\баллов. Вы можете изменить содержимое чека, чтобы избежать возникновения данной ситуации." & vbCrLf &
                                vbCrLf & "Продолжить печать чека?", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                    Return -1
                End If
            End If

            If KazanRepay <> KazanPay.none Then
                Return -1
            End If

            ' Any status other than 1 from the wallet dialog cancels the sale.
            If paymentSumm(0) = 1 Then
            Else
                Return -1
            End If

            ' The paid amount is recomputed from the chosen payment split, replacing the value
            ' passed in.
            payedSumm = 0
            For i As Integer = 1 To 5
                payedSumm += paymentSumm(i)
            Next

            Dim prePayments(2) As Decimal

            If clientOrder IsNot Nothing Then
                For i As Integer = 0 To 2
                    ' TOTAL yields 0 rather than NULL when an order has no payments of a method,
                    ' so the Decimal assignment does not fail; order pre-payments for methods 0 to
                    ' 2 count toward the paid amount.
                    prePayments(i) = SQLSelect("SELECT TOTAL(summ) FROM order_payments WHERE pay_method=" & i & " and is_deleted=0 and order_id=" & clientOrder.id).Tables(0).Rows(0)(0)
                    payedSumm += prePayments(i)
                Next
            End If

            Dim paymentLog As String = String.Format("Статус оплаты:{0}, наличные: {1}, карта:  {2}, безнал: {3}, бонусы: {4}. Всего внесено: {5}",
                     If(paymentSumm(0) = 1, "OK", "отказ"), paymentSumm(1), paymentSumm(2), paymentSumm(3), paymentSumm(4), payedSumm)
            Nlogger.Debug(paymentLog)


            Dim userId As Integer = -1
            ' When authorisation on sale is required, a failed login cancels before any credit or
            ' ЕГАИС work.
            If CyvaZa.users.needAtuhOnSale Then
                Nlogger.Debug("Привязываю пользователя к продаже")
                Auth_user.doAuth()
                If Auth_user.authSuccess = False Then
                    Nlogger.Debug("Авторизация не пройдена")
                    Return -1
                End If
                userId = Auth_user.authUserId
                Nlogger.Debug("Авторизовался пользователь: " & userId)
            End If


            ' Underpayment turns the sale into a credit, for example total 1000 with 600 paid
            ' opens the credit form with 400.00.
            If payedSumm < totalSumm Then
                If clientOrder IsNot Nothing Then

                    MessageBox.Show("Оформление продажи в долг, созданной из заказа недоступно. Вы можете внести предоплату за заказ или оплатите продажу полностью.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return -1
                End If
                ' This check uses the form's certificatesInBasket, not the certificates parameter.
                If certificatesInBasket.Count > 0 Then
                    MessageBox.Show("Оформление продажи в долг, в которой используется оплата сертификатами недоступна.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return -1
                End If

                Nlogger.Debug("Сумма оплаты меньше общей суммы, оформляем в долг")

                With frm_AddCredit
                    ._clientId = clientIdForSale
                    ' -------------
                    .txt_summ.Text = (totalSumm - payedSumm).ToString("N2")
                    ' -------------
                    .ShowDialog()
                End With

                ' Closing the credit form without confirming cancels the whole sale.
                If frm_AddCredit._isClosed Then
                    Nlogger.Debug("Оплата в долг отменена, отмена продажи")
                    Return -1
                End If

                If clientIdForSale = -1 Then
                    Nlogger.Debug("Клиент для покупки не был указан, подставляем из клиента, для которого оформляется продажа в долг")
                    clientIdForSale = frm_AddCredit._clientId
                End If

                ' The credit form's comment replaces any comment entered at the start.
                comment = frm_AddCredit._comment

                ' A credit sale always needs a user, so authorisation is requested here if it was
                ' not done earlier.
                If userId = -1 Then
                    Nlogger.Debug("Запрашиваю авторизацию пользователя")
                    Auth_user.doAuth()
                    If Auth_user.authSuccess = False Then
                        Nlogger.Debug("Отмена авторизации, отмена продажи")
                        Return -1
                    End If
                    userId = Auth_user.authUserId
                End If

            End If


            ' ЕГАИС is contacted before the sale is saved, so a failed submission leaves no sale
            ' record.
            If dtAlcgooods.Rows.Count > 0 And CyvaZa.main.egais.sendSales Then
                Nlogger.Debug("Отправляю информацию о продаже алкоголя в ЕГАИС")
                Dim egaisSent As Boolean = sendSaleToEgais(dtAlcgooods)
                If Not egaisSent Then
                    MessageBox.Show("Фиксация продажи алкогольной продукции через ЕГАИС не была завершена или завершилась с ошибкой. " & vbCrLf & vbCrLf & "Попробуйте еще раз или удалите алкогольную продукцию из чека.", "TELLAVEL.Market - ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Nlogger.Debug("Не удалось отправить данные о продаже в ЕГАИС")
                    Return -1
                Else
                    showNotification("TELLAVEL.Market - ЕГАИС", "Фиксация продажи алкогольной продукции через ЕГАИС успешно выполнена.")
                End If
            End If


            ' Document mode codes as used here are 0 for fiscal and 1 for non-fiscal; MGT printers
            ' use 2 for non-fiscal.
            Dim st_nonFiscal_doc As Integer = If(CyvaZa.main.nonFiscalForTelsadex, 1, 0)

            Dim _isMGT = (CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.mgtKKM)
            Dim _isHELIO = (CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.helpMicro)

            ' With Sens_main visible, the cashier is asked directly; otherwise the non-fiscal
            ' checkbox decides.
            If Sens_main.Visible Then
                If CyvaZa.devices.receiptPrinter.allowPrintNonFiscalDocumnt And (_isMGT Or _isHELIO) Then
                    If MessageBox.Show("Печатать фискальный чек?" & vbCrLf & vbCrLf & "ДА - фискальный" & vbCrLf & "НЕТ - нефискальный", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        st_nonFiscal_doc = If(CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.mgtKKM, 2, 1)
                    End If
                End If
            Else
                If chk_nonFiscalDocument.Visible And chk_nonFiscalDocument.Checked Then
                    st_nonFiscal_doc = If(CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.mgtKKM, 2, 1)
                End If
            End If
            ' When printEachXonFiscal is not -1, card or non-cash payments keep the current mode.
            ' Other sales increment a counter, and only the Xth keeps it while the rest become
            ' non-fiscal; with X = 3, sales 1 and 2 are non-fiscal, and sale 3 resets the counter.
            If CyvaZa.devices.receiptPrinter.printEachXonFiscal = -1 Then
            Else
                If paymentSumm(2) > 0 Or paymentSumm(3) > 0 Then
                Else
                    fiscalPrintCount += 1
                    If fiscalPrintCount >= CyvaZa.devices.receiptPrinter.printEachXonFiscal Then
                        fiscalPrintCount = 0
                    Else
                        st_nonFiscal_doc = 1
                    End If
                End If
            End If

            ' The sale is stored as fiscal only if the printer is a KKM, the mode is fiscal and
            ' printing was requested.
            Dim isFiscalforKKM = CyvaZa.devices.receiptPrinter.isKKm And st_nonFiscal_doc = 0 And printDoc

            Dim saleId As Integer = -1
            Dim saleInfo As New sale With {.data = New sale.saleData With {.comment = comment, .clientId = clientIdForSale, .userId = userId, .certificates = certificatesInBasket, .discountOnSale = discountOnSale, .isFiscal = isFiscalforKKM, .paymentsList = paymentSumm, .prePayments = prePayments.ToList, .totalSumm = totalSumm, .goodsList = New List(Of sale.saleData.good)}}
            For Each dr As DataRow In dt_goodsToSale.Rows
                Dim goodId As Integer = dr(0)
                Dim count As Decimal = dr(1)
                Dim amount As Decimal = dr(2)
                Dim discount As Decimal = dr(3)
                Dim com As String = dr(4).ToString
                Dim modClassification As Integer = -1
                ' The modifier column is optional; five-column tables store -1.
                If dt_goodsToSale.Columns.Count > 5 Then
                    modClassification = dr(5)
                End If

                saleInfo.data.goodsList.Add(New sale.saleData.good With {.id = goodId, .count = count, .price = amount, .discount = discount, .comment = com, .modId = modClassification})

            Next
            ' save returns -1 on failure, which is checked right below.
            saleId = saleInfo.save()

            If saleId = -1 Then
                MessageBox.Show("Продажа не была зафиксирована на из-за возникшей ошибки.", "TELLAVEL.Market - ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Nlogger.Error("Продажа не зафиксирована из-за ошибки. ")
                Return -1
            End If


            Dim bonusForSaleSumm As Decimal = 0

            ' Bonus points need a client, the deposit system on and a client group that allows
            ' bonuses.
            If clientIdForSale <> -1 Then
                If CyvaZa.discount.depositSystemOn Then
                    Dim client As tellavel.db.clientsAndGroups.client = tellavel.db.clientsAndGroups.client.getClientById(clientIdForSale)

                    If client.getGroup.nonUseBonus = False Then

                        bonusForSaleSumm = bonusForSale(saleId)
                        If bonusForSaleSumm > 0 Then showNotification("Баллы зачислены", "Покупателю зачислено " & bonusForSaleSumm.ToString("N2") & " баллов")

                    End If

                End If
            End If


            If printDoc Then
                Dim idDoc As Integer = saleId
                Dim numberTable As Integer = 0
                ' For cafe orders, a positive cafeInfo(0) replaces the sale id printed on the
                ' check, and cafeInfo(1) is the table number.
                If Not IsNothing(cafeInfo) Then
                    If cafeInfo(0) > 0 Then idDoc = cafeInfo(0)
                    numberTable = cafeInfo(1)
                End If
                Dim printDocs4 As New printDocs With {.clientId = clientIdForSale}

                Nlogger.Debug("Отправляем на печать чек при завершении продажи")
                printDocs4.printShopCheck(dt_goodsToSale, idDoc, paymentSumm.ToArray, st_nonFiscal_doc, discountOnSale, numberTable, userId, False, False, #1/1/2001#, prePayments, comment, bonusForSaleSumm)

            End If


            Nlogger.Debug("Продажа завершена, возвращаю ИД:" & saleId)
            Return saleId

        Catch ex As Exception

            ' Pending database work is rolled back before the error dialog, and the caller sees
            ' -1.
            SQLrollback()
            frm_errorMsg.error("Ошибка записи информации о продаже", ex)

            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Awards deposit points for one saved sale item using the first active deposit rule linked to
    ''' the item's goods group, and returns False only when an exception occurs. A missing sale item
    ''' makes Rows(0) throw and also ends in False.
    ''' </summary>
    Private Shared Function setDeposit(saleItemId As Integer, Optional coeff As Decimal = 1) As Boolean
        Try


            Dim dt As DataTable = SQLSelect("SELECT  si.good_id, g.group_id, si.count, si.discount, si.price FROM sale_items as si, goods as g WHERE g.id=si.good_id and si.id=" & saleItemId).Tables(0)
            Dim groupId As Integer = dt.Rows(0)("group_id")

            Dim dtr = SQLSelect("SELECT dr.value FROM deposit_rules as dr, deposit_rules_group as drg WHERE drg.rule_id=dr.id and dr.is_deleted=0 and drg.group_id=" & groupId).Tables(0)
            ' With no active rule for the group, nothing is written and the result is still True.
            If Not IsNothing(dtr) Then
                If dtr.Rows.Count > 0 Then


                    Dim rule As Decimal = dtr.Rows(0)("value")
                    Dim count As Decimal = dt.Rows(0)("count")
                    Dim discount As Decimal = dt.Rows(0)("discount")
                    Dim price As Decimal = dt.Rows(0)("price")

                    ' Points are the discounted line total times the rule percent times coeff, for
                    ' example 2 × 150 at 10% is 270, and a 5% rule gives 13.5.
                    Dim depositSumm As Decimal = count * price * ((100 - discount) / 100) * (rule / 100) * coeff
                    Nlogger.Debug("Начисляем баллы: " & depositSumm & ", с коэффициентом: " & coeff)

                    SQLInsertUpdate("INSERT INTO deposit_journal (sale_item_id, points, comment) VALUES (" & saleItemId & " ," & SummSQL(depositSumm) & ", '')", True)


                End If
            End If


            Return True

        Catch ex As Exception
            ' Errors are both logged and sent through sendError before returning False.
            Nlogger.Error(ex, "Ошибка записи информации о начислении баллов")
            sendError(ex, "Ошибка записи информации о начислении баллов")
            Return False
        End Try
    End Function

End Class
End Namespace
