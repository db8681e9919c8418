' Fills the settings form's controls from the stored configuration in CyvaZa and keeps a few
' dependent controls in step with the choices that drive them. The LoadSettings structure has one
' shared function per settings area: devices, remote control, sales, café, database and user
' interface. Each one rebuilds its combo lists and then sets selections, checkboxes and spinners
' from stored values. On any exception it reports through frm_errorMsg.error and returns False;
' otherwise it returns True. Many selections are stored integers that become list positions,
' sometimes shifted by one, so a list must be filled before its SelectedIndex is set. The
' work-mode handler adds or removes the café row in the side menu and enables the café panel
' together.
Imports System.IO
Imports System.Drawing.Printing
Imports Newtonsoft.JSON

Namespace RenviZo
Partial Public Class frm_settings
    Inherits System.Windows.Forms.Form

    Private Sub cmo_exportDataFormat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmo_exportDataFormat.SelectedIndexChanged

        ' The schema checkbox is shown only when the format is XML. ToLower lets the "XML" item
        ' that remoteControl() adds match, and "JSON" hides the checkbox.
        chk_exportDataIncludeSchema.Visible = cmo_exportDataFormat.Text.ToLower = "xml"

    End Sub

    ''' <summary>
    ''' The side menu: each row's Tag is the Name of the tab it opens (the café row is added by
    ''' cmo_mode_SelectedIndexChanged, the others by frm_settings_Load).
    ''' </summary>
    Private Sub dg_paramList_SelectionChanged(sender As Object, e As EventArgs) Handles dg_paramList.SelectionChanged
        ' If there is no current row, or the row has no Tag, the open tab stays as it is.
        ' SelectTab looks the tab page up by the Name stored in the Tag.
        If dg_paramList.CurrentRow IsNot Nothing AndAlso dg_paramList.CurrentRow.Tag IsNot Nothing Then TabControl1.SelectTab(dg_paramList.CurrentRow.Tag.ToString)
    End Sub

    Private Sub chk_mail_CheckedChanged(sender As Object, e As EventArgs) Handles chk_mail.CheckedChanged
        ' remoteControl() also sets this panel directly, because assigning Checked raises this
        ' event only when the value actually changes.
        mailPanel.Enabled = chk_mail.Checked
    End Sub

    ''' <summary>
    ''' Keeps the café panel and the café row in the side menu in agreement with the selected work
    ''' mode.
    ''' </summary>
    Private Sub cmo_mode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmo_mode.SelectedIndexChanged
        Try

            ' The panel's Enabled value decides below whether the menu row is added or removed.
            ' With nothing selected (index -1) the left side is 0.
            p_cafe.Enabled = cmo_mode.SelectedIndex + 1 = CyvaZa.workModes.cafe ' work mode n is item n-1

            'проверка на существование строки для кафе
            Dim existRowIndex As Integer = -1

            ' Finds the menu row whose Tag is the café panel's Name. If several rows match, the
            ' last one wins, but this method adds a row only when none is found.
            For Each r As DataGridViewRow In dg_paramList.Rows
                If Not r.Tag Is Nothing Then
                    If r.Tag.ToString = p_cafe.Name Then
                        existRowIndex = r.Index
                    End If
                End If

            Next

            'добавляем или
            ' удаляем строку кафе
            If p_cafe.Enabled Then
                'включаем пункт меню КАФЕ
                If existRowIndex = -1 Then
                    'строки нет, добавляем
                    Dim r As New DataGridViewRow

                    ' CreateCells builds cells that match the grid's columns and puts the panel's
                    ' caption in the first one. The Tag set next is what SelectionChanged uses to
                    ' open the tab.
                    r.CreateCells(dg_paramList, p_cafe.Text)
                    r.Tag = p_cafe.Name

                    ' The café row is appended at the end of the menu.
                    dg_paramList.Rows.Add(r)
                End If
            Else
                'выключаем пункт меню кафе
                If existRowIndex <> -1 Then
                    'удаляем существующую строку
                    dg_paramList.Rows.RemoveAt(existRowIndex)
                End If
            End If

        Catch ex As Exception
            ' The failure is reported here instead of leaving the event handler.
            frm_errorMsg.error("Ошибка отображения пунка меню КАФЕ", ex, False)
        End Try
    End Sub

    Partial Private Structure LoadSettings
        ''' <summary>
        ''' Each device combo is cleared, refilled and then given SelectedIndex from a stored type
        ''' number, so the item order must match that numbering. A stored number outside the list
        ''' makes SelectedIndex throw, which skips the rest of this function and returns False.
        ''' </summary>
        Public Shared Function devices() As Boolean
            Try

                ' f is the form's default instance, the same object the other functions reach
                ' through frm_settings.
                Dim f As frm_settings = frm_settings 'сокращение

                '==ВКЛАДКА УСТРОЙСТВА==

                'ККМ
                With f.cmo_printerType
                    .Items.Clear()
                    ' Positions are the stored receipt printer type: 0 is none, 1 is an ordinary
                    ' printer, 2 a Windows-driver receipt printer, 3 ESC/POS, 4 and 5 the two
                    ' fiscal drivers, and 6 to 10 the named devices.
                    .Items.AddRange(New Object() {locate.getStr(locate.strs.нет), _
                                                  locate.getStr(locate.strs.обычныйПринтер), _
                                                  locate.getStr(locate.strs.принтерЧековWindowsДрайвер), _
                                                  locate.getStr(locate.strs.принтерЧековEscPos), _
                                                  locate.getStr(locate.strs.фрДрайверАтол), _
                                                  locate.getStr(locate.strs.фрДрайверШтрихМ), _
                                                  "ФР\ККМ MGT 707/808 (Украина)", _
                                                  "ФР\ККМ IKC (Украина)", _
                                                  "ФР\ККМ ВикиПринт", _
                                                  "ФР\ККМ Импульс", _
                                                  "ФР\ККМ Хэлп Микро (json-http)"})

                    ' Added after the range, so this entry sits at index 11.
                    .Items.Add("ККМ АТОЛ (драйвер v.10.*)")

                    ' For example, a stored type of 11 selects the driver-v10 entry. A stored 12
                    ' would throw.
                    .SelectedIndex = CyvaZa.devices.receiptPrinter.type

                End With

                'Первичный принтер

                With f.cmo_usedCheckPrinter
                    ' Reading the installed printers has its own Try. A failure there logs, warns
                    ' the user and lets loading continue, so the function can still return True.
                    .Items.Clear()

                    'Список принтеров
                    Try 'не смогли получить список принтеров

                        For Each prt As String In PrinterSettings.InstalledPrinters
                            .Items.Add(prt)
                        Next

                        'Установка активного принтера
                        .Text = CyvaZa.devices.usualPrinter.printerName

                    Catch ex As Exception
                        PublicSub.Nlogger.Error(ex, "Ошибка при загрузке принтеров или установке активного принтера")

                        ' Used only to take the support email shown in the warning below.
                        Dim pi As New Funcs.ParnterInfo
                        MessageBox.Show("При получении списка принтеров возникла ошибка. " & vbCrLf & vbCrLf & _
                                        "Если данное сообщение появляется неоднократно, обратитесь в техническую поддержку " & "TELLAVEL.Market" & _
                                        " по электронной почте " & pi.email, "TELLAVEL.Market" & " - " & frm_settings.Text, _
                                        MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try
                End With

                'Cистема налогооблажения
                f.cmo_taxSystem.Items.Clear()
                ' The tax-system choices come from the receipt printer settings, so the count used
                ' in the bounds check below depends on them.
                f.cmo_taxSystem.Items.AddRange(CyvaZa.devices.receiptPrinter.taxSystems)

                Dim ts As Integer = CyvaZa.devices.receiptPrinter.defaultTaxSystem
                If ts + 1 > (f.cmo_taxSystem.Items.Count - 1) Then
                    f.cmo_taxSystem.SelectedIndex = 0
                Else
                    ' The saved tax system is offset by one when shown. With four items, 1 selects
                    ' index 2 and -1 selects index 0. A value whose shifted index is past the last
                    ' item falls back to the first item.
                    f.cmo_taxSystem.SelectedIndex = ts + 1
                End If


                'ФФД версия
                Select Case CyvaZa.devices.receiptPrinter.FfdVersion
                    ' Version 1 and any unrecognised value both select the first item, and version
                    ' 2 selects the second. This function does not fill the items of this combo.
                    Case 1
                        f.cmo_ffdVersion.SelectedIndex = 0
                    Case 2
                        f.cmo_ffdVersion.SelectedIndex = 1
                    Case Else
                        f.cmo_ffdVersion.SelectedIndex = 0
                End Select


                'Шаблон для печати чека
                With f.cmo_templateForCashMemo

                    .Items.Clear()

                    ' Index 0 is the localized standard template. The .frx files found in the cash
                    ' memo folder follow it.
                    .Items.Add(locate.getStr(locate.strs.стандартный))

                    'читаем шаблоны из папки
                    Dim tmplFiles() As String = Directory.GetFiles(CyvaZa.FRpaths.cashMemo, "*.frx", SearchOption.TopDirectoryOnly)
                    For Each tmplFile As String In tmplFiles
                        ' Items are file names without the .frx extension, so the stored template
                        ' is matched by that base name.
                        .Items.Add(Path.GetFileNameWithoutExtension(tmplFile))
                    Next

                    Dim currentTmpl As String = CyvaZa.devices.usualPrinter.cashMemoTemplate
                    ' An empty stored name falls back to the standard entry at index 0.
                    If currentTmpl.Length > 0 Then
                        .Text = currentTmpl
                    Else
                        .SelectedIndex = 0
                    End If

                End With

                'Выбор печати чеков
                Select Case CyvaZa.devices.usualPrinter.actionBeforePrint
                    Case 0 'просмотр чека
                        f.r_beforCheckPrintShowPriview.Checked = True

                    Case 2 ' печать чека на принтер
                        f.r_beforCheckPrintNowPrint.Checked = True

                    Case Else 'выводим окно выбора принтера
                        f.r_beforCheckPrintShowPrinters.Checked = True

                End Select

                ' The printer combo is enabled only for direct printing, the one case that needs a
                ' fixed target printer.
                f.cmo_usedCheckPrinter.Enabled = f.r_beforCheckPrintNowPrint.Checked

                'Сканер шк
                With f.cmo_scanerType
                    .Items.Clear()
                    .Items.AddRange(New Object() {locate.getStr(locate.strs.нет), _
                                                  locate.getStr(locate.strs.эмуляцияКлавиатуры), _
                                                  "СOM\RS-232"})
                    ' Scanner types: 0 none, 1 keyboard emulation, 2 COM/RS-232.
                    .SelectedIndex = CyvaZa.devices.barcodeScaner.type
                End With

                'Разрешать печатать нефискальный чек
                f.chk_allowPrintNonFiscalDocument.Checked = CyvaZa.devices.receiptPrinter.allowPrintNonFiscalDocumnt

                'Печатать нефискальный чек по умолчанию
                f.chk_printNonFiscalDocumentOnDefault.Checked = CyvaZa.devices.receiptPrinter.printNonFiscalDocumentOnDefault

                'Весы для взвешивания товара
                With f.cmo_scaleType
                    .Items.Clear()
                    ' Nine entries, so valid stored scale types are 0 to 8, with 0 meaning none.
                    .Items.AddRange(New Object() {locate.getStr(locate.strs.нет), _
                                                  "CAS AP/AD/ED/ER", _
                                                  "Меркурий (313, 314, 315)", _
                                                  "АТОЛ/ШТРИХ-М", _
                                                  "ICS NT/Mettler Toledo Tiger E", _
                                                  "ВТА-60(5, 5А, 6А)", _
                                                  "Масса-К", _
                                                  "Wintec (313, 363, 373)", _
                                                  "Datalogic Magellan (com-порт)"})

                    .SelectedIndex = CyvaZa.devices.scales.type
                End With

                ' This checkbox is loaded whatever scale type is selected.
                f.chk_casConnectWithoutDriver.Checked = CyvaZa.devices.scales.casScaleConnectWithoutDriver

                'Весы ценниковые
                With f.cmo_labelScale
                    .Items.Clear()
                    ' Label scale types: 0 none, 1 the single supported model.
                    .Items.AddRange(New Object() {locate.getStr(locate.strs.нет), _
                                                  "Штрих-М"})

                    .SelectedIndex = CyvaZa.devices.labelScales.type
                End With


                'Дисплей покупателя
                With f.cmo_displayType
                    .Items.Clear()
                    ' Display types 0 to 3 follow this order, with 0 meaning none.
                    .Items.AddRange(New Object() {locate.getStr(locate.strs.нет), _
                                                  "Протокол ESC\POS (EPSON)", _
                                                  "Драйвер ШТРИХ-М", _
                                                  "Драйвер АТОЛ (TEST ONLY!!!"})

                    .SelectedIndex = CyvaZa.devices.display.type
                End With

                'Магнитрическая карта Magnit
                With f.cmo_cardReaderType
                    .Items.Clear()
                    ' Card reader types: 0 none, 1 keyboard emulation.
                    .Items.AddRange(New Object() {locate.getStr(locate.strs.нет), _
                                                  locate.getStr(locate.strs.эмуляцияКлавиатуры)})

                    .SelectedIndex = CyvaZa.devices.magnitCardReader.type
                End With

                ' Prefix and suffix are shown as stored text.
                f.txt_magnitCardPrefix.Text = CyvaZa.devices.magnitCardReader.prefix
                f.txt_magnitCardSuffix.Text = CyvaZa.devices.magnitCardReader.suffix

                'Префикс для сертификатов 
                f.txt_certificatesPrefix.Text = CyvaZa.devices.barcodeScaner.certificatesPrefix


                'Печать чеков на сервере онлайн кассы 
                f.chk_onlineKkm.Checked = CyvaZa.devices.receiptPrinter.isOnlineKkm

                'Не освобождать порт ККМ после печати документа
                f.chk_freeKkmPort.Checked = CyvaZa.devices.receiptPrinter.freeKkmPort


                'Разрешить проведение продаж при отсутствии чека 
                f.chk_kkmAllowSalesWithoutCheque.Visible = f.chk_printDocAllways.Checked
                ' The visibility set just above follows chk_printDocAllways as it stands when this
                ' function runs. None of the functions here set that checkbox, so its value
                ' depends on what ran before.
                f.chk_kkmAllowSalesWithoutCheque.Checked = CyvaZa.devices.receiptPrinter.kkmAllowSalesWithoutCheque

                'Режущий нож замкнут
                f.chk_paperCut.Checked = CyvaZa.devices.receiptPrinter.sendCutPaperCommand

                '== ВТОРОЙ МОНИТОР ==

                'доступность настроек для пользователя
                f.panel_secondMonitor.Enabled = (System.Windows.Forms.Screen.AllScreens).Count > 1

                ' The monitor list is rebuilt: index 0 is none, then one entry per screen in
                ' AllScreens order, so screen k sits at index k+1.
                f.cmo_secondMonitor.Items.Clear()

                'варианты выбора монитора
                f.cmo_secondMonitor.Items.Add(locate.getStr(locate.strs.нет)) 'добавили, как первый, в этом месте

                Dim scr As System.Windows.Forms.Screen
                ' In the check below, two screens give three items. A stored monitorNumber of 1
                ' selects index 2. A stored 2, a screen no longer attached, fails "3 < 3" and
                ' falls back to none. A stored -1 maps to index 0.
                For Each scr In System.Windows.Forms.Screen.AllScreens
                    f.cmo_secondMonitor.Items.Add(scr.DeviceName)
                Next

                'устанавливаем нужный текст в комбобоксе
                If CyvaZa.devices.secondMonitor.monitorNumber + 1 < f.cmo_secondMonitor.Items.Count Then
                    f.cmo_secondMonitor.SelectedIndex = CyvaZa.devices.secondMonitor.monitorNumber + 1
                Else
                    f.cmo_secondMonitor.SelectedIndex = 0
                End If

                f.txt_slideShowPath.Text = CyvaZa.devices.secondMonitor.slideShowFolder
                ' NumericUpDown.Value throws when the stored number lies outside the control's
                ' Minimum..Maximum, which ends loading through the Catch below.
                f.num_slideShowInterval.Value = CyvaZa.devices.secondMonitor.slideShowTimeOut

                '== ПЕЧАТЬ НА СЕРВЕРЕ ==

                If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                    ' Printing on the server is offered only in network client mode.
                    f.chk_printOnServer.Visible = True
                    f.chk_printOnServer.Checked = CyvaZa.devices.receiptPrinter.printOnServer
                Else
                    ' In any other mode the box is hidden and forced off, whatever is stored.
                    f.chk_printOnServer.Visible = False
                    f.chk_printOnServer.Checked = False
                End If

                'Высота логотипа на печатной форме
                f.num_logoHeight.Value = CyvaZa.devices.receiptPrinter.logoHeight

                'Не пробивать чек при непокупательских операциях
                f.chk_dontPrintChequeOnNonCashPayment.Checked = CyvaZa.devices.receiptPrinter.dontPrintChequeOnNonCashPayment

                f.chk_noSendDigitalCheque.Checked = CyvaZa.devices.receiptPrinter.noSendDigitalCheque

                ' Reached only after every control above has been assigned.
                Return True
            Catch ex As Exception
                ' Controls assigned before the failure keep their new values, and the rest keep
                ' whatever they held.
                frm_errorMsg.error("Ошибка загрузки настроек оборудования", ex, True)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Loads the cloud, e-mail, 1C, mobile and export settings. Each dependent panel's Enabled
        ''' is set straight from its checkbox, because assigning Checked raises CheckedChanged only
        ''' on a change.
        ''' </summary>
        Public Shared Function remoteControl() As Boolean
            Try

                With frm_settings
                    .txt_cloud_path.Text = CyvaZa.remoteControl.dataPath

                    'Синхронзиция базы
                    .chk_syncDB.Checked = CyvaZa.remoteControl.uploadDataBase

                    ' The upload panel follows the sync checkbox.
                    .panel_baseUpload.Enabled = .chk_syncDB.Checked

                    'Период выгрузки базы
                    .txt_uploadBaseTime.Clear()

                    ' The exact value "auto" selects automatic upload and leaves the time box
                    ' empty and disabled; the box was cleared just above. Any other value,
                    ' including an empty one, selects scheduled upload and is copied into the time
                    ' box.
                    Select Case CyvaZa.remoteControl.uploadBaseTime
                        Case "auto"
                            .r_baseUploadAuto.Checked = True
                            .txt_uploadBaseTime.Enabled = False
                        Case Else
                            .r_baseUploadByTime.Checked = True
                            .txt_uploadBaseTime.Enabled = True

                            .txt_uploadBaseTime.Text = CyvaZa.remoteControl.uploadBaseTime
                    End Select

                    'Обновления из облака
                    .chk_remoteUpdates.Checked = CyvaZa.remoteControl.remoteUpdates

                    'отправка отчетов на email
                    .chk_mail.Checked = CyvaZa.remoteControl.reportsToEmail

                    ' Set directly, mirroring chk_mail_CheckedChanged, because the event does not
                    ' fire if chk_mail already had this value.
                    .mailPanel.Enabled = .chk_mail.Checked

                    'Адрес email
                    .txt_mail.Text = CyvaZa.remoteControl.emailAddress

                    'в определенное время
                    .chk_emailReportsInTime.Checked = CyvaZa.remoteControl.emailReportsByTime
                    ' The report time is shown as stored text. The box is usable only when
                    ' time-based reports are on.
                    .txt_emailReportTime.Text = CyvaZa.remoteControl.emailReportsTime
                    .txt_emailReportTime.Enabled = .chk_emailReportsInTime.Checked

                    'по достижении суммы чеков
                    .chk_emailReportsInSale.Checked = CyvaZa.remoteControl.emailReportsBySale
                    ' The sale-sum threshold is shown through ToString. Its box is usable only
                    ' when sum-based reports are on.
                    .txt_emailReportSaleSumm.Text = CyvaZa.remoteControl.emailReportsSaleSumm.ToString
                    .txt_emailReportSaleSumm.Enabled = .chk_emailReportsInSale.Checked

                    'расширенные отчеты в облако
                    .chk_reportsToCloud.Checked = CyvaZa.remoteControl.reportsToCloud

                    'Синхронизация с 1С
                    .chk_syncWith1C.Checked = CyvaZa.remoteControl.syncWith1C
                    ' The XML path is shown even when 1C sync is off; only the panel is disabled.
                    .txt_syncXmlPath.Text = CyvaZa.remoteControl.syncXMLpath
                    .panel_sync1C.Enabled = .chk_syncWith1C.Checked

                    .chk_xmlSyncByTime.Checked = CyvaZa.remoteControl.xmlSyncByTime
                    ' The sync-time box is usable only when timed XML sync is checked.
                    .txt_xmlSyncTime.Enabled = .chk_xmlSyncByTime.Checked
                    .txt_xmlSyncTime.Text = CyvaZa.remoteControl.xmlSyncTime

                    'Экспорт в CSV
                    .chk_useQuotesOnCsv.Checked = CyvaZa.exportImport.userQuotesForCsv
                    ' The CSV separator is shown as text, so a stored value not in the list can
                    ' still appear.
                    .cmo_separatorForCsv.Text = CyvaZa.exportImport.separatorForCsv

                    'Синхронизация с TELLAVEL.Online
                    .chk_tellavelOnline.Checked = CyvaZa.remoteControl.tellavelOnlineSync
                    .txt_tellavelOnlineApi.Text = CyvaZa.remoteControl.tellavelOnlineApi
                    ' Uses the stored flag, which is the same value just put into the checkbox.
                    .panel_tellavelOnline.Enabled = CyvaZa.remoteControl.tellavelOnlineSync

                    .chk_mobileSync.Checked = CyvaZa.remoteControl.mobileSync
                    .txt_mobileSyncPath.Text = CyvaZa.remoteControl.mobileSyncPath
                    ' The mobile sync panel follows its checkbox.
                    .panel_mobileSync.Enabled = .chk_mobileSync.Checked

                    'СОХРАНЕНИЕ БАЗЫ ДАННЫХ В ФАЙЛ
                    .chk_exportDataByTime.Checked = CyvaZa.exportImport.dbExportToFile.enabled
                    ' The export path and schedule are loaded even when timed export is off.
                    .panel_exportDataByTime.Enabled = .chk_exportDataByTime.Checked
                    .txt_exportDataByTimePath.Text = CyvaZa.exportImport.dbExportToFile.filePath
                    .txt_exportDataShedule.Text = CyvaZa.exportImport.dbExportToFile.exportTime

                    .cmo_exportDataFormat.Items.Clear()
                    ' The format list is rebuilt with upper-case names.
                    .cmo_exportDataFormat.Items.AddRange(New Object() {"XML", "JSON"})
                    ' Upper-casing the stored format lets a value such as "xml" match the "XML"
                    ' item. Picking XML raises the handler at the top that shows the schema
                    ' checkbox.
                    .cmo_exportDataFormat.SelectedItem = CyvaZa.exportImport.dbExportToFile.fileFormat.ToString.ToUpper

                    .chk_exportDataIncludeSchema.Checked = CyvaZa.exportImport.dbExportToFile.includeSchema


                End With

                ' Reached only when every assignment above succeeded.
                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка загрузки настроек удаленного управления", ex, True)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Loads the sale, discount, bonus and rounding options.
        ''' </summary>
        Public Shared Function sales() As Boolean
            Try

                With frm_settings
                    'Печатать расходники после составных товаров
                    .chk_printExtDocs.Checked = CyvaZa.main.printExtDocs

                    'Комментарий к продаже
                    .chk_commentForSale.Checked = CyvaZa.main.commentForSale

                    'Измерять вес в граммах
                    .chk_useGramsForWeight.Checked = CyvaZa.main.useGramsForWeight

                    'Запрос ввода количества при добавлении любого товара
                    .chk_requestCountForAllGoods.Checked = CyvaZa.main.requestCountForAllGoods

                    'payMethods
                    .chk_payMethods.Checked = CyvaZa.main.useExtPayMethods
                    ' The pay-method panel follows the extended pay-methods checkbox.
                    .panel_payMethods.Enabled = .chk_payMethods.Checked

                    .cmo_defaultPayMethod.Items.Clear()
                    .cmo_defaultPayMethod.Items.AddRange(New Object() {locate.getStr(locate.strs.нет), _
                                                           locate.getStr(locate.strs.наличные), _
                                                           locate.getStr(locate.strs.банковскаяКарта), _
                                                           locate.getStr(locate.strs.безналичныйРасчет)})
                    ' Stored pay methods are shifted by one: -1 selects none (index 0), 0 cash
                    ' (1), 1 bank card (2), 2 non-cash (3).
                    .cmo_defaultPayMethod.SelectedIndex = CyvaZa.main.defaultPayMethod + 1

                    'Разрешать проводить продажи с пустой корзиной 
                    .chk_allowSalesWithZero.Checked = CyvaZa.main.allowSalesWithZero

                    'Предупреждать при большой скидке
                    .chk_alertWhenDiscountIsBig.Checked = CyvaZa.main.alertOnBigDiscount

                    'Максимальная величина скидки
                    .num_maxDiscount.Value = CyvaZa.discount.maxDiscount

                    'Запретить устанавливать скидки, ведущие к убытку
                    .chk_diskountOverInPrice.Checked = CyvaZa.discount.disableDiscountOverProfit

                    'Запретить ручную скидку
                    .chk_disableHandsDiscount.Checked = CyvaZa.discount.disableHandsDiscount

                    'Скидка в день рождения
                    Dim bD As Decimal = CyvaZa.discount.birthdayDiscount

                    ' -1 marks the birthday discount as off: the box is unchecked, the panel
                    ' disabled and the spinner reset to 0. Any other value turns it on and shows
                    ' that value.
                    If bD = -1 Then
                        'отключаем скидку на ДР
                        .chk_birthdayDiscount.Checked = False
                        .panel_birthdayDiscount.Enabled = False
                        .num_birthdayDiscount.Value = 0

                    Else
                        'устанавливаем скидку на ДР
                        .chk_birthdayDiscount.Checked = True
                        .panel_birthdayDiscount.Enabled = True
                        .num_birthdayDiscount.Value = bD
                    End If

                    ' The birthday period is loaded whether or not the discount is on.
                    .num_birthdayPeriod.Value = CyvaZa.discount.birthdayPeriod


                    'Коэфициент депозитной системы
                    .chk_depositSystem.Checked = CyvaZa.discount.depositSystemOn
                    ' The deposit panel follows the stored on/off flag.
                    .panel_depositSystem.Enabled = CyvaZa.discount.depositSystemOn
                    .num_maximumDepositPay.Value = CyvaZa.discount.maximumDepositPay

                    'Бонусные баллы
                    .cmo_bonusForSaleWithBonus.Items.Clear()
                    .cmo_bonusForSaleWithBonus.Items.AddRange(New Object() { _
                                locate.getStr(locate.strs.начислятьБаллыНаВсюСуммуПокупки), _
                                locate.getStr(locate.strs.неНачислятьБаллыНаСуммуОплаченнуюБаллами), _
                                locate.getStr(locate.strs.неНачислятьБаллыНаПокупку)})

                    ' Bonus modes 0 to 2 follow the order of the three options above.
                    .cmo_bonusForSaleWithBonus.SelectedIndex = CyvaZa.discount.bonusForSaleWithBonus

                    'Округление сумм продажи
                    Dim r As Decimal = CyvaZa.main.roundSummsToRouble
                    ' -1 again marks rounding as off. For example, a stored 10 checks the box,
                    ' enables the spinner and shows 10, while -1 unchecks it and shows 0.
                    Dim roundingOn As Boolean = (r <> -1)
                    .chk_roundTotalToRouble.Checked = roundingOn
                    .num_roundTotalTo.Enabled = roundingOn
                    .num_roundTotalTo.Value = If(roundingOn, r, 0)

                    'Разрешить возврат без комментария
                    .chk_allowReturnsWithoutComment.Checked = CyvaZa.main.allowReturnsWithoutComments

                End With

                ' Reached only when every assignment above succeeded.
                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка загрузки настроек продаж", ex, True)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Loads the café options and the second-printer setup: its groups, printer and order
        ''' template.
        ''' </summary>
        Public Shared Function cafe() As Boolean
            Try
                With frm_settings
                    'Показывать фотографии в меню
                    .chk_showPhotosOnMenu.Checked = CyvaZa.cafe.showPhotosOnMenu

                    'Сенсорный экран
                    .chk_TouchScreen.Checked = CyvaZa.cafe.isTouchScreen

                    'Автоскрол
                    .chk_autoResumeToHomeOnSelectGood.Checked = CyvaZa.cafe.autoResumeToHome

                    'Отображать остаток
                    .chk_showStockInCafe.Checked = CyvaZa.cafe.showStockInCafe

                    'Отключить кнопку ПЕЧАТЬ на главной
                    .chk_disablePrintOnMainForm.Checked = CyvaZa.cafe.disablePrintOnMainForm

                    'Отображать панель клиентов
                    .chk_clientsInCafe.Checked = CyvaZa.cafe.clientPanel

                    'Отображать столы и специально
                    .chk_disableCafeTablesAndPerson.Checked = CyvaZa.cafe.disableTableAndPerson

                    'Не запрашивать причину при удалении товара
                    .chk_notAskReasonOnDeleteGood.Checked = CyvaZa.cafe.NotAskReasonOnDeleteGood

                    'Второй принтер
                    .chk_secondPrinter.Checked = CyvaZa.devices.secondPrinter.isOn

                    ' The second-printer panel follows its checkbox.
                    .panel_secondPrinter.Enabled = .chk_secondPrinter.Checked

                    'Ширина кнопки в меню
                    .num_menuButtonWidth.Value = CyvaZa.cafe.menuButtonWidth

                    'Искать в расширенных полях
                    .chk_searchInExtFields.Checked = CyvaZa.cafe.searchInExtField

                    'Группы для отправки на второй принтер
                    .selectedGroupForSecondPrinter.Clear()
                    ' The form's group list is cleared first, so loading again does not append to
                    ' groups from an earlier load.
                    .selectedGroupForSecondPrinter.AddRange(CyvaZa.devices.secondPrinter.groups)

                    ' The button caption shows the group count. Three groups, for example, read as
                    ' the localized "categories" word followed by ": 3".
                    If .selectedGroupForSecondPrinter.Count = 0 Then
                        .cmd_groupsForSecondPrinter.Text = locate.getStr(locate.strs.нет)
                    Else
                        .cmd_groupsForSecondPrinter.Text = locate.getStr(locate.strs.категорий) & ": " & .selectedGroupForSecondPrinter.Count
                    End If

                    'Название принтера второго принтера
                    With .cmo_secondPrinterName
                        .Items.Clear()

                        'Список принтеров
                        Try 'не смогли получить список принтеров

                            ' As in devices(), a failure while listing printers only warns and
                            ' does not stop the café load.
                            For Each prt As String In PrinterSettings.InstalledPrinters
                                .Items.Add(prt)
                            Next

                            'Установка активного принтера
                            .Text = CyvaZa.devices.secondPrinter.printerName

                        Catch ex As Exception
                            PublicSub.Nlogger.Error(ex, "Ошибка при загрузке принтеров или установке активного принтера для кафе")

                            Dim pi As New Funcs.ParnterInfo
                            MessageBox.Show("При получении списка принтеров возникла ошибка. " & vbCrLf & vbCrLf & _
                                            "Если данное сообщение появляется неоднократно, обратитесь в техническую поддержку " & "TELLAVEL.Market" & _
                                            " по электронной почте " & pi.email, "TELLAVEL.Market" & " - " & frm_settings.Text, _
                                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End Try
                    End With

                    'Шаблон для печати 
                    With .cmo_secondPrinterTemplate

                        .Items.Clear()

                        'читаем шаблоны из папки
                        Dim tmplFiles() As String = Directory.GetFiles(Funcs.Paths.AppDataPath & "\TemplatesFR\cafeOrder", "*.frx", SearchOption.TopDirectoryOnly)
                        ' Templates come from the cafeOrder folder under TemplatesFR. Unlike the
                        ' cash memo list there is no standard entry at index 0, and a missing
                        ' folder makes GetFiles throw into the outer Catch.
                        For Each f As String In tmplFiles
                            .Items.Add(Path.GetFileNameWithoutExtension(f))
                        Next

                        ' The stored template base name is put in as text.
                        .Text = CyvaZa.devices.secondPrinter.template

                    End With

                End With

                ' Reached only when every assignment above succeeded.
                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка загрузки настроек кафе", ex, True)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Loads the backup settings and the network mode.
        ''' </summary>
        Public Shared Function dataBase() As Boolean
            Try

                With frm_settings
                    'РЕЗЕРВНАЯ КОПИЯ
                    .cmo_backUpCreate.Items.Clear()
                    ' Backup periods: 0 at start and close, 1 hourly, 2 every two hours, 3 every
                    ' four, 4 every twelve. This order is what createPeriod selects.
                    .cmo_backUpCreate.Items.AddRange(New Object() { _
                                     locate.getStr(locate.strs.приЗапускеИзакрытии), _
                                     "+" & locate.getStr(locate.strs.каждыйЧас), _
                                     "+" & locate.getStr(locate.strs.каждые2часа), _
                                     "+" & locate.getStr(locate.strs.каждые4часа), _
                                     "+" & locate.getStr(locate.strs.каждые12часов) _
                                     })

                    .chk_createBackUp.Checked = CyvaZa.backUp.create
                    .txt_backUpPath.Text = CyvaZa.backUp.path
                    ' The backup panel follows the backup checkbox.
                    .panelBackUp.Enabled = .chk_createBackUp.Checked
                    .cmo_backUpCreate.SelectedIndex = CyvaZa.backUp.createPeriod
                    .num_backUpSavePeriod.Value = CyvaZa.backUp.savePeriod

                    'СЕТЕВОЙ РЕЖИМ
                    .panel_netWorkOptions.Visible = False
                    ' Both network panels start hidden and are shown below only for the modes that
                    ' use them.
                    .panel_netWorkOptions.Enabled = True

                    'Увеличенный буфер
                    .chk_networkBigBuffer.Checked = CyvaZa.netWork.bigBuffer

                    .panel_netWorkServerIP.Visible = False

                    ' Server mode shows the options panel. Client mode shows both the options and
                    ' the server-IP panel. Anything else selects "off" and leaves both hidden.
                    Select Case CyvaZa.netWork.state
                        Case CyvaZa.netWorkState.server
                            .r_netWorkServer.Checked = True
                            .panel_netWorkOptions.Visible = True

                        Case CyvaZa.netWorkState.client
                            .r_netWorkClient.Checked = True

                            .panel_netWorkServerIP.Visible = True
                            .panel_netWorkOptions.Visible = True

                        Case Else
                            .r_netWorkOff.Checked = True

                    End Select

                    ' The server IP is shown in every mode, even when its panel stays hidden.
                    .txt_netWorkServerIP.Text = CyvaZa.netWork.serverIP.ToString

                End With

                ' Reached only when every assignment above succeeded.
                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка загрузки настроек базы данных", ex, True)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Loads the appearance options, the search limit, the journal period and the document
        ''' template folders.
        ''' </summary>
        Public Shared Function userInterface() As Boolean
            Try

                With frm_settings
                    'очищаем комбобокс выбора шаблон док-тов
                    .cmo_docTemplateSecond.Items.Clear()
                    ' The second template combo is emptied and the first one deselected before the
                    ' first is refilled at the end of this function. No selection is restored
                    ' here.
                    .cmo_docTemplateFirst.SelectedIndex = -1

                    'Размер шрифта 
                    .num_fontSize.Value = CyvaZa.design.fontSize

                    'Полноэкранный режим работы
                    .chk_fullScreen.Checked = CyvaZa.design.fullScreen

                    'Не отображать ноль в количествах
                    .chk_hideZeroInCount.Checked = CyvaZa.design.hideZerosInCount

                    'Сортировка товаров по убыванию 
                    .chk_descSorting.Checked = CyvaZa.design.descOrderSotr

                    'Сохранять последний порядок сортировки товаров
                    .chk_saveSortOrder.Checked = CyvaZa.design.saveSortOrder

                    'Не отображать сумму продаж на главном экране
                    .chk_hideSaleSummOnMain.Checked = CyvaZa.design.hideSaleSummOnMain

                    'Показ подсказок на главном экране
                    .chk_showHelp.Checked = CyvaZa.design.showHelp

                    'Количество отображаемых товаров в избранном
                    .num_favsOnMainCount.Value = CyvaZa.design.favsOnMainCount

                    .chk_testMode.Checked = CyvaZa.main.testMode

                    'Лимит результатов поиска
                    If CyvaZa.design.searchResultLimit <> -1 Then
                        .chk_searchResultsLimit.Checked = True
                        ' -1 means no search limit. Otherwise the box is checked and the spinner
                        ' shows and allows editing of the stored limit.
                        .num_searchResultsLimit.Value = CyvaZa.design.searchResultLimit

                        'включаем текущие настройки
                        .num_searchResultsLimit.Enabled = True
                    Else
                        'отключаем лимиты на результаты поиска
                        .chk_searchResultsLimit.Checked = False

                        ' With no limit, the disabled spinner shows 100.
                        .num_searchResultsLimit.Value = 100
                        .num_searchResultsLimit.Enabled = False
                    End If

                    'Журнал
                    With .cmo_journalDefaultPeriod
                        .Items.Clear()
                        ' Four entries, indexes 0 to 3, so the stored period selects 0 year, 1
                        ' quarter, 2 month, 3 week.
                        Dim list(3) As String
                        list(0) = locate.getStr(locate.strs.год)
                        list(1) = locate.getStr(locate.strs.квартал)
                        list(2) = locate.getStr(locate.strs.месяц)
                        list(3) = locate.getStr(locate.strs.неделя)

                        .Items.AddRange(list)
                        .SelectedIndex = CyvaZa.ext.journalDefaultPeriod
                    End With

                    With .cmo_docTemplateFirst

                        .Items.Clear()

                        Dim templatePath As String = Funcs.Paths.AppDataPath & "\TemplatesFR\"

                        ' Each top-level folder under TemplatesFR, such as the cafeOrder folder
                        ' used by cafe(), becomes one item named after the folder.
                        Dim dirs() As String = Directory.GetDirectories(templatePath, "*", SearchOption.TopDirectoryOnly)

                        For Each d As String In dirs
                            Dim di As New DirectoryInfo(d)

                            .Items.Add(di.Name)

                        Next


                    End With

                End With

                ' Reached only when every assignment above succeeded.
                Return True
            Catch ex As Exception
                frm_errorMsg.error("Ошибка загрузки настроек внешнего вида", ex, True)
                Return False
            End Try
        End Function

    End Structure

End Class
End Namespace
