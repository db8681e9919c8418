' Holds the main sales form's once-a-minute scheduler, the uploads it starts, the cash-entry
' handlers of the sale screen, the goods search, sale cancelling and program exit. Every upload
' first makes an unencrypted copy of main.db as nc.db under nonCryptDbLock. TELLAVEL.Online then
' gets a 7-Zip archive of that copy. The mobile sync folder gets a password-protected zip of it
' plus a zipped JSON summary. Long jobs that run on the UI thread are wrapped in blockForms() and
' blockForms(True); the others start their own threads. The cash textbox handlers all feed
' renting_gen, which fills the change label.
Imports System.ComponentModel
Imports System.IO
Imports System.Management
Imports System.Threading
Imports System.Windows.Forms.DataVisualization
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Render
Imports Newtonsoft.Json
Imports tellavel = RenviZo.tellavel

Namespace RenviZo
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Var"
    'pub var
    ''' <summary>
    ''' Taken while nc.db is written or copied, so the per-minute copy and the TELLAVEL.Online
    ''' upload don't work on the file at the same time.
    ''' </summary>
    Private Shared nonCryptDbLock As New Object
#End Region

    ''' <summary>
    ''' Disables the form the user is working in: Sens_main when it is visible, otherwise Main, and
    ''' only when that form is the active or top-level one. With unlock = True the same test sets
    ''' Enabled to True, and both forms are then enabled whatever the test gave.
    ''' </summary>
    Public Sub blockForms(Optional unlock As Boolean = False)
        Try
            If Sens_main.Visible Then
                If My.Forms.m_Sens_main Is Form.ActiveForm Or Sens_main.TopLevel Then
                    Sens_main.Enabled = unlock
                End If
            Else
                If Me Is Form.ActiveForm Or Me.TopLevel Then
                    Debug.WriteLine("Активно окно МАГАЗИН")
                    Me.Enabled = unlock
                End If
            End If

            ' Unlocking ignores which form was disabled, so one blockForms(True) undoes any
            ' earlier blockForms() call.
            If unlock Then
                Me.Enabled = True
                Sens_main.Enabled = True
            End If
        Catch ex As Exception
            ' Invoke runs the re-enable on each form's UI thread, so a failure inside the Try
            ' still leaves both forms usable.
            Nlogger.Error("Ошибка разблокировки формы")
            Sens_main.Invoke(Sub()
                                 Sens_main.Enabled = True
                             End Sub)
            Me.Invoke(Sub()
                          Me.Enabled = True
                      End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' Builds nc.db, a password-free copy of main.db, in nonPassDBpath or, by default, in the
    ''' tellavel.online folder. Returns False after showing the error if any step throws. The
    ''' tellavel.online folder is created even when another path is passed.
    ''' </summary>
    Private Function uploadNonCryptDataBase(Optional nonPassDBpath As String = "") As Boolean
        Try
            Nlogger.Debug("Начинаю выгрузку базы данных без пароля")
            ' Nothing is 0 here, so an empty path falls back to the tellavel.online folder. A
            ' Nothing argument throws on .Length and ends in the Catch.
            If nonPassDBpath.Length = Nothing Then nonPassDBpath = Paths.AppDataPath & "\tellavel.online"
            'проверяем существование папки
            Funcs.fileSystem.exitsOrCreateDirectory(nonPassDBpath)
            'копируем файл общей базы данных
            If Not Directory.Exists(Paths.AppDataPath & "\tellavel.online") Then Directory.CreateDirectory(Paths.AppDataPath & "\tellavel.online")
            ' The lock covers the checkpoint, the copy and the password removal. The other holder
            ' therefore never reads an nc.db that is half written or still encrypted.
            SyncLock nonCryptDbLock
                ' Committed transactions go from main.db-wal into main.db first, so the copy holds them.
                SQLInsertUpdate("pragma wal_checkpoint(full);", True)
                ' The True argument overwrites the nc.db left by the previous run.
                File.Copy(Paths.AppDataPath & "\main.db", nonPassDBpath & "\nc.db", True)
                'создаем подключение с паролем к копии основной бд
                Dim con As SQLite.SQLiteConnection
                ' The copy is still encrypted like main.db, so it is opened with the password
                ' connection. ChangePassword("") then removes the encryption, and the connection
                ' is closed before the lock is released.
                con = ConnectSQL(nonPassDBpath & "\nc.db", True)
                'объявляем команду
                Dim cmd As SQLite.SQLiteCommand
                cmd = con.CreateCommand

                'удаляем пароль
                con.ChangePassword("")
                'закрываем соединение
                con.Close()
            End SyncLock

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка выгрузки базы данных без пароля", ex, False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Runs only while tellavelOnlineSync is on. It refreshes nc.db, copies it to &lt;TELLAVEL
    ''' ID&gt;.db, packs that file into &lt;TELLAVEL ID&gt;.7z and hands off to
    ''' Funcs.uploadToTellavelOnline. It returns False only when sync is off or a step throws.
    ''' </summary>
    Private Function uploadToTellavelOnline() As Boolean
        Try
            If remoteControl.tellavelOnlineSync Then
                Dim copyDbPath As String = Paths.AppDataPath & "\tellavel.online\" & getTellavelID() & ".db"
                ' SyncLock is re-entrant on the same thread, so the lock that
                ' uploadNonCryptDataBase takes again inside does not deadlock. The copy is made
                ' before the lock is released, so a later nc.db refresh can't change the file
                ' being archived.
                SyncLock nonCryptDbLock
                    uploadNonCryptDataBase()
                    Nlogger.Debug("Копирую файл базы данных")
                    File.Copy(Paths.AppDataPath & "\tellavel.online\nc.db", copyDbPath, True)
                End SyncLock
                Nlogger.Debug("Архивирую файл базы ")
                ' The 7-Zip "a" command adds the copy to the archive. Waiting for the hidden
                ' process to exit keeps the archive complete before it is sent.
                Shell(Paths.z7 & " a """ & Paths.AppDataPath & "\tellavel.online\" & getTellavelID() & ".7z"" """ & copyDbPath & """", AppWinStyle.Hide, True)

                Nlogger.Debug("База подготовлена для TELLAVEL.Online")
                ' The result of the send doesn't change the return value; True is returned once
                ' the archive step has been reached.
                If Funcs.uploadToTellavelOnline() Then

                End If
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка выгрузки подготовки базы для TELLAVEL.Online", ex, False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Runs only when mobile sync is on and the work mode is not home. It writes four files named
    ''' by the TELLAVEL ID into mobileSyncPath: a password zip of the database, a .info file with
    ''' the point name, and a .zip2 archive holding a JSON summary of the licence, sales and
    ''' settings. The temporary folder is then removed.
    ''' </summary>
    Private Function uploadToTellavelMobileApp() As Boolean
        Try
            If remoteControl.mobileSync AndAlso (Not CyvaZa.main.workMode = workModes.home) Then

                ' The random suffix gives every run its own temporary folder, so two runs can't
                ' overwrite each other's files.
                Dim tmpPath As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\TELLAVEL_market_" & randomText(10)
                ' uploadNonCryptDataBase creates tmpPath itself and writes nc.db there. The
                ' existence check that follows only confirms that the folder is present.
                uploadNonCryptDataBase(tmpPath)
                Nlogger.Debug("Копирую файл базы данных")

                If Not Funcs.fileSystem.exitsOrCreateDirectory(tmpPath) Then
                    Nlogger.Error("не удалось создать временную папку для выгрузки данных")
                    Return False
                End If

                Dim copyNonCryptDbPath As String = tmpPath & "\main.db"
                ' nc.db is copied as main.db, which is the name the file has inside the zip.
                If Not Funcs.fileSystem.copyOrMoveFile(tmpPath & "\nc.db", copyNonCryptDbPath, True, True) Then
                    Nlogger.Error("Не удалось скопировать базу незашифрованную БД для выгрузки данных для мобильного приложения")
                    Return False
                End If

                Nlogger.Debug("Архивирую базу данных")
                ' -tzip selects the zip format and -p sets the archive password. Waiting for 7-Zip
                ' to exit guarantees the zip exists before it is copied.
                Shell(Paths.z7 & " a -tzip """ & tmpPath & "\" & getTellavelID() & ".zip"" -pARCHIVE_PASSWORD """ & copyNonCryptDbPath & """", AppWinStyle.Hide, True)
                Nlogger.Debug("База подготовлена для мобильного приложения")


                If Not Funcs.fileSystem.exitsOrCreateDirectory(remoteControl.mobileSyncPath) Then
                    Nlogger.Error("Не удалось создать папку для выгрузки данных для мобильного приложения")
                    Return False
                End If
                If Not Funcs.fileSystem.copyOrMoveFile(tmpPath & "\" & getTellavelID() & ".zip", remoteControl.mobileSyncPath & "\" & getTellavelID() & ".zip", True) Then
                    Nlogger.Error("Не удалось скопировать файл архива для мобильного прилоежния")
                    Return False
                End If
                ' The .info file holds nothing but company.pointName as plain text.
                File.WriteAllText(remoteControl.mobileSyncPath & "\" & getTellavelID() & ".info", company.pointName)

                '########################################################
                'Формируем файл информации
                Dim supportInfo As New jsonInforation
                'сотавляем информацию о лицензии
                Dim licsenceInfo As New jsonInforation.licenseInformation
                With licsenceInfo
                    ' Adding one day and taking away one second moves an end date held at midnight
                    ' to 23:59:59 of that same day, so the licence day is counted as a whole.
                    .dateEnd = KEY.key_DateEnd.AddDays(1).AddSeconds(-1)
                    .tellavelId = KEY.key_GBSID
                    .userEmail = KEY.key_userEmail
                    .userName = KEY.key_User
                End With

                'составляем информацию о партнере
                Dim partner As New Funcs.ParnterInfo

                supportInfo.supportInfo = New jsonInforation.supportInformation
                ' redirectUrl is set only for the two listed partners; for any other partner it
                ' keeps its default value.
                Select Case partner.partner
                    Case Funcs.ParnterInfo.Partners.qualerioGroup
                        licsenceInfo.redirectUrl = partner.site
                    Case Funcs.ParnterInfo.Partners.companyMivinix
                        licsenceInfo.redirectUrl = "http://reseller.example"
                End Select

                ' The panel labels are refreshed here because salesInfo below reads its figures
                ' from their text.
                panel.lbls_gen(#1/1/1900#, #1/1/1900#)
                With supportInfo
                    .licenseInfo = licsenceInfo
                    ' Rebuilding the time from its parts drops the milliseconds, so uploadDateTime
                    ' is the current time to the whole second.
                    .uploadDateTime = New DateTime(Now.Year, Now.Month, Now.Day).AddHours(Now.Hour).AddMinutes(Now.Minute).AddSeconds(Now.Second)

                    .companyInfo = New jsonInforation.companyInformation
                    .applicationVersion = tellavelVersion()
                    ' CDec and CInt parse the label text under the current culture. Text that
                    ' isn't a number throws, and the whole upload then returns False through the
                    ' Catch.
                    .salesInfo = New jsonInforation.salesInformation With {
                        .cashSum = CDec(panel.lbl_nal.Text),
                        .saleCount = CInt(panel.lbl_sales_count.Text),
                        .saleSum = CDec(panel.lbl_goods_dohod.Text)
                    }

                    .configs = New jsonInforation.configuration With {
                        .sessionStartTime = CyvaZa.main.startWortTime.ToString("HH:mm")
                    }

                End With


                ' The indented JSON goes into <ID>.json, which is then packed with the same
                ' password into the .zip2 archive.
                Dim fileJsonData As String = JsonConvert.SerializeObject(supportInfo, Formatting.Indented)
                Debug.WriteLine(fileJsonData)
                File.WriteAllText(tmpPath & "\" & getTellavelID() & ".json", fileJsonData)
                Shell(Paths.z7 & " a -tzip """ & tmpPath & "\" & getTellavelID() & ".zip2"" -pARCHIVE_PASSWORD """ & tmpPath & "\" & getTellavelID() & ".json""", AppWinStyle.Hide, True)
                If Not Funcs.fileSystem.copyOrMoveFile(tmpPath & "\" & getTellavelID() & ".zip2", remoteControl.mobileSyncPath & "\" & getTellavelID() & ".zip2", True) Then
                    Nlogger.[Error]("Не удалось скопировтаь файл zip2 для мобильного приложения")
                    Return False
                End If
                ' A failed delete is only logged. The upload already succeeded and still returns
                ' True.
                Try
                    My.Computer.FileSystem.DeleteDirectory(tmpPath, FileIO.DeleteDirectoryOption.DeleteAllContents)
                Catch ex As Exception
                    Nlogger.[Error](ex, "Не удалось удалить временную папку")
                End Try
                '########################################################


                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка выгрузки данных для мобильного приложения", ex, False)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' The main timer. It refreshes the clock labels on every tick, and the scheduled jobs below
    ''' run only on ticks that fall at second 0, which gives at most one run per minute.
    ''' </summary>
    Private Sub _Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        Try

            ' All checks read this one captured value, so a minute boundary passing during the
            ' handler can't split them between two minutes.
            Dim currentTime As DateTime = Now
            lbl_time.Text = currentTime.ToString("HH:mm:ss")
            lbl_day.Text = currentTime.ToString("d MMMM yyyy, dddd")
            If currentTime.Second = Nothing Then

                ' LastLicenseCheckTime starts at Now (Main.Activation.vb) and check_key sets it on each
                ' check, so the licence is checked again every 12 hours.
                If currentTime.AddHours(-12) > LastLicenseCheckTime Then
                    check_key()
                End If

                '=========Автоматическое Резервное копирование======
                If currentTime.Minute = 15 Then
                    If Not netWork.state = netWorkState.client Then
                        Dim tr As New Thread(AddressOf BackupUpdate.createSecurityBackup)
                        tr.Start()
                    End If
                End If

                '=====================Обновление NonCryteBD=====================
                If CyvaZa.main.uploadNonCryptBase Then
                    ' While uploadNonCryptBase is set, nc.db is rebuilt every minute on a
                    ' background thread.
                    Dim tr As New Thread(AddressOf uploadNonCryptDataBase)
                    tr.Start()
                End If

                '=====================Обновление Базы Данных на TELLAVEL.Online=====================
                If runTime.Minute = Now.Minute Then
                    Dim tr As New Thread(AddressOf uploadToTellavelOnline)
                    tr.Start()
                End If
                '=====================Обновление Базы Данных на Мобильном приложении====================
                If currentTime.Minute = 45 Or currentTime.Minute = 15 Then
                    Dim tr As New Thread(AddressOf uploadToTellavelMobileApp)
                    tr.Start()
                End If

                '================Выгрузка на eMail===================
                If remoteControl.uploadBaseTime Like "*" & currentTime.ToString("HH:mm") & "*" Then
                    blockForms()
                    add_zip(True)
                    blockForms(True)
                End If

                'выгрузка БД в файл
                If CyvaZa.exportImport.dbExportToFile.enabled AndAlso
                    CyvaZa.exportImport.dbExportToFile.exportTime.Contains(currentTime.ToString("HH:mm")) Then
                    ' exportTime is tested with Contains, so one setting can list several HH:mm
                    ' times.
                    blockForms()

                    exportDbToFile()

                    blockForms(True)
                End If

                '=====================Автоматическое Резервное копирование=====================
                If CyvaZa.backUp.create And currentTime.Minute = 5 Then
                    Dim hour As Integer = currentTime.Hour
                    If hour = 0 Then
                        hour = 24
                    End If
                    Dim backupNow As Boolean = False
                    ' Backups run at minute 5. Period 1 runs every hour, 2 on even hours, 3 on
                    ' hours 0, 4, 8, 12, 16 and 20, and 4 on hours 0 and 12. Any other value skips
                    ' the backup.
                    Select Case CyvaZa.backUp.createPeriod
                        Case 1
                            backupNow = True
                        Case 2
                            If currentTime.Hour Mod 2 = 0 Then backupNow = True
                        Case 3
                            If currentTime.Hour Mod 4 = 0 Then backupNow = True
                        Case 4
                            If currentTime.Hour Mod 12 = 0 Then backupNow = True
                    End Select
                    If backupNow Then
                        blockForms()
                        BackupUpdate.Backup()
                        blockForms(True)
                    End If

                End If

                ' Once a day, at 12:00, while ftpPath is not empty.
                If currentTime.Hour = 12 And currentTime.Minute = 0 Then
                    ' An order file is created only when an FTP path has been set.
                    If CyvaZa.QualerioFtpOrder.ftpPath.Length > 0 Then
                        Dim sot As New SalesOrderToFtp
                        sot.CreateFile()
                    End If
                End If

                ' In home mode the point archive is watched: when <point id>.7z in dataPath has a
                ' newer write time than lastShopArchiveTime, the point's data is loaded again
                ' while the forms are locked.
                If CyvaZa.main.workMode = workModes.home Then
                    '########## ОНЛАЙН МАГАЗИН ###############
                    Dim selectedPointId As String = selectedPoint.id
                    Dim pointArchivePath As String = remoteControl.dataPath & "\" & selectedPointId & ".7z"

                    If File.Exists(pointArchivePath) Then
                        Dim fileInfo As New FileInfo(pointArchivePath)
                        If lastShopArchiveTime < fileInfo.LastWriteTime Then
                            blockForms()

                            SalePoint.loadPointInfo(selectedPointId)

                            blockForms(True)
                        End If

                    End If

                Else

                    '########## ЭТО НЕ ОНЛАЙН ###############
                    '===================Отчеты на email=================
                    If remoteControl.reportsToEmail Then
                        ' Reports are sent only when both report settings are on and
                        ' emailReportsTime contains the current HH:mm.
                        If remoteControl.emailReportsByTime Then
                            If remoteControl.emailReportsTime Like "*" & currentTime.ToString("HH:mm") & "*" Then
                                Nlogger.Debug("Подготавливаем отчет о работе для Email")
                                blockForms()
                                E_mail.SendReport()
                                blockForms(True)
                            End If
                        End If
                    End If



                    ' Every job below is skipped on a network client.
                    If Not netWork.state = netWorkState.client Then

                        '=========Синхронизация облаки======
                        If currentTime.Minute = 5 Or currentTime.Minute = 35 Then
                            ' Cloud sync of clients starts on its own thread at minutes 5 and 35.
                            Dim tr As New Thread(AddressOf tellavel.db.clientsAndGroups.client.CloudSync.upload)
                            tr.Start()
                        End If

                        '=====================Приглашение участников=====================
                        Dim trInvate As New Thread(AddressOf Invate)
                        ' The invitation job starts a new thread on every minute.
                        trInvate.Start()
                        '=====================Обновление заказов и магазинов на сервере=====================
                        'Потоки отвечают за обновление дельт

                        If remoteControl.remoteUpdates Then
                            ' The delta checks run on the UI thread, inside the timer tick.
                            tellavelShop.checkDeltas()
                            tellavelHome_json.checkDeltas()

                        End If
                        'отправка почты с ошибками
                        Dim timeOutForSendEmail As Integer = 5
                        ' Minute Mod 5 equals 0 at minutes 0, 5, 10 and so on, so the error mail
                        ' is tried every five minutes. Once mailSendTryCount exceeds 20, a warning
                        ' is logged in its place.
                        If currentTime.Minute Mod timeOutForSendEmail = Nothing Then
                            If mailSendTryCount > 20 Then
                                Nlogger.Warn("Превышено кол-во попыток отправки почты")
                            Else
                                Dim mss As New Thread(AddressOf E_mail.Mail_sender)
                                ' The sender thread is given a single-threaded apartment before it
                                ' starts.
                                mss.SetApartmentState(ApartmentState.STA)
                                mss.Start()
                            End If
                        End If

                        '=============== выгрузка файла Xml по расписнаию ==================
                        If remoteControl.xmlSyncByTime Then
                            If remoteControl.xmlSyncTime Like "*" & currentTime.ToString("HH:mm") & "*" Then

                                Nlogger.Warn("Выгрузка в xml по расписанию: " & remoteControl.xmlSyncTime)
                                blockForms()
                                ' And does not short-circuit, so all three XML steps run in order
                                ' even after one of them fails. Their combined result is not used.
                                If syncXml.loadCatalog() And
                                syncXml.loadClients() And
                                syncXml.uploadSales("", currentTime, currentTime) Then
                                End If
                                blockForms(True)
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' Unlocking first means a failed job never leaves the forms disabled.
            blockForms(True)
            frm_errorMsg.error("Ошибка главного таймера", ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the dataset from getDbDataSet to the configured folder, creating the folder if
    ''' needed. It returns False when the folder can't be created or the export throws.
    ''' </summary>
    Private Function exportDbToFile() As Boolean
        Try
            Nlogger.Debug("Выгрузка БД в файл по расписанию")
            If Not Funcs.fileSystem.exitsOrCreateDirectory(CyvaZa.exportImport.dbExportToFile.filePath) Then
                Nlogger.Error("Папка для выгрузки БД в файл не найдена и ее не удалось создать")
                Return False
            Else
                ' The file is always named "TELLAVEL-Market Export", with the format's name in
                ' lower case as the extension, so every run overwrites or replaces the same file.
                exportData.expotrDataSet(
                       getDbDataSet(),
                       CyvaZa.exportImport.dbExportToFile.fileFormat,
                       CyvaZa.exportImport.dbExportToFile.filePath & "\TELLAVEL-Market Export." & CyvaZa.exportImport.dbExportToFile.fileFormat.ToString.ToLower,
                       "",
                       CyvaZa.exportImport.dbExportToFile.includeSchema
                   )
                Return True
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка выгрузки БД в файл", ex, False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Cancels the current sale after a rights check and a Yes/No confirmation.
    ''' </summary>
    Public Sub cancelOfSale() Handles cmd_cancel.Click
        Try
            ' The user lacked the rights or cancelled the check, so nothing is changed.
            If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.basket_cancelCheck, -1) = defs.authUserId_cancel Then
                Debug.WriteLine("Отменена операции, недостаточно прав")
                Exit Sub
            End If
            Dim IsCancel As MsgBoxResult = MsgBox(locate.getMsg(locate.stringsForMsgs.действительноХотитеОтменить), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Внимание!")
            If IsCancel = MsgBoxResult.Yes Then
                'если отмена похода в качестве обнуления заказа - меняем его статус
                If clientOrder IsNot Nothing Then
                    MessageBox.Show("Данная продажа была сформирована из заказа " & clientOrder.id & " и не была завершена. Статус заказа будет изменен на ""В ожидании""", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' A sale built from a client order sets that order's status back to 2, which
                    ' the message above calls waiting.
                    SQLInsertUpdate("UPDATE orders SET status=2 WHERE id=" & clientOrder.id, True)
                End If

                basket.resetSale()

            End If
            ' cmd_total is re-enabled whatever the user answered.
            cmd_total.Enabled = True

        Catch ex As Exception
            frm_errorMsg.error("Ошибка отмены продажи", ex)
        End Try
    End Sub

    ''' <summary>
    ''' A read-only cash field holds a certificate sum or an order prepayment. Focus moves back to
    ''' the barcode box and a tip explains where the amount came from.
    ''' </summary>
    Private Sub txt_nal_summ_GotFocus(sender As Object, e As EventArgs) Handles txt_nal_summ.GotFocus
        If txt_nal_summ.ReadOnly Then
            txt_shtrih.Focus()
            If certificatesInBasket.Count > Nothing Then
                showTip("Сумма активированных сертификатов", "Это сумма сертификатов, которые были активированы для данной продажи." & vbCrLf & "Нажмите ИТОГ, чтобы ввести сумму для других способов оплаты.", txt_nal_summ, ToolTipIcon.Info, position:=TipPosition.bottom)
            End If
            If clientOrder IsNot Nothing Then
                showTip("Сумма предоплаты по заказу", "Это сумма предоплаты, которую внес покупатель для заказа." & vbCrLf & "Нажмите ИТОГ, чтобы ввести сумму для других способов оплаты.", txt_nal_summ, ToolTipIcon.Info, position:=TipPosition.bottom)
            End If
        Else
            ' The zero text is made with the current culture (for example "0,00" under a Russian
            ' locale), so it matches what LostFocus wrote. Clearing it lets the cashier type
            ' straight away.
            If txt_nal_summ.Text = 0.ToString("F2") Then txt_nal_summ.Clear()

        End If
    End Sub

    Private Sub txt_nal_summ_KeyPress1(sender As Object, e As KeyPressEventArgs) Handles txt_nal_summ.KeyPress
        ' Setting Handled to the check's result keeps a rejected character out of the box.
        e.Handled = CheckValues.numericInTextbox(sender, e, 9)
    End Sub
    Private Sub txt_nal_summ_LostFocus(sender As Object, e As EventArgs) Handles txt_nal_summ.LostFocus
        ' Text that isn't numeric is put back to the zero amount, so renting_gen never reads an
        ' empty field.
        If Not IsNumeric(txt_nal_summ.Text) Then txt_nal_summ.Text = 0.ToString("F2")
    End Sub

    Private Sub txt_nal_summ_TextChanged(sender As Object, e As EventArgs) Handles txt_nal_summ.TextChanged
        ' An empty field or the zero amount sets the change to zero without running the full
        ' calculation.
        If txt_nal_summ.TextLength = Nothing Or txt_nal_summ.Text = 0.ToString("F2") Then
            lbl_renting.Text = 0.ToString("F2")
        Else
            renting_gen()
        End If
    End Sub

    ''' <summary>
    ''' Fills lbl_renting with the change. When certificates are in the basket, their nominal values
    ''' fill the cash field, which becomes read-only. Otherwise the change is the cash amount minus
    ''' the total.
    ''' </summary>
    Public Sub renting_gen()
        Try
            ' The label text is converted to Decimal implicitly; text that isn't a number throws
            ' and ends in the Catch.
            Dim totalSumm As Decimal = lbl_total_summ.Text

            'вычисляем сумму сертификатов
            Dim certsSum As Decimal = Nothing
            For Each certId As Integer In certificatesInBasket
                ' Rows(0) throws when a certificate has no row, so the calculation stops and the
                ' error is shown.
                Dim nominal As Decimal = SQLSelect("SELECT nominal FROM certificates WHERE good_id=" & certId).Tables(0).Rows(0)(0)
                certsSum += nominal
            Next
            If certificatesInBasket.Count > Nothing Then
                txt_nal_summ.Text = certsSum.ToString("N2")
                txt_nal_summ.ReadOnly = True
                ' With certificates the label shows the shortfall as a negative amount. For
                ' example, a total of 1000 with 700 in certificates shows -300.00, and a total
                ' covered by the certificates shows 0.00.
                lbl_renting.Text = If(totalSumm > certsSum, (certsSum - totalSumm).ToString("N2"), 0.ToString("N2"))
            Else
                ' A sale from a client order keeps the cash field read-only, so the prepayment
                ' shown there can't be edited.
                txt_nal_summ.ReadOnly = clientOrder IsNot Nothing
                Dim nalSum As Decimal = If(IsNumeric(txt_nal_summ.Text), CDec(txt_nal_summ.Text), 0)
                ' For example, 1000 in cash on a total of 850 gives 150.00. Text that isn't
                ' numeric counts as 0.
                lbl_renting.Text = (nalSum - totalSumm).ToString("N2")
            End If
        Catch ex As Exception
            Dim msg As String = "Ошибка при расчете сдачи"
            frm_errorMsg.error(msg, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the barcode box. The text is read either as a client card, which loads that client,
    ''' or as a goods search that adds the results to the basket and recalculates it.
    ''' </summary>
    Public Sub search_goods(Optional ByVal searchWitEmpty As Boolean = False)
        Try
            Dim sw As New Stopwatch
            sw.Start()

            ' When Main isn't the active form the search is skipped and only _downTime is updated.
            If Not Form.ActiveForm Is Me Then
                _downTime = Now
                Exit Sub
            End If

            Debug.WriteLine("search_goods.Main")
            isChangeBasket = False
            Dim searchText As String = Trim(txt_shtrih.Text)
            Debug.WriteLine("text len: " & txt_shtrih.Text.Length & "\" & txt_shtrih.Text)
            If searchWitEmpty Then
                ' "%%%" searches with an empty string in place of the user's text.
                searchText = "%%%"
            Else
                ' Empty text without searchWitEmpty does nothing, and the box is not cleared.
                If searchText.Length = Nothing Then Exit Sub
            End If

            ' The box is cleared before the search so the next scan starts from empty text.
            txt_shtrih.Clear()

            ' -2 is the result that sends the text to the goods search; any other value is taken
            ' as the client's id.
            Dim clientId As Integer = tellavel_clients.getClientIdFromBarcode(searchText)
            Dim allTovars As Boolean = CyvaZa.main.egais.stockDraftBeerInDal
            If clientId = -2 Then
                ' Passing Nothing instead of {pivoRazliv} when stockDraftBeerInDal is set removes that
                ' restriction from the search.
                frm_goodsSearch._showMe(dg_basket, searchText, True, False, True, True, True, False, -1, If(allTovars, Nothing, {CInt(tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv)}))
                ' Rows left hidden by the search window are dropped before the basket totals are
                ' recalculated.
                deleteUnvisibleRowsInBasket()
                basket.reCalc()
            Else
                _clientId = clientId
                getClient(_clientId)
            End If

            txt_shtrih.Focus()

            sw.Stop()

            Nlogger.Debug("Поиск выполнен за: " & (sw.ElapsedMilliseconds / 1000).ToString("N3") & "s")
        Catch ex As Exception
            frm_errorMsg.error("Ошибка поиска", ex, False)
        End Try
    End Sub

    Private Sub deleteUnvisibleRowsInBasket()
        Try

            ' Counting down keeps the index of every row not yet checked valid after a removal.
            ' With an empty grid the loop runs from -1 to 0 and never executes.
            For index As Integer = dg_basket.Rows.Count - 1 To Nothing Step -1
                Dim curRow As DataGridViewRow = dg_basket.Rows(index)
                If Not curRow.Visible Then
                    dg_basket.Rows.Remove(curRow)
                End If
            Next
        Catch ex As Exception
            frm_errorMsg.error("Ошибка удаления невидимых строк", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shuts the program down, or restarts it when reboot is set, while a splash screen is shown on
    ''' a background thread.
    ''' </summary>
    Public Sub exit_app(Optional reboot As Boolean = False, Optional withoutLogs As Boolean = False)
        Dim openSplash As New Thread(AddressOf wait.ShowSplashScreen) With {.IsBackground = True}
        openSplash.Start()
        wait.UdpateStatusText(locate.getStr(locate.strs.завершениеРаботы))
        ' The timers are stopped first, so no scheduled job starts during shutdown.
        Timer1.Stop()
        timer2.Stop()
        Timer3.Stop()
        Try
            ZidiumHelper.sendAppExit()
            formsDesign.saveFormSize(Me, dg_basket)
            ' withoutLogs skips endOfExit.
            If Not withoutLogs Then
                endOfExit()
            End If
            If reboot And Environment.OSVersion.Platform = PlatformID.Unix Then
                ' Under Mono the batch file can't run: Market.exe is started again through the same runtime.
                Process.Start(Process.GetCurrentProcess().MainModule.FileName, """" & IO.Path.Combine(Paths.AppPath, "Market.exe") & """")
                Nlogger.Debug("===========КОМАНДА ПЕРЕЗАГРУЗКИ===========")
            ElseIf reboot Then
                ' The batch file pings localhost five times, about a four-second pause, so this
                ' process can exit before Market.exe starts again. It is written in code page 866,
                ' the Cyrillic OEM encoding used by the Windows console. Shell does not wait for
                ' it.
                File.WriteAllText(bat_updating, "ping -n 5 127.0.0.1 > nul" & vbCrLf & "start ""TELLAVEL.Market"" """ & Paths.AppPath & "\Market.exe""", System.Text.Encoding.GetEncoding(866))
                Shell(bat_updating, AppWinStyle.Hide)
                Nlogger.Debug("===========КОМАНДА ПЕРЕЗАГРУЗКИ===========")
            Else
                Nlogger.Debug("===========ЗАВЕРШЕНИЕ РАБОТЫ===========")
            End If
            wait.CloseSplashScreen()
            ' The short sleep and DoEvents let the splash screen close before Environment.Exit
            ' ends the process.
            Thread.Sleep(100)
            Application.DoEvents()
            GC.Collect()
            Environment.Exit(0)
        Catch ex As Exception
            ' On a failure the splash is closed and the error shown. Environment.Exit may not have
            ' been reached, so the program can keep running.
            wait.CloseSplashScreen()
            Dim t As String = "Ошибка при выходе из программы"
            frm_errorMsg.error(t, ex)
        End Try
    End Sub


End Class
End Namespace
