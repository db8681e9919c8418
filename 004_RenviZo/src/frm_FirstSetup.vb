Imports System.Text.RegularExpressions

Namespace RenviZo
Public Class frm_FirstSetup
    ''' <summary>
    ''' Set to True just before the form closes itself after a finished setup or a restore attempt.
    ''' FormClosing checks it so that only a user-initiated close of an unfinished setup asks for
    ''' confirmation. Load resets it to False.
    ''' </summary>
    Private endOfSetup As Boolean

    ''' <summary>
    ''' One Next handler drives the wizard by the name of the current tab: welcome, then mode, then
    ''' admin. On mode it either opens the admin page for the chosen work mode or, while the
    ''' standard modes panel is collapsed, restores data from a backup archive. On admin it
    ''' validates input, stores settings, creates the administrator and closes the form. Exceptions
    ''' are reported through frm_errorMsg and the splash screen is closed.
    ''' </summary>
    Sub cmd_next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_next.Click
        Try
            Select Case TabControl1.SelectedTab.Name
                Case "welcome"
                    Nlogger.Debug("Переход со страницы welcome")
                    Dim showHelpSetting = cmo_lang.Text.ToLower = "русский"
                    showHelpSetting = False
                    ' On leaving the welcome page the help checkbox and its label end up hidden
                    ' and unchecked, so design.showHelp later takes the value False.
                    chk_showHelp.Visible = showHelpSetting
                    chk_showHelp.Checked = showHelpSetting
                    lbl_showHelp.Visible = showHelpSetting
                    TabControl1.SelectTab("mode")
                Case "mode"
                    Nlogger.Debug("Переход со страницы mode")
                    ' Panel1 holds the standard modes (shop, cafe, home). When it is collapsed,
                    ' the extended panel with backup restore and network options is shown instead,
                    ' and this branch handles that panel.
                    If Not SplitContainer1.Panel1Collapsed Then
                        If r_cafe.Checked = False And r_home.Checked = False And r_shop.Checked = False Then
                            MsgBox("Чтобы продолжить, необходимо выбрать режим работы программы")
                        ElseIf r_home.Checked = True Then
                            ' Home mode needs no PIN, so the PIN panel is hidden and the text asks
                            ' only for registration data. The admin step skips the PIN check for
                            ' the same mode.
                            pass_panel.Visible = False
                            lbl_passHelp.Text = "Укажите, пожалуйста, данные пользователя для регистрации программы."
                            cmd_back.Visible = True
                            ' On the admin page Next acts as the finish button. cmd_back_Click
                            ' puts back its usual text when returning.
                            cmd_next.Text = locate.getStr(locate.strs.готово)
                            TabControl1.SelectTab("admin")
                            txt_superAdminName.Focus()
                        Else
                            pass_panel.Visible = True
                            lbl_passHelp.Text = locate.getStr(locate.strs.необходимоСоздатьУчетнуюЗаписьСуперАдминистратораДляПолногоКонтроля)
                            cmd_back.Visible = True
                            cmd_next.Text = locate.getStr(locate.strs.готово)
                            TabControl1.SelectTab("admin")
                            txt_superAdminName.Focus()
                        End If
                    Else
                        ' Only the backup option is acted on here. With the network option
                        ' checked, nothing happens and the wizard stays on this page.
                        If r_restoreFromBackUp.Checked Then
                            'требуется восстановление из резервной копии
                            Nlogger.Debug("Попытка восстановить данные из архива")
                            ' A path shorter than five characters is treated as not given.
                            If txt_pathToArchive.TextLength < 5 Then
                                showTip("Не указан путь", "Необходимо указать путь к архиву", txt_pathToArchive, ToolTipIcon.Warning, False, TipPosition.bottom)
                                Exit Sub
                            End If
                            If MessageBox.Show("Вы собираетесь восстановить данные из архива. Это приведет к замене всех имеющихся данных в программе, если ранее они уже были внесены. " & vbNewLine & vbNewLine & "Уверены, что хотите продолжить?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                                Try
                                    ' Extraction goes to a fresh temp folder so the archive layout
                                    ' can be inspected before the data folder is touched.
                                    Dim tempDirPath = Paths.randomTempPaht
                                    If IO.Directory.Exists(tempDirPath) = False Then IO.Directory.CreateDirectory(tempDirPath)
                                    ' Command line for the archiver at Paths.z7: x extracts with
                                    ' paths, -o sets the output folder and -aoa overwrites without
                                    ' prompting. Quotes typed in the path are stripped so the
                                    ' wrapping quotes stay balanced. Shell runs it hidden and
                                    ' waits for it to finish.
                                    Dim com = Paths.z7 & " x """ & txt_pathToArchive.Text.Replace("""", "") & """ """ & "-o" & tempDirPath & """ -aoa"
                                    Shell(com, vbHide, True)

                                    Dim listOfZipDirs = IO.Directory.GetDirectories(tempDirPath)
                                    Dim zipWorkDirectory As String
                                    ' Example: an archive holding a single Data folder yields
                                    ' exactly one subdirectory, whose contents become the work
                                    ' directory. An archive of loose files yields zero or several
                                    ' directories, and the temp folder itself is used.
                                    If listOfZipDirs.Count = 1 Then
                                        'В архиве всего одна директория - возможно таким образом и заархивирована папка Data, или папки Data и Data\lang
                                        zipWorkDirectory = listOfZipDirs(0) & "\"
                                    Else
                                        'архив создан вручную и в нем не папки data\lang, а лишь файлы
                                        zipWorkDirectory = tempDirPath & "\"
                                    End If

                                    ' Main.db marks a usable backup. Without it nothing is moved
                                    ' and the handler returns, leaving the wizard open.
                                    If IO.File.Exists(zipWorkDirectory & "Main.db") = False Then
                                        'Не удалось восстановить базу данных из резервной копии
                                        MessageBox.Show("Не удалось восстановить данные из архива резервной копии. " & vbNewLine & vbNewLine & "Восстановите данные вручную или обратитесь в службу поддержки.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        Exit Sub
                                    End If

                                    ' The main database connection is closed and disposed,
                                    ' followed by a forced collection and a short pause. This is
                                    ' so that files in the data folder are not held open when they
                                    ' are overwritten below.
                                    Main.mainBaseConnection.Close()
                                    Main.mainBaseConnection.Dispose()
                                    Main.mainBaseCommandStr.Dispose()
                                    GC.Collect()
                                    System.Threading.Thread.Sleep(300)

                                    'переместим все файлы в папку с данными
                                    For Each filePatch In IO.Directory.GetFiles(zipWorkDirectory)
                                        Dim fileName = New IO.FileInfo(filePatch).Name
                                        ' Each top-level file except the two key files is moved
                                        ' into Paths.AppDataPath, overwriting what is there. The
                                        ' installation's own key files are therefore kept.
                                        If fileName <> "key.tellavel" And fileName <> "key.annular" Then My.Computer.FileSystem.MoveFile(zipWorkDirectory & fileName, Paths.AppDataPath & "\" & fileName, True)
                                    Next
                                    For Each dirPahth In IO.Directory.GetDirectories(zipWorkDirectory)
                                        Dim dirName = New IO.DirectoryInfo(dirPahth).Name
                                        ' Subfolders such as Lang are moved with overwrite as
                                        ' whole directories.
                                        Funcs.fileSystem.MoveDirectory(zipWorkDirectory & dirName, Paths.AppDataPath & "\" & dirName, True)
                                    Next

                                    If IO.Directory.Exists(tempDirPath) Then IO.Directory.Delete(tempDirPath, True)
                                    MessageBox.Show("Данные успешно восстановлены из архива. Программа будет перезапущена для применения изменений.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    ' endOfSetup is set on both success and failure, so the Close
                                    ' below skips the cancel prompt. The application then ends
                                    ' through Main.exit_app(True, True), which the success message
                                    ' presents as a restart.
                                    endOfSetup = True
                                Catch ex As Exception
                                    frm_errorMsg.error("Ошибка восстановления данных из резервной копии", ex, False)
                                    endOfSetup = True
                                    MessageBox.Show("Не удалось восстановить данные из архива резервной копии. " & vbNewLine & vbNewLine & "Попробуйте распаковать архив вручную в папку с данными или обратитесь в службу технической поддержки. ", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                                Me.Close()
                                Main.exit_app(True, True)
                            Else
                                ' Declining the confirmation leaves the wizard on the mode page
                                ' with nothing changed.
                                Exit Sub
                            End If
                        End If
                    End If
                Case "admin"
                    Nlogger.Debug("Переход со страницы admin")
                    ' Admin checks run in order and stop at the first failure, focusing the field
                    ' and showing a tip. Nothing is saved until every check passes.
                    If txt_superAdminName.TextLength < 5 Then
                        txt_superAdminName.Select()
                        showTip("Очень короткое имя", "В данном поле необходимо указать полностью фамилию, имя и отчество. " & vbNewLine &
                                "Минимальное кол-во букв - 5", txt_superAdminName, ToolTipIcon.Warning, False, TipPosition.bottom)
                        Exit Sub
                    End If
                    If txt_email.Text Like "*?@*?.??*" = False Then
                        txt_email.Select()
                        showTip("Неверный формат электронной почты", "Электронная почта должна быть в формате ivanov@vendor.example", txt_email, ToolTipIcon.Warning, False, TipPosition.bottom)
                        Exit Sub
                    End If
                    If r_home.Checked = False Then
                        'в режиме "дом\офис" пароли не требуются
                        If txt_adminPass1.Text Like "####" Then
                            If txt_adminPass1.Text <> txt_adminPass2.Text Then
                                MessageBox.Show("Указанные пин-коды не совпадают. Введите еще раз.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End If
                        Else
                            txt_adminPass1.Select()
                            showTip("Неверно указан пин-код", "Пин-код должен состоять из 4 цифр", txt_adminPass1, ToolTipIcon.Warning, False, TipPosition.bottom)
                            Exit Sub
                        End If
                    End If
                    ' Shop and cafe need a point name of at least three characters. In home mode
                    ' the panel is hidden, and whatever the box holds is stored as
                    ' company.pointName.
                    If (r_cafe.Checked = True Or r_shop.Checked = True) And txt_newPointName.TextLength < 3 Then
                        'новая точка должна иметь свое название
                        txt_newPointName.Select()
                        showTip("Очень короткое название", "Необходимо указать название Вашей торговой точки." & vbNewLine &
                                "Минимальное кол-во букв - 3", txt_newPointName, ToolTipIcon.Warning, False, TipPosition.bottom)
                        Exit Sub
                    Else
                        'задан режим для текущей программы
                        company.pointName = txt_newPointName.Text
                    End If
                    ' If no mode button were checked, workMode would stay unchanged, but the mode
                    ' page does not let the wizard reach this step in that state.
                    If r_home.Checked Then
                        CyvaZa.main.workMode = workModes.home
                    Else
                        If r_shop.Checked = True Then
                            CyvaZa.main.workMode = workModes.shop
                        ElseIf r_cafe.Checked = True Then
                            CyvaZa.main.workMode = workModes.cafe
                        End If
                    End If
                    ' Only shop and cafe create an administrator record carrying the PIN.
                    If r_home.Checked = False Then
                        createAdministratorUser()
                    End If
                    cafe.isTouchScreen = False
                    design.showHelp = chk_showHelp.Checked
                    ' The splash screen runs on its own background thread. It stays shown while
                    ' setRespond performs its blocking network calls on the UI thread.
                    Dim Thrd As New Threading.Thread(New Threading.ThreadStart(AddressOf wait.ShowSplashScreen)) : Thrd.IsBackground = True : Thrd.Start()
                    wait.UdpateStatusText("Подготовка программы к первому запуску")

                    Nlogger.Debug("Email администратора: " & txt_email.Text)
                    ' setRespond catches and logs its own errors, so a network failure does not
                    ' stop setup from finishing.
                    setRespond()
                    sendEvent("Установка", "installation", Zidium.Api.EventImportance.Unknown, False)
                    ' endOfSetup is set before Close so FormClosing does not prompt. The splash is
                    ' closed after the form.
                    endOfSetup = True
                    Me.Close()
                    wait.CloseSplashScreen()
            End Select
        Catch ex As Exception
            ' The splash screen is closed here as well, since the error may occur after it was
            ' started.
            Dim msg As String = "Ошибка при переходе далее"
            frm_errorMsg.error(msg, ex, True)
            wait.CloseSplashScreen()
        End Try

    End Sub

    ''' <summary>
    ''' Subscribes the administrator's email and name to a mailing list with a form-encoded POST.
    ''' The list id depends on the partner reported by ParnterInfo. Every failure is logged and none
    ''' is raised to the caller.
    ''' </summary>
    Private Sub setRespond()
        Try
            Dim externalIp = String.Empty
            Try
                ' The lookup page returns text containing the address, and the regex takes its
                ' first dotted-quad match. Errors are logged and the subscription continues
                ' without it.
                Using wc = New Net.WebClient : externalIp = wc.DownloadString("http://checkip.dyndns.org/") : End Using
                externalIp = (New Regex("\d{1,3}\.\d{1,3}\.\d{1,3}\.\d{1,3}")).Matches(externalIp)(0).ToString()
                Nlogger.Debug("external IP: " & externalIp)
            Catch ex As Exception
                Nlogger.Error(ex, "Не удалось получить внешний IP-адрес")
            End Try
            Dim m_strUrl As String
            ' Email and name are percent-escaped because they go into an
            ' application/x-www-form-urlencoded body.
            Dim eMail As String = Uri.EscapeDataString(txt_email.Text)
            Dim Name As String = Uri.EscapeDataString(txt_superAdminName.Text)


            Dim p = New ParnterInfo
            Dim списокПользователей = "<TRIAL_LIST_IDS>" 'Пробные пользователи, конверсия 13.03.2017
            ' The default list id is kept unless ParnterInfo reports one of the two listed
            ' partners.
            Select Case p.partner
                Case ParnterInfo.Partners.qualerioGroup
                    списокПользователей = "<PARTNER_LIST_ID_1>"
                Case ParnterInfo.Partners.ixvaDor
                    списокПользователей = "<PARTNER_LIST_ID_2>"
            End Select
            ' The body ends with & so the optional IP and time fields below can be appended
            ' directly. Those fields are added only when externalIp is longer than five
            ' characters.
            m_strUrl = "api_key=<UNISENDER_API_KEY>" & _
            "&list_ids=" & списокПользователей &
            "&fields[email]=" & eMail & _
            "&fields[Name]=" & Name & _
            "&double_optin=1&"

            'double_optin=1 - письмо с подтверждением будет отправлено

            'запрос должен содержать в себе динамические адреса, с которых отправлена заявка, и текущая дата
            If externalIp.Length > 5 Then _
                m_strUrl &= "request_ip=" & externalIp & _
                "&request_time=" & Now.ToUniversalTime.ToString("yyyy-MM-dd") & _
                "&confirm_ip=" & externalIp & _
                "&confirm_time=" & Now.ToUniversalTime.ToString("yyyy-MM-dd")

            Dim webRequest = DirectCast(Net.WebRequest.Create("https://api.unisender.com/ru/api/subscribe?format=json"), Net.HttpWebRequest)
            webRequest.ContentType = "application/x-www-form-urlencoded"
            webRequest.Timeout = 10000
            webRequest.Method = "POST"
            ' TLS 1.2 is forced process-wide before the request stream is opened, which is when
            ' the connection is made.
            Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
            webRequest.AllowAutoRedirect = False

            ' The request stream must be written and closed before GetResponse sends the request.
            Dim s As IO.Stream = webRequest.GetRequestStream()
            Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(m_strUrl)
            s.Write(bytes, 0, bytes.Length) : s.Close()
            Dim txt As String
            Using webResponse = DirectCast(webRequest.GetResponse(), Net.HttpWebResponse)
                Using sr = New IO.StreamReader(webResponse.GetResponseStream())
                    txt = sr.ReadToEnd()
                End Using
            End Using
            Nlogger.Debug(txt)
            ' Success is judged only by person_id appearing in the JSON reply. Any other reply is
            ' logged as a warning.
            If txt Like "*person_id*" Then
            Else
                Nlogger.Warn("не отправлено, ответ: " & txt)
            End If

        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка при оформлении подписки с формы первой настройки")
        End Try

    End Sub
    ''' <summary>
    ''' Creates, in order, a default group, a client for the administrator in that group, and a
    ''' users row linked to the client id. Each save must come first because the next step uses the
    ''' id it produced. The PIN is stored as pass, rules is 100 and date_out is a fixed date. Errors
    ''' are reported and not rethrown, so setup goes on.
    ''' </summary>
    Private Sub createAdministratorUser()
        Try
            'Создадим группу по умолчанию
            Dim group As New tellavel.db.clientsAndGroups.group
            group.name = "Группа 1 (Скидка 0%)"
            group.save()

            Dim client As New tellavel.db.clientsAndGroups.client()
            client.name = txt_superAdminName.Text
            client.email = txt_email.Text
            client.groupId = group.id
            client.save()

            SQL.SQLInsertUpdate("INSERT INTO users (client_id, date_in, date_out, pass, rules, status, alias) VALUES (" &
                               client.id & ", " & dateSQL(Now.Date) & ", " & dateSQL("01.01.2001 00:00:00") &
                               ", '" & txt_adminPass1.Text & "', 100" &
                               ", 0,'" & TextSQL(short_name(client.name)) & "')", True)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при создании учетной записи администратора", ex, True)
        End Try
    End Sub
    Private Sub frm_FirstSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Translation runs outside the Try, so its errors are not handled by this method.
        locate.translateForm(Me, Nothing)
        Try
            endOfSetup = False
            ' Moving the TabControl up and left hides the tab headers, so pages change only
            ' through Next and Back.
            TabControl1.Location = New Point(-6, -25)
            Dim cafeBackGndColor = design.backColor
            Me.BackColor = cafeBackGndColor

            setButtonStyle(cmd_next, cmd_back, Nothing, Nothing)

            For Each mTab As TabPage In TabControl1.TabPages
                mTab.BackColor = cafeBackGndColor
            Next
            ' Defaults are shop mode, backup restore, help on and the standard modes panel shown.
            r_shop.Checked = True
            r_restoreFromBackUp.Checked = True
            panel_backUp.Enabled = True
            panel_localDB.Enabled = False
            chk_showHelp.Checked = True
            openWorkModesPanel()

            cmo_lang.Items.Clear()
            Dim lang = Regional.Lang
            ' A Russian language file in the data folder is removed at every load. "русский" is
            ' then added as a fixed first item, so no file-based copy of it appears in the list.
            Dim pathToDeletingLang = Paths.AppDataPath & "\Lang\" & "русский" & ".xml"
            If IO.File.Exists(pathToDeletingLang) Then
                Try
                    IO.File.Delete(pathToDeletingLang)
                Catch ex As Exception
                    Nlogger.Error(ex, "Не удалось удалить файл языка РУССКИЙ")
                End Try

            End If
            cmo_lang.Items.Add("русский")

            ' Each xml file name, lowercased and without its extension, becomes a language item.
            ' The current Regional.Lang is then selected, also lowercased, so it matches those
            ' items.
            For Each tmpLang In IO.Directory.GetFiles(Paths.AppDataPath & "\Lang", "*.xml").Select(Function(lang1) IO.Path.GetFileNameWithoutExtension(lang1.ToLower()))
                cmo_lang.Items.Add(tmpLang)
            Next
            cmo_lang.Text = lang.ToLower
            panel_language.Visible = cmo_lang.Items.Count > 0

            Try
                WebBrowser1.DocumentText = String.Empty
                Dim uri As New Uri("http://vendor.example/service/setupcounter.html")
                WebBrowser1.Url = uri
            Catch ex As Exception

            End Try
        Catch ex As Exception
            Dim msg As String = "Ошибка при загрузке формы первого запуска"
            frm_errorMsg.error(msg, ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Back is shown only on the admin page. It returns to mode, restores the Next text and hides
    ''' itself again.
    ''' </summary>
    Private Sub cmd_back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_back.Click
        Select Case TabControl1.SelectedTab.Name
            Case "admin"
                cmd_next.Text = locate.getStr(locate.strs.далее)
                TabControl1.SelectTab("mode")
                cmd_back.Visible = False
        End Select
    End Sub

    Private Sub r_home_CheckedChanged(sender As Object, e As EventArgs) Handles r_home.CheckedChanged
        ' The point name panel is hidden while home is checked and shown otherwise.
        panelPointName.Visible = r_home.Checked = Not True
    End Sub

    ''' <summary>
    ''' Shared by shop and cafe. Panel visibility follows the sender's Checked state.
    ''' </summary>
    Private Sub r_shop_CheckedChanged(sender As Object, e As EventArgs) Handles r_shop.CheckedChanged, r_cafe.CheckedChanged
        Dim rb = CType(sender, RadioButton)

        panelPointName.Visible = rb.Checked
    End Sub


    ''' <summary>
    ''' Stores the colour in design.backColor and repaints the form and each tab page from that
    ''' value.
    ''' </summary>
    Private Sub setApplicationColor(iColor As Color)
        design.backColor = iColor
        Me.BackColor = design.backColor
        For Each mTab As TabPage In TabControl1.TabPages
            mTab.BackColor = design.backColor
        Next
    End Sub

    ''' <summary>
    ''' Each preset button applies its own BackColor.
    ''' </summary>
    Private Sub cmd_color1_Click(sender As Object, e As EventArgs) Handles cmd_color1.Click, Button2.Click, Button3.Click, cmd_color2.Click, cmd_color3.Click, cmd_color4.Click, cmd_color5.Click
        Dim bt = CType(sender, Button)
        setApplicationColor(bt.BackColor)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cd As New ColorDialog()
        cd.Color = design.backColor
        cd.SolidColorOnly = False
        cd.AnyColor = True
        ' The dialog result is not checked. Cancelling leaves cd.Color at the current colour it
        ' was given, so that colour is reapplied unchanged.
        cd.ShowDialog()
        setApplicationColor(cd.Color)
    End Sub

    Private Sub cmo_lang_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmo_lang.SelectedIndexChanged
        'Согласуем Global язык и язык программы.
        Regional.Lang = If(cmo_lang.Text.Length > 0, cmo_lang.Text, "Русский")
        translateForm(Me, {lbl_lang})
    End Sub

    Private Sub lbl_extModes_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_extModes.LinkClicked
        With SplitContainer1
            ' The two panels are toggled as a pair so one of them is shown. cmd_next_Click reads
            ' Panel1Collapsed to choose between mode selection and backup restore.
            .Panel1Collapsed = True
            .Panel2Collapsed = False
        End With
    End Sub
    ''' <summary>
    ''' Also called from Load, so the wizard starts on the standard modes.
    ''' </summary>
    Private Sub openWorkModesPanel() Handles lbl_toStandartModes.LinkClicked
        With SplitContainer1
            .Panel1Collapsed = False
            .Panel2Collapsed = True
        End With
    End Sub
    ''' <summary>
    ''' Handles both radio buttons, so each panel is enabled only while its own option is checked.
    ''' </summary>
    Private Sub r_restoreFromBackUp_CheckedChanged(sender As Object, e As EventArgs) Handles r_restoreFromBackUp.CheckedChanged, r_netWorkMode.CheckedChanged
        panel_backUp.Enabled = r_restoreFromBackUp.Checked
        panel_localDB.Enabled = r_netWorkMode.Checked
    End Sub

    Private Sub cmd_backUpPathSelect_Click(sender As Object, e As EventArgs) Handles cmd_backUpPathSelect.Click
        Dim openFD = New OpenFileDialog
        With openFD
            .Title = "Выберите файл архива для восстановления данных"
            .Filter = " Zip-архив | *.zip"
            .ShowDialog()
            ' Cancelling leaves FileName empty, and the text box keeps its previous value.
            If .FileName.Length > 0 Then txt_pathToArchive.Text = .FileName
        End With
    End Sub

    Private Sub frm_FirstSetup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close before setup has finished asks for confirmation. Yes exits through
        ' Main.exit_app(False, True) and No cancels the close. Closes from code set endOfSetup
        ' first and skip this prompt.
        If e.CloseReason = CloseReason.UserClosing And endOfSetup = False Then
            Dim dr = MessageBox.Show(locate.getMsg(locate.stringsForMsgs.увереныЧтоХотитеОтменитьНастройкуПрограммы), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dr <> Windows.Forms.DialogResult.Yes Then
                e.Cancel = True
            Else
                Main.exit_app(False, True)
            End If
        End If
    End Sub

    Private Sub chk_showHelp_CheckedChanged(sender As Object, e As EventArgs) Handles chk_showHelp.CheckedChanged

    End Sub

    Private Sub chk_showHelp_MouseHover(sender As Object, e As EventArgs) Handles chk_showHelp.MouseHover
        showTip("Подсказка TELLAVEL.Market", "Если опция включена, то вот такие подсказки Вы будете иногда видеть." & vbNewLine &
                "Их можно будет отключить или включить в настройках программы позже.", chk_showHelp, ToolTipIcon.Info, False, TipPosition.bottom)
    End Sub
End Class
End Namespace
