' Handles the settings form's data maintenance: deleting a chosen group of stored data, repairing
' the SQLite database by dumping it and reloading the dump with the sqlite3 command-line tool,
' exporting the whole database to XML or JSON, and many small handlers that show or enable panels
' as checkboxes and combo boxes change. The deletion handler drops or updates tables, then runs
' Creat_db.CreateDataBases and resets the main sale basket. The repair closes and disposes the
' shared Main.mainBaseConnection and Main.mainBaseCommandStr, swaps the database file, and only
' then creates both again, so nothing else may use them while it runs. Discount, deposit, history
' and export actions are gated by netWork.state or Auth_user before any dialog opens.
Imports System.IO
Imports System.Net
Imports FastReport
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports RenviZo.tellavel.db.goodsAndCategories

Namespace RenviZo
Partial Public Class frm_settings
    Inherits System.Windows.Forms.Form


#Region "Справочная информация"

    ''' <summary>
    ''' Runs the operation chosen in cmo_delete. Indexes 0 to 6 mean sales, incoming waybills,
    ''' write-offs, cash movements, inventories, zeroing stock, and deleting categories. Each case
    ''' asks for confirmation and sets result only on Yes. For example, index 2 drops write_offs and
    ''' write_offs_items, then removes the write-off rows from the stock change journal.
    ''' </summary>
    Private Sub lbl_delete_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_delete.LinkClicked
        Try
            ' Stays False when the user answers No, when the index is outside 0 to 6, or when no
            ' category is chosen, so the closing rebuild and notification run only after a real
            ' change.
            Dim result As Boolean = False

            Select Case cmo_delete.SelectedIndex
                Case 0
                    If (MessageBox.Show("Внимание, процесс необратим! Данные можно будет восстановить только из резервной копии!" &
                      vbNewLine & vbNewLine &
                       "После удаления остатки товаров и сумма наличных в кассе НЕ БУДУТ ИЗМЕНЕНЫ и останутся прежними!" &
                      vbNewLine & vbNewLine &
                       "Будут удалены все продажи (в т.ч. заказы из режима КАФЕ), все возвраты, все платежи по продажам (в т.ч. список задолженностей) и баллы покупателей!" & vbNewLine &
                       vbNewLine &
                       "Выполнить удаление?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes) Then

                        PublicSub.Nlogger.Debug("Удаление из настроек: продажи")
                        ' Forms that show sales are closed before their tables are dropped, so no
                        ' open window is left on rows that no longer exist.
                        frm_saleCard.Close()
                        frm_sales.Close()
                        panel.Close()

                        ' Whole tables are dropped rather than emptied; IF EXISTS below lets a
                        ' table that is already gone be skipped without an error.
                        Dim tablesList As String() = {"sales", "sale_items", "sale_returns", "sale_return_items", "sales_payments", "cafe_orders", "cafe_order_items", "deposit_journal"}

                        For Each tablename As String In tablesList
                            SQLInsertUpdate("DROP TABLE IF EXISTS " & tablename, True)
                        Next
                        ' The stock change journal holds rows for several action types; only sale
                        ' and sale-return rows are removed here. Stock levels themselves are not
                        ' recalculated, as the warning text tells the user.
                        SQLInsertUpdate("DELETE FROM stockChangesByActions_journal WHERE actionType=" & CStr(Funcs.parentAtionsType.sale) & " OR actionType=" & CStr(Funcs.parentAtionsType.sale_return), True)

                        result = True
                    End If

                Case 1
                    If (MessageBox.Show("Внимание, процесс необратим! Данные можно будет восстановить только из резервной копии!" &
                      vbNewLine & vbNewLine &
                       "После удаления остатки товаров и сумма наличных в кассе НЕ БУДУТ ИЗМЕНЕНЫ и останутся прежними!" &
                      vbNewLine & vbNewLine &
                       "Будут удалены все накладные на поступление и данные по расчетам с поставщиками!" & vbNewLine &
                       vbNewLine &
                       "Выполнить удаление?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes) Then

                        PublicSub.Nlogger.Debug("Удаление из настроек: поступления")

                        frm_waybillCard.Close()
                        frm_waybillsJournal.Close()

                        ' Unlike sales and write-offs, this case leaves the stock change journal
                        ' untouched.
                        Dim tablesList As String() = {"waybills", "waybill_items", "waybill_payments", "egaisTTN"}
                        For Each tablename As String In tablesList
                            SQLInsertUpdate("DROP TABLE IF EXISTS " & tablename, True)
                        Next

                        result = True
                    End If

                Case 2
                    If (MessageBox.Show("Внимание, процесс необратим! Данные можно будет восстановить только из резервной копии!" &
                      vbNewLine & vbNewLine &
                      "После удаления остатки товаров и сумма наличных в кассе НЕ БУДУТ ИЗМЕНЕНЫ и останутся прежними!" &
                      vbNewLine & vbNewLine &
                       "Будут удалены все списания товаров!" & vbNewLine &
                       vbNewLine &
                       "Выполнить удаление?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes) Then

                        PublicSub.Nlogger.Debug("Удаление из настроек: списания")
                        frm_actionsHistory.Close()

                        Dim tablesList As String() = {"write_offs", "write_offs_items"}
                        For Each tablename As String In tablesList
                            SQLInsertUpdate("DROP TABLE IF EXISTS " & tablename, True)
                        Next
                        ' Only rows whose actionType is the write-off value are removed; rows for
                        ' other action types stay.
                        SQLInsertUpdate("DELETE FROM stockChangesByActions_journal WHERE actionType=" & CStr(Funcs.parentAtionsType.write_off), True)

                        result = True
                    End If

                Case 3
                    If (MessageBox.Show("Внимание, процесс необратим! Данные можно будет восстановить только из резервной копии!" &
                      vbNewLine & vbNewLine &
                      "После удаления остатки товаров и сумма наличных в кассе НЕ БУДУТ ИЗМЕНЕНЫ и останутся прежними!" &
                      vbNewLine & vbNewLine &
                       "Будут удалены все записи о снятиях, внесениях и журнал пересчета наличных!" & vbNewLine &
                       vbNewLine &
                       "Выполнить удаление?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes) Then

                        PublicSub.Nlogger.Debug("Удаление из настроек: движение наличных")

                        frm_moneyInputLog.Close()
                        frm_OutMoneyLog.Close()
                        frm_checkMoneyLog.Close()

                        Dim tablesList As String() = {"outmoney_log", "inputmoney_log", "nalcheck_log"}
                        For Each tablename As String In tablesList
                            SQLInsertUpdate("DROP TABLE IF EXISTS " & tablename, True)
                        Next

                        result = True
                    End If

                Case 4
                    ' In this case the history form is closed before the question, so it closes
                    ' even when the user answers No.
                    frm_actionsHistory.Close()
                    If (MessageBox.Show("Внимание, процесс необратим! Данные можно будет восстановить только из резервной копии!" &
                      vbNewLine & vbNewLine &
                      "После удаления остатки товаров и сумма наличных в кассе НЕ БУДУТ ИЗМЕНЕНЫ и останутся прежними!" &
                      vbNewLine & vbNewLine &
                       "Будут удалены все записи об инвентаризациях!" & vbNewLine &
                       vbNewLine &
                       "Выполнить удаление?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes) Then

                        PublicSub.Nlogger.Debug("Удаление из настроек: инвентаризация")

                        Dim tablesList As String() = {"inventories", "inventories_items"}
                        For Each tablename As String In tablesList
                            SQLInsertUpdate("DROP TABLE IF EXISTS " & tablename, True)
                        Next

                        result = True
                    End If
                Case 5
                    If (MessageBox.Show("Внимание, процесс необратим! Данные можно будет восстановить только из резервной копии!" &
                      vbNewLine & vbNewLine &
                      "Будут обнулены остатки для всех товаров в базе данных!" &
                   vbNewLine & vbNewLine &
                   "Выполнить обнуление?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes) Then

                        PublicSub.Nlogger.Debug("Удаление из настроек: обнуление остатков")
                        ' Two statements go in one call and set stock to 0.0 on every row of both
                        ' goods and goods_modifications. No table is dropped, but the common
                        ' rebuild step still runs afterwards.
                        SQLInsertUpdate("UPDATE goods SET stock=0.0; UPDATE goods_modifications SET stock=0.0;", True)

                        result = True
                    End If
                Case 6

                    Dim categoryIDarray As New List(Of Integer)
                    Dim triStateButton As New Button
                    ' categoryIDarray is passed for _getGrups to fill in place; if it comes back
                    ' empty, nothing is asked and nothing changes.
                    frm_CategorySelect._getGrups(triStateButton, categoryIDarray, True)

                    If categoryIDarray.Count > 0 Then
                        ' The new category name carries today's date in dd.MM.yyyy form, which
                        ' keeps it apart from categories made by runs on other days.
                        Dim NewCategoryName As String = "_deleted (" & Now.ToString("dd.MM.yyyy") & ")"
                        If (MessageBox.Show("Внимание, процесс необратим! Данные можно будет восстановить только из резервной копии!" &
                           vbNewLine & vbNewLine &
                           "Выбранные категории будут удалены, имеющиеся в ней товары и подкатегории будут перемещены в новую категорию """ & NewCategoryName &
                                           """." & vbNewLine &
                           vbNewLine &
                           "Выполнить удаление " & CStr(categoryIDarray.Count) & " категорий товаров?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes) Then

                            'создадим новую категорию
                            SQLInsertUpdate("INSERT INTO goodsCategories (name, id_parent, goods_type, units, digits) " &
                   " VALUES ('" & NewCategoryName & "', -1, " & CStr(tellavel.db.goodsAndCategories.goodsTypes.singleOrBundle) & ", '', 0)", True)

                            ' The new category's ID is read as the highest id in goodsCategories,
                            ' so this relies on the row inserted just above having the largest id.
                            Dim newCategoryID As Integer = SQLSelect("SELECT  id FROM goodsCategories ORDER by ID DESC LIMIT 1").Tables(0).Rows(0)(0)

                            ' The insert of the new category runs before this transaction begins;
                            ' only the per-category moves between SQLbegin and SQLcommit are
                            ' grouped together.
                            SQLbegin()

                            ' For each old category, its goods move to the new category, the
                            ' category is flagged is_deleted (its row is kept), and its direct
                            ' child categories are re-parented to the new one. For example,
                            ' deleting 4 and its child 7 first moves 7 under the new category,
                            ' then flags 7 and re-parents 7's own children too.
                            For Each OldCategoryId As Integer In categoryIDarray
                                'перемещаем товары в новую категорию
                                SQLInsertUpdate("UPDATE goods SET group_id=" & CStr(newCategoryID) & " WHERE group_id=" & CStr(OldCategoryId), True)

                                'удаляем старую категорию
                                SQLInsertUpdate("UPDATE goodsCategories SET is_deleted=1 WHERE id=" & CStr(OldCategoryId), True)
                                'изменяем id_parent = newCategoryID там, где стоит id_parent = OldCategoryId
                                SQLInsertUpdate("UPDATE goodsCategories SET id_parent='" & CStr(newCategoryID) & "' WHERE id_parent=" & CStr(OldCategoryId), True)
                            Next

                            SQLcommit()
                            result = True
                        End If
                    End If
                Case Else
            End Select

            If result Then
                ' Every confirmed case ends here. The database setup routine runs, the current
                ' sale basket is reset, and the reset-mode checkbox is cleared before the user is
                ' notified.
                Creat_db.CreateDataBases()
                Main.basket.resetSale()
                chk_resetMode.Checked = False
                showNotification("Удаление данных завершено", "Выбранная информация была успешно удалена из базы данных TELLAVEL.Market!", 10, False)
            End If
        Catch ex As Exception
            ' An exception partway through a case lands here. Tables dropped before the failure
            ' stay dropped, and the rebuild step above is skipped.
            frm_errorMsg.error("Ошибка удаления данных", ex, True)
        End Try
    End Sub

    Private Sub cmo_inpriceRule_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmo_inpriceRule.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Shown each time the list closes, even if the selection did not change.
    ''' </summary>
    Private Sub cmo_inpriceRule_DropDownClosed(sender As Object, e As EventArgs) Handles cmo_inpriceRule.DropDownClosed
        MessageBox.Show("Расчет прибыли по новой формуле вступит в силу только для новых продаж. " &
                        "Ранее сделанные продажи будут считаться по предыдущей схеме.", "TELLAVEL.Market - " & Me.Text,
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Changes the action link's text to match the operation; the indexes are the same as the cases
    ''' in lbl_delete_LinkClicked. Index 5 zeroes stock, and index 6 opens category selection first.
    ''' </summary>
    Private Sub cmo_delete_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmo_delete.SelectedIndexChanged
        Dim btn_text As String = "Удалить"
        Select Case cmo_delete.SelectedIndex
            Case 5
                btn_text = "Обнулить"
            Case 6
                btn_text = "Выбрать..."
        End Select

        lbl_delete.Text = btn_text
    End Sub

    Private Sub cmo_secondMonitor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmo_secondMonitor.SelectedIndexChanged
        ' Index 0 means no second monitor, so the slide-show settings are hidden.
        group_slideShow.Visible = cmo_secondMonitor.SelectedIndex > 0
    End Sub

    Private Sub cmd_slideShowPath_Click(sender As Object, e As EventArgs) Handles cmd_slideShowPath.Click
        Try
            Dim dlg As New FolderBrowserDialog
            dlg.Description = "Выберите папку с изображениями для слайд-шоу"
            ' Cancelling keeps the previous slide-show path.
            If dlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
            txt_slideShowPath.Text = dlg.SelectedPath
        Catch ex As Exception
            Dim message As String = "Ошибка при изменении папки для слайд-шоу"
            frm_errorMsg.error(message, ex, True)
        End Try
    End Sub

    Private Sub cmd_labelScaleSetup_Click(sender As Object, e As EventArgs) Handles cmd_labelScaleSetup.Click
        ' Nothing is shown if the driver fails to load. The scale is disconnected before and after
        ' its properties dialog, so the dialog opens without a live connection and leaves the
        ' device closed.
        If labelScales.loadShtrihDriver() Then
            With Main.devices.shtrihMlabelScale
                .disconnect()
                .ShowProperties()
                .disconnect()
            End With
        End If
    End Sub

    Private Sub cmo_labelScale_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmo_labelScale.SelectedIndexChanged
        ' The setup button appears only when a label scale other than the first entry is chosen.
        cmd_labelScaleSetup.Visible = cmo_labelScale.SelectedIndex > 0
    End Sub

    ''' <summary>
    ''' Repairs the database by rebuilding it from a text dump. The steps are: release the shared
    ''' connection, copy the file, remove its password, dump it with sqlite3 into 0.sql, turn a
    ''' trailing ROLLBACK into COMMIT, and load the dump into main-recovered.db. That file then
    ''' replaces Main.db, temporary files are deleted, the password is set again, and the shared
    ''' connection is reopened.
    ''' </summary>
    Private Sub restoreDB() Handles cmd_restoreDB.Click

        Try
            If (MessageBox.Show("Восстановить целостность базы данных?" &
                                vbNewLine & vbNewLine &
                                "Обратите внимание, что автоматическое восстановление не всегда может завершиться успешно. В " &
                                "случае ошибки восстановите базу данных из резервной копии или обратитесь в службу поддержки. ",
                                "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then

                'чтобы БД перестала быть использована
                Main.mainBaseConnection.Close()
                Main.mainBaseConnection.Dispose()
                Main.mainBaseCommandStr.Dispose()
                ' Collecting right after Dispose makes sure the disposed connection objects are
                ' finalized, so the database file is no longer held open before it is copied and
                ' replaced.
                GC.Collect()

                Dim AppPaths As String = Funcs.Paths.AppDataPath

                '1. делаем копию основной БД
                File.Copy(AppPaths + "\main.db", AppPaths + "\main.db-old")

                'удаляем пароль для перестраховки
                Dim DeletePasswordDB = New System.Data.SQLite.SQLiteConnection("Data Source = " & AppPaths & "\Main.db; Password='" & KEY.key_ArchPass() & "';", True)
                ' The external sqlite3 run below is given no password, so the file stays without
                ' one until the password is set again after the reload.
                DeletePasswordDB.Open()
                DeletePasswordDB.ChangePassword("")
                DeletePasswordDB.Close()

                '2. делаем Ddump
                ' Windows runs recovery.bat itself (sqlite3.exe); elsewhere the system shell runs it with
                ' the system's sqlite3. The database file is Main.db, as Creat_db names it (the name matters
                ' where file names are case-sensitive, as in every path of this repair).
                Dim unix As Boolean = Environment.OSVersion.Platform = PlatformID.Unix
                ' Builds a two-line script: change to the data folder, then dump Main.db with >>
                ' into 0.sql. Because >> appends, anything left in 0.sql from an earlier run would
                ' come before the new dump.
                Dim cmdText As String = "cd " & AppPaths & vbNewLine & If(unix, "sqlite3", "sqlite3.exe") & " Main.db .dump>>0.sql"
                'Записываем батник в файл
                File.WriteAllText(AppPaths & "\recovery.bat", cmdText)

                ' On Windows the script file is started directly with no arguments. Elsewhere
                ' /bin/sh runs it by its bare name, which is found through WorkingDirectory.
                Dim startInfo As New ProcessStartInfo(If(unix, "/bin/sh", AppPaths & "\recovery.bat"), If(unix, "recovery.bat", "")) With {
                    .WorkingDirectory = AppPaths,
                    .WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal}
                ' WaitForExit blocks the form's thread until the dump has finished, so 0.sql is
                ' complete before it is read.
                Dim proc As Process = Process.Start(startInfo)
                'ожидаем выполнения
                proc.WaitForExit()

                '3. вносим изменение в файл 0.sql
                Dim text As String = File.ReadAllText(AppPaths & "\0.sql")
                ' When sqlite3 meets errors while dumping a damaged database, it ends the dump
                ' with ROLLBACK. Replacing it with COMMIT makes the reload keep the statements
                ' that did succeed.
                text = text.Replace("ROLLBACK;", "COMMIT;")
                File.WriteAllText(AppPaths & "\0.sql", text)

                ' Waits 300 ms before the next script is written and started.
                Threading.Thread.Sleep(300)

                '4. создаем новую БД и передаем ей основные таблицы
                'Пишем команду для батника
                cmdText = "cd " & AppPaths & vbNewLine & If(unix, "sqlite3", "sqlite3.exe") & " main-recovered.db <0.sql"
                'Записываем батник в файл
                File.WriteAllText(AppPaths & "\recovery.bat", cmdText)

                ' The second script overwrites recovery.bat and feeds 0.sql through standard input
                ' into a new file, main-recovered.db, in the same folder.
                startInfo = New ProcessStartInfo(If(unix, "/bin/sh", AppPaths & "\recovery.bat"), If(unix, "recovery.bat", "")) With {
                    .WorkingDirectory = AppPaths,
                    .WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal}
                proc = Process.Start(startInfo)
                'ожидаем выполнения
                proc.WaitForExit()

                Threading.Thread.Sleep(300)

                'переносим восстановленную БД в основную папку с заменой
                My.Computer.FileSystem.MoveFile(AppPaths + "\main-recovered.db", AppPaths + "\Main.db", True)

                'cтираем временные файлы
                File.Delete(AppPaths & "\0.sql")
                ' The temporary files, including the main.db-old copy, are deleted only after the
                ' move succeeds, so after a successful repair no copy of the previous file is
                ' kept.
                File.Delete(AppPaths & "\recovery.bat")
                File.Delete(AppPaths & "\main.db-old")

                ' The rebuilt file was created by sqlite3 without a password; this opens it
                ' without one and sets the same archive key again.
                Dim PasswordDb = New System.Data.SQLite.SQLiteConnection("Data Source = " & AppPaths & "\Main.db;", True)
                PasswordDb.Open()
                PasswordDb.ChangePassword(KEY.key_ArchPass())
                PasswordDb.Close()

                ' The first connection object stays alive until here, long after it was closed,
                ' and is disposed together with the second one.
                DeletePasswordDB.Dispose()
                PasswordDb.Dispose()

                GC.Collect()

                'объявляем коммандный текст снова
                Main.mainBaseConnection = SQL.ConnectSQL(AppPaths & "\Main.db", True)
                ' The shared command is created again from the new connection, because other code
                ' uses Main.mainBaseCommandStr; the user is still told to restart.
                Main.mainBaseCommandStr = Main.mainBaseConnection.CreateCommand

                MessageBox.Show("Восстановление целостности базы данных завершено!" & vbNewLine & vbNewLine &
                                "Необходимо перезапустить программу.", "TELLAVEL.Market",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' A failure at any step leaves whatever files were already made. For example, a
            ' failure after the copy leaves main.db-old, which makes the next attempt stop at
            ' File.Copy.
            frm_errorMsg.error("Ошибка при попытке восстановить целостность БД", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' When the settings form closes, the second monitor form is closed and then its updateInfo is
    ''' called.
    ''' </summary>
    Private Sub frm_settings_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        frm_secondMonitor.Close()
        frm_secondMonitor.updateInfo()
    End Sub

    Private Sub chk_xmlSyncByTime_CheckedChanged(sender As Object, e As EventArgs) Handles chk_xmlSyncByTime.CheckedChanged
        txt_xmlSyncTime.Enabled = chk_xmlSyncByTime.Checked
    End Sub

    ''' <summary>
    ''' Reads the chosen file as XML, deserializes it into egaisSchema.Documents and writes the
    ''' waybill number and shipper full name to debug output; nothing is stored. It expects the
    ''' document item to be a WayBillType_v2 and the shipper item to be a ULType, and there is no
    ''' Try in this handler.
    ''' </summary>
    Private Sub LinkLabel7_LinkClicked_2(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked

        Dim opnFileDlg As New OpenFileDialog()

        If opnFileDlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return


        Dim readText As String = File.ReadAllText(opnFileDlg.FileName)

        Dim egaisDocuments = xmlHelper.Deserialize(Of egaisSchema.Documents)(readText)
        Dim docInfo As egaisSchema.WayBillType_v2 = egaisDocuments.Document.Item
        Debug.WriteLine("number: " & docInfo.Header.NUMBER)

        Dim ulinfo As egaisSchema.ULType = docInfo.Header.Shipper.Item
        Debug.WriteLine("SHipper: " & ulinfo.FullName)

    End Sub

    Private Sub chk_tellavelOnline_CheckedChanged(sender As Object, e As EventArgs) Handles chk_tellavelOnline.CheckedChanged
        panel_tellavelOnline.Enabled = chk_tellavelOnline.Checked
    End Sub

    Private Sub page_integrations_Click(sender As Object, e As EventArgs) Handles page_integrations.Click

    End Sub

    Private Sub cmd_salary_Click(sender As Object, e As EventArgs) Handles cmd_salary.Click
        Dim ss As New frm_salaryConfig
        ss.ShowDialog()
    End Sub

    Private Sub cmd_user_Click(sender As Object, e As EventArgs) Handles cmd_user.Click
        frm_users.ShowDialog()
    End Sub

    Private Sub cmd_usersRules_Click(sender As Object, e As EventArgs) Handles cmd_usersRules.Click
        frm_usersRules.ShowDialog()
    End Sub

    Private Sub cmd_out_types_Click(sender As Object, e As EventArgs) Handles cmd_out_types.Click
        frm_outMoneyCategories.ShowDialog()
    End Sub

    Private Sub cmd_mobileSyncPath_Click(sender As Object, e As EventArgs) Handles cmd_mobileSyncPath.Click
        Try
            Dim dlg As New FolderBrowserDialog
            dlg.Description = "Выберите папку"
            dlg.ShowDialog()
            ' The dialog result is not checked; an empty SelectedPath is taken as no choice, and
            ' the current path is kept.
            If dlg.SelectedPath.Length = 0 Then Return
            txt_mobileSyncPath.Text = dlg.SelectedPath
        Catch ex As Exception
            Dim message As String = "Ошибка при изменении папки синхронизации"
            frm_errorMsg.error(message, ex, True)
        End Try
    End Sub

    Private Sub chk_mobileSync_CheckedChanged(sender As Object, e As EventArgs) Handles chk_mobileSync.CheckedChanged
        panel_mobileSync.Enabled = chk_mobileSync.Checked
    End Sub

    ''' <summary>
    ''' A key shorter than 10 characters counts as missing, and no request is sent.
    ''' </summary>
    Private Sub lbl_tellavelOnlineConnectionTest_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_tellavelOnlineConnectionTest.LinkClicked
        If txt_tellavelOnlineApi.TextLength < 10 Then
            MessageBox.Show("Не указан API ключ", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If checkTellavelOnlineApi() Then
                MessageBox.Show("Связь с TELLAVEL.Online успешно установлена", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Posts the entered key and returns the service's verdict. It returns True for code 100 and
    ''' for any other integer not listed. It returns False with a message for 101 (wrong key), for
    ''' 102 (payment expired), and for an empty response. A response that is not a number makes CInt
    ''' throw, and the catch then returns False.
    ''' </summary>
    Private Function checkTellavelOnlineApi() As Boolean
        Try
            PublicSub.Nlogger.Debug("Начинаю проверка апи ключа в TELLAVEL.Online")

            ' Without internet access this returns True, so settings still save offline; the
            ' connection test then reports success although no request was sent.
            If (Not IsInternet()) Then
                PublicSub.Nlogger.Error("Нет подклчюения к интернет")
                Return True
            End If

            ' The key and a fixed check value are sent as multipart form fields.
            Dim parameters As New Dictionary(Of String, Object)()

            parameters.Add("upload_api", txt_tellavelOnlineApi.Text)
            parameters.Add("hxSSxE4TpOzz", "<API_CHECK_TOKEN>")
            Dim response As HttpWebResponse = HTTPPOST.FormUpload.MultipartFormDataPost("https://files.online-service.example/test.php", "Someone", parameters,
                                                        HTTPPOST.services.tellavel_online)
            If IsNothing(response) Then
                PublicSub.Nlogger.Error("Получено пустое значение при отправке данных")
                MessageBox.Show("Не удалось получить ответ от TELLAVEL.Online", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            ' The whole body is read before the response is closed, because closing it first would
            ' end the stream.
            Dim sr As New StreamReader(response.GetResponseStream())
            Dim responseStr As String = sr.ReadToEnd()
            response.Close()
            PublicSub.Nlogger.Debug("Ответ tellavelOnline: " & responseStr)
            ' Trim drops surrounding spaces and line breaks, so a body such as 100 followed by a
            ' newline still matches case 100.
            Select Case CInt(Trim(responseStr))
                Case 100
                    Return True
                Case 101
                    MessageBox.Show("API ключ для TELLAVEL.Online указан неверно", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False

                Case 102
                    MessageBox.Show("Истек срок оплаты для указанного API ключа в TELLAVEL.Online", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
            End Select

            ' For example, a reply of 103 falls through to here and counts as success.
            Return True
        Catch ex As Exception
            frm_errorMsg.error("", ex, False)
            MessageBox.Show("Не удалось проверить связь с TELLAVEL.Online", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function


    Private Sub chk_printDocAllways_CheckedChanged(sender As Object, e As EventArgs) Handles chk_printDocAllways.CheckedChanged
        ' The option to allow sales without a cheque is offered only when documents are always
        ' printed.
        chk_kkmAllowSalesWithoutCheque.Visible = chk_printDocAllways.Checked
    End Sub


    Private Sub chk_payMethods_CheckedChanged(sender As Object, e As EventArgs) Handles chk_payMethods.CheckedChanged
        panel_payMethods.Enabled = chk_payMethods.Checked
    End Sub

    Private Sub cmd_discountForBasket_Click(sender As Object, e As EventArgs) Handles cmd_discountForBasket.Click
        ' On a network client these rules can only be changed on the server; the total-sum and
        ' deposit buttons make the same check before opening the same rules form with a different
        ' action.
        If netWork.state = netWorkState.client Then
            MessageBox.Show("Данные настройки недоступны на 'Клиенте', изменить их можно только на 'Сервере'", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        frm_discountRules_new._show(frm_discountRules_new.actions.discountRulesForBasketSumm)
    End Sub

    Private Sub cmd_discountForTotalSumm_Click(sender As Object, e As EventArgs) Handles cmd_discountForTotalSumm.Click
        ' The same server-only rule as the basket discount rules.
        If netWork.state = netWorkState.client Then
            MessageBox.Show("Данные настройки недоступны на 'Клиенте', изменить их можно только на 'Сервере'", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        frm_discountRules_new._show(frm_discountRules_new.actions.discountRulesForTotalSUmm)
    End Sub

    ''' <summary>The "Информация об организации" button (a Button despite its txt_ name).</summary>
    Private Sub txt_firm_for_price_Click(sender As Object, e As EventArgs) Handles txt_firm_for_price.Click
        frm_companyInfo.ShowDialog()
    End Sub

    Private Sub cmd_depositRules_Click(sender As Object, e As EventArgs) Handles cmd_depositRules.Click
        If netWork.state = netWorkState.client Then
            MessageBox.Show("Данные настройки недоступны на 'Клиенте', изменить их можно только на 'Сервере'", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        frm_discountRules_new._show(frm_discountRules_new.actions.depositRules)
    End Sub

    Private Sub chk_birthdayDiscount_CheckedChanged(sender As Object, e As EventArgs) Handles chk_birthdayDiscount.CheckedChanged
        panel_birthdayDiscount.Enabled = chk_birthdayDiscount.Checked
    End Sub


    Private Sub chk_syncClients_CheckedChanged(sender As Object, e As EventArgs) Handles chk_syncClients.CheckedChanged
        panel_clientsSync.Enabled = chk_syncClients.Checked
    End Sub

    Private Sub cmd_actionsHistory_Click(sender As Object, e As EventArgs) Handles cmd_actionsHistory.Click
        ' Asks for authorization with full access; the history form opens only if authSuccess is
        ' set afterwards.
        Auth_user.doAuth(User_access.all, "unknown")
        If Auth_user.authSuccess Then
            Dim f As New frm_history
            f.ShowDialog()
        End If
    End Sub

    Private Sub group_actionHistory_Enter(sender As Object, e As EventArgs) Handles group_actionHistory.Enter

    End Sub

    ''' <summary>
    ''' Turning history off needs authorization, and a failed check sets the box back to checked.
    ''' That assignment raises this handler again; with the box checked, the nested call skips
    ''' authorization and enables the panel.
    ''' </summary>
    Private Sub chk_ationHistory_CheckedChanged(sender As Object, e As EventArgs) Handles chk_actionHistory.CheckedChanged
        If Not chk_actionHistory.Checked Then
            Auth_user.doAuth(User_access.all, "unknown")
            If Not Auth_user.authSuccess Then
                chk_actionHistory.Checked = True
            End If
        End If

        panel_actionHistory.Enabled = chk_actionHistory.Checked
    End Sub

    Private Sub chk_onlineKkm_CheckedChanged(sender As Object, e As EventArgs) Handles chk_onlineKkm.CheckedChanged
        chk_noSendDigitalCheque.Visible = chk_onlineKkm.Checked
        ' The fiscal format version panel shows only when one of three receipt printer types is
        ' chosen and online mode is on. For example, the ATOL type with online mode on shows it,
        ' but the same type with online mode off hides it.
        panel_ffdVersion.Visible = ((cmo_printerType.SelectedIndex = CyvaZa.devices.receiptPrinter.types.atolKKM) Or (cmo_printerType.SelectedIndex = CyvaZa.devices.receiptPrinter.types.vikiPrintKkm) Or (cmo_printerType.SelectedIndex = CyvaZa.devices.receiptPrinter.types.shtrihMKKM)) _
            And chk_onlineKkm.Checked
    End Sub

    Private Sub cmo_taxSystem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmo_taxSystem.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Writes the ten goods with the highest id to catalog.json in the app data folder as indented
    ''' JSON, timing each step in debug output. The LINQ query is deferred, so its sorting and
    ''' taking happen inside SerializeObject and count toward timing 2, not timing 1.
    ''' </summary>
    Private Sub lbl_uploadJsonCatalog_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_uploadJsonCatalog.LinkClicked
        Dim sw As Stopwatch = New Stopwatch()
        sw.Start()
        Debug.WriteLine("0:" & sw.Elapsed.TotalSeconds.ToString("N4"))
        sw.Restart()
        Dim list = goods.getGoodsList(False)
        Dim tt = (From x As goods.good In list Order By x.id Descending Take 10)
        Debug.WriteLine("1:" & sw.Elapsed.TotalSeconds.ToString("N4"))
        sw.Restart()
        Dim jsonString As String = JsonConvert.SerializeObject(tt, Formatting.Indented)
        Debug.WriteLine("2: " & sw.Elapsed.TotalSeconds.ToString("N4"))
        sw.Restart()
        File.WriteAllText(Paths.AppDataPath & "\catalog.json", jsonString)
        Debug.WriteLine("3: " & sw.Elapsed.TotalSeconds.ToString("N4"))

        sw.Stop()
    End Sub



    Private Sub cmo_bonusForSaleWithBonus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmo_bonusForSaleWithBonus.SelectedIndexChanged

    End Sub

#End Region

#Region "Экспорт БД в XML/JSON"
    ''' <summary>
    ''' Returns False when the dialog is cancelled or the export throws, and True once the dataset
    ''' is written. FilterIndex starts at 1: index 1 writes XML plus a schema named after the file,
    ''' so base.xml gets base.xml.xsd, and index 2 writes JSON with no schema.
    ''' </summary>
    Private Function exportDataBase() As Boolean
        Try
            Dim fileDlg As New SaveFileDialog With {
                .Title = "Сохранить БД",
                .AddExtension = True,
                .Filter = "XML-формат | *.xml|JSON-формат | *.json",
                .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop}

            If fileDlg.ShowDialog() = DialogResult.OK Then
                Dim dbData = Funcs.getDbDataSet()

                Select Case fileDlg.FilterIndex
                    Case 1
                        exportData.expotrDataSet(dbData, exportData.dataSetExportFormats.xml, fileDlg.FileName, fileDlg.FileName & ".xsd", False)
                    Case 2
                        exportData.expotrDataSet(dbData, exportData.dataSetExportFormats.json, fileDlg.FileName, "", False)
                End Select
                ' The dataset loaded for the export is disposed once either format has been
                ' written.
                dbData.Dispose()


            Else
                Return False
            End If

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка сохранения БД", ex, True)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' The success message appears only when exportDataBase returns True, so a cancelled dialog
    ''' shows nothing.
    ''' </summary>
    Private Sub cmd_exportDbToXmlJson_Click(sender As Object, e As EventArgs) Handles cmd_exportDbToXmlJson.Click
        Auth_user.doAuth(User_access.all, "unknown")
        If Auth_user.authSuccess Then
            If exportDataBase() = True Then MessageBox.Show("Данные успешно сохранены в файл", "TELLAVEL.Market",
                                                                 MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub chk_exportDataByTime_CheckedChanged(sender As Object, e As EventArgs) Handles chk_exportDataByTime.CheckedChanged
        panel_exportDataByTime.Enabled = chk_exportDataByTime.Checked
    End Sub

    Private Sub cmd_exportDataPath_Click(sender As Object, e As EventArgs) Handles cmd_exportDataPath.Click
        Dim dlg As New FolderBrowserDialog
        dlg.Description = "Выберите папку для выгрузки данных"
        dlg.ShowDialog()
        ' Paths of three characters or fewer are ignored. That covers the empty path left by
        ' cancelling and a bare drive root such as C:\, which is exactly three characters.
        If dlg.SelectedPath.Length > 3 Then
            txt_exportDataByTimePath.Text = dlg.SelectedPath
        End If
    End Sub

#End Region
End Class
End Namespace
