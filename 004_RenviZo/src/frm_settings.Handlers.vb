' Event handlers for the settings form. Most of them keep dependent controls enabled or visible in
' step with a checkbox, radio button or combo box, so that only options that apply can be edited.
' The others act at once without saving any settings: they send a test e-mail, ping the network
' server, test a fiscal register, open folders, open report templates in the FastReport designer
' and run a batch of random test sales. Some handlers write shared state outside the form before
' acting, such as the server IP, the network buffer flag and the background color. Hidden tools
' are revealed by key combinations in the KeyDown handler.
Namespace RenviZo
Partial Public Class frm_settings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends a test message to the first address in txt_mail. Text shorter than 3 characters counts
    ''' as no address: an error tip is shown under the box and nothing is sent.
    ''' </summary>
    Private Sub lbl_mailTest_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_mailTest.LinkClicked
        If txt_mail.TextLength < 3 Then
            showTip(locate.getMsg(locate.stringsForMsgs.некорректныйАдресЭлектроннойПочты), locate.getMsg(locate.stringsForMsgs.дляОтправкиТестовогоПисьмаНеобходимоУказатьАдрес), txt_mail, ToolTipIcon.Error, False, TipPosition.bottom)
            Exit Sub
        End If
        Dim mail As String = Trim(Split(txt_mail.Text, ",").First)

        ' The Boolean result of sendMail decides which message box appears. Success names the
        ' address that was actually used.
        If E_mail.sendMail(mail, locate.getMsg(locate.stringsForMsgs.тестовоеПисьмоОтGbsMarket),
                           locate.getMsg(locate.stringsForMsgs.еслиВыЧитаетеДанныйТекстЗначитДоставкаРаботает), "", "TELLAVEL.Market - отчеты на E-mail") Then
            MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.тестовоеПисьмоОтправленоНа0), mail),
                            "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(locate.getMsg(locate.stringsForMsgs.неУдалосьОтправитьТестовоеПисьмо),
                            "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub r_beforCheckPrintNowPrint_CheckedChanged(sender As Object, e As System.EventArgs) Handles r_beforCheckPrintNowPrint.CheckedChanged
        ' The printer list is editable only while this radio button is checked. CheckedChanged
        ' also fires when another option in the group is chosen, so the list is disabled again
        ' then.
        cmo_usedCheckPrinter.Enabled = r_beforCheckPrintNowPrint.Checked
    End Sub

    Private Sub lbl_openProgramFilesFolder_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_openProgramFilesFolder.LinkClicked
        ' Passing a folder path to Process.Start opens that folder in the shell's file browser.
        Process.Start(Paths.AppPath)
    End Sub

    Private Sub lbl_openProgramDataFolder_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_openProgramDataFolder.LinkClicked
        Process.Start(Paths.AppDataPath)
    End Sub

    Private Sub cmo_docTemplateFirst_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmo_docTemplateFirst.SelectedIndexChanged
        ' The second list is enabled only once a subfolder is selected. It is always emptied
        ' first, so entries from a previously chosen folder do not linger.
        cmo_docTemplateSecond.Enabled = Not cmo_docTemplateFirst.SelectedIndex = -1
        cmo_docTemplateSecond.Items.Clear()

        ' Templates sit in subfolders of TemplatesFR under the data path. The first combo names a
        ' subfolder, and the second lists the templates inside it.
        Dim folderWithTemplates As String = Paths.AppDataPath & "\TemplatesFR\"
        Dim selectedFolder As String = cmo_docTemplateFirst.Text
        Dim sourceFolder As String = folderWithTemplates & selectedFolder

        ' Entries are shown without their extension, for example
        ' ...\TemplatesFR\Checks\receipt.frx appears as "receipt". lbl_editDocTemplate appends
        ' ".frx" again to rebuild the full path.
        For Each file In IO.Directory.GetFiles(sourceFolder, "*frx")
            cmo_docTemplateSecond.Items.Add(IO.Path.GetFileNameWithoutExtension(file))
        Next
    End Sub

    ''' <summary>
    ''' Opens the chosen template in the FastReport designer. The path is built as
    ''' TemplatesFR\&lt;folder&gt;\&lt;template&gt;.frx from the texts of both combos.
    ''' </summary>
    Private Sub lbl_editDocTemplate_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_editDocTemplate.LinkClicked
        Try
            Dim folderWithTemplates As String = Paths.AppDataPath & "\TemplatesFR\"
            Dim selectedTemplate As String = cmo_docTemplateSecond.Text
            Dim sourceFile As String = folderWithTemplates & cmo_docTemplateFirst.Text & "\" & selectedTemplate & ".frx"
            ' The selection is rejected if either the index is unset or the text is empty.
            If cmo_docTemplateFirst.SelectedIndex = -1 Or cmo_docTemplateFirst.Text.Length = 0 Then
                MessageBox.Show("Необходимо выбрать папку с шаблонами", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If cmo_docTemplateSecond.SelectedIndex = -1 Or cmo_docTemplateSecond.Text.Length = 0 Then
                MessageBox.Show("Необходимо выбрать шаблон для редактирования", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' The existence check means a file removed after the list was filled gives a message
            ' instead of a load exception.
            If Not IO.File.Exists(sourceFile) Then
                MessageBox.Show("Не найден указанный шаблон", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Dim report As New FastReport.Report
            report.Load(sourceFile)
            ' The argument is the designer's modal flag, so the designer opens without blocking
            ' this form.
            report.Design(False)
        Catch ex As Exception
            ' Any failure, including a template that cannot be loaded, goes to the shared error
            ' dialog.
            frm_errorMsg.error("Ошибка при попытке редактировать шаблон", ex, True)
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim folderWithTemplates As String = Paths.AppDataPath & "\TemplatesFR"
        Process.Start(folderWithTemplates)
    End Sub

    Private Sub lbl_generateLangFile_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_generateLangFile.LinkClicked
        ' Builds a language file for the language currently shown in cmo_lang.
        locate.creatLanguageFile("", cmo_lang.Text)
    End Sub

    Private Sub chk_syncDB_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_syncDB.CheckedChanged
        panel_baseUpload.Enabled = chk_syncDB.Checked
    End Sub

    Private Sub r_baseUploadByTime_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles r_baseUploadByTime.CheckedChanged
        txt_uploadBaseTime.Enabled = r_baseUploadByTime.Checked
    End Sub

    Private Sub chk_searchResultsLimit_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_searchResultsLimit.CheckedChanged
        num_searchResultsLimit.Enabled = chk_searchResultsLimit.Checked
    End Sub

    Private Sub chk_roundTotalToRouble_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_roundTotalToRouble.CheckedChanged
        num_roundTotalTo.Enabled = chk_roundTotalToRouble.Checked
    End Sub

    Private Sub lbl_clearNotSendedEmails_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_clearNotSendedEmails.LinkClicked
        Try
            Dim answ As DialogResult = MessageBox.Show("Вы уверены, что хотите удалить очередь не отправленных отчетов на E-mail? ", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If answ = Windows.Forms.DialogResult.Yes Then
                ' Only rows with send_status 0 are deleted, so mail rows with any other status
                ' stay in the table.
                SQLInsertUpdate("DELETE FROM mail WHERE send_status=0", True)
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка удаления очереди писем", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' This handles Click, not CheckedChanged, so the prompt appears only when the user clicks, not
    ''' when code sets Checked. When Click fires, the box already shows its new state.
    ''' </summary>
    Private Sub chk_egais_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_egais.Click
        If chk_egais.Checked Then
            ' The partner info object supplies the support e-mail address that is shown in the
            ' prompt.
            Dim pI As New ParnterInfo
            Dim answ As DialogResult = MessageBox.Show("ЕГАИС - Единая Государственная Автоматизированная Информационная Система. Данная опция предназначена для использования только в случаях, если Вы занимаетесь продажей алкогольной продукции на территории России." & vbNewLine _
                                                       & vbNewLine & "Для получения информации и при возникновения ошибок при работе с ЕГАИС обратитесь в техническую поддержку TELLAVEL.Market по электронной почте " & pI.email & vbNewLine _
                                                       & vbNewLine & "Включить ЕГАИС?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question)


            If answ <> Windows.Forms.DialogResult.Yes Then
                ' Setting Checked to False raises CheckedChanged, which disables panel_egais
                ' again.
                chk_egais.Checked = False
                Exit Sub
            End If

        End If
    End Sub


    Private Sub lbl_printTextOnEscPos_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_printTextOnEscPos.LinkClicked
        frm_printTextOnEscPos.ShowDialog()
    End Sub

    Private Sub frm_settings_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+Tab is marked handled so the keyboard cannot switch tabs through this form.
        If e.Control And e.KeyCode = Keys.Tab Then
            Debug.WriteLine("запрещаю переключать вкладки")
            e.Handled = True
        End If

        ' Ctrl+F11 reveals two hidden buttons, and this handler never hides them again. Shift is
        ' not tested here, so Ctrl+Shift+F11 matches as well.
        If e.Control And e.KeyCode = Keys.F11 Then
            cmd_actionsHistory.Visible = True
            cmd_salary.Visible = True
        End If

        ' Ctrl+Shift+F12 jumps to the interface tab and shows the developer panel there.
        If e.KeyCode = Keys.F12 And e.Control And e.Shift Then
            TabControl1.SelectedTab = interface_p
            panel_develop.Visible = True
        End If

    End Sub

    Private Sub chk_egais_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_egais.CheckedChanged
        panel_egais.Enabled = chk_egais.Checked
    End Sub

    Private Sub txt_fsRarId_KeyPress(ByVal sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt_fsRarId.KeyPress
        ' numericInTextbox decides whether the keystroke is rejected. Its result is stored in
        ' Handled, so True drops the typed character.
        e.Handled = numericInTextbox(sender, e, 20, False, 0)
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Opens the address from txt_utmUrl explicitly in Internet Explorer rather than the
        ' default browser.
        Process.Start("iexplore.exe", txt_utmUrl.Text)
    End Sub


    Private Sub r_netWorkClient_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r_netWorkClient.CheckedChanged
        ' The server IP and print-on-server apply only to a client, while the shared options panel
        ' is shown for either network role.
        panel_netWorkServerIP.Visible = r_netWorkClient.Checked
        chk_printOnServer.Visible = r_netWorkClient.Checked
        panel_netWorkOptions.Visible = (r_netWorkServer.Checked) Or (r_netWorkClient.Checked)
    End Sub

    Private Sub chk_clientExt1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_clientExt1.CheckedChanged
        txt_clientExt1.Enabled = chk_clientExt1.Checked
    End Sub

    Private Sub chk_clientExt2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_clientExt2.CheckedChanged
        txt_clientExt2.Enabled = chk_clientExt2.Checked
    End Sub

    Private Sub chk_clientExt3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_clientExt3.CheckedChanged
        txt_clientExt3.Enabled = chk_clientExt3.Checked
    End Sub

    ''' <summary>
    ''' chk_PriceN enables txt_priceNName and chk_extN enables txt_extNName, the pairs that
    ''' LoadSettings.goodsProperty matches by name in the same panel.
    ''' </summary>
    Private Sub chk_PriceAndExt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Price1.CheckedChanged, chk_Price2.CheckedChanged, chk_Price3.CheckedChanged,
        chk_Price4.CheckedChanged, chk_Price5.CheckedChanged, chk_ext1.CheckedChanged, chk_ext2.CheckedChanged, chk_ext3.CheckedChanged, chk_ext4.CheckedChanged, chk_ext5.CheckedChanged
        ' The cast assumes every wired sender is a CheckBox, which the Handles list guarantees.
        Dim chk As CheckBox = sender
        ' Names map like this: chk_Price3 becomes txt_price3Name, and chk_ext2 becomes
        ' txt_ext2Name. The lookup searches only chk.Parent.Controls, so each text box must be in
        ' the same container with exactly that name.
        chk.Parent.Controls(chk.Name.Replace("chk_Price", "txt_price").Replace("chk_ext", "txt_ext") & "Name").Enabled = chk.Checked
    End Sub

    Private Sub chk_emailReportsInSale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_emailReportsInSale.CheckedChanged
        txt_emailReportSaleSumm.Enabled = chk_emailReportsInSale.Checked
    End Sub

    Private Sub chk_emailReportsInTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_emailReportsInTime.CheckedChanged
        txt_emailReportTime.Enabled = chk_emailReportsInTime.Checked
    End Sub

    ''' <summary>
    ''' A client that prints on the server uses neither its own register nor its printer options.
    ''' </summary>
    Private Sub chk_printOnServer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_printOnServer.CheckedChanged
        ' Both panels always switch together, as the inverse of the checkbox.
        panel_printersConfigs.Enabled = Not chk_printOnServer.Checked
        panel_usualPrinterParametrs.Enabled = Not chk_printOnServer.Checked
    End Sub

    ''' <summary>
    ''' Only a COM-port scanner has port settings.
    ''' </summary>
    Private Sub cmo_scanerType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmo_scanerType.SelectedIndexChanged
        ' SelectedIndex is compared with an enum value, so the order of the combo items must match
        ' the scanner types enum.
        cmd_ScannerSettings.Visible = cmo_scanerType.SelectedIndex = CyvaZa.devices.barcodeScaner.types.com
    End Sub

    ''' <summary>
    ''' Tests the register chosen in the list, saved or not (the list order is baseKkm.kkmTypes):
    ''' connects through the device layer and prints a non-fiscal test line.
    ''' </summary>
    Private Sub lbl_testKKM_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_testKKM.LinkClicked
        Try
            ' Using disposes the register object even when a step fails or throws. The AndAlso
            ' chain stops at the first failure: with no connection nothing is printed, and a
            ' failed print skips the paper cut.
            Using kkm As New tellavel.devices.kkm.baseKkm(cmo_printerType.SelectedIndex)
                If kkm.connect(False).result = tellavel.devices.kkm.actionResult.results.done AndAlso
                    kkm.printNonFiscalString("Тест ФР: TELLAVEL.Market", tellavel.devices.kkm.textPosition.center) AndAlso kkm.cutPaper() Then
                    MessageBox.Show("Тест ФР выполнен: связь установлена, тестовая строка напечатана.", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Не удалось подключиться к ФР выбранного типа или напечатать тестовую строку.", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Using
        Catch ex As Exception
            frm_errorMsg.error("Ошибка теста ФР", ex, True)
        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim addr As System.Net.IPAddress
        Try
            ' Parsing serves only as a format check. The raw text, not the parsed value, is what
            ' gets stored afterwards.
            addr = System.Net.IPAddress.Parse(txt_netWorkServerIP.Text)
        Catch ex As Exception
            MessageBox.Show("Не удалось определить IP-адрес сервера, возможно, адрес указан неверно",
                            "TELLAVEL.Market - пинг сервера", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' The address and buffer flag go into shared state before the ping, because
        ' sendPingToServer is not passed the address.
        Main.serverIpAddress = txt_netWorkServerIP.Text
        netWork.bigBuffer = chk_networkBigBuffer.Checked
        Dim startTime As DateTime = Now
        If Not TellavelClient.sendPingToServer(True, 5) Then
            MessageBox.Show("Не удалось подключиться к серверу по указанному IP-адресу. Возможно, что сервер не запущен или указан неверный IP-адрес. ",
                            "TELLAVEL.Market - пинг сервера", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' The elapsed time covers the whole ping call and is formatted with three decimals, so
            ' 0.4567 s shows as 0.457.
            Dim time As String = (Now - startTime).TotalSeconds.ToString("N3")
            MessageBox.Show("Связь с сервером успешно установлена за " & time & " секунд!",
                            "TELLAVEL.Market - пинг сервера", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    Private Sub chk_depositSystem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_depositSystem.CheckedChanged
        panel_depositSystem.Enabled = chk_depositSystem.Checked
    End Sub

    Private Sub cmd_photoPathSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_photoPathSelect.Click
        Dim fb As New FolderBrowserDialog
        fb.Description = "Выберите папку для хранения фотографий товаров"
        fb.ShowDialog()

        ' Paths of 4 characters or fewer are ignored. This covers a cancelled dialog, which leaves
        ' the path empty, and a bare drive root such as "C:\".
        If fb.SelectedPath.Length > 4 Then
            txt_photoPath.Text = fb.SelectedPath
        End If
    End Sub

    Private Sub r_netWorkServer_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r_netWorkServer.CheckedChanged
        panel_netWorkOptions.Visible = (r_netWorkServer.Checked) Or (r_netWorkClient.Checked)
    End Sub

    Private Sub r_netWorkClient_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles r_netWorkClient.MouseClick

    End Sub

    Private Sub cmd_scaleSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_scaleSetup.Click
        ' The index is compared with the scale types enum. An Atol scale opens its driver's
        ' property page once the driver loads, and does nothing if loading fails. Every other type
        ' opens the COM-port dialog.
        Dim scaleType As Integer = cmo_scaleType.SelectedIndex
        Select Case scaleType
            Case CyvaZa.devices.scales.types.atol
                If scales.loadAtolDriver() Then
                    Main.atolScale.ShowProperties()
                Else

                End If
            Case Else
                frm_comPortConfig._show(frm_comPortConfig.devices.scales)
        End Select
    End Sub

    Private Sub cmo_scaleType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmo_scaleType.SelectedIndexChanged
        ' Index 0 is treated as no scale, so the setup button is hidden. The driverless option
        ' appears only for the CAS type.
        cmd_scaleSetup.Visible = cmo_scaleType.SelectedIndex > 0
        chk_casConnectWithoutDriver.Visible = cmo_scaleType.SelectedIndex = CyvaZa.devices.scales.types.cas
    End Sub

    Private Sub cmd_selectColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_selectColor.Click
        Dim cd As New ColorDialog
        ' The dialog starts from the current color. A cancelled dialog keeps that color, so the
        ' assignment below leaves backColor unchanged before the repaint.
        cd.Color = design.backColor
        cd.SolidColorOnly = False
        cd.AnyColor = True
        cd.ShowDialog()
        design.backColor = cd.Color
        setMeBackColor()
    End Sub

    Private Sub cmo_displayType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmo_displayType.SelectedIndexChanged
        cmd_displaySetup.Visible = cmo_displayType.SelectedIndex > 0
    End Sub

    Private Sub cmd_displaySetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_displaySetup.Click
        ' Shtrih-M and Atol displays first load their driver and show its own settings only on
        ' success. ESC/POS uses the COM-port dialog. Any other index does nothing.
        Select Case cmo_displayType.SelectedIndex
            Case CyvaZa.devices.display.types.escPos
                frm_comPortConfig._show(frm_comPortConfig.devices.display)
            Case CyvaZa.devices.display.types.shtrihM
                If displays.loadShtrihM Then
                    Main.devices.shtrihMdisplay.ShowVisual()
                End If
            Case CyvaZa.devices.display.types.atol
                If displays.loadAtol Then
                    Main.devices.atolDisplay.ShowProperties()
                End If
        End Select
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        ' A cancelled InputBox returns an empty string, which is still sent as a one-element
        ' array.
        Dim s As String = InputBox("введите текст для вывода на дисплей")
        displays.sendText({s})
    End Sub

    Private Sub lbl_salerOrderConfig_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_salerOrderConfig.LinkClicked
        frm_configSalerOrder.ShowDialog()
    End Sub

    Private Sub chk_showSalerOrder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_showSalerOrder.CheckedChanged
        lbl_salerOrderConfig.Enabled = chk_showSalerOrder.Checked
    End Sub

    Private Sub chk_showHelp_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_showHelp.MouseHover
        showTip("Подсказка TELLAVEL.Market", "Если опция включена, то вот такие подсказки Вы будете иногда видеть." & vbNewLine & _
                "Их можно будет отключить или включить в настройках программы позже.",
                chk_showHelp, ToolTipIcon.Info, False, TipPosition.bottom)
    End Sub

    Private Sub lbl_kkmMethodConfig_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_kkmMethodConfig.LinkClicked
        frm_kkmPayMethodConfig.ShowDialog()
    End Sub

    Private Sub cmo_cardReaderType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmo_cardReaderType.SelectedIndexChanged

        panel_magnitCardReaderConfigs.Visible = cmo_cardReaderType.SelectedIndex > 0
    End Sub

    Private Sub chk_secondPrinter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_secondPrinter.CheckedChanged
        panel_secondPrinter.Enabled = chk_secondPrinter.Checked
    End Sub

    Private Sub cmd_groupsForSecondPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_groupsForSecondPrinter.Click
        ' The picker fills selectedGroupForSecondPrinter. When it comes back empty, the button
        ' caption is reset to the localized word for none.
        frm_CategorySelect._getGrups(cmd_groupsForSecondPrinter, selectedGroupForSecondPrinter, True)

        If selectedGroupForSecondPrinter.Count < 1 Then cmd_groupsForSecondPrinter.Text = locate.getStr(locate.strs.нет)

    End Sub

    Private Sub chk_blockMarket_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_blockMarket.CheckedChanged
        num_blockMarket.Enabled = chk_blockMarket.Checked
    End Sub

    Private Sub cmd_syncXmlPathOpen_Click(sender As System.Object, e As System.EventArgs) Handles cmd_syncXmlPathOpen.Click
        Dim fd As New FolderBrowserDialog
        fd.Description = "Выберите папку для обмена через XML"
        fd.ShowDialog()
        If fd.SelectedPath.Length > 3 Then txt_syncXmlPath.Text = fd.SelectedPath
    End Sub

    Private Sub chk_syncWith1C_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_syncWith1C.CheckedChanged
        panel_sync1C.Enabled = chk_syncWith1C.Checked
    End Sub

    Private Sub chk_draftBeerStokcInDal_CheckedChanged(sender As Object, e As EventArgs) Handles chk_draftBeerStokcInDal.Click
        ' Enabling this only warns and offers the help article. Unlike the EGAIS checkbox,
        ' answering No leaves it checked.
        If chk_draftBeerStokcInDal.Checked Then
            If MessageBox.Show("Данная опция подразумевает, что остатки разливного пива " &
                               "(товары, которые находятся в категории с типом товара " &
                               """Алкогольная продукция\Пивная продукция (разливное)"") " &
                               "в каталоге исчисляются в дал (декалитрах = 10л)." & vbNewLine & vbNewLine &
                               " При включении данной опции будет разрешена продажа разливного пива напрямую, а не через составные товары. " &
                               "При продаже таких товаров из остатков будет происходить списание равное 1/10 того, что указано в чеке." & vbNewLine & vbNewLine &
                               "Перейти в статью базы знаний с подробным описанием настройки?", "TELLAVEL.Market - " & Text,
                               MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                Process.Start("http://help.example/knowledge_base/item/92628")
            End If
        End If
    End Sub

    Private Sub lbl_salesTest_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_salesTest.LinkClicked
        Dim countr As Integer
        Try
            ' The InputBox text is converted to Integer implicitly. Non-numeric or cancelled input
            ' throws and is caught below.
            countr = InputBox("Введи кол-во продаж")
            Dim tm As DateTime = Now
            Dim stat As String = netWork.state.ToString
            Nlogger.Debug("Тестовых продаж: " & countr)
            ' Candidates are the active goods rows with set_status 0. If there are none,
            ' rnd.Next(0, 0) returns 0 and Rows(0) throws inside the Try.
            Dim plu As DataTable = SQLSelect("SELECT id, price FROM active_goods WHERE set_status=0").Tables.Item(0)
            Dim rnd As New Random
            For ii As Integer = 1 To countr
                Dim goods As New DataTable
                ' Five columns named "0" to "4" receive, in order, the id, a random value from 1
                ' to 9, the price, the quantity and the network state text.
                For it As Integer = 0 To 4
                    goods.Columns.Add(it.ToString)
                Next

                ' Each test sale has 1 to 9 lines, because the upper bound of Next is exclusive.
                Dim cnt As Integer = rnd.Next(1, 10)
                Nlogger.Debug("тестовых наименований в продаже: " & cnt)
                For i As Integer = 1 To cnt
                    Dim rw As Integer = rnd.Next(0, plu.Rows.Count)
                    Dim id As Integer = plu.Rows(rw).Item(0)
                    Dim price As Decimal = plu.Rows(rw).Item(1)
                    ' Next(10, 100) gives 10 to 99, so dividing by 10 gives quantities from 1.0 to
                    ' 9.9 in steps of 0.1.
                    Dim count As Decimal = rnd.Next(10, 100) / 10
                    goods.Rows.Add(id, rnd.Next(1, 10),
                               price, count, stat)

                Next
                ' Every sale passes the same fixed values for the remaining arguments.
                Main._salingGoods(goods, -1, False, -1D, 0D, Nothing, Nothing)
                lbl_salesTest.Text = "Выполнено: " & ii & " из " & countr
                ' DoEvents lets the progress label repaint during the loop, and it also processes
                ' other input to the form meanwhile.
                Application.DoEvents()
            Next
            ' The total time is shown with up to four decimals, so 12.34567 s shows as 12.3457.
            lbl_salesTest.Text &= " за " & (Now - tm).TotalSeconds.ToString("0.####") & " сек"
        Catch ex As Exception
            frm_errorMsg.error("Ошибка тестовых продаж", ex, True)
        End Try
    End Sub

    Private Sub chk_resetMode_CheckedChanged(sender As Object, e As EventArgs) Handles chk_resetMode.CheckedChanged
        If chk_resetMode.Checked Then
            ' Reset mode needs a successful authorization. On failure the box is unchecked, which
            ' re-enters this handler with Checked False and disables panel_reset.
            Auth_user.doAuth(User_access.all, "unknown")
            If Not Auth_user.authSuccess Then chk_resetMode.Checked = False
        End If
        ' This runs on both passes, so the panel always ends up matching the final state of the
        ' checkbox.
        panel_reset.Enabled = chk_resetMode.Checked
    End Sub

End Class
End Namespace
