' Handles the main sales form's startup and housekeeping. It parks and restores several sales
' baskets, redirects stray keystrokes into the barcode box, and clears old files and database
' rows. On load it also styles and translates the form and opens the serial barcode scanner,
' detects an unclean previous exit and runs the daily cash recount. Basket switching stores each
' basket's grid rows, client id and cash text in basketsArray under lockObj, with one slot per
' basket index. Typed characters and the Enter key share the _downTime timestamp, which decides
' when Enter is passed on or swallowed.
Imports System.Data.SQLite
Imports System.Threading
Imports System.IO.Ports
Imports System.IO
Imports System.Xml.XPath
Imports Newtonsoft.Json

Namespace RenviZo
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves to the next basket, or to the previous one when back is True, after saving the current
    ''' basket's state. It refuses to run while a sale built from a client order is open, so that
    ''' sale never ends up in another basket.
    ''' </summary>
    Private Sub changeBasket(Optional ByVal back As Boolean = False)
        Try
            SyncLock lockObj
                ' Exit Sub inside SyncLock still releases lockObj, so the early return leaves the
                ' lock free.
                If clientOrder IsNot Nothing Then MessageBox.Show("Переключение между корзинами при работе с продажей, созданной из заказа недоступно.", "TELLAVEL.Market - переключение корзины", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
                Nlogger.debug("Начинаю переключаться на другую корзину")

                Dim basketindex As Integer
                If back Then
                    ' Indexes wrap within 0..maxBasketIdnex. With maxBasketIdnex = 2, going back
                    ' from 0 gives 2, and going forward from 2 gives 0.
                    basketindex = If(currentBasketIndex = 0, maxBasketIdnex, currentBasketIndex - 1)
                Else
                    basketindex = If(currentBasketIndex = maxBasketIdnex, 0, currentBasketIndex + 1)
                End If

                ' With an empty grid this declares an array of upper bound -1, which is an empty
                ' array. CopyTo fills the array before Clear, so the row objects outlive their
                ' removal from the grid.
                Dim currentBasketRows(dg_basket.Rows.Count - 1) As DataGridViewRow
                dg_basket.Rows.CopyTo(currentBasketRows, 0)
                dg_basket.Rows.Clear()

                Dim currentClientId As Integer = _clientId
                Dim currentNal As String = txt_nal_summ.Text

                ' Slot layout per basket: column 0 holds the row array, column 1 the client id and
                ' column 2 the cash-entered text.
                basketsArray(currentBasketIndex, 0) = currentBasketRows
                basketsArray(currentBasketIndex, 1) = currentClientId
                basketsArray(currentBasketIndex, 2) = currentNal

                Dim basketRows() As DataGridViewRow = basketsArray(basketindex, 0)
                ' A slot that is Nothing belongs to a basket never used yet. It yields client -1
                ' (no client) and a cash field showing zero with two decimals.
                _clientId = If(basketsArray(basketindex, 1) Is Nothing, -1, basketsArray(basketindex, 1))
                txt_nal_summ.Text = If(basketsArray(basketindex, 2) Is Nothing, 0.ToString("N2"), basketsArray(basketindex, 2).ToString)

                ' A real client id is reloaded through getClient. Without a client the discount
                ' checkbox is cleared and the discount is reset, so no discount carries over from
                ' the basket just left.
                If _clientId <> -1 Then
                    getClient(_clientId)
                Else
                    chk_discount.Checked = False
                    discount_reset()
                End If


                ' A never-used basket has nothing to restore, and an empty saved array adds
                ' nothing. Only a non-empty array reaches AddRange.
                If basketRows Is Nothing Then

                ElseIf basketRows.Length > 0 Then
                    ' isChangeBasket stays True through AddRange and reCalc. It is reset
                    ' afterwards and also in the Catch, so a failure never leaves it set.
                    isChangeBasket = True
                    dg_basket.Rows.AddRange(basketRows)
                End If

                ' Totals are recalculated only after the restored rows are in the grid. The
                ' current index changes only after that.
                basket.reCalc()
                currentBasketIndex = basketindex
                ' The label is 1-based, so index 0 is shown as "1".
                lbl_basketNum.Text = (currentBasketIndex + 1).ToString("0")
                lbl_basketNum.Visible = True
                lbl_basketNumText.Visible = True
                isChangeBasket = False
                Nlogger.debug("Переключение на другую корзину завершено")
            End SyncLock
        Catch ex As Exception
            isChangeBasket = False
            frm_errorMsg.error("Ошибка при смене продажи", ex, True)
        End Try
    End Sub

    ' Очищаем отработавшие файлы в рабочей папке
    Public Sub Clear_work_directory()
        Nlogger.debug("Очистка рабочего каталога начата")
        ' All steps share one Try. A failure in any step, such as a missing MailOrders, log or
        ' temp folder, skips every later step, including the database deletes, and is only logged.
        Try

            'Чистим файлы с заказами от сервера
            If File.Exists(Funcs.Paths.AppDataPath + "\session.delta") Then File.Delete(Funcs.Paths.AppDataPath + "\session.delta")

            ' Only .tmp files directly in the application data folder are removed; subfolders are
            ' not searched.
            Dim files() As String = Directory.GetFiles(Funcs.Paths.AppDataPath, "*.tmp", SearchOption.TopDirectoryOnly)

            For Each fileName1 As String In files
                File.Delete(fileName1)
            Next

            Dim filesArray() As String = Directory.GetFiles(Funcs.Paths.AppDataPath, "*.bat", SearchOption.TopDirectoryOnly)

            ' Batch files are removed except those whose name ends in autostart.bat.
            For Each fileName As String In filesArray.Where(Function(fileName1) fileName1 Like "*autostart.bat" = False)
                File.Delete(fileName)
            Next

            filesArray = Directory.GetFiles(Funcs.Paths.AppDataPath & "\MailOrders", "*.*")
            ' Mail order files are deleted once their creation time is more than 7 days old.
            For Each fileName As String In filesArray.Where(Function(fileName1) (Now - File.GetCreationTime(fileName1)).TotalDays > 7)
                File.Delete(fileName)
            Next

            ' Backup archives are checked only if the backup folder exists. Each is deleted when
            ' its age in days exceeds savePeriod; with savePeriod 10, an 11-day-old zip goes and a
            ' 9-day-old one stays.
            filesArray = If(Directory.Exists(CyvaZa.backUp.path), Directory.GetFiles(CyvaZa.backUp.path, "*" & "_tellavelBackup" & ".zip"), New String() {})
            For Each fileName As String In filesArray.Where(Function(fileName1) (Now - File.GetCreationTime(fileName1)).TotalDays > CyvaZa.backUp.savePeriod)
                File.Delete(fileName)
            Next

            'Удаляем логи старше 30 дней
            For Each directoryName As String In Directory.GetDirectories(Funcs.Paths.AppDataPath + "\log").Where(Function(directoryName1) (Now - Directory.GetCreationTime(directoryName1)).TotalDays > 30)
                ' Log folders older than 30 days are deleted together with their contents.
                Directory.Delete(directoryName, True)
            Next

            ' Everything in the temp folder is deleted, whatever its age.
            For Each fileName As String In Directory.GetFiles(Funcs.Paths.AppDataPath & "\temp")
                File.Delete(fileName)
            Next

            'Чистим почту
            SQLInsertUpdate("DELETE FROM Mail WHERE date_time<" & dateSQL(Now.AddDays(-3)), True)
            'Чистим архив действий
            If CyvaZa.users.actionHistoryPeriod <> -1 Then SQLInsertUpdate("DELETE FROM actions_history WHERE date_time<" & dateSQL(Now.AddDays(-CyvaZa.users.actionHistoryPeriod)), True)

            ' Reached only after the mail rows older than 3 days and the expired action history
            ' have been deleted. The history delete is skipped when actionHistoryPeriod is -1.
            Nlogger.debug("Очистка рабочего каталога завершена")

        Catch ex As Exception
            Nlogger.error(ex, "Ошибка очистки рабочего каталога")
        End Try

    End Sub


#Region "фокус на штрих-код"

    ''' <summary>
    ''' _downTime holds the time of the last keystroke redirected into the barcode box. Setting it
    ''' one year ahead makes the elapsed time negative, which turns off the Enter filter below.
    ''' </summary>
    Private Sub Main_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        'Focus на строке поиска
        If Asc(e.KeyChar) = Keys.Enter And txt_shtrih.Focused And (CyvaZa.ext.fastSearchEan13 = False) Then
            _downTime = Now.AddYears(1)
            search_goods(False)
            Exit Sub
        ElseIf Asc(e.KeyChar) = Keys.Enter And (Now - _downTime).TotalMilliseconds < CyvaZa.main.searchDelay And (Now - _downTime).TotalMilliseconds > 0 Then
            e.Handled = True
        End If
        ' When the barcode or cash box already has focus, keys go to it normally and are not
        ' redirected.
        If txt_shtrih.Focused = True Or txt_nal_summ.Focused = True Then Exit Sub

        ' Latin or Cyrillic letters, digits and space move focus to the barcode box and are
        ' appended there. The caret is placed at the end, so the next keys continue the code.
        If CStr(e.KeyChar) Like "[a-zA-Zа-яА-Я0-9]" Or CStr(e.KeyChar) = " " Then
            _downTime = Now
            With txt_shtrih
                .Focus()
                .Text = .Text & e.KeyChar
                .SelectionStart = .TextLength
                .SelectionLength = 0
            End With
        End If
        ' Backspace removes the last barcode character when focus is elsewhere.
        If Asc(e.KeyChar) = Keys.Back And txt_shtrih.TextLength > 0 Then
            txt_shtrih.Text = txt_shtrih.Text.Remove(txt_shtrih.TextLength - 1, 1)
            ' Refreshing _downTime also restarts the Enter filter window after an edit.
            _downTime = Now
        End If

    End Sub

#End Region

#Region "ЗАГРУЗКА ФОРМЫ, ПЕРЕВОД, ПОДКЛЮЧЕНИЯ ЕКВАЙРИНГА, ТРАНСПОРТНЫХ КАРТ"

    Private Sub translateMe()
        ' Запускаем процедуру перевода
        locate.translateForm(Me, New Object() {lbl_total_summ, txt_nal_summ, lbl_clientName, lbl_clientSumm,
                                               lbl_users, lbl_sale_num, lbl_renting, lbl_time,
                                               cGoodExt1, cGoodExt2, cGoodExt3, cGoodExt4, cGoodExt5,
                                               lbl_total_summ, lbl_day, lbl_basketDicountSumm, lbl_basket_goods, lbl_basket_names, lbl_discount, lbl_basketNum})
        miGoodImage.Text = locate.getStr(locate.strs.изображениеТовара)
        If demonstrationVersion Then Me.Text = "ДЕМОНСТРАЦИОННАЯ ВЕРСИЯ ПРОГРАММЫ. Только для партнёров!"
    End Sub


    Public Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If CyvaZa.netWork.state = CyvaZa.netWorkState.server Then
        End If

        ' The idle timer ticks every 30 seconds, measured from a fresh lastAccessTime.
        idleTimer.Interval = 30000
        lastAccessTime = Now
        idleTimer.Start()

        ' Starts with the Enter filter disarmed, as after a search.
        _downTime = Now.AddYears(1)

        Me.BackColor = CyvaZa.design.backColor

        ' Lets pending window messages run, such as the repaint for the new back colour, before
        ' the form is sized.
        Application.DoEvents()

        setFormSize(Me, dg_basket, Nothing, "")

        ' A 1x1 bitmap is shown for rows without an image instead of the grid's default
        ' missing-image icon.
        cGoodImage.DefaultCellStyle.NullValue = New Bitmap(1, 1)
        cGoodImage.DisplayIndex = 0

        Nlogger.debug("Формат окна: " & WindowState.ToString)

        ' Задаем стиль кнопкам
        setButtonStyle(cmd_total, cmd_cancel, New Button() {cmd_allGoods, cmd_fav, cmd_backToCafe, cmd_edit, cmd_discount, cmd_delete, cmd_menu}, Nothing)
        cmd_discount.ForeColor = Color.Black

        Menu_moduls.Visible = CyvaZa.main.tandemPoint

        translateMe()
        ' Отображаем комментарий на клавиатуре
        showComment()
        ComPortOpen()
        ' инициализации pos-принтера
        If Not (CyvaZa.netWork.state = CyvaZa.netWorkState.client And CyvaZa.devices.receiptPrinter.printOnServer) Then kkmPrinters.InitializeDriversForPrintingDevice()
        initializeScale()

        ' The basket number labels stay hidden until the first basket switch makes them visible.
        lbl_basketNumText.Visible = False
        lbl_basketNum.Visible = False
        loadFav()

    End Sub

    'Подключение сканера ШК
    Private Sub ComPortOpen()

        Nlogger.debug("Открытие ком-порта начато")

        ' Only a scanner configured as COM type opens the serial port; any other type only logs a
        ' warning.
        If (CyvaZa.devices.barcodeScaner.type = CyvaZa.devices.barcodeScaner.types.com) Then

            Try

                SerialPort1.PortName = CyvaZa.devices.barcodeScaner.port.Number
                SerialPort1.BaudRate = CyvaZa.devices.barcodeScaner.port.Speed

                SerialPort1.DtrEnable = CyvaZa.devices.barcodeScaner.dtrEnable

                SerialPort1.ReadTimeout = CyvaZa.devices.barcodeScaner.port.TimeOut

                ' "0" means no parity, and every other value gives even parity.
                If CyvaZa.devices.barcodeScaner.port.ControlChet = "0" Then
                    SerialPort1.Parity = Parity.None
                Else
                    SerialPort1.Parity = Parity.Even
                End If

                SerialPort1.DataBits = CyvaZa.devices.barcodeScaner.port.DataBits

                ' A StopBits value other than these three strings leaves the port's current
                ' setting unchanged.
                Select Case CyvaZa.devices.barcodeScaner.port.StopBits
                    Case "One"
                        SerialPort1.StopBits = StopBits.One
                    Case "OnePointFive"
                        SerialPort1.StopBits = StopBits.OnePointFive
                    Case "Two"
                        SerialPort1.StopBits = StopBits.Two
                End Select

                ' The port opens only after every setting is applied. Each known failure type gets
                ' its own message box and log entry.
                SerialPort1.Open()
                Nlogger.debug("Открытие ком-порта завершено")

            Catch exIO As IO.IOException
                MessageBox.Show("Не удалось подключиться к сканеру штрих-кодов, т.е. указанный порт, возможно, не существует. Возникла ошибка: " & exIO.Message &
                                vbNewLine & vbNewLine & "Проверьте настройки сканера и его подключение к компьютеру. ", "TELLAVEL.Market. Подключение к сканеру ШК.",
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Nlogger.error(exIO, "Не удалось подключиться к сканеру ШК")
            Catch exUAc As UnauthorizedAccessException
                MessageBox.Show("Не удалось подключиться к сканеру штрих-кодов, т.к. указанный порт, возможно, занят другим устройством. Возникла ошибка: " & exUAc.Message &
                                vbNewLine & vbNewLine & "Проверьте настройки сканера и его подключение к компьютеру. ", "TELLAVEL.Market. Подключение к сканеру ШК.",
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Nlogger.error(exUAc, "Не удалось подключиться к сканеру ШК")
            Catch exAr As ArgumentException
                MessageBox.Show("Не удалось подключиться к сканеру штрих-кодов, т.к. указаны некорректные настройки. Возникла ошибка: " & exAr.Message &
                                vbNewLine & vbNewLine & "Проверьте настройки сканера в Файл-Настройки-Оборудование", "TELLAVEL.Market - подключение к сканеру ШК",
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Nlogger.error(exAr, "Не удалось подключиться к сканеру ШК")
            Catch ex As Exception
                frm_errorMsg.error("Ошибка при подключении к сканеру штрих-кодов", ex, True)
            End Try
        Else
            Nlogger.warn("Открытие ком-порта отменено согласно настройкам")
        End If

    End Sub


    Public Sub Check_correct_exit()
        Nlogger.debug("Проверка корректного выхода из программы начата")
        Try
            ' correctExit is read before being cleared. If the last run did not set it back to
            ' True, the previous session is treated as a crash.
            If CyvaZa.main.correctExit = False Then
                ' показываем,что предыдущий запуск был аварийным
                showNotification("TELLAVEL.Market восстановлена", "Программа восстановлена после некорректного завершения работы. ", 30, False)
                Nlogger.warn("--------!!! ВОССТАНОВЛЕНИЕ ПОСЛЕ ОШИБКИ!!!----------")
            Else
                Nlogger.debug("Нормальная загрузка программы")
            End If
            ' Marks this session as not yet exited cleanly until something sets the flag to True
            ' again.
            CyvaZa.main.correctExit = False
            Nlogger.debug("Проверка корректного выхода завершена")
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при проверке корректного выхода", ex, True)
        End Try

    End Sub

    ' проверяем наличные в кассе
    Public Sub Nal_check()

        Try

            ' Defaults to a year ago, so if lastRun cannot be read the start still counts as a new
            ' day.
            Dim dt_Lastrun As Date = Now.AddYears(-1)

            Try
                dt_Lastrun = CyvaZa.main.lastRun
            Catch ex As Exception
                Nlogger.error(ex, "Не удалось привести дату последнего запуска к типу ДАТА")
            End Try

            If dt_Lastrun <> Now.Date And CyvaZa.main.workMode <> CyvaZa.workModes.home And CyvaZa.main.recalcSummInBox Then
                ' запускаем самостоятельный расчет денег на старте программы только если выполняются все следующие условия:
                ' - режим работы не "Домашний режим" (чтобы не мешать процессу самообучения)
                ' - последнего запуска не было сегодня (т.е. запуск в новых сутках ВАЖНО, иначе это зациклит программу, т.к. процедура recalc запускается при закрытии дня - после закрытия дня идет перезапуск программы, а при старте идет этот пересчет и если этого не будет, то уйдем в бесконечный цикл))
                ' - при закрытии дня требуется пересчет денег (CyvaZa.main.recalcSummInBox = True)
                Nlogger.debug("Проверка наличности на старте")
                Check_money.reCalcMoney(False)
            End If
            ' The check is done for today: the next start of the same day skips it.
            CyvaZa.main.lastRun = Now.Date

        Catch ex As Exception
            Dim errorMsg1 As String = "Ошибка при запуске пересчета наличных"
            frm_errorMsg.error(errorMsg1, ex, True)
        End Try

    End Sub

#End Region


End Class
End Namespace
