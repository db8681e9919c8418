' Lists the sale points found in the shared data folder and loads the chosen one's data into the
' main window. Each point is a group of files named by its ID: a .info file whose text is the
' display name, an .ini file with its settings and a .7z archive with its database and config.
' Selecting a point runs loadPoint, which calls the shared loadPointInfo. loadPointInfo unpacks
' the archive into a per-point cache, closes the main database connection, copies the files over
' the working ones and reconnects. State is shared through Main and remoteControl.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace RenviZo
Public Class SalePoint

    ''' <summary>
    ''' When False, Cancel only closes this form; when True, Cancel first asks whether to quit the
    ''' whole program.
    ''' </summary>
    Public closeIfCancel As Boolean = True

#Region "Загрузка данных из торговой точки"
    ''' <summary>
    ''' Enter acts only when an item is selected, because writeSelectedPointId and loadPoint both
    ''' read SelectedItems(0).
    ''' </summary>
    Private Sub poin_list_KeyDown(sender As Object, e As KeyEventArgs) Handles poin_list.KeyDown
        If (e.KeyCode = Keys.Enter) AndAlso poin_list.SelectedItems.Count > 0 Then
            writeSelectedPointId()
            loadPoint()
        End If
    End Sub

    ''' <summary>
    ''' Runs the same record-then-load pair as Enter and the enter button.
    ''' </summary>
    Private Sub poin_list_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles poin_list.MouseDoubleClick
        writeSelectedPointId()
        loadPoint()
    End Sub

    Private Sub cmd_enter_Click(sender As Object, e As EventArgs) Handles cmd_enter.Click
        ' Without this check, SelectedItems.Item(0) below would throw on an empty selection.
        If poin_list.SelectedItems.Count = 0 Then
            MsgBox("Необходимо выбрать торговую точку")
            Exit Sub
        End If
        writeSelectedPointId()
        loadPoint()
    End Sub


    ''' <summary>
    ''' Stores the chosen ID in Main.selectedPoint so other code can read which point is active. The
    ''' item text is the .info file name without its extension.
    ''' </summary>
    Private Sub writeSelectedPointId()
        Main.selectedPoint.id = poin_list.SelectedItems.Item(0).Text
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds the list from the *.info files in the top level of remoteControl.dataPath. Example:
    ''' a file 123.info containing "Shop A" becomes an item with text "123" and sub-item "Shop A".
    ''' </summary>
    Private Sub loadSalePoints()
        Try
            Nlogger.Debug("Загрузка списка торговых точек")
            poin_list.Items.Clear()

            If Not IO.Directory.Exists(remoteControl.dataPath) Then
                MessageBox.Show("Указанная для обмена данными папка не найдена. Перейдите в настройки программы и укажите папку обмена данными. ", "Внимание!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Nlogger.Error("Не найдена папка, указанная в настройках: " & remoteControl.dataPath)
                ' Falls back to the Sync folder under the app data path for later use, then closes
                ' the form without listing anything.
                remoteControl.dataPath = Paths.AppDataPath & "\Sync"
                Me.Close()
                Exit Sub
            End If

            For Each fName As String In Directory.GetFiles(remoteControl.dataPath, "*.info", SearchOption.TopDirectoryOnly)
                Dim pointName As String = IO.File.ReadAllText(fName)
                ' Taken before Add, so it is the index of the item about to be added.
                Dim i As Integer = poin_list.Items.Count

                Dim fileId As String = Replace(FileIO.FileSystem.GetName(fName), ".info", "")
                poin_list.Items.Add(fileId)

                poin_list.Items.Item(i).SubItems.Add(pointName)
                poin_list.Items(i).ToolTipText = "TELLAVEL.ID: " & fileId
                Dim lastEdit = New IO.FileInfo(fName).LastWriteTime
                ' Tag holds the text shown by the right-click tip in poin_list_MouseClick. It
                ' includes the file's last write time.
                poin_list.Items(i).Tag = "TELLAVEL.ID: " & fileId & vbNewLine & "Изменен: " & lastEdit.ToString("dd.MM.yyyy HH:mm")
                Nlogger.Debug("В список добавлена точка: " & pointName)
            Next

            ' With no points the form closes itself. Otherwise the first item is selected so the
            ' enter button works at once.
            If poin_list.Items.Count = 0 Then
                System.Windows.Forms.MessageBox.Show("У вас нет ни одной торговой точки, для которой можно отобразить данные. Для просмотра информации из торговых точек, необходимо настроить синхронизацию между ними. Перейдите к настройкам программы и укажите папку синхронизации. ", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Nlogger.Debug("Торговых точке в папке обмена не найдено")
                Close()
            Else
                poin_list.Items(0).Selected = True
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке списка торговых точек", ex, True)
        End Try
    End Sub

    Private Sub SalePoint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = design.backColor
        Call locate.translateForm(Me, Nothing)
        Call formsDesign.setButtonStyle(cmd_enter, cmd_cancel, {cmd_delete}, Nothing)

        ' Runs after translation and styling, so the form is styled when a message box or Close
        ' fires during loading.
        Call loadSalePoints()
    End Sub

    Private Sub loadPoint()
        Try
            Dim pointId As String = poin_list.SelectedItems.Item(0).Text
            ' The upper-cased name goes into the main window title only; the ID is what selects
            ' the files.
            Dim pointName As String = UCase(poin_list.SelectedItems.Item(0).SubItems(1).Text)

            Nlogger.Debug("Загрузка выбранной точки ID:" & pointId & ", name: " & pointName)
            If loadPointInfo(pointId) = True Then
                Main.Text = "TELLAVEL.MARKET :  " & pointName
                ' On success the form closes. On failure it stays open so the user can retry or
                ' pick another point.
                Me.Close()
            Else
                Nlogger.Error("Не удалось загрузить данные из торговой точки")
                MessageBox.Show("Не удалось загрузить данные из торговой точки. Попробуйте еще раз или проверьте настройки синхронизации. ", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If


        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке выбранной точки", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Загрузка данных по торговой записи
    ''' </summary>
    ''' <param name="pointId">Id торговой точки, данные из которой нужно загрузить</param>
    Public Shared Function loadPointInfo(pointId As String) As Boolean
        ' Every path through this function that disables Main turns it back on before returning
        ' False or True.
        Try
            Nlogger.Debug("Начинаю загружать информацию по точке с ИД:" & pointId)

            'Читаем файл с настройками рассылки текущей точки.
            Dim remoteControlSet As String = INIs.GetINIsetup("main", "remoteControl", remoteControl.dataPath & "\" & pointId & ".ini", False)

            'Получаем - включен ли удаленный контроль в конфигурационном файле TELLAVEL.Market в у нас И у точки, данные из которой в данный момент загружаем
            Main.selectedPoint.remoteControl = remoteControlSet.ToLower = "true" And remoteControl.enableRemoteControl

            ' The archive must sit in the data folder as <id>.7z. If it is missing, the Else
            ' branch returns False before Main is disabled.
            Dim arcFileName As String = remoteControl.dataPath & "\" & pointId & ".7z"
            Dim archiveExists As Boolean = File.Exists(arcFileName)

            If archiveExists Then
                Nlogger.Debug("Файл архива для точки найден")
                ' The main window is disabled while its database is swapped. It is re-enabled
                ' before each return below and in the outer Catch.
                Main.Enabled = False
                'Определяем - когда последний раз архив был изменен
                Dim f As New FileInfo(arcFileName)
                ' Records the archive's time in Main for code that compares it later.
                Main.lastShopArchiveTime = f.LastWriteTime
                Nlogger.Debug("Последние изменения файла архива в облаке: " & f.LastWriteTime)

                ' Each point gets its own cache folder, so unpacking one point never overwrites
                ' another point's cached files.
                Dim cachePath As String = Paths.AppDataPath & "\cache\" & pointId
                'Создаем папку в кэше
                If Not IO.Directory.Exists(cachePath) Then
                    Nlogger.Debug("Создаю папку в кэше для точки")
                    Directory.CreateDirectory(cachePath)
                End If

                ' Paths.z7 may hold surrounding quotes; they are stripped both here and when the
                ' process is started.
                Dim istheres = File.Exists(Replace(Paths.z7, """", ""))
                Nlogger.Debug("7z exists: " & istheres)
                If Not istheres Then
                    Nlogger.Error("Не найден файл 7za.exe")
                    Main.Enabled = True
                    Return False
                End If
                If IO.File.Exists(cachePath & "\main.db") Then
                    Dim ma As New FileInfo(cachePath & "\main.db")
                    Nlogger.Debug("Последние изменение файла базы данных в кэше до распаковки архива: " & ma.LastWriteTime)
                End If

                'Распаковываем архив в папку
                Dim z7Args As String = "x """ & arcFileName & """ ""-o" & cachePath & """ -p" & KEY.key_ArchPass & " -aoa"
                ' WaitForExit blocks until 7z exits, so the unpacked main.db is complete before it
                ' is copied. -aoa overwrites files already in the cache folder.
                Dim z7Proc As Process = Process.Start(New ProcessStartInfo(Replace(Paths.z7, """", ""), z7Args) With {.UseShellExecute = False, .CreateNoWindow = True})
                z7Proc.WaitForExit()
                ' A non-zero exit code means extraction failed. The working database has not been
                ' touched yet, so the connection stays open.
                If z7Proc.ExitCode <> 0 Then
                    Nlogger.Error("Не удалось распаковать архив точки, код 7z: " & z7Proc.ExitCode)
                    Main.Enabled = True
                    Return False
                End If

                'Отключаемся от базы главной базы, т.к. нужно заменить файл базы и конфига
                If (Main.mainBaseConnection IsNot Nothing) Then
                    Nlogger.Debug("Отключаемся от базы")
                    Main.mainBaseConnection.Close()
                End If

                Main.mainBaseConnection = Nothing
                Main.mainBaseCommandStr = Nothing

                ' Collects unreferenced objects so any that still hold the database file can let
                ' go before the copy.
                GC.Collect()
                'Пробуем заменить основную базу и файл конфигурации на полученные из ТТ
                Try
                    Dim fi As New FileInfo(cachePath & "\main.db")
                    Nlogger.Debug("Последние изменения базы данных в кэше: " & fi.LastWriteTime)
                    ' Overwrites the working database. config.xml is copied only when the archive
                    ' contained one.
                    File.Copy(cachePath & "\main.db", Paths.AppDataPath & "\main.db", True)
                    If File.Exists(cachePath & "\config.xml") Then File.Copy(cachePath & "\config.xml", Paths.AppDataPath & "\configs\config.xml", True)
                Catch ex As Exception
                    ' main.db may already have been replaced when config.xml fails, so the message
                    ' says only part of the data was updated.
                    showNotification("TELLAVEL.Market - ошибка загрузки данных", "При загрузки данных из торговой точки произошла ошибка. Не все данные удалось обновить.", 10, False)
                    Nlogger.Error(ex, "Ошибка загрузки данных из точки: Не удалось скопировать main.db или config.xml в рабочую папку")
                    ' Reconnects to the working database before returning.
                    Main.mainBaseConnection = SQL.ConnectSQL(Paths.AppDataPath & "\main.db", True)
                    Main.mainBaseCommandStr = Main.mainBaseConnection.CreateCommand
                    Main.Enabled = True
                    Return False
                End Try

                'Устанавливаем соединение с главной базой данных
                Main.mainBaseConnection = SQL.ConnectSQL(Paths.AppDataPath & "\main.db", True)
                Main.mainBaseCommandStr = Main.mainBaseConnection.CreateCommand

                'Включаем режим delete журналирование для основной базы
                SQL.SQLInsertUpdate("PRAGMA journal_mode = delete;", True)

                'Обновляем кэш конфигов. 
                Call CyvaZa.updateConfigsCache()

                'Проверяем все таблицы в базе и если чего-то в них не хватает - добавляем.
                Dim crDB As Boolean = CreateDataBases()

                If Not crDB Then
                    Main.Enabled = True
                    Return False
                End If

                'Обновляем лайбл номера текущей продажи на главной
                Main.lbl_sale_num.Text = (Funcs.lastSaleNumber + 1).ToString

                'Выводим уведомление, что данные обновлены
                showNotification("TELLAVEL.Market - данные обновлены", "Данные из торговой точки были успешно обновлены", 10, False)
                Main.Enabled = True
                Return True
            Else
                showNotification("TELLAVEL.Market - ошибка", "Файл архива с данными из торговой точки не обнаружен. ", 10, False)
                Nlogger.Error("Не найден файл архива с базой данных торговой точки")
                Return False
            End If

        Catch ex As Exception
            ' Catches any failure in the steps above, reports it to the user, the log and the
            ' error service, and always re-enables Main.
            showNotification("TELLAVEL.Market - данные не загружены", "Не удалось загрузить или обновить данные из торговой точки", 10, False)
            Nlogger.Error(ex, "Ошибка при загрузке данных из торговой точки")
            ZidiumHelper.sendError(ex, "Ошибка при загрузке данных из торговой точки")
            Main.Enabled = True
            Return False
        End Try
    End Function

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        ' When closeIfCancel is False, Cancel just closes the picker and no quit prompt is shown.
        If Not closeIfCancel Then
            Close()
            Exit Sub
        End If

        If (MessageBox.Show("Завершить работу программы?", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
            ' Answering No closes only this form and keeps the program running.
            Main.exit_app(False, False)
        Else
            Close()
        End If
    End Sub

    Private Sub poin_list_MouseClick(sender As Object, e As MouseEventArgs) Handles poin_list.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The tip is shown only for a single selection and uses the Tag text built in
            ' loadSalePoints.
            If poin_list.SelectedItems.Count = 1 Then
                Call showTip("Информация о торговой точке", poin_list.SelectedItems(0).Tag.ToString, poin_list, ToolTipIcon.Info, False, Funcs.TipPosition.nearCursor)
            End If

        End If
    End Sub

    Private Sub cmd_delete_Click(sender As Object, e As EventArgs) Handles cmd_delete.Click
        Try
            ' Deletion needs exactly one selected item; any other count shows a warning.
            If poin_list.SelectedItems.Count = 1 Then
                If (MessageBox.Show("Уверены, что хотите удалить торговую точку " & vbNewLine & "TELLAVEL.ID: " & poin_list.SelectedItems.Item(0).Text & vbNewLine & "Название: """ & poin_list.SelectedItems(0).SubItems(1).Text & """" & vbNewLine & "из списка и все данные из облака, связанные с ней?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                    Dim pointId As String = poin_list.SelectedItems.Item(0).Text

                    ' Removes the point's three files from the data folder. File.Delete does not
                    ' throw when a file is already gone.
                    For Each x In {"7z", "info", "ini"}
                        File.Delete(remoteControl.dataPath & "/" & pointId & "." & x)
                    Next

                    ' Reloads the list from disk. If no points remain, loadSalePoints closes the
                    ' form.
                    Call loadSalePoints()
                End If
            Else
                MessageBox.Show("Необходимо выбрать одну торговую точку!", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            ' The error is passed to frm_errorMsg with False, and a separate message box is shown
            ' to the user.
            frm_errorMsg.error("Не удалось удалить ТТ из списка в д\о", ex, False)
            MessageBox.Show("Возникла ошибка при удалении торговой точки из списка. ", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
End Class
End Namespace
