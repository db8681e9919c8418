' Completes a checkout from the basket grid and handles the main form's background work: update
' and incoming-transfer notices, packing the local database for exchange, an HTML sales report, a
' delayed goods search, tray balloons and barcode input from a serial port. The checkout checks
' the server, order and certificate rules, rebuilds line totals from the grid and passes them to
' _salingGoods, repeating while that returns -1 and KazanRepay allows it. The exchange upload goes
' add_zip, then AddToZipStep1, then addToZipStep2. The two steps share addZipLockObj and the
' zip.ini list, so step 2 depends on step 1 having written that list. Timer1 drives the search and
' the balloons, and timer2 drives the scanner reads.
Imports System.Data.SQLite
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports RenviZo.Funcs
Imports RenviZo.nalogOnline
Imports FastReport
Imports FastReport.Export.Html
Imports Zidium.Api
Imports System.IO.Ports
Imports ICSharpCode.SharpZipLib.Zip
Imports NPOI.SS.UserModel
Namespace RenviZo
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Public Sub Button4_Click(sender As Object, e As EventArgs) Handles cmd_total.Click

        CheckCanWorkWithMarked()

        Dim startTime As Date = Now

        ' The button is disabled while a sale is running, so a repeated call made during a sale
        ' stops here.
        If Not Me.cmd_total.Enabled Then Exit Sub
        PublicSub.Nlogger.Debug("Нажимаем клавишу ИТОГ")

        Try
            ' Home mode refuses every sale before any server or basket check.
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                PublicSub.Nlogger.Debug("Режим ДОМ, продажа запрещена")
                MessageBox.Show("Продажа товаров в режиме Дом\Офис не предусмотрена!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim resSale As Integer                 'в эту переменную присвоится id проданной продажи

            ' Each pass checks the server again and rebuilds the sale from the current grid and
            ' fields. The loop is left only by Exit Sub or by a sale id other than -1.
            While True
                ' If the ping fails, Retry starts the loop again and Cancel leaves without
                ' changing the button.
                If Not TellavelClient.sendPingToServer(False, 3) Then
                    PublicSub.Nlogger.Debug("Нет связи с сервером, отмена нажатия ИТОГ")
                    If MessageBox.Show("Продажа не может быть сохранена, т.к нет связи с сервером.",
                                       "TELLAVEL.Market", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error) = DialogResult.Retry Then Continue While
                    Exit Sub
                End If

                ' A sale made from an order is refused if any certificate is activated. This
                ' happens before the button is disabled.
                If clientOrder IsNot Nothing And certificatesInBasket.Count <> 0 Then
                    MessageBox.Show("Продажа, созданная из заказа\резерва не может быть оплачен подарочным сертификатом. ",
                                    "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If


                ' Renting is the change shown in the label. It is read once per pass and used
                ' below to choose the cash amount.
                Dim Renting As Decimal = CDec(lbl_renting.Text)    'сдача с должны внести на кассу


                'проверка наличия товаров в списке
                If dg_basket.Rows.GetRowCount(DataGridViewElementStates.Visible) = 0 Then
                    PublicSub.Nlogger.Debug("В списке нет товаров, отмена нажатия ИТОГ")

                    MessageBox.Show(locate.getMsg(locate.stringsForMsgs.вСпискеНетТоваров), "TELLAVEL.Market - завершение продажи",
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    Exit Sub
                End If

                If clientOrder IsNot Nothing Then
                    ' The order's non-cash prepayments are summed only when the cash entered
                    ' exceeds the total. SQLite TOTAL gives 0.0 when no rows match, so an order
                    ' with no card or transfer payments passes. Example: a total of 500 with 600
                    ' prepaid by card is refused.
                    If CDec(txt_nal_summ.Text) > CDec(lbl_total_summ.Text) Then

                        Dim sumOfEMoneyInOrder As Decimal = CDec(SQL.SQLSelect("SELECT TOTAL(summ) FROM order_payments WHERE pay_method<>0 and is_deleted=0 and order_id=" & clientOrder.id).Tables(0).Rows(0).Item(0))
                        If sumOfEMoneyInOrder > CDec(lbl_total_summ.Text) Then
                            MessageBox.Show("Сумма предоплаты безналичными способами (карта, безнал) превышает сумму по чеку. Необходимо изменить платежи для заказа\резерва.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End If
                End If


                PublicSub.Nlogger.Debug("Блокирую кнопку ИТОГ")
                Me.cmd_total.Enabled = False  'блокируем кнопку Итог на время продажи, чтобы не жали сюда много раз
                Dim salesGoods As New DataTable   'таблица с товарами для продажи

                ' Columns added by name only are String columns, so the six values are stored as
                ' text in this order: goodId, cnt, price, discount, comment, itemModId.
                For i As Integer = 0 To 5
                    salesGoods.Columns.Add(i.ToString)
                Next

                Dim totalSumm As Decimal = 0
                PublicSub.Nlogger.Debug("Формирую таблицу товаров для продажи")
                ' Only visible rows are sold. Cells 0, 10, 11 and 12 hold the good id, price,
                ' count and discount percent. A cell that cannot be converted throws, and the
                ' Catch then re-enables the button.
                For Each row As DataGridViewRow In dg_basket.Rows
                    If row.Visible Then
                        Dim goodId As Integer = CType(row.Cells(0).Value, Integer)
                        Dim price As Decimal = CType(row.Cells(10).Value, Decimal)
                        Dim cnt As Decimal = CType(row.Cells(11).Value, Decimal)
                        Dim itemDiscount As Decimal = CType(row.Cells(12).Value, Decimal)
                        Dim itemComment As String = row.Cells(cComment.Index).Value.ToString
                        Dim itemModId As Integer = CType(row.Cells(cModId.Index).Value, Integer)
                        salesGoods.Rows.Add(goodId, cnt, price, itemDiscount, itemComment, itemModId)
                        ' The discount is taken as a percentage of the gross line amount. Example: price
                        ' 100, cnt 3, discount 20 gives 60.00 off and 240.00 after it. Price 99.99
                        ' at 20 gives 20.00 and 79.99.
                        Dim itemDiscountSumm As Decimal = Math.Round(price * cnt * itemDiscount / 100, 2, MidpointRounding.AwayFromZero)
                        Dim itemSummWithDiscount As Decimal = Math.Round(price * cnt, 2, MidpointRounding.AwayFromZero) - itemDiscountSumm
                        totalSumm += itemSummWithDiscount
                    End If
                Next


                ' With a zero line sum, every certificate is rejected. The certificates are
                ' cleared, the cash field is emptied, the basket and change are recalculated, and
                ' the button is enabled again before leaving.
                If totalSumm = 0 And certificatesInBasket.Count > 0 Then

                    MessageBox.Show("Сумма товаров равна нулю. Сертификаты не могут быть использованы с такой продажей. " & vbCrLf & vbCrLf & "Все сертификаты для данной продажи отклонены. Активируйте их повторно.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    certificatesInBasket.Clear()
                    txt_nal_summ.Clear()
                    Main.basket.reCalc()
                    renting_gen()
                    Me.cmd_total.Enabled = True
                    Exit Sub
                End If

                ' totalSummReal is the total shown in the label. It can differ from totalSumm, and
                ' the difference is passed to _salingGoods.
                Dim totalSummReal As Decimal = CDec(lbl_total_summ.Text)

                ' An empty cash field becomes 0 so the CDec calls below have a number to convert.
                If txt_nal_summ.TextLength = 0 Then txt_nal_summ.Text = 0.ToString

                Dim cashRemainder As Decimal                'сумма оплаты наличными, которую оплатили фактически.
                ' With no change due and no cash typed, the whole displayed total counts as cash
                ' paid; otherwise the typed amount counts. Example: total 300, change 0 and field
                ' 0 give 300; a field of 500 gives 500.
                If Renting = 0 And CDec(txt_nal_summ.Text) = 0 Then cashRemainder = totalSummReal Else cashRemainder = CDec(txt_nal_summ.Text)

                PublicSub.Nlogger.Debug("Продаю товары")
                ' The fifth argument is the sum after the line discounts minus the displayed total.
                ' Example: 240 after line discounts and displayed 300 pass -60.
                resSale = _salingGoods(salesGoods, _clientId, chk_print.Checked, cashRemainder, totalSumm - totalSummReal, Nothing, certificatesInBasket)

                ' -1 means the sale was not saved. The button is enabled again, and the loop
                ' repeats only when KazanRepay is not none.
                If resSale = -1 Then
                    PublicSub.Nlogger.Debug("От продажи получен ответ -1")

                    Me.cmd_total.Enabled = True
                    If KazanRepay = KazanPay.none Then Exit Sub
                    Console.WriteLine("Повтор ИТОГа")
                Else
                    Exit While
                End If


            End While

            ' The order is marked only after the loop has ended with a sale. It gets the new sale
            ' id and status 4.
            If clientOrder IsNot Nothing Then
                MessageBox.Show("Данная продажа была сформирована из заказа " & clientOrder.id &
                                vbCrLf &
                                "Статус заказа - выполнен\закрыт.",
                                "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Information)

                SQLInsertUpdate("UPDATE orders SET sale_id=" & resSale & ", status=4 WHERE id=" & clientOrder.id, True)
            End If

            ' The basket is reset before the button is enabled again, so the next press starts
            ' from an empty sale.
            basket.resetSale()

            Me.cmd_total.Enabled = True

            PublicSub.Nlogger.Debug("Нажатие кнопки ИТОГ завершено")
            Debug.WriteLine("Продажа завершена за: " & (Now - startTime).TotalSeconds)

        Catch ex As Exception
            ' Any exception, including a failed conversion of a label or grid cell, re-enables the
            ' button so checkout does not stay blocked.
            Me.cmd_total.Enabled = True
            frm_errorMsg.error("Ошибка при нажатии кнопки ИТОГ", ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the offered version for the beta or release channel and compares only the trailing
    ''' number of that version with the trailing number of Application.ProductVersion. Example:
    ''' 5.3.120 against 5.2.130 compares 120 with 130 and shows nothing.
    ''' </summary>
    Private Sub checkUpdate()

        Nlogger.Debug("Начинаю проверку обновления")

        Try
            If File.Exists(Paths.AppDataPath & "\update\update_info.ini") Then

                Dim updateVersion As String = GetINIsetup("Version5", If(CyvaZa.main.updateBetaChanel, "market_beta", "market_release"), "update\update_info.ini", True)

                ' GetINIsetup returns errValue when the value cannot be read, and that ends the
                ' check.
                If updateVersion = CyvaZa.errValue Then
                    Exit Sub
                End If

                ' [0-9]+$ matches the run of digits at the end of the string, such as 341 in
                ' 5.2.341.
                Dim reg As New Regex("[0-9]+$")

                If CInt(reg.Match(updateVersion).Value) > CInt(reg.Match(Application.ProductVersion).Value) Then
                    ' A manual update is requested when auto-update is off or the program works in a
                    ' network (the normal state is off).
                    If Not CyvaZa.main.autoUpdate Or CyvaZa.netWork.state <> CyvaZa.netWorkState.off Then

                        showNotification("TELLAVEL.Market - доступна новая версия", "Доступна версия " & updateVersion & ". Автоматическое обновление отключено, необходимо обновить программу вручную! .", 15, False)
                    Else
                        showNotification("TELLAVEL.Market - доступна новая версия", "Доступна версия " & updateVersion & ". Необходимо перезагрузить программу для автоматического обновления.", 15, False)
                    End If
                End If
            End If
            Nlogger.Debug("Проверка обновления завершена")
        Catch ex As Exception


            Nlogger.Error(ex, "Не удалось уведомить об обновлении")
        End Try
    End Sub
    ''' <summary>
    ''' Counts the .db files directly inside dataPath\send\&lt;TELLAVEL id&gt;. Any count above zero
    ''' gives one notice that includes the count. A missing folder or an empty folder gives no
    ''' notice.
    ''' </summary>
    Public Sub Invate()
        Try
            Dim invatePath As String = CyvaZa.remoteControl.dataPath & "\send\" & getTellavelID("key.tellavel")
            If Directory.Exists(invatePath) Then
                Dim files As String() = Directory.GetFiles(invatePath, "*.db", SearchOption.TopDirectoryOnly)
                If files.Length > 0 Then
                    Nlogger.Debug("Найдены поступления из другой точки")
                    showNotification("TELLAVEL.Market - поступление товара", "Доступно " & files.Length & " накладных из другой точки", 10, False)

                End If
            End If

        Catch ex As Exception
            frm_errorMsg.error("Ошибка проверки перемещений", ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Starts the exchange upload, and does nothing in home mode. byEvent forces the upload even
    ''' when uploadBaseTime is not auto. waitToEnd runs both steps on the calling thread instead of
    ''' a new one.
    ''' </summary>
    Public Sub add_zip(Optional byEvent As Boolean = False, Optional waitToEnd As Boolean = False)
        Try
            Nlogger.Debug("Начинаю выгрузку баз данных для обмена")
            If CyvaZa.main.workMode <> CyvaZa.workModes.home Then

                ' A full WAL checkpoint writes the committed transactions from the write-ahead log
                ' into main.db, so the copy made in AddToZipStep1 includes them.
                SQLInsertUpdate("pragma wal_checkpoint(full);", True)

                If CyvaZa.remoteControl.reportsToCloud Then
                    Nlogger.Debug("Отправляю отчет в облако")
                    ' The HTML report is written on the calling thread before the upload starts.
                    orderToHTML()
                End If

                If CyvaZa.remoteControl.uploadBaseTime = "auto" Or byEvent Then
                    Nlogger.Debug("Выгружаю базу данных в отдельном потоке")
                    If waitToEnd Then
                        AddToZipStep1(True)
                    Else
                        Dim thread1 As New Threading.Thread(Sub() AddToZipStep1(False))
                        thread1.Start()
                    End If
                End If
            End If
            Nlogger.Debug("Выгрузка базы данных для обмена завершена")
        Catch ex As Exception
            frm_errorMsg.error("Ошибка создания архива синхронизации", ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs under addZipLockObj, so uploads that overlap run one after another. In the background
    ''' case it waits 3 seconds before copying.
    ''' </summary>
    Private Sub AddToZipStep1(Optional waitToEnd As Boolean = False)
        Try
            SyncLock addZipLockObj
                Dim countOfErrors As Integer = 0

                    If waitToEnd = False Then Threading.Thread.Sleep(3000)

                Nlogger.Debug("Первый шаг add zip")

                If CyvaZa.remoteControl.uploadDataBase Then
' A copy error jumps back here. zipTxtText is reset by its initializer and both files are copied
' again, while countOfErrors, declared above the label, keeps its count. The first two failures
' retry after 300 ms each. The third ends the sub without writing zip.ini or starting step 2.
skip1:
                    '#2) Копируем базу и конфигурационный файл в папку кэша
                    Dim zipTxtPath As String = Paths.AppDataPath & "\zip.ini"

                    Dim zipTxtText As String = String.Empty

                    Nlogger.Debug("Копирование файлов")

                    For Each v In {"main.db", "configs\config.xml"}
                        Try
                            ' Overwrite is on, so cache\me holds only the newest copy of each
                            ' file.
                            File.Copy(Paths.AppDataPath & "\" & v, Paths.AppDataPath & "\cache\me\" & v, True)
                            Dim CacheDB As New FileInfo(Paths.AppDataPath & "\cache\me\" & v)
                            Nlogger.Debug("Последние изменения файла " & v & " в кэше: " & CacheDB.LastWriteTime)
                            zipTxtText &= Paths.AppDataPath & "\cache\me\" & v & vbCrLf
                        Catch ex As Exception
                            Nlogger.Error(ex, "Не удалось скопировать файл " & v & " в папку cache\me для выгрузки")

                            countOfErrors += 1
                            If countOfErrors < 3 Then
                                Threading.Thread.Sleep(300)

                                GoTo skip1
                            End If
                            Exit Sub
                        End Try
                    Next

                    ' zip.ini lists one full path per line. 7-Zip reads it as its file list in
                    ' addToZipStep2.
                    File.WriteAllText(zipTxtPath, zipTxtText)

                    ' When waiting, step 2 runs on this thread while the lock is still held;
                    ' Monitor locks are reentrant, so its SyncLock enters at once. Otherwise the
                    ' new thread blocks on addZipLockObj until this step releases it.
                    If waitToEnd Then
                        addToZipStep2()
                    Else
                        Dim thread1 As New Threading.Thread(AddressOf addToZipStep2)
                        thread1.Start()
                    End If


                End If
            End SyncLock
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при первом шаге синхронизации", ex, False)
        End Try


    End Sub

    ''' <summary>
    ''' Packs the files listed in zip.ini into an encrypted &lt;TELLAVEL id&gt;.7z and places it,
    ''' together with .info and .ini files, in the exchange folder.
    ''' </summary>
    Private Sub addToZipStep2()
        Try
            SyncLock addZipLockObj
                Nlogger.Debug("Папка обмена: " & CyvaZa.remoteControl.dataPath)

                If Not Directory.Exists(CyvaZa.remoteControl.dataPath) Then

                    Nlogger.Error("Папка для обмена не найдена")
                    Exit Sub
                End If

                Nlogger.Debug("Второй шаг add zip")

                'Все файлы, которые надо поместить в архив для выгрузки - прописываю в файл zip.ini в папку Appdata\
                'В архив включить базу + конфиг + log + касса.ini 
                'Archiv пароль - key_ArchPass(\pubsub)

                Dim zipTxtPath As String = Paths.AppDataPath & "\zip.ini"

                Dim randomTempPath As String = Paths.randomTempPaht() & "\zip.ini"
                ' 7-Zip reads the list from this temp copy. If the copy fails, nothing is
                ' archived.
                If Not fileSystem.copyOrMoveFile(zipTxtPath, randomTempPath, True, True) Then Exit Sub

                '#3) делаем пустую папку в Temp
                Dim folderPath As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\TELLAVEL.Market_" & randomText(10, True)
                ' The random 10-character suffix gives each run its own empty folder.
                If Not fileSystem.exitsOrCreateDirectory(folderPath) Then
                    Nlogger.Error("Не удалось создать временную папку")
                    Exit Sub
                End If

                '#4) Создаем временные архивы в целевую папку
                Dim timeFileName As String = folderPath & "\" & getTellavelID("key.tellavel") & ".7z"


                ' 7-Zip arguments: a adds files, -p sets the password, -mhe also encrypts the file
                ' names in the header, and @ reads the file list from the temp copy of zip.ini.
                Dim zipCommandStr As String = Paths.z7 & " a """ & timeFileName & """ -p" & KEY.key_ArchPass() & " -mhe ""@" & randomTempPath & """"


                ' The third Shell argument waits for 7-Zip to exit, so the checks below see the
                ' finished archive.
                Shell(zipCommandStr, AppWinStyle.Hide, True)

                ' The archive is copied to dataPath only after it exists and isFileFree reports it
                ' is not locked.
                If File.Exists(timeFileName) Then
                    If Not isFileFree(timeFileName) Then
                        Nlogger.Error("Файл временного архива синхронизации занят другим процессом и недоступен для копирования")
                        Exit Sub
                    End If

                    Dim tempFile As New FileInfo(timeFileName)
                    Nlogger.Debug("Последние изменения временного архива синхронизации : " & tempFile.LastWriteTime)
                Else
                    Nlogger.Error("Не найдет временны файл архива для синхронизации")
                    Exit Sub
                End If

                ' The target name depends only on the TELLAVEL id, so every run writes to the same
                ' archive path.
                Dim targetZipPath As String = CyvaZa.remoteControl.dataPath & "\" & getTellavelID("key.tellavel") & ".7z"
                fileSystem.copyOrMoveFile(timeFileName, targetZipPath, True, False)

                ' A failure to remove the temp folder is only logged; the remaining steps still
                ' run.
                Try
                    Directory.Delete(folderPath, True)
                Catch ex As Exception
                    Nlogger.Error(ex, "Не удалось удалить временную папку")
                End Try

                Dim CloudDB As New FileInfo(targetZipPath)
                Nlogger.Debug("Последние изменения архива в облаке: " & CloudDB.LastWriteTime)

                '#5) Переименовываем zipINFO и пишем туда название точки
                Dim zipInfo As String = CyvaZa.remoteControl.dataPath & "\" & getTellavelID("key.tellavel") & ".info"
                ' The .info file holds the point name. It is skipped when the file is locked.
                If isFileFree(zipInfo) Then
                    File.WriteAllText(zipInfo, CyvaZa.company.pointName)
                End If

                File.Delete(randomTempPath)

                ' Writes the remoteUpdates flag into <TELLAVEL id>.ini in the exchange folder,
                ' under "main" and "remoteControl".
                SetINIsetup("main", "remoteControl", CyvaZa.remoteControl.remoteUpdates.ToString, CyvaZa.remoteControl.dataPath & "\" & getTellavelID("key.tellavel") & ".ini", False)

                Nlogger.Debug("Второй шаг синхронизации завершен")
            End SyncLock
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при втором шаге создания архива синхронизации", ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds one HTML page from the current rows of frm_sales.dg_Sales and the panel labels after
    ''' panel.lbls_gen(Now, Now). It writes the page to a folder for the current day and to
    ''' .Сегодня, which is overwritten on each call.
    ''' </summary>
    Private Sub orderToHTML()
        Try
            panel.lbls_gen(Now, Now)


            Dim table_style As String = "<html lang=""ru-RU"" style=""width:1000px; font-family:tahoma,geneva,sans-serif;"">" &
                                       "<meta http-equiv=""Content-Type"" content=""text/html; charset=UTF-8"" />" &
                                       "<style>tr {padding: 0px 5px 0 px 3px} </style>"

            Dim table_header As String = "<div style=""font-size:20pt; background-color:#DDDDDD; padding:5px; width:1000px; text-align:center;"">Продажи</div><br >" &
           "<table border=0 style=""width:1000px; border: 2px solid  black; border-spacing: 3px;"">" &
           "<tr><td><b>Дата</b></td> <td><b>Категория</b></td> <td><b>Наименование</b></td>  <td><b>Цена</b></td><td><b>Скидка</b></td> <td><b>Кол-во</b></td><td><b>Сумма</b></td></tr>"

            For Each r As DataGridViewRow In frm_sales.dg_Sales.Rows
                Dim row_color As String = String.Empty
                ' Rows alternate by grid index: row 0 is grey, row 1 is white, and so on.
                If r.Index Mod 2 = 0 Then
                    row_color = " style=""background-color:#DDDDDD; "" "
                Else
                    row_color = " style=""background-color:#FFFFFF; "" "
                End If

                Dim _date As String = r.Cells(frm_sales.cDateTime.Index).Value.ToString
                Dim _category As String = r.Cells(frm_sales.cCategory.Index).Value.ToString
                Dim _goodName As String = r.Cells(frm_sales.cName.Index).Value.ToString
                ' Price, discount, count and sum use FormattedValue, so the HTML shows the grid's
                ' display format. Date, category and name use the raw cell values.
                Dim _price As String = r.Cells(frm_sales.cCost.Index).FormattedValue.ToString
                Dim _discount As String = r.Cells(frm_sales.cDiscount.Index).FormattedValue.ToString
                Dim _count As String = r.Cells(frm_sales.cCount.Index).FormattedValue.ToString
                Dim _summ As String = r.Cells(frm_sales.cSumm.Index).FormattedValue.ToString

                table_header &= "<tr " & row_color & "><td>" & _date & "</td><td>" & _category & "</td><td>" & _goodName & "</td><td>" & _price & "</td><td>" & _discount & "</td><td>" & _count & "</td><td>" & _summ & "</td></tr>" & vbCrLf
            Next
            table_header &= "</table>"

            ' The folder name joins year, month and day without zero padding, so month 3 and day 7
            ' end in -3-7.
            Dim pathLastY As String = CyvaZa.remoteControl.dataPath & "\Отчеты\" & Now.Year & "-" & Now.Month & "-" & Now.Day
            Dim pathToday As String = CyvaZa.remoteControl.dataPath & "\Отчеты\.Сегодня"
            If Not fileSystem.exitsOrCreateDirectory(pathLastY) Then
                Nlogger.Error("Папка для выгрузки HTML отчета не найдена")
                Exit Sub
            End If

            If Not fileSystem.exitsOrCreateDirectory(pathToday) Then
                Nlogger.Error("Папка для выгрузки HTML отчета за сегодня не найдена")
                Exit Sub
            End If

            Dim zagolovok As String = "<div style=""font-size:30pt; "">Отчёт на " & Now.Date & " ИЗ " & CyvaZa.company.pointName.ToUpper & "</div><br ><div style=""font-size:20pt; background-color:#DDDDDD; padding:5px; width:1000px; text-align:center;"">Сводная информация</div><br>Всего продаж: " & panel.lbl_sales_count.Text &
                                     vbCrLf & "<br>Всего товаров: " & panel.lbl_goods_count.Text _
                                    & vbCrLf & "<br>Выручка: " & panel.lbl_goods_dohod.Text &
                                    vbCrLf & "<br>Прибыль: " & panel.lbl_pribl.Text &
                                    vbCrLf & "<br>В кассе: " & panel.lbl_nal.Text & "<br><br>"

            Dim htmlText As String = table_style & zagolovok & table_header & "</html>"

            ' GetInvalidPathChars does not cover \, / and :, hence the second loop. Invalid path
            ' characters become spaces and those three become hyphens, so Shop 1/2 gives Shop 1-2.
            Dim fileNameNoCorrect As String = CyvaZa.company.pointName
            For Each c In IO.Path.GetInvalidPathChars
                fileNameNoCorrect = Replace(fileNameNoCorrect, c.ToString, " ")
            Next
            For Each c In {"\", "/", ":"}
                fileNameNoCorrect = Replace(fileNameNoCorrect, c, "-")
            Next

            Nlogger.Debug("Имя файла отчета: " & fileNameNoCorrect)

            ' Each copy is written only when isFileFree allows it. A locked file in one folder
            ' does not stop the write in the other.
            If isFileFree(pathToday & "\" & fileNameNoCorrect & ".html") Then
                File.WriteAllText(pathToday & "\" & fileNameNoCorrect & ".html", htmlText, System.Text.Encoding.UTF8)
            Else
                Nlogger.Error("Не удалось получить доступ к файлу для записи отчете")
            End If

            If isFileFree(pathLastY & "\" & fileNameNoCorrect & ".html") Then
                File.WriteAllText(pathLastY & "\" & fileNameNoCorrect & ".html", htmlText, System.Text.Encoding.UTF8)
            Else
                Nlogger.Error("Не удалось получить доступ к файлу для записи отчете")
            End If


        Catch ex As Exception
            frm_errorMsg.error("Ошибка при создании HTML-отчета", ex, False)
            ' An error also enables the form again.
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Each tick runs a delayed goods search after input stops, and shows at most one tray balloon
    ''' from the notifications queue.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try

            If Not IsNothing(_downTime) Then
                ' Once more than searchDelay ms have passed since _downTime, the search runs once.
                ' Moving _downTime a year ahead stops later ticks from repeating it until
                ' _downTime is set again.
                If (Date.Now - _downTime).TotalMilliseconds > CyvaZa.main.searchDelay Then
                    _downTime = Now.AddYears(1)
                    search_goods(False)
                End If
            End If

            ' lastNotificationTime marks the end of the balloon on screen, so a queued notice
            ' waits until then. Example: a delay of 10 holds the next notice back for 10 seconds,
            ' and a delay of -1 is treated as 15.
            If notifications.Count > 0 And Now > Me.lastNotificationTime Then

                ' Errors while showing a balloon are ignored, and the notice has already been
                ' removed from the queue.
                Try
                    Dim toNotify As Funcs.notification = notifications.Dequeue
                    If toNotify.delay = -1 Then toNotify.delay = 15
                    lastNotificationTime = Now.AddSeconds(toNotify.delay)
                    SplashScreen1.trayIcon.ShowBalloonTip(toNotify.delay * 1000, toNotify.title, toNotify.text, ToolTipIcon.Info)

                Catch
                End Try

            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка в таймере 1", ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' On each timer2 tick, reads the serial scanner and writes the digits it sent into
    ''' curBarcodeField. BarcodeByScaner is cleared first so old digits never carry over, and
    ''' nothing is read when no field is set.
    ''' </summary>
    Private Sub getDataFromPort() Handles timer2.Tick

        BarcodeByScaner = String.Empty

        If IsNothing(curBarcodeField) Then
            Exit Sub
        End If

        Try

            If SerialPort1.IsOpen Then
                ' With no suffix, whatever has arrived so far is taken, which may be only part of
                ' a barcode.
                If CyvaZa.devices.barcodeScaner.suffix.Length = 0 Then
                    Dim data As String = SerialPort1.ReadExisting
                    For i As Integer = 0 To data.Length - 1
                        If data.Substring(i, 1) Like "[0-9]" Then BarcodeByScaner &= data.Substring(i, 1)
                    Next

                Else
                    ' The suffix setting is a character code. "13" makes carriage return the line
                    ' end, and ReadLine waits for it up to the port's read timeout.
                    SerialPort1.NewLine = ChrW(CInt(Val(CyvaZa.devices.barcodeScaner.suffix)))   'chrw(13)
                    Dim data As String = SerialPort1.ReadLine()
                    For i As Integer = 0 To data.Length - 1
                        ' Only single digit characters are kept, so 12ab3 gives 123.
                        If data.Substring(i, 1) Like "[0-9]" Then BarcodeByScaner &= data.Substring(i, 1)
                    Next

                End If

            End If

            ' The field changes only when at least one digit arrived.
            If BarcodeByScaner.Length > 0 Then
                curBarcodeField.Text = BarcodeByScaner

            End If

        Catch ex1 As System.TimeoutException
        Catch ex As Exception
            ' The empty Catch above drops read timeouts without logging; only other errors reach
            ' the log.
            Nlogger.Error(ex, "Ошибка таймера при получении данных из сканера")
        End Try
    End Sub

End Class
End Namespace
