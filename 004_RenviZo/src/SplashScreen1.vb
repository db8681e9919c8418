' Runs program startup from a splash form. The Load handler first sets the data folder and
' logging, then repairs and checks settings. It stops the process on clashing number separators, a
' clock set before 2019 or an unwritable data folder, and turns on demo mode when the key's ID is
' in a fixed list. It then calls loadTELLAVEL, which backs up, looks for an update, creates the
' database, runs an optional SQL script, shows the login and finally the main window. It returns a
' code that the handler turns into a message and a process exit. State is shared through the
' CyvaZa settings objects and the default instance of Main, which loadTELLAVEL fills and shows
' before the splash closes.
Imports System.IO
Imports System.Threading

Namespace RenviZo
''' <summary>
''' Startup form: the Load handler drives the whole launch, and the private helpers each check or
''' prepare one thing and report through message boxes, the log or a return value.
''' </summary>
Public NotInheritable Class SplashScreen1

    ''' <summary>
    ''' Builds an Entity Framework connection string that names the three model resources (csdl,
    ''' ssdl, msl) and the SQLite EF6 provider. The data source is main.db in
    ''' Funcs.Paths.AppDataPath, read at call time, so a call made before setAppDataPath has run
    ''' would point at the default data folder rather than the one from dataPath.conf.
    ''' </summary>
    Public Function efConnectionStr() As String
        Return "metadata=res://*/Functions.sqlEntity.Model1.csdl|res://*/Functions.sqlEntity.Model1.ssdl|res://*/Functions.sqlEntity.Model1.msl;provider='System.Data.SQLite.EF6';provider connection string=';password=DB_PASSWORD_PLACEHOLDER;data source=" + Funcs.Paths.AppDataPath + "\main.db';"
    End Function

    ''' <summary>
    ''' Warns when the receipt printer driver is older than the minimum for its printer type. It
    ''' runs only for the atolKKM and shtrihMKKM printer types. The version is compared as major
    ''' then minor, so a higher major passes whatever the minor is. The warning is advisory only and
    ''' never stops startup.
    ''' </summary>
    Private Sub checkKkmDriverVersion()
        If CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.atolKKM Or
            CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.shtrihMKKM Then
            ' The Using block disposes the device object before the compatibility check below, so
            ' that check does not run while this connection is still open.
            Using kkm = New tellavel.devices.kkm.baseKkm(tellavel.devices.kkm.baseKkm.kkmTypes.notSet)

                Dim connection = kkm.connect(False)
                ' When the connection does not report done, the version is not read and nothing is
                ' shown; startup goes on.
                If connection.result <> tellavel.devices.kkm.actionResult.results.done Then
                Else
                    Dim v = kkm.driverVersion()
                    Select Case CyvaZa.devices.receiptPrinter.type
                        Case CyvaZa.devices.receiptPrinter.types.atolKKM
                            ' Minimum is 8.15. For example, driver 8.14 gives n1 = 8 and n2 = 14 <
                            ' 15, so it warns; 8.15 and 9.0 pass; 7.99 warns on the major number
                            ' alone.
                            If (v.n1 < 8) Or ((v.n1 = 8) And (v.n2 < 15)) Then
                                MessageBox.Show("Используется устаревший драйвер версии " & v.ToString & " для ККМ АТОЛ. " & vbNewLine & vbNewLine &
                                                "Рекомендуется обновить драйвер до версии 8.15 или новее. ",
                                                "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        Case CyvaZa.devices.receiptPrinter.types.shtrihMKKM
                            ' Minimum is 4.14. For example, 4.13 warns, while 4.14 and 5.2 pass;
                            ' 3.x warns because the major number is below 4.
                            If (v.n1 < 4) Or ((v.n1 = 4) And (v.n2 < 14)) Then
                                MessageBox.Show("Используется устаревший драйвер версии " & v.ToString & " для ККМ Штрих-М. " & vbNewLine & vbNewLine &
                                                "Рекомендуется обновить драйвер до версии 4.14 или новее. ",
                                                "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                    End Select
                End If
            End Using

            ' Called for both printer types whether or not the connection above succeeded.
            kkmPrinters.checkFfdDriverCompatible()
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: the data path must be set before anything reads files under it. Demo
    ''' mode must be decided before the splash is drawn and before loadTELLAVEL checks it. Any
    ''' exception not caught by a helper lands in the final Catch, which shows the error form and
    ''' ends the process.
    ''' </summary>
    Public Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Runs first so the config conversion, config checks, write check and loadTELLAVEL all
            ' use the folder named in dataPath.conf. When that file is absent, they use the
            ' default path.
            setAppDataPath()

            activateConfigForNlog()

            KEY.moveKeyTo_12_2018()

            Nlogger.Debug("Запуск программы...")
            Nlogger.Log(NLog.LogLevel.Debug, "debug2")
            ' Only the presence of the noUpdate file in the program folder matters; its content is
            ' never read.
            If System.IO.File.Exists(Funcs.Paths.AppPath & "/noUpdate") Then CyvaZa.main.autoUpdate = False

            ' Computed early but acted on only after the splash is shown, so the message appears
            ' over a visible splash.
            Dim canWriteToWorkFolder = canWriteToWorkCatalog()
            ' Both separators come from the current Windows culture and are compared after
            ' trimming below.
            Dim decsep = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            Dim groupsep = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator

            ' A failed conversion only warns; startup continues with whatever settings are
            ' available.
            If Creat_config.moveIniSettingToXml() = False Then
                MessageBox.Show("Не удалось конвертировать файлы настроек. Программа продолжит работу, но в процессе возможно возникновение ошибок." + vbNewLine +
                                vbNewLine +
                                "Пожалуйста, обратитесь в службу технической поддержки.",
                                "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            'проверяем не повреждены ли файлы настроек
            If checkConfigFiles() = False Then
                ' checkConfigFiles returns False only when a damaged XML config had no _backup
                ' copy, or when the check itself threw. Damaged files that had a valid backup were
                ' already restored silently.
                MessageBox.Show("Некоторые файлы настроек повреждены или имеют некорректный формат. " + vbNewLine + vbNewLine +
                                "Восстановите настройки из резервной копии или обратитесь в службу поддержки.",
                                "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            'проверяем не заданы ли некорректные настройки
            checkCorrectConfigs()

            ' Trim makes, for example, a decimal separator of "," and a group separator of ", "
            ' count as equal. When they match, the program sends an event, shows the support email
            ' and exits.
            If Trim(decsep) = Trim(groupsep) Then
                Dim p As New Funcs.ParnterInfo()
                ZidiumHelper.sendEvent("Разделитель групп разрядов и разделитель целой и дробной части совпадают.", "separatorError", CType(100, Zidium.Api.EventImportance), False)
                System.Windows.Forms.MessageBox.Show("На Вашем компьютере разделитель групп разрядов и разделитель целой и дробной части совпадают. " &
                                                       "Программа не может корректно работать с подобными настройками и будет закрыта. " & vbNewLine & vbNewLine &
                                                       "Необходимо внести изменения в настройки Windows. Если Вы не в силах внести настройки самостоятельно, " &
                                                       "обратитесь в службу поддержки по электронной почте: " & p.email,
                                                       "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Environment.Exit ends the process here, so none of the later startup steps run.
                Environment.Exit(0)
            End If

            ' This is a coarse guard against any clock earlier than 2019. The finer time check is
            ' Funcs.localTimeCorrect2 inside loadTELLAVEL, which returns code 200.
            If Now.Year < 2019 Then
                ZidiumHelper.sendEvent("Дата на ПК меньше 2019 года. Запуск прерван", "dateTimeError", CType(100, Zidium.Api.EventImportance), True)
                MessageBox.Show("Программа не может быть запущена, т.к. на компьютере некорректно указана дата." + vbNewLine + vbNewLine +
                                "Установите правильную дату и попробуйте запустить программу еще раз.",
                                "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Environment.Exit(0)
            End If

            ' The key's ID is compared with each entry by plain string equality, so case and every
            ' character must match exactly.
            Dim demoKeys As String() = {"==7A5A5A89B282812584662A92D613ED46", _
                                        "DAA4446519E58C4B8B8F7438A6C167D8", _
                                        "DDBC89E2AE3AB0741D1A0245E2E1B4BB"}

            lbl_version.Text = "v." & Funcs.tellavelVersion
            Dim tellavelID = KEY.getTellavelID("key.tellavel")
            ' Reset first so that demo mode is set only by a match in this run; the loop does not
            ' stop early, but any single match is enough.
            Main.demonstrationVersion = False
            For Each id In demoKeys
                If (tellavelID = id) Then Main.demonstrationVersion = True
            Next

            ' The form is translated before it is shown, so the labels appear in the chosen
            ' language from the start.
            locate.translateForm(Me, Nothing)
            Application.DoEvents()

            ' In demo mode the background image is removed, the form becomes white, and the label
            ' is moved and replaced with the demo notice. The label text is upper-cased further
            ' down.
            If Main.demonstrationVersion Then
                Nlogger.Debug("Демонстрационная версия")
                BackgroundImage = Nothing
                BackColor = Drawing.Color.White
                lbl_automation.Text = "ДЕМОНСТРАЦИОННАЯ ВЕРСИЯ ПРОГРАММЫ"
                lbl_automation.Location = New Drawing.Point(115, 108)
            End If

            ' The splash becomes visible here; loading continues on the same thread, so
            ' Application.DoEvents calls are what keep it painted.
            Me.Show()
            formsDesign.setFormSize(Main, Main.dg_basket, Nothing, "")

            ' VB And binds tighter than Or, so this is (December 21–31) Or (January 1–10), each
            ' also requiring the language setting shown and non-demo mode. For example, Dec 21
            ' passes because Day > 20, Jan 10 passes because Day < 11, and Jan 11 fails. The same
            ' window is used for the phrases in loadTELLAVEL.
            If Now.Date.Month = 12 And Now.Date.Day > 20 And CyvaZa.Regional.Lang.ToLower = "русский" And Main.demonstrationVersion = False _
                Or Now.Date.Month = 1 And Now.Date.Day < 11 And CyvaZa.Regional.Lang.ToLower = "русский" And Main.demonstrationVersion = False Then
                BackgroundImage = My.Resources.Resources.splash_NY_2017
            End If

            Application.DoEvents()

            lbl_automation.Text = lbl_automation.Text.ToUpper

            If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                Try
                    Nlogger.Debug("Режим работы: клиент. Пингуем сервер")
                    ' The timeout is 10 ms and the result is only logged. A failed ping is caught
                    ' so startup goes on; the check that can stop startup is in loadTELLAVEL.
                    Dim pingResult = My.Computer.Network.Ping(CyvaZa.netWork.serverIP.ToString(), 10)
                    Nlogger.Debug("Пинг до сервера:" & pingResult)
                Catch ex As Exception
                    Nlogger.Error(ex, "Ошибка при попытке пинга сервера")
                End Try
            End If

            ' Checked after the splash is shown and before loadTELLAVEL, so nothing in the data
            ' folder is backed up or created when the files cannot be written.
            If canWriteToWorkFolder = False Then
                MessageBox.Show("Программа не может быть запущена, т.к. нет разрешения на запись в папку с данными." + vbNewLine + vbNewLine +
                                "Попробуйте запустить программу от имени администратора.",
                                "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Nlogger.Debug("Завершаем работу программы")
                Environment.Exit(0)
            End If

            Nlogger.Debug("Начинаю загрузку")
            ' On success this call has already shown Main; the splash is still open until the end
            ' of this handler.
            Dim loadResult As Integer = loadTELLAVEL()
            Nlogger.Debug("Код загрузки: " & loadResult)

            ' Return codes from loadTELLAVEL: 0 means success. -2 means a quiet exit, after the
            ' updater was started or the user declined the database version. -1 means an
            ' unexpected error, 100 missing files, 200 wrong clock, 300 no server and 500 database
            ' creation failed. Every non-zero code ends the process.
            If Not loadResult = 0 Then
                Select Case loadResult
                    ' Nothing is shown for -2 because the updater has already started or the user
                    ' has just declined; the process still exits below.
                    Case -2
                    Case -1
                        Dim partnerInfo = New Funcs.ParnterInfo()
                        MessageBox.Show("Не удалось запустить программу. Попробуйте еще раз." + vbNewLine +
                                        vbNewLine +
                                        "Если Вы видите это сообщение не в первый раз, напишите нам на электронную почту " & partnerInfo.email,
                                        "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case 100
                        MessageBox.Show(locate.getMsg(locate.stringsForMsgs.вПапкеСпрограммойОтсутствуютНеобходимыеФайлы),
                                        "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case 200
                        MessageBox.Show(locate.getMsg(locate.stringsForMsgs.времяНаКомпьютереНеСоответствуетДействительности),
                                        "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case 300
                        MessageBox.Show("Программа в режиме 'Клиент' не может быть запущена, т.к. нет связи с сервером. Работа будет завершена. " + vbNewLine + vbNewLine +
                                        "IP-адрес сервера: " + CyvaZa.netWork.serverIP.ToString(),
                                        "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case 500
                        MessageBox.Show("Программа не может быть запущена, т.к. при подключении к базе данных возникла ошибка. Возможно, что файл базы данных поврежден. " +
                                        vbNewLine +
                                        vbNewLine + "Попробуйте запустить программу еще раз, восстановите данные из резервной копии или обратитесь в службу поддержки.",
                                        "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select
                Nlogger.Debug("Завершаем работу программы")
                Environment.Exit(0)
            End If

            ' This runs after loadTELLAVEL, so the database has already been unpacked or created.
            If checkIntegrity() = False Then
                ' The check only warns; startup goes on with the possibly damaged database.
                Nlogger.Debug("Целостность базы данных была нарушена")
                MessageBox.Show("Целостность базы данных была нарушена. Возможно, программа продолжит работать, " +
                                "но могут возникать ошибки при сохранении или просмотре данных." + vbNewLine +
                                vbNewLine +
                                "Восстановите данные из резервной копии или обратитесь в службу технической поддержки.",
                                "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            'перевод журнала sql в режим wal (позволяет разделять потоки чтения и записи)
            If Not (CyvaZa.netWork.state = CyvaZa.netWorkState.client) And Not (CyvaZa.main.workMode = CyvaZa.workModes.home) Then
                ' WAL is set only where this process owns the local database: not in client mode
                ' and not in home mode. In SQLite the WAL journal mode is stored in the database
                ' file, so it persists after a restart.
                Nlogger.Debug("Переключаю журнал sql в режим wal")
                SQL.SQLInsertUpdate("PRAGMA journal_mode = WAL;", True)
                SQL.SQLInsertUpdate("PRAGMA SQLITE_CONFIG_SERIALIZED=true;", True)
                SQL.SQLInsertUpdate("PRAGMA SQLITE_OPEN_FULLMUTEX=true;", True)
                SQL.SQLInsertUpdate("PRAGMA automatic_index=on;", True)
            End If

            'Проверяем версию драйвера для ККМ
            checkKkmDriverVersion()

            panel.lbls_gen(Now, Now)

            ' Cash totals are logged as Hex of the amount times 100. For example, 12.34 becomes
            ' 1234, which is logged as "4D2". In server mode the sections table is also summed.
            ' SQLite TOTAL with no GROUP BY returns one row, with 0.0 on an empty table, so the
            ' row count check passes whenever the query runs.
            If CyvaZa.netWork.state = CyvaZa.netWorkState.server Then
                Nlogger.Debug("Сумма16 в кассе сервера: " & Hex(CyvaZa.main.moneyInBox(-1) * 100))
                Dim sections = SQL.SQLSelect("SELECT TOTAL(summ_in_box), TOTAL(balance) FROM sections").Tables(0)
                If sections.Rows.Count > 0 Then
                    Dim summ_in_box = CDec(sections.Rows(0)(0))
                    Dim summ_in_box_balance = CDec(sections.Rows(0)(1))

                    Nlogger.Debug("Сумма16 в кассе в клиентах: " & Hex(summ_in_box * 100))
                End If
            ElseIf CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                Nlogger.Debug("Это клиент, наличные в кассе не фиксируются")
            Else
                Nlogger.Debug("Сумма16 в кассе: " & Hex(CyvaZa.main.moneyInBox(-1) * 100))
            End If
            ' The splash closes only after loadTELLAVEL has already shown the main window.
            Me.Close()

            ' In cafe mode the cafe interface opens modally after the splash closes, and this
            ' handler waits until it is closed.
            If CyvaZa.main.workMode = CyvaZa.workModes.cafe Then
                Nlogger.Debug("В режиме КАФЕ запускаем интерфейс КАФЕ")
                Sens_main.ShowDialog()
            End If

        Catch ex As Exception
            ' The error form is shown, then the process exits, so a failure anywhere in startup
            ' never leaves a half-loaded main window running.
            frm_errorMsg.error("Ошибка загрузки splash-формы", ex, True)
            Environment.Exit(0)
        End Try
    End Sub

    ''' <summary>
    ''' Free space is AvailableFreeSpace in bytes divided twice by 1024, which gives megabytes as a
    ''' Double. For example, 524,288,000 bytes is exactly 500.00 MB, which is not below 500, so
    ''' there is no warning. A drive that is not ready is skipped silently. Errors go to the error
    ''' form, not to the caller.
    ''' </summary>
    Private Sub checkDiscFreeSpace()
        Try
            Dim rootName = System.IO.Path.GetPathRoot(Funcs.Paths.AppDataPath)
            Dim rootDisk As New System.IO.DriveInfo(rootName)
            If rootDisk.IsReady Then
                Dim freeSpace = rootDisk.AvailableFreeSpace / 1024 / 1024
                Nlogger.Debug("Свободное место на диске " & rootDisk.Name & " = " & freeSpace.ToString("N2") & " Мб")
                If freeSpace < 500 Then
                    MessageBox.Show("На диске " & rootDisk.Name & " менее 500 Мб свободного места. Этого может быть недостаточно для корректно работы программы." & vbNewLine & vbNewLine &
                                    "Проверьте и освободите место на диске с данными.",
                                    "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        Catch ex As Exception
            frm_errorMsg.error("Не удалось проверить свободное место на диске", ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Only the first line of dataPath.conf is used, and only if it is longer than three
    ''' characters. For example, "D:\" (three characters) is ignored and the default is kept, while
    ''' "D:\Shop" is taken as the data folder. An empty file also keeps the default. The method
    ''' returns False only when reading throws.
    ''' </summary>
    Private Function setAppDataPath() As Boolean
        Try
            Dim pathConf = Funcs.Paths.AppPath & "/dataPath.conf"
            If System.IO.File.Exists(pathConf) Then
                Dim strData As String() = System.IO.File.ReadAllLines(pathConf)
                If strData.Length > 0 Then
                    If strData(0).Length > 3 Then
                        Funcs.Paths.AppDataPath = strData(0)
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка установки рабочего каталога", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks the two INI configs and main.db under the data folder in that order, and returns
    ''' False on the first file that Funcs.isFileFree rejects. That file name is logged. An
    ''' exception is shown and also yields False, which makes the Load handler exit.
    ''' </summary>
    Private Function canWriteToWorkCatalog() As Boolean
        Try
            Dim filesToCheck As String() = {"configs\config.ini", "configs\local config.ini", "main.db"}
            For Each filename In filesToCheck
                If Funcs.isFileFree(Funcs.Paths.AppDataPath & "\" & filename) = False Then
                    Nlogger.Debug("Файл доступен только для чтения: " & filename)
                    Return False
                End If
            Next

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка проверка прав доступа к файлам настроек", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Performs the launch in a fixed order. It takes a security backup, logs an environment
    ''' banner, creates the folders and unpacks installer data when there is no database. It then
    ''' checks files, the clock and the server, backs up and looks for an update. After that it
    ''' checks the key, prepares the database, runs the optional script, records the start, starts
    ''' the server, resets user status and shows the login. Last come the database version check and
    ''' the setup and showing of Main. Each early return skips every later step.
    ''' </summary>
    Private Function loadTELLAVEL() As Integer
        Nlogger.Debug("Процедура запуска начата")
        ' Placeholder text, kept when collecting the environment details throws, so the banner
        ' below is always logged with some content.
        Dim err_osinfo = "не удалось получить данные"
        Me.Icon = My.Resources.TELLAVEL_icon50
        Application.DoEvents()

        ' Taken before folders are created, data is unpacked or the database is touched by later
        ' steps.
        BackupUpdate.createSecurityBackup()
        Nlogger.Debug("Получаю данные по аппаратной конфигурации")
        Dim osInfo As String = ""
        Try
            Dim bits = If(Environment.Is64BitOperatingSystem, "64", "32") & "-разрядная"
            ' Combines version, work mode, network state, key ID, OS and bitness, hardware
            ' details, both folders and license owner, email and end date. Any failure in these
            ' calls leaves the placeholder text in place.
            osInfo = "Версия: " & Funcs.tellavelVersion() &
                        vbNewLine & "Режим работы: " & CyvaZa.main.workMode.ToString &
                        vbNewLine & "Локальная сеть: " & CyvaZa.netWork.state.ToString &
                        vbNewLine & "TELLAVEL ID: " & KEY.getTellavelID("key.tellavel") &
                        vbNewLine & "ОС: " & My.Computer.Info.OSFullName & " " & bits &
                        vbNewLine & "Аппаратная конфигурация: " & KEY.getPCinformation() &
                        vbNewLine & "Папка с программой: " & Funcs.Paths.AppPath &
                        vbNewLine & "Папка с данными: " & Funcs.Paths.AppDataPath &
                        vbNewLine & "Лицензия: " & KEY.key_User("key.tellavel") & "(" & KEY.key_userEmail("key.tellavel") & ")" & " до " & KEY.key_DateEnd("key.tellavel").ToString("dd.MM.yyyy")
            err_osinfo = osInfo
        Catch ex As Exception
            Nlogger.Error("Не удалось получить информацию о системе")
        End Try

        Nlogger.Debug(vbNewLine & "======================ЗАПУСК ПРОГРАММЫ============================" & vbNewLine & err_osinfo & vbNewLine & "==========================================" & vbNewLine & vbNewLine)


        'создаем рабочие папки
        CreateFolders.CreateWorkFolders()
        lbl_starInfo.Text = locate.getStr(locate.strs.проверкаНаличияНеобходимыхФайлов)
        Application.DoEvents()

        ' The installer archive is unpacked only when the data folder has no database file yet, so
        ' an existing installation's data is never overwritten by this step.
        If System.IO.File.Exists(Funcs.Paths.AppDataPath & "\Main.db") = False Then
            Nlogger.Debug("База данных не обнаружена, распаковываем данные из архива установщика")
            unZipDataFromInstaller()
            locate.translateForm(Me, Nothing)
            Application.DoEvents()
        End If

        'Проверяем существование файлов, необходимых для работы
        If checkNeededFiles.chckFiles() = False Then
            Nlogger.Debug("Некоторые необходимые файлы не были обнаружены, возвращаем код 100")
            Return 100
        End If

        Try
            Application.DoEvents()
            If Funcs.localTimeCorrect2() = False Then
                Nlogger.Debug("Время на компьютере не соответствует действительности, возвращаем код 200")
                Return 200
            End If

            Nlogger.Debug("Присваиваю адрес сервера")
            ' The server address is copied to Main before the ping, so Main has it even when the
            ' ping then fails with code 300.
            Main.serverIpAddress = CyvaZa.netWork.serverIP.ToString()

            If TellavelClient.sendPingToServer(False, 3) = False Then
                Nlogger.Debug("От сервера нет ответа, возвращаем код 300")
                Return 300
            End If

            lbl_starInfo.Text = locate.getStr(locate.strs.созданиеРезервнойКопии)
            Application.DoEvents()

            Thread.Sleep(500)
            BackupUpdate.Backup()
            lbl_starInfo.Text = locate.getStr(locate.strs.проверкаНаличияОбновления)
            Application.DoEvents()

            'проверяем наличие обновления
            '=========================================================
            Try
                ' When an update is found and the updater program exists, it is started and -2 is
                ' returned, so the Load handler exits without a message. When the updater is
                ' missing, only a warning is logged. In that case, and when any exception is
                ' thrown here, startup continues with the current version.
                If BackupUpdate.update_at_start() Then
                    Nlogger.Debug("Обнаружено обновление программы")
                    Dim loadBeta = CyvaZa.main.updateBetaChanel
                    Dim restarter = Funcs.Paths.AppPath & "\Restarter\App.Restarter.exe"
                    If System.IO.File.Exists(restarter) Then
                        Nlogger.Debug("Запускаем Restarter для установки обновления")

                        lbl_starInfo.Text = locate.getStr(locate.strs.программаБудетПерезагруженаДляЗагрзукиОбновления)
                        Application.DoEvents()
                        Thread.Sleep(200)
                        ' The path goes as a file name, so spaces in the program folder need no
                        ' quotes (a quoted name is not found under Mono).
                        ' "/beta" or "/release" names the channel's folder, where the updater and
                        ' update_at_start look for the update.
                        Process.Start(restarter, If(loadBeta, "/beta", "/release"))
                        Return -2
                    Else
                        Nlogger.Warn("Не найден файл Restarter\App.Restarter.exe")
                    End If
                End If
            Catch ex As Exception
                Nlogger.Error(ex, "Ошибка при запуске Restarter'a")
            End Try

            '=========================================================
            Nlogger.Debug("474")
            check_key()
            Nlogger.Debug("476")

            '---------------------нг
            If (Now.Date.Month = 12 And Now.Date.Day > 20 And CyvaZa.Regional.Lang.ToLower = "русский" And Main.demonstrationVersion = False) _
              Or (Now.Date.Month = 1 And Now.Date.Day < 11 And CyvaZa.Regional.Lang.ToLower = "русский" And Main.demonstrationVersion = False) Then

                Nlogger.Debug("Веселимся, т.к. это новый год")


                Dim NewYearPhareses = {"Пишем письмо Деду Морозу...",
                                       "Зовём Снегурочку...",
                                       "Считаем пузыри в шампанском...",
                                       "Загадываем желание...",
                                       "Ищем подарки под ёлкой...",
                                       "Водим хоровод...",
                                       "Зажигаем бенгальские огни...",
                                       "Поем 'В лесу родилась ёлочка'...",
                                       "Запускаем фейерверк...",
                                       "Лепим снеговика...",
                                       "Упаковываем подарки...",
                                       "Готовим Оливье...",
                                       "Смотрим 'Ирония судьбы или с легким паром'...",
                                       "Украшаем ёлку...",
                                       "Чистим мандарины...",
                                       "Достаем из холодильника 'Селедку под шубой'..."}

                Try
                    Randomize()
                    ' Rnd() is in [0, 1), so Rnd() * 15 is in [0, 15), and CInt rounds to 0..15,
                    ' which are all valid indexes for the sixteen phrases. For example, 0.99 × 15
                    ' = 14.85 rounds to 15. The two picks are independent and may be the same
                    ' phrase.
                    Dim newYearPhareseNum1 = CInt(Rnd() * (NewYearPhareses.Length - 1))
                    Randomize()
                    Dim newYearPhareseNum2 = CInt(Rnd() * (NewYearPhareses.Length - 1))

                    lbl_starInfo.Text = NewYearPhareses(newYearPhareseNum1)
                    Application.DoEvents()
                    Thread.Sleep(3000)

                    lbl_starInfo.Text = NewYearPhareses(newYearPhareseNum2)
                    Application.DoEvents()
                    Thread.Sleep(3000)

                Catch ex As Exception
                    Nlogger.Error(ex, "При веселье на новый год что-то случилось =(")
                End Try

            End If
            '---------------------


            lbl_starInfo.Text = locate.getStr(locate.strs.загрузка)
            Application.DoEvents()

            Nlogger.Debug("503")
            ' In home mode the sale point is chosen here, before the database step, and that
            ' dialog blocks until it is closed.
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                Nlogger.Debug("Режим ДОМ/ОФИС, открываем окно выбора торговых точек")
                SalePoint.ShowDialog()
            End If

            Nlogger.Debug("511")

            Nlogger.Debug("521")
            ' Clients do not create a database here. Everywhere else, a False from CreateDataBases
            ' stops the launch with code 500.
            If Not (CyvaZa.netWork.state = CyvaZa.netWorkState.client) Then
                Nlogger.Debug("Режим НЕ КЛИЕНТ, создаем базу данных")
                If Creat_db.CreateDataBases() = False Then
                    Return 500
                End If
            End If
            ' The script runs after the backup, so the backup holds the data as it was before the
            ' script changed it, and once the database is open (its authorisation reads the users).
            doSQLscript()

            'logger:
            '----------------------------------------------
            Dim h As New tellavel.db.actionsHystory.actionHystory With {
                    .actionType = tellavel.db.actionsHystory.action.actionsTypes.open,
                    .subjectType = tellavel.db.actionsHystory.action.subjectTypes.application,
                    .userId = -1,
                    .comment = "Запуск программы"
            }
            h.save()

            logon_write(-1, True, KEY.getTellavelID("key.tellavel"))
            ' Configs are created only after the database step and the startup record.
            Creat_config.createConfigs()
            Main.Clear_work_directory()
            Dim ruExists As Boolean = System.IO.File.Exists(Funcs.Paths.AppDataPath & "\Lang\русский.xml")
            If ruExists Then
                Try
                    ' A failed delete is only logged; startup continues.
                    System.IO.File.Delete(Funcs.Paths.AppDataPath & "\Lang\русский.xml")
                Catch ex As Exception
                    Nlogger.Error(ex, "Не удалось удалить файл языка РУССКИЙ")
                    Debug.WriteLine("Ошибка удаления файла языка РУССКИЙ: " + ex.ToString)
                End Try
            End If
            lbl_starInfo.Text = locate.getStr(locate.strs.запуск)
            Application.DoEvents()

            ' A failure to start the server is shown but does not stop the launch.
            If CyvaZa.netWork.state = CyvaZa.netWorkState.server Then
                Try
                    tellavelServer.start()

                    Funcs.showNotification("Сервер запущен", "Модуль ""Сервер"" успешно запущен и готов к работе", 10, False)
                Catch ex As Exception
                    frm_errorMsg.error("Ошибка запуска сервера", ex, True)
                End Try
            End If

            Main.Check_correct_exit()

            ' Outside client mode, users are marked offline for all IDs, as the log line states. A
            ' client marks offline only its own ID, so other machines' sessions on the server are
            ' left alone.
            If Not (CyvaZa.netWork.state = CyvaZa.netWorkState.client) Then
                Nlogger.Debug("Режим НЕ КЛИЕНТ, изменяю статус всех пользователей на Оффлайн для всех ИД")
                LogOn.exitAllUsers(True)
            Else
                Nlogger.Debug("Режим КЛИЕНТ, изменяю статус всех пользователей на ОФфлайн только для текущего ИД")
                LogOn.exitAllUsers(False)
            End If

            'Режим дом/офис
            '---------------------------------------------------------------
            If Not (CyvaZa.main.workMode = CyvaZa.workModes.home) Then

                'если не клиент, загружаем xml шаблоны
                If Not (CyvaZa.netWork.state = CyvaZa.netWorkState.client) Then
                    syncXml.loadCatalog("", True)
                    syncXml.loadClients("", True)
                End If

            End If

            '---------------------------------------------------------------


            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                Nlogger.Debug("Режим ДОМ\ОФИС, отображаю необходимые пункты меню")
                Main.СменитьТочкуToolStrip.Visible = True
                Main.ПользователиToolStrip.Visible = False
                Main.miДействия.Visible = False
            Else
                Nlogger.Debug("Режим НЕ ДОМ")
                If CyvaZa.netWork.state = CyvaZa.netWorkState.off Then
                    Nlogger.Debug("Режим НЕ ЛОКАЛЬНАЯ СЕТЬ, изменяю статус всех пользователей на Оффлайн")
                    LogOn.exitAllUsers(False)
                End If
                Nlogger.Debug("Загружаю форму входа")
                LogOn.canClose = True
                LogOn.ShowDialog()
            End If

            Dim actualVersion As Integer = CInt(SQL.SQLSelect("PRAGMA user_version").Tables(0).Rows(0)(0))
            Nlogger.Debug("Версия базы данных: " & actualVersion)
            If actualVersion <> Creat_db.DBversion Then
                Nlogger.Debug("Версия базы данных не совпадает с необходимой, сообщаю об этом")

                Dim p As New Funcs.ParnterInfo()
                Dim res As DialogResult
                res = MessageBox.Show("Версия базы данных отличается от необходимой для данной версии программы. Если Вы продолжите, " &
                                      "возможно возникновение ошибок в работе программы. Продолжить?" & vbNewLine & vbNewLine &
                                      "Если это сообщение появляется постоянно, свяжитесь с тех. поддержкой по электронной почте: " & p.email,
                                      "", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
                If res <> DialogResult.Yes Then
                    Nlogger.Debug("Пользователь отказался продолжать, возвращаем код -2")
                    Return -2
                End If
            End If

            ZidiumHelper.sendHeartbeat()

            'Инициализация формы
            '----------------------------------------------------------------
            ' --- Begin Form Init Actions --- '
            With Main
                .Nal_check()
                ' The sale label shows the next number. For example, when the last sale number is
                ' 41, the label shows "42".
                .lbl_sale_num.Text = (Funcs.lastSaleNumber() + 1).ToString
                .lbl_time.Text = TimeOfDay.TimeOfDay.ToString
                .lbl_day.Text = Now.ToString("d MMMM yyyy, dddd")

                Nlogger.Debug("Запуск таймеров...")
                ' Main's three timers get intervals of 250, 100 and 1000 ms and are started before
                ' the form is shown.
                .Timer1.Interval = 250
                Main.Timer1.Start()

                .timer2.Interval = 100
                Main.timer2.Start()

                .Timer3.Interval = 1000
                Main.Timer3.Start()

                .chk_printExtDocs.Visible = CyvaZa.main.printExtDocs

                ' The basket is reset before Main is shown, so the first screen starts with an
                ' empty sale.
                Main.basket.resetSale()
                .add_zip(False, False)

                Nlogger.Debug("Отображаю главную форму")
                .Show()

            End With

            ' Tare zeroing happens only when tare is enabled and the scale type is wintec; other
            ' scale types are left as they are.
            If CyvaZa.devices.scales.useTare Then
                If CyvaZa.devices.scales.type = CyvaZa.devices.scales.types.wintec Then
                    Dim w As New WintecScalePOS
                    w.SetZero()
                End If
            End If
            ' --- End Form Init Actions --- '

            Nlogger.Debug("Загрузка программы успешно завершена, возвращаю код 0")
            ' Zero is returned only after Main has been shown; the Load handler then closes the
            ' splash.
            Return 0
        Catch ex As Exception
            ' Any exception not caught above is shown and turned into -1, which the Load handler
            ' reports as a generic launch failure before exiting.
            frm_errorMsg.error("Критическая ошибка при загрузке программы", ex, True)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Clients skip the check and get True. Otherwise SQLite's integrity_check returns a single row
    ''' "ok" when the database is sound, or rows listing problems, and their count is logged. An
    ''' exception is shown and treated as passing, so the caller shows no integrity warning in that
    ''' case.
    ''' </summary>
    Private Function checkIntegrity() As Boolean
        Try
            If Not (CyvaZa.netWork.state = CyvaZa.netWorkState.client) Then
                Dim integrity = SQL.SQLSelect("pragma integrity_check;")
                If Not IsNothing(integrity) Then
                    If integrity.Tables(0).Rows(0)(0).ToString.ToLower = "ok" Then
                        Return True
                    Else
                        Nlogger.Debug("В таблице проверки целостности записей: " & integrity.Tables(0).Rows.Count)
                        Return False
                    End If
                Else
                    Nlogger.Debug("ответ от проверки не было получен")
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Не удалось проверить целостность базы", ex, False)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' The data.zip from the program folder is extracted with Funcs.Paths.z7 into a tempData folder
    ''' beside the data folder. For example, a data folder of C:\Data\App extracts to
    ''' C:\Data\tempData\. The temp folder is then moved into the data folder. A missing archive
    ''' does nothing, and errors are shown without stopping startup.
    ''' </summary>
    Private Sub unZipDataFromInstaller()
        Nlogger.Debug("Начинаем распаковку данных из архива установщика")
        Try
            Dim installerDataArch = Funcs.Paths.AppPath & "\data.zip"
            If System.IO.File.Exists(installerDataArch) Then
                Nlogger.Debug("Файл данных архива из установщика обнаружен")
                Dim bckTempPath As String = System.IO.Directory.GetParent(Funcs.Paths.AppDataPath).ToString & "\tempData\"
                If Not System.IO.Directory.Exists(bckTempPath) Then
                    System.IO.Directory.CreateDirectory(bckTempPath)
                End If
                ' x extracts with full paths, -o sets the output folder and -aoa overwrites
                ' existing files without asking. The paths are quoted so that spaces in folder
                ' names are allowed.
                Dim commandLine As String = Funcs.Paths.z7 & " x """ & installerDataArch & """ ""-o" & bckTempPath & """ -aoa"

                Nlogger.Debug("Распаковываю данные из архива установщика")
                ' The last two arguments make Shell wait for the archiver to finish, with -1
                ' meaning no timeout, so the move below never starts on a half-extracted folder.
                Shell(commandLine, AppWinStyle.Hide, True, -1)
                Funcs.fileSystem.MoveDirectory(bckTempPath, Funcs.Paths.AppDataPath, False)
                Nlogger.Debug("Заканчиваем распаковку данных из архива установщика")
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при распаковке архива с данными", ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Offers to run tellavel.sql from the data folder. The user must answer Yes and then pass
    ''' authorization, unless runScriptWithoutAuth skips it. The whole file is sent as one SQL
    ''' command. On success the file is deleted, so it is not offered again at the next start. On
    ''' failure it stays in place and will be offered again.
    ''' </summary>
    Private Function doSQLscript() As Boolean
        Try
            Dim scriptPath = Funcs.Paths.AppDataPath & "\tellavel.sql"
            If System.IO.File.Exists(scriptPath) Then
                If MessageBox.Show("Хотите выполнить SQL-скрипт?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim authSuccess = False
                    If cyvaza2.Other.runScriptWithoutAuth Then
                        authSuccess = True
                    Else
                        Auth_user.doAuth(User_access.all, "unknown")
                        authSuccess = Auth_user.authSuccess
                    End If

                    If authSuccess Then
                        Dim scriptCommand = System.IO.File.ReadAllText(scriptPath)
                        If SQL.SQLInsertUpdate(scriptCommand, True) Then
                            MessageBox.Show("Скрипт был успешно выполнен.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Nlogger.Debug("Выполен SQL-скрипт")
                            Try
                                System.IO.File.Delete(scriptPath)
                            Catch ex As Exception
                                ' When the file cannot be deleted, the user is warned and the
                                ' method returns True, because the script has already run.
                                MessageBox.Show("Файл скрипта не удалось удалить, возможно, он доступен только для чтения.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Return True
                            End Try

                        Else
                            MessageBox.Show("Скрипт не был выполнен.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка выполнения SQL-скрипта", ex, False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes the main form.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Main.Close()
    End Sub

    ''' <summary>
    ''' For each XML config, the content is treated as valid when the whole text matches
    ''' "&lt;root&gt;*&lt;/root&gt;", that is, it starts with &lt;root&gt; and ends with
    ''' &lt;/root&gt;. A valid file is copied to a _backup file on every start. A damaged one is
    ''' renamed with a timestamp suffix and restored from its backup when the backup is valid;
    ''' otherwise it is replaced with an empty &lt;root&gt;&lt;/root&gt;. The method returns False
    ''' only when a damaged file had no backup, or when an exception was thrown.
    ''' </summary>
    Private Function checkConfigFiles() As Boolean
        Try
            Dim result As Boolean = True

            'проверяем наличие файла настроек и бэкапа
            If Directory.Exists(Funcs.Paths.AppDataPath & "\configs") Then
                Dim xmlFiles = Directory.GetFiles(Funcs.Paths.AppDataPath & "\configs", "*.xml")
                For Each cnfgFile In xmlFiles
                    ' In .NET, the "*.xml" search pattern also returns names whose extension
                    ' merely starts with xml, such as "config.xml_backup". This check keeps those
                    ' backup and "-old_" copies from being treated as configs.
                    If cnfgFile.ToLower.EndsWith(".xml") Then
                        Dim currentConfig = File.ReadAllText(cnfgFile)

                        If currentConfig Like "<root>*</root>" = False Then
                            ' The damaged file is kept under its name plus "-old_" and a
                            ' yyyy-MM-dd_HH-mm-ss timestamp, so repeated failures do not overwrite
                            ' each other.
                            File.Move(cnfgFile, cnfgFile & "-old_" & Now.ToString("yyyy-MM-dd_HH-mm-ss"))
                            Nlogger.Error("Файл настроек поврежден: " & cnfgFile)
                            If File.Exists(cnfgFile & "_backup") Then
                                Dim currentConfigBackup = File.ReadAllText(cnfgFile & "_backup")
                                If (currentConfigBackup Like "<root>*</root>") Then
                                    Nlogger.Debug("Восстанавливаю файл настройки из предыдущей копии" & cnfgFile)
                                    My.Computer.FileSystem.CopyFile(cnfgFile & "_backup", cnfgFile, True)
                                Else
                                    Nlogger.Error("Файл бэкапа настройки так же поврежден, создаю новый")
                                    File.WriteAllText(cnfgFile, "<root></root>")
                                End If

                            Else
                                result = False
                            End If
                        Else
                            My.Computer.FileSystem.CopyFile(cnfgFile, cnfgFile & "_backup", True)
                        End If
                    End If
                Next
            End If

            Return result
        Catch ex As Exception
            frm_errorMsg.error("Ошибка проверки целостности настроек", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' When the printer type is vikiPrintKkm but PiritLib.dll is not in the program folder, the
    ''' user is warned and the type is set to none in the settings object, which turns off receipt
    ''' printing for this run. Exceptions are shown and return False.
    ''' </summary>
    Private Function checkCorrectConfigs() As Boolean
        Try
            Nlogger.Debug("Начинаю проверку настроек программы")

            If CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.vikiPrintKkm Then
                If System.IO.File.Exists(Funcs.Paths.AppPath & "\PiritLib.dll") = False Then
                    Nlogger.Error("Драйвер для ВикиПринт не найден, печать чеков отключена.")

                    MessageBox.Show("В настройках программы указан тип принтера ККМ ВикиПринт, но не найден драйвер для работы с данной ККМ. " & vbNewLine & vbNewLine &
                                    "Печать чеков будет отключена. Проверьте настройки или установите драйвер для ККМ ВикиПринт",
                                    "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.none
                End If
            End If
            Nlogger.Debug("Проверка настроек завершена")
            Return True

        Catch ex As Exception
            frm_errorMsg.error("Ошибка проверки корректности настроек", ex, True)
            Return False
        End Try
    End Function
End Class
End Namespace
