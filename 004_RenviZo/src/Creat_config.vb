' Prepares the program's settings at startup and converts old INI settings files to XML.
' createConfigs shows the first-setup dialog only when no work mode is set, then runs
' changeConfigs and createDefaultUsersRules in that order. Both skip their database work when the
' network state is client, so only non-client installs write to config_usersRules or
' config_numeric. moveIniSettingToXml runs on its own: it walks three AppData folders, rewrites
' each INI file as an XML document and renames the source. Errors are reported through
' frm_errorMsg instead of being thrown to the caller.
Imports System.Data.SQLite
Imports System.IO


Namespace RenviZo
Module Creat_config

    ''' <summary>Создает файлы конфигурации, если это необходимо</summary>
    Public Sub createConfigs()
        Nlogger.Debug("Начинаю создавать настройки")
        Try
            ' workModes.none means no mode has been chosen yet, so the modal first-setup dialog
            ' runs here before any settings are changed.
            If CyvaZa.main.workMode = workModes.none Then
                CyvaZa.main.correctExit = True
                'Первоначальные настройки
                frm_FirstSetup.ShowDialog()
            End If

            changeConfigs()
            createDefaultUsersRules()

            Nlogger.Debug("Завершаю создавать настройки")
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при создании файлов настроек программы", ex, True)
        End Try
    End Sub

    Private Sub changeConfigs()
        Try
            ' Clients skip all database changes, and only the OS check below runs for every
            ' network state.
            If netWork.state <> netWorkState.client Then
                ' A set disableHandsDiscount flag is turned into a rule. The basket_setDiscount
                ' action gets level 100, either by inserting a missing row or by updating an
                ' existing one. The flag is then cleared, so the conversion happens only once.
                If discount.disableHandsDiscount Then
                    Dim action As String = frm_usersRules.actions.basket_setDiscount.ToString
                    If SQLSelect("SELECT * FROM config_usersRules WHERE action='" & action & "'").Tables(0).Rows.Count = 0 Then
                        SQLInsertUpdate("INSERT INTO config_usersRules (action, level) VALUES ('" & action & "', 100)", True)
                    Else
                        SQLInsertUpdate("UPDATE config_usersRules SET level=100 WHERE action='" & action & "'", True)
                    End If
                    discount.disableHandsDiscount = False
                End If

                'Добавляем в БД начальное значение баланса
                If CyvaZa.main.workMode <> workModes.home Then
                    Dim table As DataTable = SQLSelect("SELECT value FROM config_numeric WHERE parametr='balance'").Tables(0)
                    ' The old INI value is copied only while no balance row exists. errValue means
                    ' the INI value is absent. Non-numeric text makes CType throw, and the outer
                    ' handler reports it.
                    If table.Rows.Count = 0 Then
                        Dim oldBalance As String = getSetup("Main", "minus_nal", "config.ini", True)
                        If oldBalance <> CyvaZa.errValue Then
                            Dim balance As Decimal = CType(oldBalance, Decimal)
                            CyvaZa.main.balance(-1) = balance
                        End If

                    End If
                End If
            End If

            'Если работаем на windows xp, то отключаем отправку отчетов на почту
            Try
                ' The OS name is lowered and matched with Like, so a name such as 'Microsoft
                ' Windows XP Professional' matches '*windows xp*'.
                If My.Computer.Info.OSFullName.ToLower Like "*windows xp*" Then
                    remoteControl.reportsToEmail = False
                End If
            Catch ex As Exception
                ' A failure to read the OS name is only logged, so the settings changes made above
                ' still stand.
                Nlogger.Error(ex, "Не удалось получить версию ОС для изменения настроек")
            End Try
        Catch ex As Exception
            frm_errorMsg.error("Ошибка изменения настроек", ex, True)
        End Try
    End Sub

    Private Sub createDefaultUsersRules()
        'исправление prava v usersRules
        Try
            ' Clients return before a transaction is opened, so this path never needs a rollback.
            If netWork.state = netWorkState.client Then Exit Sub
            ' All inserts share one transaction. If any step throws, the Catch rolls back every
            ' row inserted in this run.
            SQLbegin()

            Dim rulesArr() As frm_usersRules.actions =
                    {
                        frm_usersRules.actions.main_configs,
                        frm_usersRules.actions.reports_totalReport,
                        frm_usersRules.actions.reports_master,
                        frm_usersRules.actions.sales_delete,
                        frm_usersRules.actions.sales_return,
                        frm_usersRules.actions.waybill_journal,
                        frm_usersRules.actions.waybill_edit,
                        frm_usersRules.actions.waybill_delete,
                        frm_usersRules.actions.goods_delete,
                        frm_usersRules.actions.goodsCategories_delete,
                        frm_usersRules.actions.clients_delete,
                        frm_usersRules.actions.clients_list,
                        frm_usersRules.actions.goods_show_in_price,
                        frm_usersRules.actions.goodCard_editStock,
                        frm_usersRules.actions.inventarisation_do,
                        frm_usersRules.actions.inventarisation_journal,
                        frm_usersRules.actions.inventarisation_delete,
                        frm_usersRules.actions.goods_groupActions,
                        frm_usersRules.actions.writeOff_do,
                        frm_usersRules.actions.writeOff_journal,
                        frm_usersRules.actions.writeOff_delete,
                        frm_usersRules.actions.move_delete,
                        frm_usersRules.actions.sales_deletePayment,
                        frm_usersRules.actions.reports_totalReport_edit,
                        frm_usersRules.actions.clientGroups_edit,
                        frm_usersRules.actions.clients_changeGroup,
                        frm_usersRules.actions.clientsOrders_delete
                    }
            ' Only missing actions get a row with level 100. Existing rows keep the level they
            ' already have, so running this on every start changes nothing once the rows exist.
            For Each action As frm_usersRules.actions In rulesArr
                If SQLSelect("SELECT * FROM config_usersRules WHERE action='" & action.ToString & "'").Tables(0).Rows.Count = 0 Then
                    SQLInsertUpdate("INSERT INTO config_usersRules (action, level) VALUES ('" & action.ToString & "', 100)", True)
                End If
            Next

            SQlcommit()
        Catch ex As Exception
            SQLrollback()
            Dim message As String = "Ошибка при установке прав доступа по умолчанию"
            frm_errorMsg.error(message, ex, True)
        End Try
    End Sub

    ''' <summary>Переписываем файлы настроек из старого формата ini в xml</summary>
    Public Function moveIniSettingToXml() As Boolean
        ' Returns False only when the outer loop itself fails. Errors in single files are counted
        ' and reported without stopping, and the function still returns True.
        Try
            Dim countErrors As Integer = 0 'кол-во файлов, при обработке которых возникли ошибки

            ' Folders are relative to Paths.AppDataPath, and a folder that does not exist is
            ' skipped.
            Dim arr() As String = {"configs", "templates\ExcelImportToCatalog", "templates\ExcelImportToWaybill"}
            For Each folder As String In arr
                If Directory.Exists(Paths.AppDataPath & "\" & folder) Then
                    For Each fileName As String In Directory.GetFiles(Paths.AppDataPath & "\" & folder, "*.ini")
                        Try
                            ' Directory.GetFiles with a three-letter extension pattern also
                            ' matches longer extensions, so renamed files such as 'x.ini_old'
                            ' would come back here. This check drops them.
                            If fileName.EndsWith(".ini") = False Then Continue For

                            ' An existing XML sibling means the file was converted before. The INI
                            ' is left as it is and is not renamed in that case.
                            If File.Exists(Replace(fileName, ".ini", ".xml")) Then
                                Nlogger.Debug("Пропускаем файл, т.к. он был ранее сконвертирован:" & fileName)
                                Continue For
                            End If

                            Nlogger.Debug("Обработка файла: " & fileName)

                            Dim doc As New Xml.XmlDocument
                            Dim root = doc.CreateElement("root")
                            doc.AppendChild(root)

                            Dim section As String = String.Empty
                            Dim xmlSection As Xml.XmlElement = Nothing

                            'Читаем файл
                            For Each row As String In File.ReadAllLines(fileName, System.Text.Encoding.GetEncoding(1251))
                                ' Each line is read in code page 1251. A header line such as
                                ' '[Main]' closes the previous section element and starts a new
                                ' one named 'Main'. The flag stops that header from also being
                                ' parsed as a key.
                                Dim sectionChanded As Boolean = False 'была изменена секция, пропускаем обработку, т.к. уже все сделано
                                'Проверяем не секция ли начинает
                                If Trim(row) Like "[[]*[]]" Then
                                    'Добавляем предыдущую секцию
                                    If Not IsNothing(xmlSection) Then
                                        root.AppendChild(xmlSection)
                                    End If
                                    'Меняем секцию на текущую
                                    section = row
                                    section = Replace(section, "[", "")
                                    section = Replace(section, "]", "")
                                    section = Trim(section)
                                    xmlSection = doc.CreateElement(section)
                                    sectionChanded = True
                                End If

                                ' Lines before the first section, header lines and blank lines are
                                ' ignored.
                                If Not IsNothing(xmlSection) And sectionChanded = False And Trim(row).Length > 0 Then
                                    ' Splitting into at most two parts keeps '=' inside values:
                                    ' 'url=a=b' gives parameter 'url' and value 'a=b'. A non-blank
                                    ' line with no '=' yields only one part, so data(1) throws and
                                    ' the file is counted as an error.
                                    Dim data() As String = row.Split(New Char() {"="c}, 2)
                                    Dim parameter As String = Trim(data(0))
                                    Dim value As String = Trim(data(1))

                                    If parameter.Length > 0 Then
                                        ' XML element names cannot start with a digit.
                                        ' '4digitsinprice' therefore gets a fixed name, and any
                                        ' other key starting with a digit gets an 'n' prefix, so
                                        ' '5x' becomes 'n5x'.
                                        If parameter.ToLower = "4digitsinprice" Then parameter = "fourDigitsInPrice" 'Особое правило
                                        If IsNumeric(parameter.Substring(0, 1)) Then parameter = "n" & parameter

                                        Dim xmlElement As Xml.XmlElement = doc.CreateElement(parameter)
                                        xmlElement.InnerText = value
                                        xmlSection.AppendChild(xmlElement)
                                    End If
                                End If
                            Next
                            ' The last section has no header after it, so it is appended after the
                            ' loop.
                            If Not IsNothing(xmlSection) Then
                                root.AppendChild(xmlSection)
                            End If

                            ' The XML is saved before the INI is renamed with an '_old' suffix. If
                            ' the save throws, the INI stays in place and is tried again on the
                            ' next run.
                            doc.Save(Replace(fileName, ".ini", ".xml"))
                            File.Move(fileName, fileName & "_old")
                            Nlogger.Debug("Успешно сконвертирован файл настроек " & fileName)

                        Catch ex As Exception
                            countErrors += 1
                            frm_errorMsg.error("Не удалось сконвертировать файл настроек " & fileName, ex, False)
                        End Try
                    Next
                End If
            Next
            ' One summary warning is shown for all failed files, after every folder has been
            ' processed.
            If countErrors > 0 Then
                MessageBox.Show("Не удалось преобразовать " & countErrors & " файлов настроек. " & vbCrLf & vbCrLf &
                                "Перезапустите программу или обратитесь в службу технической поддержки. ", "TELLAVEL.Market",
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка конвертирования файлов настроек", ex, True)
            Return False
        End Try
    End Function

End Module
End Namespace
