' Copies settings between the stored configuration objects (CyvaZa, and cyvaza2 for a few flags)
' and the controls of the settings form, in both directions. LoadSettings fills the controls of
' one group per shared function, and save writes one group of controls back per function. Both
' work through the default instance of frm_settings and return True on success or False after
' showing the error through frm_errorMsg.error. Several numeric settings use -1 for "off": on load
' this becomes an unchecked box plus a placeholder number, and on save an unchecked box becomes -1
' again. Some combo boxes carry a leading entry, so their stored value is SelectedIndex - 1.
Imports System.Drawing.Printing
Imports RenviZo.deviceControl
Imports RenviZo.tellavel
Imports RenviZo.tellavel.devices
Imports RenviZo.tellavel.exportImport
Imports RenviZo.tellavel.partners
Imports RenviZo.tellavel.printingDocuments
Imports Newtonsoft.Json

Namespace RenviZo
Partial Public Class frm_settings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each shared function fills one group of controls on the form from CyvaZa. On any exception
    ''' it shows the error and returns False, and the controls it had not reached yet keep their
    ''' previous values.
    ''' </summary>
    Private Structure LoadSettings

        Public Shared Function regional() As Boolean
            Try
                With frm_settings
                    ' The list is cleared before it is rebuilt, so loading the form more than once
                    ' does not add the entries again.
                    .cmo_lang.Items.Clear()
                    Dim lang As String = CyvaZa.Regional.Lang
                    ' A fixed first entry is followed by one entry per *.xml file in the Lang
                    ' folder under AppDataPath. Each entry is the lower-cased file name without
                    ' its extension, so "EN.xml" becomes "en". If the folder does not exist,
                    ' GetFiles throws, and the country list below is left unfilled.
                    .cmo_lang.Items.Add("русский")
                    For Each file As String In IO.Directory.GetFiles(Funcs.Paths.AppDataPath & "\Lang", "*.xml")
                        Dim l As String = file
                        l = IO.Path.GetFileNameWithoutExtension(l.ToLower)
                        .cmo_lang.Items.Add(l)
                    Next
                    ' Setting Text rather than SelectedIndex selects the entry whose text matches
                    ' the lower-cased stored language.
                    .cmo_lang.Text = lang.ToLower

                    .cmo_country.Items.Clear()
                    .cmo_country.Items.AddRange({"Россия", "Украина", "Азербайджан", "Другая"})
                    ' "other" is mapped to the last entry by position. Every other country value
                    ' is used directly as an index, so its numbering has to follow the order of
                    ' the four entries above.
                    If CyvaZa.Regional.country = CyvaZa.Regional.countries.other Then
                        .cmo_country.SelectedIndex = .cmo_country.Items.Count - 1
                    Else
                        .cmo_country.SelectedIndex = CyvaZa.Regional.country
                    End If

                End With
                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка загрузки региональных настроек", ex, True)
                Return False
            End Try
        End Function

        Public Shared Function goodsProperty() As Boolean
            Try
                ' For each index 1 to 5, every control on the panel is scanned and matched by name
                ' ("chk_Price3", "txt_price3Name"). Controls whose names fit neither pattern are
                ' ignored, and a missing control simply leaves that slot untouched.
                For i As Integer = 1 To 5

                    Dim checked As Boolean = CyvaZa.goodsProperty.PriceIsOn(i)

                    For Each ctrl As Control In frm_settings.panel_extCost.Controls
                        Select Case ctrl.Name
                            Case "chk_Price" & i
                                ' This assignment relies on an implicit narrowing from Control to
                                ' CheckBox. It would throw if a control with this name were of
                                ' another type.
                                Dim chk As CheckBox = ctrl
                                chk.Checked = checked

                            Case "txt_price" & i & "Name"
                                Dim chk As TextBox = ctrl
                                chk.Text = CyvaZa.goodsProperty.PriceName(i)
                                ' The name box is editable only while its price column is switched
                                ' on, matching the checkbox state set for the same index.
                                chk.Enabled = checked

                        End Select
                    Next
                Next

                With frm_settings

                    .chk_PriceС.Checked = CyvaZa.goodsProperty.PriceCIsOn

                    ' Same name-matching scheme as the price loop above, applied to the five extra
                    ' columns on panel_extCollumns.
                    For i As Integer = 1 To 5

                        Dim checked As Boolean = CyvaZa.goodsProperty.ExtCollumnIsOn(i)

                        For Each ctrl As Control In .panel_extCollumns.Controls
                            Select Case ctrl.Name
                                Case "chk_ext" & i
                                    Dim chk As CheckBox = ctrl
                                    chk.Checked = checked

                                Case "txt_ext" & i & "Name"
                                    Dim chk As TextBox = ctrl
                                    chk.Text = CyvaZa.goodsProperty.ExtCollumnName(i)
                                    chk.Enabled = checked

                            End Select
                        Next
                    Next
                    With frm_settings
                        .chk_requestCountInWriteOff.Checked = CyvaZa.ext.requestCountInWriteOff
                        .chk_requestCountOnMove.Checked = CyvaZa.ext.requestCountInMove
                        .chk_requestCountOnReserv.Checked = CyvaZa.ext.requestCountInReserv
                    End With
                End With

                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка загрузки настроек товаров", ex, True)
                Return False
            End Try
        End Function

        Public Shared Function other() As Boolean
            Try
                With frm_settings
                    .chk_betaChanel.Checked = CyvaZa.main.updateBetaChanel
                    .chk_autoNumerateWaybills.Checked = CyvaZa.ext.autoNumerateWaybills
                    .chk_noAskCountInWaybill.Checked = CyvaZa.ext.notAskCountInWaybill
                    .chk_4digitsForInPrice.Checked = CyvaZa.ext.fourDigitsInPrice
                    .chk_oldInPriceToWaybill.Checked = CyvaZa.ext.oldInPriceToWaybill
                    .chk_fastSearchEAN13.Checked = CyvaZa.ext.fastSearchEan13

                    .cmo_inpriceRule.Items.Clear()
                    ' Entry order defines the stored inpriceRule value: 0 and 1 are the two
                    ' localized entries and 2 is the FIFO entry.
                    .cmo_inpriceRule.Items.AddRange({locate.getStr(locate.strs.последняяЗакупочная),
                                                     locate.getStr(locate.strs.средняяЗакупочная),
                                                     "Партионный учет\FIFO"})
                    ' A stored value outside 0..2 throws ArgumentOutOfRangeException. In that case
                    ' the controls below keep their previous values.
                    .cmo_inpriceRule.SelectedIndex = CyvaZa.ext.inpriceRule

                    ' NumericUpDown.Value throws if the stored number lies outside the control's
                    ' Minimum..Maximum.
                    .num_showInfoAfterPressTotal.Value = CyvaZa.ext.showInfoAfterPressTotal
                    Dim blockMarket As Integer = CyvaZa.users.idlePeriod
                    ' -1 means blocking is off. The number box is disabled but prefilled with 5,
                    ' so ticking the box later starts from a usable value.
                    If blockMarket = -1 Then
                        .chk_blockMarket.Checked = False
                        .num_blockMarket.Enabled = False
                        .num_blockMarket.Value = 5
                    Else
                        .chk_blockMarket.Checked = True
                        .num_blockMarket.Enabled = True
                        .num_blockMarket.Value = blockMarket
                    End If
                    .chk_barcodeHarvester.Checked = CyvaZa.ext.barcodeHarvester
                    Dim hp As Integer = CyvaZa.users.actionHistoryPeriod
                    ' Same -1 convention as idlePeriod. For example, hp = 14 gives a ticked box,
                    ' an enabled panel and 14 in the box, while hp = -1 gives an unticked box, a
                    ' disabled panel and the placeholder 30.
                    .chk_actionHistory.Checked = hp <> -1
                    .panel_actionHistory.Enabled = .chk_actionHistory.Checked
                    .num_actionHistoryPeriod.Value = If(hp <> -1, hp, 30)

                    .chk_runScriptWithoutAuth.Checked = cyvaza2.Other.runScriptWithoutAuth
                End With
                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка загрузки прочих настроек", ex, True)
                Return False
            End Try
        End Function

        Public Shared Function main() As Boolean
            Try
                With frm_settings

                    .time_start.Value = CyvaZa.main.startWortTime
                    .chk_RecalcSummInBox.Checked = CyvaZa.main.recalcSummInBox
                    .txt_photoPath.Text = CyvaZa.main.goodsPhotosPath

                    ' The EGAIS group is shown and filled only when the country is RU. The search
                    ' delay is also loaded only in this branch, so for other countries
                    ' num_searchDelay keeps its current value.
                    If CyvaZa.Regional.country = CyvaZa.Regional.countries.RU Then
                        .group_egais.Visible = True
                        .chk_egais.Checked = CyvaZa.main.egais.isOn
                        ' The panel's enabled state follows the stored switch, mirroring the
                        ' checkbox just above.
                        .panel_egais.Enabled = CyvaZa.main.egais.isOn
                        .txt_fsRarId.Text = CyvaZa.main.egais.fsrar_id
                        .txt_utmUrl.Text = CyvaZa.main.egais.utmUrl
                        .chk_sendSalesToEgais.Checked = CyvaZa.main.egais.sendSales
                        .chk_draftBeerStokcInDal.Checked = CyvaZa.main.egais.stockDraftBeerInDal

                        ' The delay is stored in milliseconds and shown in seconds, so 1500 is
                        ' displayed as 1.5.
                        .num_searchDelay.Value = CyvaZa.main.searchDelay / 1000
                    Else
                        ' For other countries the switch is forced off and the whole group is
                        ' hidden.
                        .chk_egais.Checked = False
                        .group_egais.Visible = False
                    End If

                End With
                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка загрузки основных настроек", ex, True)
                Return False
            End Try
        End Function

        Public Shared Function clients() As Boolean
            Try
                With frm_settings
                    .chk_clientExt1.Checked = CyvaZa.clients.extIsOn(1)
                    .chk_clientExt2.Checked = CyvaZa.clients.extIsOn(2)
                    .chk_clientExt3.Checked = CyvaZa.clients.extIsOn(3)
                    .txt_clientExt1.Text = CyvaZa.clients.extName(1)
                    .txt_clientExt2.Text = CyvaZa.clients.extName(2)
                    .txt_clientExt3.Text = CyvaZa.clients.extName(3)
                    ' Each name box is enabled only while its checkbox is ticked, using the values
                    ' just assigned above.
                    .txt_clientExt1.Enabled = .chk_clientExt1.Checked
                    .txt_clientExt2.Enabled = .chk_clientExt2.Checked
                    .txt_clientExt3.Enabled = .chk_clientExt3.Checked
                    .chk_syncClients.Checked = CyvaZa.clients.syncClients
                    .cmo_clientSyncKey.Items.Clear()
                    .cmo_clientSyncKey.Items.AddRange({locate.getStr(locate.strs.дисконтнаяКарта), locate.getStr(locate.strs.номерТелефона)})
                    ' syncClientsKey indexes the two entries added just before, in that order. A
                    ' value outside 0..1 throws and leaves useShortNames unloaded.
                    .cmo_clientSyncKey.SelectedIndex = CyvaZa.clients.syncClientsKey
                    .chk_useShortNames.Checked = CyvaZa.clients.useShortNames
                End With
                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка загрузки настроек покупателей", ex, True)
                Return False
            End Try
        End Function

    End Structure

    ''' <summary>
    ''' Each shared function copies one group of controls back into CyvaZa. Assignments made before
    ''' an exception stay in place, and the ones after it are not applied.
    ''' </summary>
    Private Structure save

        Public Shared Function main() As Boolean
            Try
                With frm_settings
                    CyvaZa.main.recalcSummInBox = .chk_RecalcSummInBox.Checked
                    ' Each value is written straight into CyvaZa as soon as it is read, so an
                    ' exception further down keeps these earlier writes.
                    CyvaZa.main.startWortTime = .time_start.Value
                    ' Seconds on the form are converted back to milliseconds, so 1.5 becomes 1500,
                    ' the reverse of the load.
                    CyvaZa.main.searchDelay = .num_searchDelay.Value * 1000
                    ' The registry write has its own Try, so a failure there is only logged and
                    ' the remaining main settings are still saved.
                    Try
                        ' This writes a value named "TELLAVEL.Market" under the current user's Run
                        ' key. When the box is unticked, the value is set to an empty string
                        ' rather than removed.
                        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "TELLAVEL.Market",
                                                      If(.chk_startWithWindows.Checked, .autostartCmd, ""))
                    Catch exAutostart As Exception
                        Nlogger.Error(exAutostart, "Ошибка при сохранении опции автозапуска программы")
                    End Try

                    Dim pathOld As String = CyvaZa.main.goodsPhotosPath
                    Dim pathNew As String = .txt_photoPath.Text

                    ' The comparison is case-insensitive, so changing only the letter case of the
                    ' path asks nothing and moves nothing.
                    If pathOld.ToLower <> pathNew.ToLower Then
                        If MessageBox.Show("Вы изменили папку для хранения фотографий товаров. Переместить фотографии из старой папки в новую?",
                                           "TELLAVEL.Market - " & .Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            Try
                                ' MoveDirectory with overwrite True replaces files of the same
                                ' name in the target. A failure is reported in a message box and
                                ' does not stop the save.
                                My.Computer.FileSystem.MoveDirectory(pathOld, pathNew, True)
                                MessageBox.Show("Фотографии были успешно перемещены в новую папку.", "TELLAVEL.Market - " & .Text,
                                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Catch ex As Exception
                                MessageBox.Show("При перемещении фотографий возникла ошибка:" & ex.ToString, "TELLAVEL.Market - " & .Text, MessageBoxButtons.OK,
                                                MessageBoxIcon.Error)
                            End Try
                        End If
                    End If
                    ' The new path is stored whether the user answered No, the move succeeded, or
                    ' the move failed.
                    CyvaZa.main.goodsPhotosPath = .txt_photoPath.Text

                End With
                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка сохранения основных настроек", ex, True)
                Return False
            End Try
        End Function

        Public Shared Function sales() As Boolean
            Try
                With frm_settings
                    ' -1 means no rounding. Otherwise the number box value is stored.
                    CyvaZa.main.roundSummsToRouble = If(.chk_roundTotalToRouble.Checked, .num_roundTotalTo.Value, -1)
                    CyvaZa.main.allowSalesWithZero = .chk_allowSalesWithZero.Checked
                    CyvaZa.main.printExtDocs = .chk_printExtDocs.Checked
                    CyvaZa.main.commentForSale = .chk_commentForSale.Checked
                    CyvaZa.main.useGramsForWeight = .chk_useGramsForWeight.Checked
                    CyvaZa.main.requestCountForAllGoods = .chk_requestCountForAllGoods.Checked
                    CyvaZa.main.useExtPayMethods = .chk_payMethods.Checked
                    ' The combo has a leading entry that maps to -1. Index 2 stores 1, and no
                    ' selection (-1) stores -2.
                    CyvaZa.main.defaultPayMethod = .cmo_defaultPayMethod.SelectedIndex - 1
                    CyvaZa.main.changeCountInSalesAfterReturn = .chk_deleteWithSaleBack.Checked
                    CyvaZa.main.alertOnBigDiscount = .chk_alertWhenDiscountIsBig.Checked
                    CyvaZa.discount.maxDiscount = .num_maxDiscount.Value
                    CyvaZa.discount.disableDiscountOverProfit = .chk_diskountOverInPrice.Checked
                    CyvaZa.discount.disableHandsDiscount = .chk_disableHandsDiscount.Checked
                    CyvaZa.discount.birthdayPeriod = .num_birthdayPeriod.Value
                    ' -1 marks the birthday discount as off, following the same convention as
                    ' rounding above.
                    CyvaZa.discount.birthdayDiscount = If(.chk_birthdayDiscount.Checked, .num_birthdayDiscount.Value, -1)
                    CyvaZa.discount.depositSystemOn = .chk_depositSystem.Checked
                    CyvaZa.discount.maximumDepositPay = .num_maximumDepositPay.Value
                    ' Unlike defaultPayMethod, this index is stored without an offset.
                    CyvaZa.discount.bonusForSaleWithBonus = .cmo_bonusForSaleWithBonus.SelectedIndex
                    CyvaZa.main.allowReturnsWithoutComments = .chk_allowReturnsWithoutComment.Checked
                End With
                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка сохранения настроек продаж", ex, True)
                Return False
            End Try
        End Function

        Public Shared Function users() As Boolean
            Try
                With frm_settings
                    CyvaZa.users.doActionWithActiveUser = .chk_doActionsWithActiveUser.Checked
                    CyvaZa.users.needAtuhOnSale = .chk_needAuthOnSale.Checked
                    cyvaza2.salerOrder.enable = .chk_showSalerOrder.Checked

                    ' This is the inverse of the load in other(): an unticked box stores -1 and
                    ' discards the number shown.
                    If .chk_blockMarket.Checked Then
                        CyvaZa.users.idlePeriod = .num_blockMarket.Value
                    Else
                        CyvaZa.users.idlePeriod = -1
                    End If

                    ' The new period is computed first so it can be compared with the still-stored
                    ' old value. The action record below is written only when the two differ.
                    Dim historyPeriodNew As Integer = If(.chk_actionHistory.Checked, .num_actionHistoryPeriod.Value, -1)
                    Dim historyPeriodOld As Integer = CyvaZa.users.actionHistoryPeriod

                    If historyPeriodOld <> historyPeriodNew Then
                        ' For example, an old value of 30 and a new value of -1 produces a message
                        ' ending in the "disabled" wording, while a new value of 7 ends in "7" and
                        ' the word for days.
                        Dim msg As String = "Изменение периода хранения истории действий на " &
                            If(historyPeriodNew = -1, "отключено", historyPeriodNew.ToString & " дней")
                        Dim act As New db.actionsHystory.action With {.actionType = db.actionsHystory.action.actionsTypes.edit,
                            .subjectType = db.actionsHystory.action.subjectTypes.settings, .comment = msg}
                        ' If saving the record throws, actionHistoryPeriod is not updated, but
                        ' idlePeriod and the other flags above are already written.
                        act.save()
                    End If
                    CyvaZa.users.actionHistoryPeriod = historyPeriodNew
                End With
                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка сохранения настроек пользователей", ex, True)
                Return False
            End Try
        End Function

        Public Shared Function goodsProperty() As Boolean
            Try

                With frm_settings

                    ' This mirrors the load: controls are matched by name for indexes 1 to 5.
                    ' CType throws InvalidCastException if a matching name belongs to a control of
                    ' another type.
                    For i As Integer = 1 To 5
                        For Each ctrl As Control In .panel_extCost.Controls
                            Select Case ctrl.Name
                                Case "chk_Price" & i
                                    CyvaZa.goodsProperty.PriceIsOn(i) = CType(ctrl, CheckBox).Checked

                                Case "txt_price" & i & "Name"
                                    CyvaZa.goodsProperty.PriceName(i) = CType(ctrl, TextBox).Text

                            End Select
                        Next
                    Next

                    CyvaZa.goodsProperty.PriceCIsOn = .chk_PriceС.Checked


                    For i As Integer = 1 To 5
                        For Each ctrl As Control In .panel_extCollumns.Controls
                            Select Case ctrl.Name
                                Case "chk_ext" & i
                                    CyvaZa.goodsProperty.ExtCollumnIsOn(i) = CType(ctrl, CheckBox).Checked

                                Case "txt_ext" & i & "Name"
                                    CyvaZa.goodsProperty.ExtCollumnName(i) = CType(ctrl, TextBox).Text

                            End Select
                        Next
                    Next
                End With

                With frm_settings
                    CyvaZa.ext.requestCountInWriteOff = .chk_requestCountInWriteOff.Checked
                    CyvaZa.ext.requestCountInMove = .chk_requestCountOnMove.Checked
                    CyvaZa.ext.requestCountInReserv = .chk_requestCountOnReserv.Checked
                End With
                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка сохранения настроек товаров", ex, True)
                Return False
            End Try
        End Function

        Public Shared Function remoteControl() As Boolean
            Try
                With frm_settings
                    CyvaZa.remoteControl.dataPath = .txt_cloud_path.Text
                    CyvaZa.remoteControl.uploadDataBase = .chk_syncDB.Checked
                    ' Choosing the auto radio button stores the literal "auto" instead of the time
                    ' text, so uploadBaseTime holds either that word or whatever the user typed.
                    CyvaZa.remoteControl.uploadBaseTime = If(.r_baseUploadAuto.Checked, "auto", .txt_uploadBaseTime.Text)
                    CyvaZa.remoteControl.remoteUpdates = .chk_remoteUpdates.Checked
                    CyvaZa.remoteControl.reportsToEmail = .chk_mail.Checked
                    CyvaZa.remoteControl.emailAddress = .txt_mail.Text
                    CyvaZa.remoteControl.emailReportsByTime = .chk_emailReportsInTime.Checked
                    CyvaZa.remoteControl.emailReportsTime = .txt_emailReportTime.Text
                    CyvaZa.remoteControl.emailReportsBySale = .chk_emailReportsInSale.Checked
                    ' CDec parses with the current culture. Empty or non-numeric text throws, and
                    ' then every field from here to the end of the function stays unsaved, while
                    ' the ones above are already written.
                    CyvaZa.remoteControl.emailReportsSaleSumm = CDec(.txt_emailReportSaleSumm.Text)
                    CyvaZa.remoteControl.reportsToCloud = .chk_reportsToCloud.Checked
                    CyvaZa.remoteControl.syncWith1C = .chk_syncWith1C.Checked
                    CyvaZa.remoteControl.syncXMLpath = .txt_syncXmlPath.Text
                    CyvaZa.remoteControl.xmlSyncByTime = .chk_xmlSyncByTime.Checked
                    CyvaZa.remoteControl.xmlSyncTime = .txt_xmlSyncTime.Text
                    CyvaZa.exportImport.userQuotesForCsv = .chk_useQuotesOnCsv.Checked
                    CyvaZa.exportImport.separatorForCsv = .cmo_separatorForCsv.Text
                    CyvaZa.remoteControl.tellavelOnlineApi = .txt_tellavelOnlineApi.Text
                    CyvaZa.remoteControl.tellavelOnlineSync = .chk_tellavelOnline.Checked
                    CyvaZa.remoteControl.mobileSync = .chk_mobileSync.Checked
                    CyvaZa.remoteControl.mobileSyncPath = .txt_mobileSyncPath.Text
                    CyvaZa.exportImport.dbExportToFile.enabled = .chk_exportDataByTime.Checked
                    CyvaZa.exportImport.dbExportToFile.exportTime = .txt_exportDataShedule.Text
                    ' The combo index is cast directly to the export format enum, so list order
                    ' must match the enum numbering. No selection gives -1.
                    CyvaZa.exportImport.dbExportToFile.fileFormat = CType(.cmo_exportDataFormat.SelectedIndex, exportData.dataSetExportFormats)
                    CyvaZa.exportImport.dbExportToFile.filePath = .txt_exportDataByTimePath.Text
                    CyvaZa.exportImport.dbExportToFile.includeSchema = .chk_exportDataIncludeSchema.Checked
                End With
                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка сохранения настроек удаленного контроля", ex, True)
                Return False
            End Try
        End Function

        Public Shared Function devices() As Boolean
            Try
                With frm_settings
                    CyvaZa.devices.receiptPrinter.type = .cmo_printerType.SelectedIndex
                    CyvaZa.devices.receiptPrinter.printAllways = .chk_printDocAllways.Checked
                    ' When the online-KKM box is hidden, the stored isOnlineKkm value is left as
                    ' it was.
                    If .chk_onlineKkm.Visible Then CyvaZa.devices.receiptPrinter.isOnlineKkm = .chk_onlineKkm.Checked
                    ' This also ticks the print checkbox on the main form, so the change shows up
                    ' there immediately. `And` evaluates both sides, which has no side effect
                    ' here.
                    If .chk_printDocAllways.Visible And .chk_printDocAllways.Checked Then My.Forms.Main.chk_print.Checked = True
                    ' Same leading-entry offset as defaultPayMethod: index 0 stores -1.
                    CyvaZa.devices.receiptPrinter.defaultTaxSystem = .cmo_taxSystem.SelectedIndex - 1
                    CyvaZa.devices.receiptPrinter.FullUserNameInDoc = .chk_fullUserNameInDoc.Checked

                    CyvaZa.devices.barcodeScaner.type = .cmo_scanerType.SelectedIndex
                    CyvaZa.devices.barcodeScaner.weightBarcodePrefix = .txt_weightBarcodesPrefix.Text
                    CyvaZa.devices.barcodeScaner.discountCardBarcode = .txt_discountCardsPrefix.Text

                    CyvaZa.devices.barcodeScaner.randomGeneratorPrefix = .txt_randomGeneratorPrefix.Text
                    CyvaZa.devices.barcodeScaner.certificatesPrefix = .txt_certificatesPrefix.Text

                    CyvaZa.main.useNonStandartBarcode = .chk_allowUseNonstandartBarcodes.Checked

                    ' Radio buttons map to codes: preview gives 0, print now gives 2, and the
                    ' remaining choice gives 1.
                    If .r_beforCheckPrintShowPriview.Checked Then
                        CyvaZa.devices.usualPrinter.actionBeforePrint = 0
                    ElseIf .r_beforCheckPrintNowPrint.Checked Then
                        CyvaZa.devices.usualPrinter.actionBeforePrint = 2
                    Else
                        CyvaZa.devices.usualPrinter.actionBeforePrint = 1
                    End If
                    CyvaZa.devices.usualPrinter.printerName = .cmo_usedCheckPrinter.Text
                    ' The first template entry stands for "no template" and is stored as an empty
                    ' string. Any other entry stores its displayed text.
                    CyvaZa.devices.usualPrinter.cashMemoTemplate = If(.cmo_templateForCashMemo.SelectedIndex = 0, String.Empty, .cmo_templateForCashMemo.Text)

                    CyvaZa.devices.receiptPrinter.allowPrintNonFiscalDocumnt = .chk_allowPrintNonFiscalDocument.Checked
                    CyvaZa.devices.receiptPrinter.printNonFiscalDocumentOnDefault = .chk_printNonFiscalDocumentOnDefault.Checked
                    CyvaZa.devices.receiptPrinter.kkmAllowSalesWithoutCheque = .chk_kkmAllowSalesWithoutCheque.Checked
                    CyvaZa.devices.receiptPrinter.printOnServer = .chk_printOnServer.Checked
                    CyvaZa.devices.receiptPrinter.sendCutPaperCommand = .chk_paperCut.Checked
                    CyvaZa.devices.receiptPrinter.freeKkmPort = .chk_freeKkmPort.Checked

                    ' Index 0 stores 1 and index 1 stores 2. Any other index, including -1 when
                    ' nothing is selected, falls back to 1.
                    Select Case .cmo_ffdVersion.SelectedIndex
                        Case 0
                            CyvaZa.devices.receiptPrinter.FfdVersion = 1
                        Case 1
                            CyvaZa.devices.receiptPrinter.FfdVersion = 2
                        Case Else
                            CyvaZa.devices.receiptPrinter.FfdVersion = 1
                    End Select

                    CyvaZa.devices.scales.type = .cmo_scaleType.SelectedIndex
                    CyvaZa.devices.scales.casScaleConnectWithoutDriver = .chk_casConnectWithoutDriver.Checked
                    CyvaZa.devices.display.type = .cmo_displayType.SelectedIndex
                    CyvaZa.devices.magnitCardReader.type = .cmo_cardReaderType.SelectedIndex
                    CyvaZa.devices.magnitCardReader.prefix = .txt_magnitCardPrefix.Text
                    CyvaZa.devices.magnitCardReader.suffix = .txt_magnitCardSuffix.Text

                    ' Leading-entry offset: index 0 stores -1, and index 2 stores monitor number
                    ' 1.
                    CyvaZa.devices.secondMonitor.monitorNumber = .cmo_secondMonitor.SelectedIndex - 1
                    CyvaZa.devices.secondMonitor.slideShowFolder = .txt_slideShowPath.Text
                    CyvaZa.devices.secondMonitor.slideShowTimeOut = .num_slideShowInterval.Value

                    CyvaZa.devices.labelScales.type = .cmo_labelScale.SelectedIndex

                    CyvaZa.devices.receiptPrinter.logoHeight = .num_logoHeight.Value

                    CyvaZa.devices.receiptPrinter.dontPrintChequeOnNonCashPayment = .chk_dontPrintChequeOnNonCashPayment.Checked
                    CyvaZa.devices.receiptPrinter.noSendDigitalCheque = .chk_noSendDigitalCheque.Checked
                End With
                ' The driver compatibility check runs only after every device field above has been
                ' written, and only if none of them threw.
                kkmPrinters.checkFfdDriverCompatible()
                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка сохранения настроек оборудования", ex, True)
                Return False
            End Try
        End Function

    End Structure

End Class

End Namespace
