' Validates and stores the settings dialog's values from shared functions in a nested structure.
' Each function reads the controls through the default frm_settings instance. chekParamets checks
' rules that span several fields and reports the first failure by switching to the relevant tab,
' then showing a tooltip on the offending control or a message box; it also corrects some inputs
' in place. chekWorkMode must run before dataBase, because dataBase overwrites the
' CyvaZa.main.workMode value that chekWorkMode compares against. The other functions copy control
' values into shared settings objects and turn any exception into an error dialog and False.
' dataBase also relies on chekParamets having left parsable server IP text.
Namespace RenviZo
Partial Public Class frm_settings
    Inherits System.Windows.Forms.Form

    Partial Private Structure save

        ''' <summary>
        ''' Returns True only when no rule fails. Each failing rule sets txt, the tab to show and,
        ''' optionally, the control to point at, then jumps to endFunc. The checks run in a fixed
        ''' order, so only the first failure is reported. Some branches correct controls silently
        ''' instead of failing.
        ''' </summary>
        Public Shared Function chekParamets() As Boolean
            Dim txt As String = ""
            Dim tab As TabPage = Nothing
            Dim oneControl As Control = Nothing

            ' Cleared at the start of every validation run, before any check and whatever the
            ' result.
            frm_settings.alertOnOpenDBsettings = False

            With frm_settings

                If .chk_tellavelOnline.Checked = True Then

                    ' The length test runs first, so checkTellavelOnlineApi only sees keys of 20
                    ' characters or more.
                    If .txt_tellavelOnlineApi.TextLength < 20 Then
                        txt = "Слишком короткий API ключ"
                        tab = .page_integrations
                        oneControl = .txt_tellavelOnlineApi
                        GoTo endFunc
                    End If

                    If .checkTellavelOnlineApi() = False Then
                        txt = "Некорректно указанный API ключ"
                        tab = .page_integrations
                        oneControl = .txt_tellavelOnlineApi
                        GoTo endFunc
                    End If

                End If

                ' A non-numeric threshold is an error only while both mail and sale reports are
                ' on. Otherwise sale reports are switched off and the field is reset to 0, so
                ' after this step the text is either numeric or the function has failed.
                If IsNumeric(.txt_emailReportSaleSumm.Text) = False Then
                    If .chk_mail.Checked = True And .chk_emailReportsInSale.Checked = True Then
                        txt = locate.getMsg(locate.stringsForMsgs.некорректноУказанаСуммаПриКоторойОсуществляетсяОтправкаОтчетовНаЕмайл)
                        tab = .sync_p
                        oneControl = .txt_emailReportSaleSumm
                        GoTo endFunc
                    Else
                        .chk_emailReportsInSale.Checked = False
                        .txt_emailReportSaleSumm.Text = "0"
                    End If
                End If


                ' Remote updates require database sync. This branch unchecks the option and still
                ' fails; since no control is recorded, the message goes to a message box.
                If .chk_remoteUpdates.Checked = True And .chk_syncDB.Checked = False Then
                    tab = .sync_p
                    txt = locate.getMsg(locate.stringsForMsgs.приемИзмененийИзДомОфисВозможенТолькоПриВключеннойВыгрузкеБазДанных)

                    .chk_remoteUpdates.Checked = False
                    GoTo endFunc

                End If


                If .chk_mail.Checked = True Then
                    If (.txt_mail.Text Like "*@*?.??*") = False Then
                        tab = .sync_p
                        oneControl = .txt_mail
                        txt = "Неверно указан адрес электронной почты для отправки отчетов на E-mail."
                        GoTo endFunc
                    End If
                End If


                ' From here the rules form a single ElseIf chain, so only the first true condition
                ' sets an error. The network, IP and egais checks run only in the final Else.
                If .cmo_mode.SelectedIndex = -1 Then
                    tab = .dataBase_p
                    oneControl = .cmo_mode
                    txt = "Необходимо выбрать один из режимов работы"
                ElseIf .chk_createBackUp.Checked = True And .txt_backUpPath.TextLength < 4 Then
                    tab = .dataBase_p
                    oneControl = .txt_backUpPath
                    txt = "Слишком короткий путь к папке резервных копий"


                ' Any two equal prefixes fail, including two empty fields. With no control
                ' recorded, the message is shown in a message box.
                ElseIf .txt_discountCardsPrefix.Text = .txt_weightBarcodesPrefix.Text Or
                    .txt_randomGeneratorPrefix.Text = .txt_weightBarcodesPrefix.Text Or
                    .txt_randomGeneratorPrefix.Text = .txt_discountCardsPrefix.Text Then
                    tab = .hardware_p
                    txt = "Префиксы штрих-кодов для разных параметров не должны совпадать"

                ElseIf .cmo_printerType.SelectedIndex = -1 Then
                    tab = .hardware_p
                    oneControl = .cmo_printerType
                    txt = "Необходимо выбрать тип принтера чеков"

                ElseIf .cmo_scanerType.SelectedIndex = -1 Then
                    tab = .hardware_p
                    oneControl = .cmo_scanerType
                    txt = "Необходимо выбрать тип сканера штрих-кодов"

                ' A chosen printer is required only with the print-now option and only for the
                ' usual or receipt printer types, compared by SelectedIndex against the enum
                ' values.
                ElseIf .r_beforCheckPrintNowPrint.Checked = True And .cmo_usedCheckPrinter.Text.Length = 0 And
                    (.cmo_printerType.SelectedIndex = CyvaZa.devices.receiptPrinter.types.usual Or .cmo_printerType.SelectedIndex = CyvaZa.devices.receiptPrinter.types.receipt) Then
                    txt = "Необходимо выбрать принтер для печати чеков"
                    oneControl = .cmo_usedCheckPrinter
                    tab = .hardware_p

                ' These are two ElseIf steps: an ID shorter than 5 characters fails first, then a
                ' longer one that IsNumeric rejects.
                ElseIf .chk_egais.Checked = True And .txt_fsRarId.TextLength < 5 Then
                    txt = "Необходимо указать ФС РАР ID."
                    oneControl = .txt_fsRarId
                    tab = .ext_p
                ElseIf .chk_egais.Checked = True And IsNumeric(.txt_fsRarId.Text) = False Then
                    txt = "ФС РАР ID должен содержать только цифры"
                    oneControl = .txt_fsRarId
                    tab = .ext_p

                Else

                    ' Server mode together with combo index 0 is not an error. The user is warned
                    ' and the off option is selected, so dataBase later saves the network state as
                    ' off.
                    If .r_netWorkServer.Checked = True Then
                        If .cmo_mode.SelectedIndex = 0 Then
                            MessageBox.Show("Режим 'Дом\Офис' и 'Сервер' не могут быть включены одновременно. Режим 'Сервер' будет выключен.",
                                        "Сохранение настроек TELLAVEL.Market",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Warning)
                            .r_netWorkOff.Checked = True
                        End If
                    End If

                    ' Client mode excludes combo index 0 and each of the server-side options
                    ' below. The first one still enabled fails, shown in a message box since no
                    ' control is recorded.
                    If .r_netWorkClient.Checked = True Then

                        If .cmo_mode.SelectedIndex = 0 Then
                            txt = "Работа в режиме 'Дом\Офис' и в режиме 'Клиент' одновременно недопустима. "
                            tab = .dataBase_p
                            GoTo endFunc
                        End If

                        If .chk_mail.Checked = True Then
                            txt = "Отправка отчетов на E-mail недоступна в режиме 'Клиент'. Отправка отчетов осуществляется сервером, на клиента данную функцию необходимо отключить."
                            tab = .sync_p
                            GoTo endFunc
                        End If

                        If .chk_RecalcSummInBox.Checked = True Then
                            txt = "Пересчет наличных в кассе в начале смены недоступен в режиме 'Клиент'. Необходимо отключить опцию."
                            tab = .main_p
                            GoTo endFunc
                        End If

                        If .chk_remoteUpdates.Checked = True Then
                            txt = "Прием изменений из 'Дом\Офис' недоступен в режиме 'Клиент'. Изменения могут приниматься только сервером. "
                            tab = .sync_p
                            GoTo endFunc
                        End If

                        If .chk_syncDB.Checked = True Then
                            txt = "Выгрузка баз данных недоступна в режиме 'Клиент'. Выгрузка осуществляется только сервером"
                            tab = .sync_p
                            GoTo endFunc
                        End If

                    End If

                    ' Parse throws on malformed text. Only client mode fails here; otherwise the
                    ' field is replaced by a fixed default so that the later Parse in dataBase
                    ' succeeds.
                    Try
                        System.Net.IPAddress.Parse(.txt_netWorkServerIP.Text)
                    Catch ex As Exception

                        If .r_netWorkClient.Checked = True Then
                            txt = "Не удалось определить IP-адрес сервера, возможно, адрес указан неверно"
                            oneControl = .txt_netWorkServerIP
                            tab = .dataBase_p
                            GoTo endFunc
                        Else
                            .txt_netWorkServerIP.Text = "192.168.0.1"
                        End If

                    End Try

                    ' The buffer flag and server address are assigned before the ping, and they
                    ' stay assigned even when the ping fails and validation returns False.
                    If .r_netWorkClient.Checked = True Then
                        netWork.bigBuffer = .chk_networkBigBuffer.Checked
                        RenviZo.Main.serverIpAddress = .txt_netWorkServerIP.Text
                        If TellavelClient.sendPingToServer(True, 3) = False Then
                            txt = "Не удалось подключиться к серверу по указанному IP-адресу. Возможно, что сервер не запущен или указан неверный IP-адрес. " & vbNewLine & vbNewLine &
                                    "Необходимо указать корректный IP-адрес сервера или отключить режим 'Клиент'."
                            tab = .dataBase_p
                            GoTo endFunc
                        End If

                    End If

                    ' Company details are checked only when both egais options are on. And binds
                    ' tighter than Or, so the check fails if the name is empty or over 127
                    ' characters, the INN length is neither 10 nor 12, the KPP length is neither 9
                    ' nor 0, or the address is empty or over 127. For example, an 11-character INN
                    ' fails, while a 12-character INN with an empty KPP passes.
                    If .chk_sendSalesToEgais.Checked = True And .chk_egais.Checked = True Then

                        Dim org_name = company.name
                        Dim org_inn = company.inn
                        Dim org_kpp = company.kpp
                        Dim org_address = company.address
                        If org_name.Length = 0 Or org_name.Length > 127 Or
                            org_inn.Length <> 10 And org_inn.Length <> 12 Or
                            org_kpp.Length <> 9 And org_kpp.Length <> 0 Or
                            org_address.Length = 0 Or org_address.Length > 127 Then

                            ' On this failure the egais flags are set on in the shared settings
                            ' and the company dialog is shown modally. False is then returned
                            ' directly, without passing through endFunc.
                            CyvaZa.main.egais.isOn = True
                            CyvaZa.main.egais.sendSales = True

                            MessageBox.Show("Для отправки информации о продажах в ЕГАИС должны быть корректно заполнены данные об организации!",
                                            "TELLAVEL.Market - " & .Text,
                                            MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            frm_companyInfo.ShowDialog()

                            Return False
                        End If

                    End If

                End If

            End With

endFunc:
            ' A failure needs both a message and a tab. The tab is selected first; then a message
            ' box appears if no control was recorded, otherwise a warning tip is anchored below
            ' that control.
            If txt.Length > 0 And tab IsNot Nothing Then
                frm_settings.TabControl1.SelectTab(tab)
                If IsNothing(oneControl) Then
                    MessageBox.Show(txt, "Сохранение настроек TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    showTip("Внимание!", txt, oneControl, ToolTipIcon.Warning, False, TipPosition.bottom)
                End If
                Return False
            End If

            ' Reached only when every check passed, or when a branch corrected its input instead
            ' of failing.
            Return True
        End Function

        Public Shared Function cafe() As Boolean

            Try

                With frm_settings

                    ' Copies cafe and second-printer options straight from the controls. An
                    ' exception is reported through the error dialog and becomes False, and
                    ' assignments made before it stay in place.
                    CyvaZa.cafe.quickWork = .chk_Qiuckwork.Checked
                    CyvaZa.cafe.showPhotosOnMenu = .chk_showPhotosOnMenu.Checked
                    CyvaZa.cafe.isTouchScreen = .chk_TouchScreen.Checked
                    CyvaZa.cafe.autoResumeToHome = .chk_autoResumeToHomeOnSelectGood.Checked
                    CyvaZa.cafe.showStockInCafe = .chk_showStockInCafe.Checked
                    CyvaZa.cafe.disablePrintOnMainForm = .chk_disablePrintOnMainForm.Checked
                    CyvaZa.cafe.clientPanel = .chk_clientsInCafe.Checked
                    CyvaZa.cafe.disableTableAndPerson = .chk_disableCafeTablesAndPerson.Checked
                    CyvaZa.cafe.menuButtonWidth = .num_menuButtonWidth.Value
                    CyvaZa.cafe.searchInExtField = .chk_searchInExtFields.Checked
                    CyvaZa.cafe.NotAskReasonOnDeleteGood = .chk_notAskReasonOnDeleteGood.Checked
                    CyvaZa.devices.secondPrinter.isOn = .chk_secondPrinter.Checked
                    CyvaZa.devices.secondPrinter.printerName = .cmo_secondPrinterName.Text
                    CyvaZa.devices.secondPrinter.groups = .selectedGroupForSecondPrinter
                    CyvaZa.devices.secondPrinter.template = .cmo_secondPrinterTemplate.Text

                End With

                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка сохранения настроек Кафе", ex, True)
                Return False
            End Try

        End Function

        Public Shared Function designAndRegional() As Boolean

            Try

                With frm_settings

                    CyvaZa.design.fontSize = .num_fontSize.Value
                    ' An unchecked limit is stored as -1; when checked, the numeric value is
                    ' converted with CInt.
                    CyvaZa.design.searchResultLimit = If(.chk_searchResultsLimit.Checked, CInt(.num_searchResultsLimit.Value), -1)
                    CyvaZa.design.fullScreen = .chk_fullScreen.Checked
                    CyvaZa.design.hideZerosInCount = .chk_hideZeroInCount.Checked
                    CyvaZa.design.descOrderSotr = .chk_descSorting.Checked
                    CyvaZa.design.saveSortOrder = .chk_saveSortOrder.Checked
                    CyvaZa.design.hideSaleSummOnMain = .chk_hideSaleSummOnMain.Checked
                    CyvaZa.design.showHelp = .chk_showHelp.Checked
                    CyvaZa.design.favsOnMainCount = .num_favsOnMainCount.Value

                    ' An empty language combo falls back to a fixed default language name.
                    Regional.Lang = If(.cmo_lang.Text.Length > 0, .cmo_lang.Text, "Русский")

                    CyvaZa.main.testMode = .chk_testMode.Checked

                    ' The last combo item and no selection both map to countries.other. Any other
                    ' index is stored directly as the enum value, so the combo's item order must
                    ' match the enum.
                    If .cmo_country.SelectedIndex = .cmo_country.Items.Count - 1 Or
                    .cmo_country.SelectedIndex = -1 Then
                        Regional.country = Regional.countries.other
                    Else
                        Regional.country = .cmo_country.SelectedIndex
                    End If

                End With

                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка сохранения настроек внешего вида", ex, True)
                Return False
            End Try

        End Function

        Public Shared Function ext() As Boolean

            Try

                With frm_settings

                    ' Copies extension and egais settings, using the same pattern of turning an
                    ' exception into False.
                    CyvaZa.main.updateBetaChanel = .chk_betaChanel.Checked
                    CyvaZa.ext.autoNumerateWaybills = .chk_autoNumerateWaybills.Checked
                    CyvaZa.ext.notAskCountInWaybill = .chk_noAskCountInWaybill.Checked
                    CyvaZa.ext.fourDigitsInPrice = .chk_4digitsForInPrice.Checked
                    CyvaZa.ext.oldInPriceToWaybill = .chk_oldInPriceToWaybill.Checked
                    CyvaZa.ext.fastSearchEan13 = .chk_fastSearchEAN13.Checked
                    CyvaZa.main.egais.isOn = .chk_egais.Checked
                    CyvaZa.main.egais.fsrar_id = .txt_fsRarId.Text
                    CyvaZa.main.egais.utmUrl = .txt_utmUrl.Text
                    CyvaZa.main.egais.sendSales = .chk_sendSalesToEgais.Checked
                    CyvaZa.main.egais.stockDraftBeerInDal = .chk_draftBeerStokcInDal.Checked
                    ' Combo choices are stored as raw SelectedIndex values, so -1 is saved when
                    ' nothing is selected.
                    CyvaZa.ext.journalDefaultPeriod = .cmo_journalDefaultPeriod.SelectedIndex
                    CyvaZa.ext.showInfoAfterPressTotal = .num_showInfoAfterPressTotal.Value
                    CyvaZa.ext.barcodeHarvester = .chk_barcodeHarvester.Checked
                    CyvaZa.ext.inpriceRule = .cmo_inpriceRule.SelectedIndex

                    ' Views are recreated only when this station is not in client mode.
                    If .r_netWorkClient.Checked = False Then
                        Creat_db.createViews()
                    End If

                    Other.runScriptWithoutAuth = .chk_runScriptWithoutAuth.Checked

                End With

                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка сохранения дополнительных настроек", ex, True)
                Return False
            End Try

        End Function

        ''' <summary>
        ''' Rejects any change that moves into or out of workModes.home by comparing the combo's
        ''' mode with the current CyvaZa.main.workMode; other mode switches pass. For example, a
        ''' current home mode with a new non-home mode fails and selects the database tab.
        ''' </summary>
        Public Shared Function chekWorkMode() As Boolean

            With frm_settings
                If (newWorkMode() = workModes.home And CyvaZa.main.workMode <> workModes.home) Or
                (newWorkMode() <> workModes.home And CyvaZa.main.workMode = workModes.home) Then
                    MessageBox.Show("Переключение режимов работы программы допустимо только между 'Магазин\Склад' и 'Кафе'. Если Вы хотите включить или выключить режим 'Дом\Офис', необходимо выполнить удаление данных и произвести повторную настройку программы.",
                        "TELLAVEL.Market - настройки", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    .TabControl1.SelectTab(.dataBase_p)
                    Return False
                Else
                    Return True
                End If
            End With

        End Function

        Private Shared Function newWorkMode() As workModes
            ' Maps the combo index to the enum by adding one, so index 0 gives 1 and an unselected
            ' combo gives 0. chekParamets rejects the unselected case before this is used.
            Return frm_settings.cmo_mode.SelectedIndex + 1
        End Function

        Public Shared Function dataBase() As Boolean

            Try

                With frm_settings

                    ' Assigned before anything else, which is why chekWorkMode has to be called
                    ' before this function.
                    CyvaZa.main.workMode = newWorkMode()

                    ' The previous state is kept so that the restart warning appears only when the
                    ' radio choice actually changes it.
                    Dim oldNetState As netWorkState = netWork.state

                    ' Radio priority is client, then server, otherwise off.
                    If .r_netWorkClient.Checked = True Then
                        netWork.state = netWorkState.client
                    ElseIf .r_netWorkServer.Checked = True Then
                        netWork.state = netWorkState.server
                    Else
                        netWork.state = netWorkState.off
                    End If

                    If oldNetState <> netWork.state Then
                        MessageBox.Show(locate.getMsg(locate.stringsForMsgs.дляВступленияНастроекВсилуНеобходимоПерезапуститьПрограмму),
                                        "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                    ' Throws on unparsable text, which is caught below and reported. A prior
                    ' chekParamets run leaves either valid text or the fixed default here.
                    netWork.serverIP = System.Net.IPAddress.Parse(.txt_netWorkServerIP.Text)
                    netWork.bigBuffer = .chk_networkBigBuffer.Checked

                    CyvaZa.backUp.create = .chk_createBackUp.Checked
                    CyvaZa.backUp.path = .txt_backUpPath.Text
                    CyvaZa.backUp.createPeriod = .cmo_backUpCreate.SelectedIndex
                    CyvaZa.backUp.savePeriod = .num_backUpSavePeriod.Value

                End With

                Return True

            Catch ex As Exception
                frm_errorMsg.error("Ошибка сохранения настроек базы данных", ex, True)
                Return False
            End Try

        End Function

        Public Shared Function clients() As Boolean

            Try

                With frm_settings

                    ' Writes the on flags and names of the three optional client fields by
                    ' clientsExtensions slot, followed by the client sync options.
                    CyvaZa.clients.extIsOn(clientsExtensions.ext1) = .chk_clientExt1.Checked
                    CyvaZa.clients.extIsOn(clientsExtensions.ext2) = .chk_clientExt2.Checked
                    CyvaZa.clients.extIsOn(clientsExtensions.ext3) = .chk_clientExt3.Checked

                    CyvaZa.clients.extName(clientsExtensions.ext1) = .txt_clientExt1.Text
                    CyvaZa.clients.extName(clientsExtensions.ext2) = .txt_clientExt2.Text
                    CyvaZa.clients.extName(clientsExtensions.ext3) = .txt_clientExt3.Text

                    CyvaZa.clients.syncClients = .chk_syncClients.Checked
                    ' The sync key is stored as the combo's SelectedIndex, which is -1 when
                    ' nothing is selected.
                    CyvaZa.clients.syncClientsKey = .cmo_clientSyncKey.SelectedIndex
                    CyvaZa.clients.useShortNames = .chk_useShortNames.Checked

                End With

                Return True

            Catch ex As Exception
                frm_errorMsg.error("Ошибка сохранения настроек покупателей", ex, True)
                Return False
            End Try

        End Function

    End Structure


End Class
End Namespace
