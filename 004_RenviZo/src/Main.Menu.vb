' Handles the main sales window's menu commands, basket grid events, customer selection and
' program shutdown. Most menu handlers only open a dialog or form. Many first ping the server,
' refuse to run when the workstation is in network client state, or ask
' frm_usersRules.doWithLevelAccess, which returns defs.authUserId_cancel when the user is refused.
' Customer choice goes through getClient, which fills the shared _clientId and _clientDiscount
' fields and the client panel; discount_reset sets them back to -1 and 0, and both finish with
' basket.reCalc so basket totals use the new discount. endOfExit runs the shutdown steps in a
' fixed order, ending with a history record and removal of the tray icon.
Imports RenviZo.tellavel.db.clientsAndGroups
Imports RenviZo.tellavel.db.actionsHystory
Imports RenviZo.tellavel.Licensing.xml
Imports NLog
Imports RenviZo.tellavel.db
Imports RenviZo.tellavel.db.clientsAndGroups.client
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Text.RegularExpressions
Imports NPOI.XSSF.UserModel
Imports Newtonsoft.Json

Namespace RenviZo
Partial Public Class Main
    Inherits Form

#Region "Работа с весами Меркурий 31х"

#End Region



#Region "VdEvents"

#Region "выход"


    ' обрабатываем выход из программы
    Private Sub endOfExit()
        ' One Try covers the whole shutdown sequence, so an exception in any step skips every step
        ' after it, including closing the scale and removing the tray icon. The error is then
        ' passed to frm_errorMsg.error.
        Try
            If CyvaZa.remoteControl.syncWith1C Then '1. выгружаем продажи в 1С
                ' Only today's sales are uploaded, because the start and end dates are both
                ' Now.Date.
                syncXml.uploadSales("", Now.Date, Now.Date)
            End If
            '   1. выгоняем пользвателей
            If CyvaZa.main.workMode <> CyvaZa.workModes.home Then  ' если не домашний комп  , то обычный выход
                ' In home work mode, users are not logged out and no logon record is written.
                ' Shutdown goes straight on to the exit flag and the backup.
                LogOn.exitAllUsers(False) '  - выходим всем пользователям, тип выхода - 3 (вышли)
                logon_write(-1, False, KEY.getTellavelID("key.tellavel"))
            End If
            ' The flag is set before the backup and archive steps, so it stays set even when one
            ' of those later steps throws.
            CyvaZa.main.correctExit = True   ' 2. Отмечаем что корректный выход
            BackupUpdate.Backup()    ' 3. создаем бекап

            add_zip(True, True)

            ' Drops the form's reference to the fiscal register object before the scale and
            ' history steps.
            mgtKkm = Nothing

            ' This inner Try lets a failure to disconnect the scale be logged without aborting the
            ' rest of the shutdown.
            Try
                ' A device id of -1 means no scale was opened, so there is nothing to close.
                If mercuryDevId <> -1 Then
                    scaleMercury31x.close(mercuryDevId)
                End If

            Catch ex As Exception
                Nlogger.Error(ex, "Не удалось отключиться от весов Меркурий 31х")
            End Try

            scaleMercury31x = Nothing

            ' The close event is stored in the action history with user id -1, as an
            ' application-level record that has no acting user.
            Dim exitRecord As New tellavel.db.actionsHystory.actionHystory
            exitRecord.actionType = actionsHystory.action.actionsTypes.close '  - закрыли программу
            exitRecord.subjectType = actionsHystory.action.subjectTypes.application
            exitRecord.userId = -1
            exitRecord.comment = "Завершение работы программы"
            exitRecord.save()
            ' The icon is hidden before Dispose so that it leaves the tray straight away.
            SplashScreen1.trayIcon.Visible = False  ' убираем иконку из трея
            SplashScreen1.trayIcon.Dispose()
            GC.Collect()   ' чтобы точно все собрал из памти
        Catch ex As Exception
            Dim msg As String = "Ошибка при выходе из программы"
            frm_errorMsg.error(msg, ex, False)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Changing the sale point opens SalePoint modally with closeIfCancel off. After it closes, the
    ''' next sale number is shown as the last one plus one (for example, last sale 41 shows 42), and
    ''' the basket is recalculated.
    ''' </summary>
    Private Sub admin_reload_Click(sender As Object, e As EventArgs) Handles СменитьТочкуToolStrip.Click

        Try

            Dim changeSalePoint As New SalePoint
            changeSalePoint.closeIfCancel = False

            changeSalePoint.ShowDialog()
            lbl_sale_num.Text = (Funcs.lastSaleNumber() + 1).ToString
            basket.reCalc()
            txt_shtrih.Focus()

        Catch ex As Exception
            Dim msg As String = "Ошибка при обновлении данных"
            frm_errorMsg.error(msg, ex, True)
        End Try

    End Sub

    Private Sub cmd_fav_Click(sender As Object, e As EventArgs) Handles cmd_fav.Click
        ' After the favorites dialog closes, loadFav rebuilds the favorites panel so that any
        ' edits show up.
        frm_favorites.ShowDialog()
        txt_shtrih.Focus()
        loadFav()
    End Sub

#End Region

#Region "VD"

    Private Sub Main_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Focus goes to the barcode box once the window first appears, so scanner input lands
        ' there.
        txt_shtrih.Focus()

    End Sub

    Private Sub chk_discount_CheckedChanged(sender As Object, e As EventArgs) Handles chk_discount.CheckedChanged
    End Sub

    ''' <summary>
    ''' сбрасываем до 0 пользователя и скидку
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub discount_reset()
        ' Clears the selected customer: _clientId becomes -1, the discount becomes 0 and all money
        ' labels show 0 in N2 format. The basket is then recalculated without a customer discount.
        ' Both the client link handler and getClient use this when no customer is chosen.
        Try
            chk_discount.Checked = False
            panel_clientInfo.Enabled = False
            lbl_clientName.Text = locate.getStr(locate.strs.выберитеКлиента)
            lbl_clientSumm.Text = (0).ToString("N2")
            _clientId = -1
            _clientDiscount = 0
            lbl_creditSum.Text = (0).ToString("N2")
            lbl_discount.Text = "0 %"
            lbl_deposit.Text = (0).ToString("N2")
            Debug.WriteLine("пересчет корзины на resetDiscount")

            basket.reCalc()

        Catch ex As Exception
            Dim msg As String = "Ошибка при сбросе данных о покупателе"
            frm_errorMsg.error(msg, ex, True)
        End Try

    End Sub

    Private Sub lbl_client_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_client.LinkClicked
        ' When the user lacks the right to select a customer, or cancels authorisation, the
        ' discount box is unticked and the customer cleared instead of opening the search.
        If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.basket_selectClient, -1, True) = defs.authUserId_cancel Then
            chk_discount.Checked = False
            discount_reset()
            Debug.WriteLine("Отменена операции, недостаточно прав")
            Exit Sub
        End If

        getClient(-1)
    End Sub

    ''' <summary>
    ''' получаем пользователя и его скидку
    ''' </summary>
    Public Sub getClient(Optional optionalClientId As Integer = -1)

        ' Any exception while loading the customer is reported by frm_errorMsg.error, and the
        ' labels filled so far keep their new values.
        Try
            Dim perform_timer = New Stopwatch
            ' When the server does not answer, the method returns before touching _clientId, so
            ' the current customer and discount stay as they were.
            If Not TellavelClient.sendPingToServer(False, 3) Then
                MessageBox.Show("Невозможно получить список покупателей, т.к. нет связи с сервером. Проверьте, запущен ли сервер.", "Ошибка подключения к серверу", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If


            ' With -1, the user picks a customer in the search form. An explicit id is used
            ' directly and also ticks the discount box, which enables the client panel below.
            If optionalClientId = -1 Then
                _clientId = frm_clentsSearch.getClientId()
            Else
                _clientId = optionalClientId
                chk_discount.Checked = True
            End If

            perform_timer.Start()
            Nlogger.Debug("Получаю информацию о покупателе")
            panel_clientInfo.Enabled = chk_discount.Checked
            ' The double negative is true when the id is -1, for example when the search returned
            ' no customer, and in that case everything is reset.
            If Not _clientId <> -1 Then
                discount_reset()
                Exit Sub
            End If
            ' The base discount comes from the customer's group. Later rules can only raise it.
            Dim _cL As client = client.getClientById(_clientId)
            Dim _gR As clientsAndGroups.group = clientsAndGroups.group.getGroupById(_cL.groupId)
            Nlogger.Debug("Получаю суммы покупателя")
            ' The customer's sales, deposit and credit totals are taken from both sources and
            ' shown in N2 format.
            Dim clientSumms As client.clientSumms = _cL.getSumms(client.clientSumms.sourses.both)

            lbl_clientSumm.Text = clientSumms.salesSumm.ToString("N2")
            lbl_deposit.Text = clientSumms.depositSum.ToString("N2")
            lbl_creditSum.Text = clientSumms.creditSum.ToString("N2")

            lbl_clientName.Text = _cL.name
            _clientDiscount = _gR.discount

            Nlogger.Debug("Получаю значение скидки")
            'проверяем акционные скидки
            Dim da2 As DataTable = SQLSelect("SELECT discount FROM config_discountrules WHERE type=0 and startSumm<=" + SummSQL(clientSumms.salesSumm) + " ORDER by startSumm DESC LIMIT 1").Tables(0)
            Dim stepDiscount As Decimal = 0

            ' With no matching rule, the step discount stays 0 and cannot affect the result.
            If da2.Rows.Count > 0 Then
                stepDiscount = da2.Rows(0)(0)
            End If
            Nlogger.Debug(" discount by rule: " & stepDiscount)
            ' Discounts do not add up; the largest one wins. For example, a group discount of 5
            ' and a rule discount of 3 leave 5.
            If stepDiscount > _clientDiscount Then _clientDiscount = stepDiscount


            Dim bday As DateTime = _cL.birthday
            Dim btday As Decimal = 0
            ' A birthday year of 1900 or earlier is treated as no birthday recorded. A birthday
            ' discount of 0 in settings also skips the check.
            If bday.Year > 1900 Then
                If CyvaZa.discount.birthdayDiscount > 0 Then
                    bday = bday.Date.AddYears(Now.Year - bday.Year)
                    If bday < Now.Date.AddMonths(-6) Then
                        bday = bday.AddYears(1)
                    ElseIf bday > Now.Date.AddMonths(6) Then
                        bday = bday.AddYears(-1)
                    End If
                    ' The birthday is moved into the current year, or the adjacent year when that
                    ' is nearer to today, and the discount applies within
                    ' birthdayPeriod days either side, inclusive. For example, a birthday of 5
                    ' March with period 3 qualifies from 2 to 8 March. A 29 February birthday
                    ' becomes 28 February in a non-leap year.
                    If (bday.AddDays(CyvaZa.discount.birthdayPeriod).Date >= Now.Date) AndAlso (bday.AddDays((-CyvaZa.discount.birthdayPeriod)).Date <= Now.Date) Then
                        btday = CyvaZa.discount.birthdayDiscount
                    End If
                End If
            End If

            ' The birthday discount replaces the current one only when it is strictly larger, and
            ' the notification appears only in that case. An equal or smaller birthday discount is
            ' silent.
            If btday > _clientDiscount Then
                Funcs.showNotification("Скидка в день рождения", "У покупателя день рождения " & bday.ToString("dd MMMM") & ". Предоставлена скидка " & btday.ToString() & "%", 10, False)
                _clientDiscount = btday
            End If

            ' The label shows the final value followed by a space and a percent sign, for example
            ' "5 %".
            lbl_discount.Text = _clientDiscount & " %"

            perform_timer.Stop()

            Nlogger.Debug("Получены данные о покупателе за сек:  " + perform_timer.Elapsed.TotalSeconds.ToString("N4"))

            ' The basket is recalculated so that every line picks up the new _clientDiscount.
            basket.reCalc()
            Exit Sub

        Catch ex As Exception
            Dim msg As String = " Ошибка при получении данных о покупателе"
            frm_errorMsg.error(msg, ex, True)
        End Try


    End Sub


#End Region

#Region "Меню"

    Private Sub ПродажиToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СводныйОтчетToolStripMenuItem.Click
        ' This report is refused on a network client workstation. Elsewhere the form is shown or
        ' brought to the front through showForm.
        If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
            MessageBox.Show(" Функция доступна только на 'сервере'", " TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        showForm(panel, True, False)

    End Sub

#End Region

#Region "корзина"


#Region "Корзина"

    'редактируем элемент в корзине
#Region "кнопки редактирования количества, скидки, удаления"
    ''' <summary>
    ''' Double-clicking any basket cell and pressing the edit button both go to the same count
    ''' editor.
    ''' </summary>
    Private Sub editCount() Handles dg_basket.CellDoubleClick, cmd_edit.Click
        basket.editItemCount()
    End Sub

    Private Sub deleteFromBasket() Handles cmd_delete.Click
        basket.deleteItem()
    End Sub

    Private Sub discountEditInBasket() Handles cmd_discount.Click
        basket.editItemDiscount()
    End Sub
#End Region

#End Region

    Private Sub ОчиститьКорзинуToolStripMenuItem_Click()
        ' Clearing the basket needs the cancel-check right. Only a Yes answer removes all rows,
        ' and the totals are recalculated afterwards.
        If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.basket_cancelCheck, -1, True) = defs.authUserId_cancel Then Exit Sub
        Select Case MsgBox(locate.getMsg(locate.stringsForMsgs.увереныЧтоХотитеОчиститьКорзину), MsgBoxStyle.Question Or vbYesNo, " Внимание!")
            Case MsgBoxResult.Yes
                dg_basket.Rows.Clear()
                basket.reCalc()
        End Select
    End Sub

#End Region

#Region "работа с корзиной"

    Private Sub basket2_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dg_basket.RowsAdded
        ' Every RowsAdded event on the basket grid is passed to the basket object.
        basket.rowsAdded()
    End Sub

#End Region

    Private Sub ВыходToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ВыходToolStripMenuItem.Click
        SelectExitMode()
    End Sub


#Region "Настройки"

    Private Sub НастройкиToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles НастройкиToolStripMenuItem.Click
        ' Settings are stored on the server, so the dialog is not opened when the ping fails.
        If Not TellavelClient.sendPingToServer(False, 3) Then
            MessageBox.Show(" Невозможно открыть настройки программы, т.к. нет подключения к серверу. Проверьте, запущен ли сервер.", "Ошибка подключения к серверу", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The serial port stays closed while the settings dialog is open and is reopened
        ' afterwards by ComPortOpen.
        SerialPort1.Close()
        frm_settings.ShowDialog()
        ComPortOpen()
        ' After the dialog closes, the side panel, the extra-documents link and the UI language
        ' are reapplied, because settings can change each of them.
        loadFav() 'Проверяем есть ли боковая панель
        chk_printExtDocs.Visible = CyvaZa.main.printExtDocs
        translateMe()

    End Sub


#End Region

    Private Sub users_open_Click(sender As Object, e As EventArgs) Handles ПользователиToolStrip.Click
        ' The logon dialog is opened with canClose set to False.
        LogOn.canClose = False
        LogOn.ShowDialog()
    End Sub

    Private Sub ДобавитьToolStripMenuItem1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub РедактироватьToolStripMenuItem1_Click(sender As Object, e As EventArgs)

    End Sub

#Region "менюшки по клиентам"

    Private Sub ДобавитьToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ДобавитьПокупателиToolStripMenuItem2.Click
        With frm_ClientCard
            ' A client id of -1 opens the client card empty, for a new customer.
            .clientId = -1
            .ShowDialog()
        End With
    End Sub

    Private Sub РедактироватьToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles РедактироватьПокупателиToolStripMenuItem2.Click
        ' Only one client base window is kept. If one is already open, it is activated instead of
        ' creating a second.
        Dim iterFrms = Application.OpenForms.OfType(Of frm_clientsBase)
        If (iterFrms.Count > 0) Then
            iterFrms.First.Activate()
            Exit Sub
        End If
        Dim frm As New frm_clientsBase
        frm.Show()
    End Sub

#End Region

    ''' <summary>
    ''' показываем задолжников
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ДолгиToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ДолжникиToolStripMenuItem.Click
        ' The debtors list is read from the server, so it is not shown when the ping fails.
        If Not TellavelClient.sendPingToServer(False, 3) Then
            MessageBox.Show("Список должников недоступен, т.к. нет подключения к серверу.", "TELLAVEL.Market - список должников", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        frm_Credits.ShowDialog()

    End Sub





#Region "Меню Помощь"

    Private Sub ChangeLogToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeLogToolStripMenuItem.Click

        Dim betaStr As String = "changelog"
        ' The beta update channel switches the file name, giving "changelog_beta.txt" instead of
        ' "changelog.txt".
        If CyvaZa.main.updateBetaChanel Then
            betaStr += "_beta"
        End If


        Funcs.gotoSite("downloads/Market5/" & betaStr & ".txt", "", False, False)
    End Sub

    Private Sub ПосетитьНашСайтToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ПосетитьНашСайтToolStripMenuItem.Click

        Funcs.gotoSite("", "frm_main.mi_gotoOurSite", True, False)

    End Sub

    Private Sub МыВконтактеToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles МыВконтактеToolStripMenuItem.Click
        ' When the page cannot be opened, the user is told to type the address by hand, and the
        ' error is logged.
        Try
            Process.Start("http://social.example/storepage")
        Catch ex As Exception
            MessageBox.Show("Не удалось открыть страницу группы Вконтакте. Введите адрес http://social.example/storepage в браузере вручную. ", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Nlogger.Error(ex, "Ошибка перехода по ссылке в ВК")

        End Try

    End Sub


    '  обучающий документ по работе с программой

    Private Sub OnlineWikiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnlineWikiToolStripMenuItem.Click
        Dim partnerInfo As New Funcs.ParnterInfo
        ' One partner value sends help to a video playlist; every other partner goes to the
        ' knowledge base page.
        If partnerInfo.partner = Funcs.ParnterInfo.Partners.qualerioGroup Then
            Process.Start("https://video.example/playlist?list=PLACEHOLDER")
        Else
            Funcs.gotoSite("knowledge-base", "frm_main.mi_online_wiki", True, False)
        End If

    End Sub

    Private Sub ОПрограммеToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ОПрограммеToolStripMenuItem.Click
        About.ShowDialog()
    End Sub

    Private Sub ОбратнаяСвязьToolStripMenuItem_Click(sender As Object, e As EventArgs)

        Funcs.gotoSite("back", "frm_main.mi_back", True, False)

    End Sub

    Private Sub ИнформацияОЛицензииToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ИнформацияОЛицензииToolStripMenuItem.Click
        frm_LicenceInfo.ShowDialog()
    End Sub

#End Region


#Region "кнопки"

    Private Sub ЭтикеткиToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ЭтикеткиToolStripMenuItem.Click
        Dim frm As New frm_goodsListForActions
        ' Label printing and price-tag printing use the same goods list form. Only the action
        ' value differs, and -1 is passed as the second argument.
        frm._show(frm_goodsListForActions.actionsWithGoods.printLables, -1)

    End Sub

    Private Sub ЦенникиИзБазыТоваровToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ЦенникиИзБазыТоваровToolStripMenuItem.Click
        Dim frm As New frm_goodsListForActions
        frm._show(frm_goodsListForActions.actionsWithGoods.printPricePags, -1) 'печатаем ценники

    End Sub

#Region "оплата Триколор"

    Private Sub ТриколорToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ТриколорToolStripMenuItem.Click
        Tricolor_Pay2.ShowDialog()

    End Sub

#End Region

#Region "оплата ТИКЕТОВ"


    Private Sub ТикетыToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ТикетыToolStripMenuItem.Click
        Ticket.ShowDialog()
    End Sub

#End Region

#Region "оплата сотовой связи"

    Private Sub СотоваяСвязьToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СотоваяСвязьToolStripMenuItem.Click
        Mobile_pay.ShowDialog()

    End Sub

#End Region

    Private Sub UserCabinetDemoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UserCabinetDemoToolStripMenuItem.Click
        UserCabinet.ShowDialog()
    End Sub

#Region "Пересчитываем кассу"

    Private Sub ПересчетатьКассуToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ПересчетатьКассуToolStripMenuItem.Click

        ' Recalculates the cash in the drawer, passing True.
        Check_money.reCalcMoney(True)

    End Sub

    Private Sub СнятьНаличныеToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СнятьНаличныеToolStripMenuItem.Click
        ' Taking cash out of the drawer requires the out-money right.
        If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.actions_outMoney, -1, False) = defs.authUserId_cancel Then Exit Sub

        out_money.ShowDialog()

    End Sub

#End Region

#Region "Показываем журналы"

    ''' <summary>
    ''' If the form is visible, it is selected and restored when minimised. If it is hidden, it is
    ''' shown only when ShowIfClosed is true, modally when dialog is true. A hidden form with
    ''' ShowIfClosed false is left untouched.
    ''' </summary>
    Public Sub showForm(ByVal form As Form, Optional ShowIfClosed As Boolean = True, Optional ByVal dialog As Boolean = False)
        With form
            If .Visible Then
                .Select()
                If .WindowState = FormWindowState.Minimized Then
                    .WindowState = FormWindowState.Normal
                End If
            Else
                If ShowIfClosed Then
                    If dialog Then
                        .ShowDialog()

                    Else
                        .Show()
                    End If
                End If

            End If
        End With

    End Sub

    Private Sub showSaleJournal() Handles ЖурналПродажToolStripMenuItem1.Click
        ' The sales journal opens with sums hidden and with today's sales loaded before the form
        ' is shown.
        With frm_sales
            .summIsVisible = False
            ._loadSalesList(Now, Now, -1, -1, -2, -2, True, -1)
            showForm(frm_sales, True, False)
        End With
    End Sub

#End Region

    Private Sub РедактироватьКатегорииToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles РедактироватьКатегорииToolStripMenuItem.Click
        ' Category editing is refused on a network client workstation.
        If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
            MessageBox.Show("Функция доступна только на 'сервере'", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        frm_CategoryControl.ShowDialog()
        ' After the category dialog closes, showComment refreshes what depends on the categories.
        showComment()

    End Sub

    Private Sub cmd_allGoods_Click(sender As Object, e As EventArgs) Handles cmd_allGoods.Click
        ' Lists all goods, then returns focus to the barcode box for scanning.
        search_goods(True)

        txt_shtrih.Focus()
    End Sub

    Private Sub ВнестиНаличныеToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ВнестиНаличныеToolStripMenuItem.Click

        frm_moneyInput.ShowDialog()

    End Sub

    Private Sub cmd_backToCafe_Click(sender As Object, e As EventArgs) Handles cmd_backToCafe.Click
        Sens_main.ShowDialog()
    End Sub

#Region "Формируем отчеты"

    Private Sub МастерОтчетовToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles МастерОтчетовToolStripMenuItem.Click
        ' The report master requires the reports right, and each call opens a new non-modal
        ' instance.
        If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.reports_master, -1, False) = defs.authUserId_cancel Then Exit Sub
        Dim R As New frm_reportMaster
        R.Show()
    End Sub


#End Region


    Private Sub КаталогТоваровToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles КаталогТоваровToolStripMenuItem.Click

        If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
            MessageBox.Show("Функция доступна только на 'сервере'", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        showForm(frm_goodsCatalog, True, False)
    End Sub


    Private Sub НовоеПоступлениеToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles НовоеПоступлениеToolStripMenuItem.Click
        ' New deliveries can be entered only outside network client state. Ids of -1 open an empty
        ' waybill card.
        If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
            MessageBox.Show("Функция доступна только на 'сервере'", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim frm As New frm_waybillCard
        frm._autheredUserId = -1
        frm._waybillId = -1
        frm.Show()

    End Sub

    Private Sub ЖурналПоступленийToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ЖурналПоступленийToolStripMenuItem2.Click
        showForm(frm_waybillsJournal, True, False)
    End Sub


    Private Sub dg_basket_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dg_basket.ColumnHeaderMouseClick
        ' Clicking a column header opens the column visibility menu for the listed basket columns.
        myDesign.DGViews.createDGCollumnsMenu(sender, e, dg_basket, Me, {cGoodBarcode, cGoodCategory, cGoodImage, cStock}, "")
    End Sub

    Private Sub cmd_menu_Click(sender As Object, e As EventArgs) Handles cmd_menu.Click
        ' The basket menu opens at the bottom-left corner of the menu button.
        basket_menu.Show(bottomLeftCorner(cmd_menu))
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles miGoodImage.Click
        Dim selCount As Integer = dg_basket.SelectedRows.Count
        ' Exactly one basket row must be selected, because the image is shown for the good whose
        ' id is in that row's first cell.
        If selCount <> 1 Then
            MsgBox(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись))
            Exit Sub
        End If
        Dim goodId As Integer = dg_basket.SelectedRows(0).Cells(0).Value
        frm_goodImage._show(goodId)

    End Sub


#Region "доп. документы"

    Private Sub chk_printExtDocs_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles chk_printExtDocs.LinkClicked
        Try

            ' Builds a five-column table of id, count, price, discount percent and comment from
            ' the visible basket rows, in the order printShopCheck receives them. Price, count and
            ' discount come from cells 10, 11 and 12.
            Dim docDt As New DataTable
            For addCol As Integer = 0 To 4
                docDt.Columns.Add(addCol.ToString)
            Next

            Dim linesTotal As Decimal
            For Each itRow As DataGridViewRow In dg_basket.Rows
                If (itRow.Visible) Then
                    Dim id As Integer = itRow.Cells(0).Value
                    Dim price As Decimal = itRow.Cells(10).Value
                    Dim count As Decimal = itRow.Cells(11).Value
                    Dim discount As Decimal = itRow.Cells(12).Value
                    Dim comment As String = itRow.Cells(cComment.Index).Value.ToString
                    docDt.Rows.Add(id, count, price, discount, comment) 'считаем сумму без скидки (товар - скидка) 15.08.2018

                    ' Each line is rounded to cents away from zero before its discount is taken
                    ' off. For example, price 19.99, count 3 and 10% give 59.97 minus 6.00, which
                    ' is 53.97.
                    Dim discountSumm As Decimal = Math.Round(price * count * discount / 100, 2, MidpointRounding.AwayFromZero)
                    Dim valueInCheck As Decimal = Math.Round(price * count, 2, MidpointRounding.AwayFromZero) - discountSumm
                    linesTotal += valueInCheck
                End If
            Next

            ' The discount passed to the printer is the sum of the line values minus the total
            ' shown on screen. For example, lines summing to 53.97 with a displayed total of 50.00
            ' give 3.97. The label text is parsed with the current culture.
            Dim summDiscount As Decimal = linesTotal - CType(lbl_total_summ.Text, Decimal)

            ' The user authorised here is the one recorded on the printed document.
            Auth_user.doAuth(0, "unknown")
            Dim userId As Integer = Auth_user.authUserId

            Dim printer As New printDocs
            ' The selected customer is passed to the printer; it is -1 when no customer is chosen.
            printer.clientId = _clientId
            printer.printShopCheck(docDt, -1, New Decimal(5) {}, 0, summDiscount, 0, userId, True, False, #1/1/2001#, Nothing, "", 0D) ' печатаем чек
        Catch ex As Exception
            frm_errorMsg.error("Ошибка печати доп. документа", ex, True)
        End Try
    End Sub
#End Region

#Region "Инвентаризации"
    Private Sub ИнвентаризацияToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ИнвентаризацияToolStripMenuItem1.Click
        ' Opens the inventory form with -1.
        frm_revision._show(-1)
    End Sub

#End Region

#Region "списания"

    Private Sub СписатьТоварToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СписатьТоварToolStripMenuItem.Click
        Dim frm As New frm_goodsListForActions
        frm._show(frm_goodsListForActions.actionsWithGoods.writeOff, -1)
    End Sub

    Private Sub ЖурналСписанийToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ЖурналСписанийToolStripMenuItem1.Click
        ' Write-off and move journals both go to activateHistoryForm, each with its own action
        ' type.
        activateHistoryForm(frm_goodsListForActions.actionsWithGoods.writeOff)
    End Sub


#End Region

#Region "перемещение товаров"

    Private Sub ПереместитьТоварToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ПереместитьТоварToolStripMenuItem.Click
        Dim frm As New frm_goodsListForActions
        frm._show(frm_goodsListForActions.actionsWithGoods.moveToOtherPoint, -1)
    End Sub

    Private Sub ЖурналПеремещенийToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ЖурналПеремещенийToolStripMenuItem1.Click
        activateHistoryForm(frm_goodsListForActions.actionsWithGoods.moveToOtherPoint)
    End Sub

#End Region

#Region "Работа с ККМ"

    'получаем X- и Z-отчеты на ККМ
    Private Sub menuItemGetXreport_Click(sender As Object, e As EventArgs) Handles menuItemGetXreport.Click
        ' The X and Z report menu items pass the request straight to kkmPrinters.
        kkmPrinters.getXreport()
    End Sub

    Private Sub menuItemGetZreport_Click(sender As Object, e As EventArgs) Handles menuItemGetZreport.Click
        kkmPrinters.getZreport()
    End Sub

#End Region

    Private Function checkCommentForSigarets(curRow As DataGridViewRow, newComment As String) As Integer
        ' Always returns 0, whatever the row and comment.
        Return 0

    End Function

    ''' <summary>
    ''' Return codes: 2 means ask for the code again, 0 means the user declined a retry (the message
    ''' says the good will then be removed), and 1 means the code was accepted. The length check
    ''' comes first: any length other than 68 or 150 characters is rejected before duplicates are
    ''' checked.
    ''' </summary>
    Public Function checkCommentForAlcohol(curRow As DataGridViewRow, newComment As String) As Integer
        If (newComment.Length() <> 68 AndAlso newComment.Length <> 150) Then
            Dim alertResult As DialogResult = MessageBox.Show(
                "Для алкогольной продукции обязателен ввод 2D штрих-кода с акцизной марки. " &
                "Если код не будет введен, товар будет удален из корзины. " &
                "Повторить ввод 2D штрих-кода?",
                "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            If (alertResult = DialogResult.Yes) Then
                Return 2
            Else
                Return 0
            End If
        End If
        ' Looks through the visible strong-alcohol rows in the basket. A row whose comment already
        ' holds the same code text counts as a duplicate.
        For Each iiRows As DataGridViewRow In (From iRows As DataGridViewRow In dg_basket.Rows Where (iRows.Visible And CInt(iRows.Cells(cGoodType.Index).Value) = goodsAndCategories.goodsTypes.strongAlcohol))
            If (iiRows.Cells(cComment.Index).Value.ToString() = newComment) Then
                Dim alertResult As DialogResult = MessageBox.Show(
                    "Для алкогольной продукции недопустимы 2 товара с одинаковым 2D штрих-кодом. " &
                    "Если код не будет изменен, товар будет удален из корзины. " &
                    "Повторить ввод штрих-кода?",
                    "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                If (alertResult = DialogResult.Yes) Then
                    Return 2
                Else
                    Return 0
                End If
            End If
        Next
        ' The length is accepted and no visible strong-alcohol row holds the same code.
        Return 1
    End Function

#End Region

End Class
End Namespace
