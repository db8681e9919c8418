' Reports sold alcohol bottles to the alcohol tracking service and prints a slip with the link it
' returns, and also handles the main sales form's basket, menu and toolbar events. sendSaleToEgais
' fills an XML template from company settings, cash register counters and the goods table, sends
' it, parses the reply and prints it on whichever receipt device is configured. Basket edits go
' through dg_basket and always end with basket.reCalc so totals stay in step. Menu handlers mostly
' open other forms, and activateHistoryForm reuses an open history window for the same action.
' idleTimer_Tick locks the session after inactivity using the shared lastAccessTime field.
Imports System.IO
Imports FastReport

Imports System.Data.SQLite
Imports My
Imports System.Windows.Forms.ToolStripButton
Imports RenviZo.Funcs
Imports RenviZo.PublicSub
Imports System.Windows.Forms
Imports RenviZo.egais
Imports System.Xml
Imports TELLAVEL.Printer
Imports System.Drawing.Printing
Imports RenviZo.tellavel.datamatrix
Imports RenviZo.tellavel.devices

Namespace RenviZo
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'переменные для хранения данных о заказе

    ''' <summary>
    ''' Reports a sale of alcohol goods to the state tracking service (ЕГАИС) through the local УТМ,
    ''' then prints a slip with the returned link as a QR code. goodsT is read by position: column 0
    ''' as Integer, 1 as the product code, 2 as Decimal price, 3 as the EAN text. Returns False when
    ''' the template is missing, the ККМ cannot be reached, the send fails or anything throws (shown
    ''' through frm_errorMsg).
    ''' </summary>
    Private Shared Function sendSaleToEgais(goodsT As DataTable) As Boolean
        Try
            Nlogger.Debug("")
            Nlogger.Debug("Начинаю фиксацию продажи алкогольной продукции через ЕГАИС")
            Dim bottlesXml As String = String.Empty
            ' Each row adds one Bottle element and a line break to bottlesXml, and the result is
            ' pasted whole into the #BOTTLES# placeholder. Values are inserted as they are, with
            ' no XML escaping, and volume is always written empty. An empty table gives an empty
            ' bottle list that is still sent.
            For Each cRow As DataRow In goodsT.Rows
                'Цена в формате 146405.90
                'Считываем номер бутылки
                Dim goodId As Integer = cRow(0)
                'Считываем штрих-код продукции
                Dim alcBarcode As String = cRow(1).ToString
                ' The price passes through xmlHelper.decToXml so it appears in the dotted form
                ' shown above. CType throws on DBNull or non-numeric text, and the Catch then
                ' turns that into a False result.
                Dim price As Decimal = CType(cRow(2), Decimal)
                Dim ean As String = Trim(cRow(3).ToString)
                Dim alcPrecent As Decimal = 0
                'Подготавливем запись с бутылками
                bottlesXml += "<Bottle price=""" + xmlHelper.decToXml(price) + """ barcode=""" + alcBarcode + """ ean=""" + ean + """ volume="""" />" + vbCrLf
            Next
            Nlogger.Debug("Разбор таблицы товаров для фиксации продажи в ЕГАИС завершен, начинаю подготовку шаблона")
            'Подготавливаем файл
            Dim egaisPath As String = Funcs.Paths.AppDataPath + "\egais\templates\cheque.xml"
            ' The template is checked before any cash register is contacted, so a missing file
            ' fails without touching the device.
            If Not File.Exists(egaisPath) Then
                MessageBox.Show("Не найден файл шаблона для отправки факта продажи алкогольной продукции через ЕГАИС.", "TELLAVEL.Market - фиксация продажи в ЕГАИС", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Nlogger.Error("Не найдет файл шаблона для отправки факта продажи")
                Return False
            End If
            Dim egaisT As String = File.ReadAllText(egaisPath)

            'название фирмы
            Dim firmName As String = CyvaZa.company.name
            'ИНН
            Dim firmINN As String = CyvaZa.company.inn
            'КПП
            Dim firmKPP As String = CyvaZa.company.kpp

            'номер кассы
            Dim cashBoxNum As String = "001"
            'номер смены
            Dim shiftNum As String = Now.ToString("yyyyMMdd")
            'номер чека
            Dim chequeNum As String = CInt(Main.lbl_sale_num.Text).ToString

            ' Double quotes are stripped from the firm name before it goes into the template and
            ' onto the printed slip.
            firmName = Replace(firmName, """", "")

            'Если сервер не указан или разрешена печать на клиентах
            If Not (CyvaZa.netWork.state = CyvaZa.netWorkState.client And CyvaZa.devices.receiptPrinter.printOnServer) Then
                Select Case CyvaZa.devices.receiptPrinter.type
                    Case CyvaZa.devices.receiptPrinter.types.atolKKM
                        ' A register object of unset type is connected with connect(False), and
                        ' the session and cheque counters are read only after that connection
                        ' reports done.
                        Using kkm As New tellavel.devices.kkm.baseKkm(tellavel.devices.kkm.baseKkm.kkmTypes.notSet)
                            If kkm.connect(False).result = tellavel.devices.kkm.actionResult.results.done Then
                                shiftNum = kkm.sessionNumber.ToString
                                chequeNum = kkm.chequeNumber.ToString
                            Else
                                MessageBox.Show("Фиксация продажи алкогольной продукции в УТМ невозможна, т.к. не удалось подключиться ККМ. " + vbCrLf + vbCrLf + "Пожалуйста, проверьте подклчюение ККМ и повторите попытку. ", "TELLAVEL.Market - ЕГАИС", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Nlogger.Error("Фиксация продажи алкогольной продукции в ЕГАИС отменена, т.к. не удалось подклчиться к ККМ АТОЛ")
                                Return False
                            End If
                        End Using
                    Case CyvaZa.devices.receiptPrinter.types.shtrihMKKM
                        ' GetECRStatus refreshes the shared register object first, so
                        ' SessionNumber and OpenDocumentNumber reflect the device's current state.
                        With Main.ShtrihMkkm
                            .GetECRStatus()
                            shiftNum = .SessionNumber.ToString
                            chequeNum = .OpenDocumentNumber.ToString
                        End With
                End Select
            End If

            'Заполняем данными
            egaisT = Replace(egaisT, "#INN#", firmINN)
            egaisT = Replace(egaisT, "#KPP#", firmKPP)
            egaisT = Replace(egaisT, "#ADDRESS#", CyvaZa.company.address)
            egaisT = Replace(egaisT, "#NAME#", firmName)

            egaisT = Replace(egaisT, "#KASSA_NUM#", cashBoxNum)
            egaisT = Replace(egaisT, "#SHIFT_NUM#", shiftNum)
            egaisT = Replace(egaisT, "#NUMBER#", chequeNum)
            ' The send time is ten digits: day, month, two-digit year, hour and minute.
            egaisT = Replace(egaisT, "#DATE_TIME#", Now.ToString("ddMMyyHHmm"))
            egaisT = Replace(egaisT, "#BOTTLES#", bottlesXml)

            Nlogger.Debug(egaisT)
            'Сохраняем в файл
            Nlogger.Debug("Готовим файл чека для отправки в УТМ")
            Dim egaisFilePath As String = Funcs.Paths.AppDataPath + "\egais\to_send\Cheque.xml"
            ' The same file name under to_send is overwritten on every sale and written as UTF-8.
            File.WriteAllText(egaisFilePath, egaisT, System.Text.Encoding.UTF8)
            Nlogger.Debug("Отправляем чек в УТМ")
            ' answer.result tells whether the transport accepted the file, and answer.answer holds
            ' the raw reply text that is parsed below.
            Dim answer = egais.sendFileCmd("/xml", egaisFilePath)
            Nlogger.Debug("Получен ответ от УТМ: " + answer.answer)
            If Not answer.result Then
                Dim msg As String = "Не удалось отправить чек в ЕГАИС, возможно, УТМ не запущен."
                MessageBox.Show(msg, "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Nlogger.Error(msg)
                Return False
            End If
            Nlogger.Debug("Разбираю ответ от УТМ")
            ' The reply is loaded with no XML resolver, so external references in it are not
            ' fetched.
            Dim bottlesAllDoc As New XmlDocument With {.XmlResolver = Nothing, .InnerXml = answer.answer}
            Nlogger.Debug("Получаю подпись  из ответа")
            ' Only the first url and sign elements are used. If the reply has no url element,
            ' Item(0) is Nothing, and the exception is reported by the Catch below, which returns
            ' False.
            Dim url As String = bottlesAllDoc.GetElementsByTagName("url").Item(0).InnerText
            Dim egaisSign As String = bottlesAllDoc.GetElementsByTagName("sign").Item(0).InnerText
            Nlogger.Debug("url: " + url)
            Nlogger.Debug("sign: " + egaisSign)
            ' Slip printing opens its own register connection. Unlike the counter query above,
            ' this branch accepts both atolKKM and atol10Kkm types. If the connection fails,
            ' nothing is printed and the function still returns True.
            If CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.atolKKM Or CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.atol10Kkm Then
                ' The slip is framed by paper cuts and dashed lines, and the URL is printed as a
                ' QR code and then again as text.
                Using kkm As New tellavel.devices.kkm.baseKkm(tellavel.devices.kkm.baseKkm.kkmTypes.notSet)
                    If kkm.connect(False).result = tellavel.devices.kkm.actionResult.results.done Then
                        kkm.cutPaper()
                        kkm.printNonFiscalString("----------------", tellavel.devices.kkm.textPosition.center, False)
                        kkm.printNonFiscalString(" ", tellavel.devices.kkm.textPosition.left, False)
                        kkm.printNonFiscalString(firmName, tellavel.devices.kkm.textPosition.center, False)
                        kkm.printNonFiscalString("ИНН: " + firmINN + "   КПП: " + firmKPP, tellavel.devices.kkm.textPosition.left, False)
                        kkm.printNonFiscalString("КАССА: " + cashBoxNum + "   СМЕНА: " + shiftNum, tellavel.devices.kkm.textPosition.left, False)
                        kkm.printNonFiscalString("ЧЕК: " + chequeNum + "  ДАТА: " + Now.ToString("dd.MM.yyyy HH:mm"), tellavel.devices.kkm.textPosition.left, False)
                        kkm.printNonFiscalString(" ", tellavel.devices.kkm.textPosition.left, False)
                        kkm.printBarcode(url, tellavel.devices.kkm.IKkm.barcodeTypes.qrCode)
                        kkm.printNonFiscalString(url, tellavel.devices.kkm.textPosition.left, False)
                        kkm.printNonFiscalString(" ", tellavel.devices.kkm.textPosition.left, False)
                        kkm.printNonFiscalString("----------------", tellavel.devices.kkm.textPosition.center, False)
                        kkm.cutPaper()
                    End If
                End Using
            Else
                'Если сервер не указан или разрешена печать на клиентах
                If Not (CyvaZa.netWork.state = CyvaZa.netWorkState.client And CyvaZa.devices.receiptPrinter.printOnServer) Then
                    With New printDocs
                        .cutNonFiscalDoc()
                        .printNonFiscalString("----------------", False, 1)
                        .printNonFiscalString(" ", False, 0)
                        .printNonFiscalString(firmName, False, 1)
                        .printNonFiscalString("ИНН: " + firmINN + "   КПП: " + firmKPP, False, 0)
                        .printNonFiscalString("КАССА: " + cashBoxNum + "   СМЕНА: " + shiftNum, False, 0)
                        .printNonFiscalString("ЧЕК: " + chequeNum + "  ДАТА: " + Now.ToString("dd.MM.yyyy HH:mm"), False, 0)
                        .printNonFiscalString(" ", False, 0)
                        .printBarcode(url, 0)
                        .printNonFiscalString(url, False, 0)
                        .printNonFiscalString(" ", False, 0)
                        .printNonFiscalString("----------------", False, 1)
                        .cutNonFiscalDoc()
                    End With
                End If
            End If
            ' True means the cheque was accepted and its reply parsed, whether or not a slip came
            ' out.
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка фиксации продажи алкогольной продукции через ЕГАИС", ex, False)
            Return False
        End Try
    End Function

    'Изменение комментария к выбраной в корзине товару
    Private Sub editComment() Handles miGoodComment.Click
        Try
            ' Editing runs only if at least one non-deleted category requires a comment. Otherwise
            ' the handler does nothing and shows no message.
            Dim haveComment As Boolean = CType(SQLSelect("SELECT COUNT(id) FROM goodsCategories WHERE is_deleted=0 and needComment=1").Tables(0).Rows(0)(0), Integer) > 0
            If haveComment Then
                ' Exactly one selected basket row is required, and any other count shows a
                ' warning.
                If dg_basket.SelectedRows.Count = 1 Then
                    Dim selRow As DataGridViewRow = dg_basket.SelectedRows(0)
                    Dim gName As String = selRow.Cells(cGoodName.Index).Value.ToString
                    Dim gComment As String = selRow.Cells(cComment.Index).Value.ToString
                    Dim gType As Integer = selRow.Cells(cGoodType.Index).Value

                    Dim newVal As String
                    ' Goods that are not strong alcohol leave the loop after one dialog. For
                    ' strong alcohol, checkCommentForAlcohol decides: 2 reopens the dialog, 0
                    ' hides the row, recalculates the basket and leaves without saving the
                    ' comment, and any other value accepts the entered text.
                    Do
                        'Отображение формы
                        newVal = frm_goodComment._show(gComment, gName, True, -1, False, False)

                        If gType <> tellavel.db.goodsAndCategories.goodsTypes.strongAlcohol Then Exit Do

                        Dim checkResult = checkCommentForAlcohol(selRow, newVal)
                        Select Case checkResult
                            Case 2
                                Continue Do
                            Case 0
                                'удаляем товар
                                selRow.Visible = False
                                basket.reCalc()
                                Exit Sub
                            Case Else
                                Exit Do
                        End Select
                    Loop

                    dg_basket.SelectedRows(0).Cells(cComment.Index).Value = newVal
                    dg_basket.SelectedRows(0).Cells(cComment.Index).Tag = True 'В теге отмечаем, что комментарий введен (нужно его передавать)
                Else
                    MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else

            End If

        Catch ex As Exception
            frm_errorMsg.error("Ошибка редактирования комментария в корзине", ex, True)
        End Try
    End Sub

    Private Sub dg_basket_RowsRemoved(sender As Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dg_basket.RowsRemoved
    End Sub

    Private Sub ЖурналПродажToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ЖурналПродажToolStripMenuItem.Click
        ' Prints the alcohol sales journal.
        egais.printAcoholJournal()
    End Sub

    Private Sub ВскрытьТаруToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ВскрытьТаруToolStripMenuItem.Click
        Dim wf As New frm_goodsListForActions
        ' Opens the goods action list in open-package mode. The -1 argument is passed unchanged.
        wf._show(frm_goodsListForActions.actionsWithGoods.egaisOpenPack, -1)
    End Sub

    Private Sub ЖурналВскрытияТарыToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ЖурналВскрытияТарыToolStripMenuItem.Click
        ' Shares activateHistoryForm with the inventory and client order menus, so only one
        ' history window per action is kept.
        activateHistoryForm(frm_goodsListForActions.actionsWithGoods.egaisOpenPack)
    End Sub


    Private Sub chk_print_Click(sender As Object, e As EventArgs) Handles chk_print.Click
        ' The warning appears only when printing is switched on with no printer type configured.
        ' The checkbox stays checked either way.
        If chk_print.Checked And CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.none Then
            MessageBox.Show(locate.getMsg(locate.stringsForMsgs.выВключилиОпциюДляПечатиЧекаНоВнастройкахНеУказанТипПринтера), "TELLAVEL.Market - печать чека", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub TestMsgToSupportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestMsgToSupportToolStripMenuItem.Click
        ' With a partner id set, support contacts come from Funcs.ParnterInfo and fill the
        ' message's format slots, with an empty string in the third slot. Without one, a contacts
        ' page is opened in the default browser.
        If CyvaZa.main.partnerId.Length > 0 Then
            Dim partnerInfo As New Funcs.ParnterInfo
            MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.пожалуйстаОбратитесьКпредставителюВвашемРегионе), partnerInfo.companyName, partnerInfo.email, "", partnerInfo.site), "TELLAVEL.Market - тех. поддержка", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Process.Start("https://vendor.example/contacts/")
        End If
    End Sub

    Private Sub ЖурналИнвентаризацийToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ЖурналИнвентаризацийToolStripMenuItem.Click
        activateHistoryForm(frm_goodsListForActions.actionsWithGoods.inventory)
    End Sub

    Private Sub cmd_close_Click(sender As Object, e As EventArgs) Handles cmd_close.Click
        Close()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        Close()
    End Sub

    Private Sub trayIcon_BalloonTipShown(sender As Object, e As EventArgs)

    End Sub

    Private Sub ГрупповоеРедактированиеToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ГрупповоеРедактированиеToolStripMenuItem.Click
        Dim wf As New frm_goodsListForActions
        wf._show(frm_goodsListForActions.actionsWithGoods.groupEdit, -1)
    End Sub

    Private Sub ОтчетПродавцаToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles miSalerOrder.Click
        frm_salerReport.ShowDialog()
    End Sub

    Private Sub txt_shtrih_MouseHover(sender As Object, e As EventArgs) Handles txt_shtrih.MouseHover
        ' All MouseHover handlers below call showTip with a title naming the action and its
        ' shortcut, a body text, the hovered control, an info icon and a position under the
        ' control.
        showTip("Поиск товара (Home)",
          "Начните вводить название товара или отсканируйте его штрих-код.",
          txt_shtrih,
          ToolTipIcon.Info, True, Funcs.TipPosition.bottom)
    End Sub

    Private Sub cmd_edit_MouseHover(sender As Object, e As EventArgs) Handles cmd_edit.MouseHover
        showTip("Изменить количество (F5)",
          "Нажмите, чтобы изменить количество для одного или нескольких выбранных товаров в корзине.",
          cmd_edit,
          ToolTipIcon.Info, True, Funcs.TipPosition.bottom)
    End Sub

    Private Sub cmd_total_MouseHover(sender As Object, e As EventArgs) Handles cmd_total.MouseHover
        showTip("Завершить продажу (Ctrl+Enter)",
                "Нажмите, чтобы завершить продажу. " + Chr(13) + Chr(10) + "Если включены дополнительные способы оплаты, потребуется указать способ платежа.",
                cmd_total,
                ToolTipIcon.Info, True, TipPosition.bottom)
    End Sub

    Private Sub cmd_fav_MouseHover(sender As Object, e As EventArgs) Handles cmd_fav.MouseHover
        showTip("Избранные товары (F10)",
                "Нажмите, чтобы открыть список избранных товаров." + Chr(13) + Chr(10) + "Избранные товары позволяют быстро добавить в чек необходимую позицию.",
                cmd_fav,
                ToolTipIcon.Info, True, TipPosition.bottom)
    End Sub

    Private Sub cmd_allGoods_MouseHover(sender As Object, e As EventArgs) Handles cmd_allGoods.MouseHover
        showTip("Поиск товаров",
                "Нажмите, чтобы список товаров, доступных для продажи." + Chr(13) + Chr(10) +
                "В окне поиска можно использовать дополнительные фильтры: цена, количество и т.п.",
                cmd_allGoods,
                ToolTipIcon.Info, True, TipPosition.bottom)
    End Sub

    Private Sub cmd_discount_MouseHover(sender As Object, e As EventArgs) Handles cmd_discount.MouseHover
        showTip("Изменить скидку (F6)",
          "Нажмите, чтобы изменить скидку для одного или нескольких выбранных товаров в корзине.",
          cmd_discount,
          ToolTipIcon.Info, True, Funcs.TipPosition.bottom)
    End Sub

    Private Sub cmd_delete_MouseHover(sender As Object, e As EventArgs) Handles cmd_delete.MouseHover
        showTip("Удалить из корзины (Del)",
          "Нажмите, чтобы удалить из корзины выбранные товары.",
          cmd_delete,
          ToolTipIcon.Info, True, Funcs.TipPosition.bottom)
    End Sub

    Private Sub chk_print_MouseHover(sender As Object, e As EventArgs) Handles chk_print.MouseHover
        showTip("Печатать чек (Ctrl+P)",
           "Если включить опцию, то после нажатия ИТОГ, программа напечатает чек." + Chr(13) + Chr(10) + "Для печати необходимо, чтобы был настроен принтер чеков",
           chk_print,
           ToolTipIcon.Info, True, Funcs.TipPosition.bottom)
    End Sub

    Private Sub Main_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
    End Sub

    Private Sub txt_nal_summ_MouseHover(sender As Object, e As EventArgs) Handles txt_nal_summ.MouseHover
        showTip("Сумма, полученная от покупателя (Insert)",
           "Введите сумму, полученную от покупателя. Если необходимо оформить продажу" + Chr(13) + Chr(10) + "в долг, введите сумму меньше, чем общая сумма к оплате.",
           txt_nal_summ,
           ToolTipIcon.Info, True, Funcs.TipPosition.bottom)
    End Sub

    Private Sub ВозвратПоставщикуToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ВозвратПоставщикуToolStripMenuItem.Click
        MessageBox.Show("Возврат поставщику через ЕГАИС в этой версии недоступен.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub lbl_sale_num_Click(sender As Object, e As EventArgs) Handles lbl_sale_num.Click
        Nlogger.Debug("Нажата ссылка с номером продажи")
        ' Clicking the sale number label opens the sales journal.
        showSaleJournal()
    End Sub

    Private Sub ЗагрузитьФайлСТоварамиToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ЗагрузитьФайлСТоварамиToolStripMenuItem.Click
        Try
            Dim OFD As New OpenFileDialog With {.CheckPathExists = True,
                                          .Title = "Выберите файл для загрузки данных",
                                          .Filter = "Файл xml| *.xml"}
            OFD.ShowDialog()
            ' A cancelled dialog leaves FileName empty, so the length check makes cancel a no-op.
            If OFD.FileName.Length > 3 Then
                Dim goodsXd As New XmlDocument With {.XmlResolver = Nothing}
                Dim goodsFs As New FileStream(OFD.FileName, FileMode.Open, FileAccess.Read)
                ' The file is read once only to find its root element name. The stream is closed
                ' before the loader opens the same path again.
                goodsXd.Load(goodsFs)
                goodsFs.Close()

                ' The root name is compared in lower case: goods loads the catalog, clients loads
                ' buyers, and any other root is ignored with no message.
                Select Case goodsXd.DocumentElement.Name.ToLower
                    Case "goods" ' Если выгрузка с ТМ КАССА, значит необходимо загрузить номенклатуру (каталог товаров)
                        If syncXml.loadCatalog(OFD.FileName, True) Then
                            MessageBox.Show("Каталог товаров успешно загружен")
                        End If

                    Case "clients"
                        If syncXml.loadClients(OFD.FileName, True) Then
                            MessageBox.Show("Список покупателей успешно загружен")
                        End If
                End Select

            End If

        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки файла для обмена", ex, True)
        End Try
    End Sub

    Private Sub ВыгрузитьФайлСПродажамиToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ВыгрузитьФайлСПродажамиToolStripMenuItem.Click
        Try
            Dim FBD As New FolderBrowserDialog With {.RootFolder = Environment.SpecialFolder.Desktop,
                .Description = "Выберите папку для сохранения файлов"}
            FBD.ShowDialog()
            ' A cancelled folder dialog leaves SelectedPath empty, and nothing is exported.
            If FBD.SelectedPath.Length > 0 Then
                If syncXml.uploadSales(FBD.SelectedPath, #1/1/2001#, #1/1/2001#) Then
                    MessageBox.Show("Успешно сохранено")

                End If

            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка выгрузки данных для обмена", ex, True)
        End Try

    End Sub

    Private Sub selectClientByHand() Handles chk_discount.Click
        ' Unchecking resets the discount here and again in the Else branch, so the reset runs
        ' twice on that path.
        If chk_discount.Checked = False Then discount_reset()
        Try
            panel_clientInfo.Enabled = chk_discount.Checked
            If chk_discount.Checked Then
                ' If the access check returns the cancel id, the box is unchecked and the discount
                ' reset, so no client stays attached without permission.
                If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.basket_selectClient, -1, True) = defs.authUserId_cancel Then
                    chk_discount.Checked = False
                    discount_reset()
                    Debug.WriteLine("Отменена операции, недостаточно прав")
                    Exit Sub
                End If

                ' The client picker opens only when no client is selected yet; -1 marks that
                ' state.
                If _clientId = -1 Then
                    getClient(-1)
                End If
            Else
                discount_reset()
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при установке флага ПОКУПАТЕЛЬ", ex, True)
        End Try

    End Sub

    Private Sub ЗапросОстатков1РегТорговыйЗалToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ЗапросОстатков1РегТорговыйЗалToolStripMenuItem.Click
        ' Requests stock for register 1. The menu below requests register 2 through the same call.
        egais.getStock(1)
    End Sub

    Private Sub ЖурналДействийToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ЖурналДействийToolStripMenuItem.Click
        frm_egaisActionsJournal.ShowDialog()
    End Sub

    Private Sub ЗапросОстатков2РегТорговыйЗалToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ЗапросОстатков2РегТорговыйЗалToolStripMenuItem.Click
        egais.getStock(2)
    End Sub

    Private Sub ЗаказыToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ЗаказыToolStripMenuItem.Click
        activateHistoryForm(frm_goodsListForActions.actionsWithGoods.clientOrder)
    End Sub

    ''' <summary>
    ''' Looks for an open history window whose currentAction matches and brings it to the front. If
    ''' none matches, including when none are open, a new window is created for that action.
    ''' </summary>
    Private Sub activateHistoryForm(action As frm_goodsListForActions.actionsWithGoods)
        Dim hf = Application.OpenForms.OfType(Of frm_actionsHistory)()
        Dim openNew As Boolean = False
        If hf.Count > 0 Then
            For Each frmH As frm_actionsHistory In hf
                If frmH.currentAction = action Then
                    frmH.Activate()
                    Exit Sub
                End If
            Next
            openNew = True
        Else
            openNew = True
        End If
        If openNew Then
            Dim wf2 As New frm_actionsHistory
            wf2._show(action)
        End If
    End Sub

    Private Sub idleTimer_Tick(sender As Object, e As EventArgs) Handles idleTimer.Tick
        ' The idle lock works only with networking off and outside home mode. An idle period of 0
        ' or less disables it.
        If CyvaZa.netWork.state = CyvaZa.netWorkState.off And CyvaZa.main.workMode <> CyvaZa.workModes.home Then
            Dim idlePeriod As Integer = CyvaZa.users.idlePeriod
            ' With idlePeriod = 15 and the last access 20 minutes ago, 20 > 15 triggers the lock.
            ' The Visible check keeps a second lock from starting while the logon form is already
            ' shown.
            If ((Now - lastAccessTime).TotalMinutes > idlePeriod) And idlePeriod > 0 And LogOn.Visible = False Then
                ' Moving lastAccessTime a day ahead keeps the elapsed time negative, so ticks that
                ' fire while the modal logon is open do not trigger again. It is reset to Now once
                ' logon closes.
                lastAccessTime = lastAccessTime.AddDays(1)
                LogOn.exitAllUsers(False)
                LogOn.canClose = False
                LogOn.ShowDialog()
                lastAccessTime = Now
            End If
        End If
    End Sub

    Private Sub miGoodsReport_Click(sender As Object, e As EventArgs) Handles miGoodsReport.Click
        ' Requests a goods report from the register printers module.
        kkmPrinters.getGoodsReport()
    End Sub

    Private Sub loadFav()
        Try
            ' The server ping comes before the toolbar is cleared, so a failed ping leaves the
            ' previous favourite buttons in place.
            If Not TellavelClient.sendPingToServer(False, 3) Then Exit Sub
            tool_favorites.Items.Clear()
            tool_favorites.Visible = False
            If CyvaZa.design.favsOnMainCount < 1 Then Exit Sub
            ' Only favourites whose own row and linked good are both not deleted are listed, in
            ' favourite id order.
            Dim goodsDS As DataSet = SQLSelect("SELECT f.id, f.good_id, f.name FROM favorites as f, goods as g WHERE f.is_deleted=0 and g.id=f.good_id and g.is_deleted=0 ORDER by f.Id")
            ' A null result is logged and the toolbar stays hidden.
            If IsNothing(goodsDS) Then
                Nlogger.Error("Не удалось загрузить избранные товары, т.к. пустой ответ в запросе")
                Exit Sub
            End If
            Dim rc As Integer = goodsDS.Tables(0).Rows.Count
            If rc = 0 Then Exit Sub

            tool_favorites.Visible = True
            tool_favorites.Renderer = New ToolStripOverride
            For i = 0 To rc - 1
                Dim favRow As DataRow = goodsDS.Tables(0).Rows(i)
                ' Rows beyond favsOnMainCount are skipped. With a limit of 5 and 8 rows, rows 0 to
                ' 4 become buttons.
                If i > CyvaZa.design.favsOnMainCount - 1 Then Exit For
                Dim favId As Integer = CType(favRow(0), Integer)
                Dim gId As Integer = CType(favRow(1), Integer)
                Dim gName As String = favRow(2).ToString

                ' The button's Tag holds the good id, which tool_favorites_ItemClicked reads to
                ' add the good to the basket.
                Dim newItem As New Windows.Forms.ToolStripButton With {.Tag = gId,
                   .Text = gName, .AutoSize = False, .BackColor = Color.FromArgb(40, 0, 0, 0),
                   .TextAlign = ContentAlignment.MiddleLeft,
                   .Padding = New Padding(3, 0, 3, 0), .Size = New System.Drawing.Size(200, 50),
                   .Visible = True, .AutoToolTip = True, .ToolTipText = gName}

                tool_favorites.Items.Add(newItem)

                ' A 3-pixel label after each button acts as a spacer, so the strip holds two items
                ' per favourite.
                tool_favorites.Items.Add(New ToolStripLabel With {.AutoSize = False, .Width = 3})
            Next

            tool_favorites.Cursor = Cursors.Hand
            tool_favorites.CanOverflow = True
            tool_favorites.LayoutStyle = ToolStripLayoutStyle.Flow

            ' The overflow button is hidden with zero height, so extra buttons wrap in the flow
            ' layout instead of going into a dropdown.
            With tool_favorites.OverflowButton
                .ShowDropDownArrow = False
                .Visible = False
                .Alignment = ToolStripItemAlignment.Left
                .AutoSize = False
                .Height = 0
            End With

        Catch ex As Exception
            frm_errorMsg.error("Не удалось загрузить избранные товары", ex, True)
        End Try

    End Sub

    Private Sub tool_favorites_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tool_favorites.ItemClicked
        Try
            ' Items are cast to ToolStripButton. Clicking a spacer label fails the cast, and the
            ' empty Catch ignores it.
            Dim gId = CType(e.ClickedItem, ToolStripButton).Tag
            ' A Tag of "more" opens the overflow dropdown. Any other Tag is treated as a good id
            ' and added as a new basket row, then totals are recalculated and the new last row is
            ' selected.
            If gId.ToString = "more" Then
                tool_favorites.OverflowButton.ShowDropDown()
            Else
                Funcs.addFilledRow(dg_basket, gId, Nothing, Nothing, Nothing)
                basket.reCalc()
                basket.selectLastRow()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub panel_clientInfo_Paint(sender As Object, e As PaintEventArgs) Handles panel_clientInfo.Paint

    End Sub

    Private Sub dg_basket_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_basket.CellContentClick
        ' Header clicks have a row index of -1 and are ignored. Only the image column opens the
        ' good's picture, using the row's good id.
        If e.RowIndex > -1 Then
            If e.ColumnIndex = cGoodImage.Index Then
                Dim wf As New frm_goodImage
                wf._show(CInt(dg_basket.Rows(e.RowIndex).Cells(cGoodId.Index).Value))
            End If
        End If
    End Sub

    Private Sub ГруппыПокупателейToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ГруппыПокупателейToolStripMenuItem.Click
        ' Buyer groups can be edited only when this machine is not a network client.
        If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
            MessageBox.Show("Функция доступна только на 'сервере'", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim wG As New frm_clientsGroups
        wG.ShowDialog()
    End Sub

End Class
End Namespace
