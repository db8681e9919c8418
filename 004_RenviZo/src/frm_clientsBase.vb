' Shows the customer list in a grid, filtered by customer group and a search string, and fills it
' on a separate thread so the form stays responsive. Load builds the group list, checks access,
' starts a 100 ms timer and calls BaseLoad for the first fill. Typing only stamps _keyDownTime,
' and the timer calls BaseLoad once the search delay has passed. BaseLoad copies the current
' filter and starts a thread running loadClient2, which writes to the controls through Invoke.
' asyncLoadState is shared by both threads: BaseLoad sets Running, a second call sets Canceled,
' and the loader sets it back to Stopped on every return.
Namespace RenviZo
Public Class frm_clientsBase

    ''' <summary>
    ''' Stopped is the only state in which BaseLoad starts a new load. loadClient2 checks for
    ''' Canceled and resets the state to Stopped itself, so a cancel request is cleared only by the
    ''' loader.
    ''' </summary>
    Dim asyncLoadState As asyncLoadStates = asyncLoadStates.Stopped
    ''' <summary>
    ''' Time of the last search text change. A value one year ahead means no search is pending,
    ''' which keeps Timer1_Tick from calling BaseLoad.
    ''' </summary>
    Dim _keyDownTime As DateTime
    ''' <summary>
    ''' Starts at -1 and holds the id returned by the access checks. It is passed to the client card
    ''' and to the delete history, and reset to -1 when the form closes.
    ''' </summary>
    Public _autheredUserId As Integer = -1
    ''' <summary>
    ''' Copy of the search text and the selected group, made on the UI thread in BaseLoad, so the
    ''' loader thread reads fixed values instead of the controls.
    ''' </summary>
    Dim filter As New clientsFilter

    Public Sub Clients_base_Load() Handles MyBase.Load

        'заполняем список групп
        Dim _clientGroups As New List(Of myControls.comboBox.SelectionItem)
        ' The key "all" is the value loadClient2 compares against to skip group filtering.
        _clientGroups.Add(New myControls.comboBox.SelectionItem("all", locate.getStr(locate.strs.всеГруппы)))
        For Each CGroup As tellavel.db.clientsAndGroups.group In tellavel.db.clientsAndGroups.group.getGroupsList(True, -1)
            ' Group ids are stored as string keys. loadClient2 turns them back into numbers with
            ' CInt when it filters.
            _clientGroups.Add(New myControls.comboBox.SelectionItem(CGroup.id.ToString, CGroup.name))
        Next
        ' DisplayMember and ValueMember bind to the item's Display and Key properties, so
        ' SelectedValue in BaseLoad returns the key string.
        cmo_group.DataSource = _clientGroups
        cmo_group.DisplayMember = "Display"
        cmo_group.ValueMember = "Key"

        asyncLoadState = asyncLoadStates.Stopped


        BackColor = CyvaZa.design.backColor

        locate.translateForm(Me, Nothing)

        _autheredUserId = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.clients_list, -1, False)
        ' If access is refused, the form closes before the timer starts or any load runs.
        If _autheredUserId = defs.authUserId_cancel Then
            Me.Close()
            Exit Sub
        End If

        'устанавливаем размер и полоэение формы в соответствии с сохраненным
        formsDesign.setFormSize(Me, dg_clients, SplitContainer1, "")

        ''назначаем стиль кнопкам
        formsDesign.setButtonStyle(Nothing, Nothing, {cmd_add, cmd_delete, cmd_edit, cmd_filter}, Nothing)

        cmd_clearSearch.BackColor = txt_searchQuery.BackColor
        ' No search is pending at start. Only a text change arms the timer.
        _keyDownTime = Now.AddYears(1)
        ' The timer only polls. The real wait before a search is CyvaZa.main.searchDelay, checked
        ' in Timer1_Tick.
        Timer1.Interval = 100
        Timer1.Start()
        BaseLoad()
        txt_searchQuery.Clear()
        txt_searchQuery.Select()


        ' Read-only mode hides add and delete, but edit, print and export stay available.
        If Not Main.readOnlyMode Then Exit Sub

        'Только чтение
        cmd_add.Visible = False
        cmd_delete.Visible = False

    End Sub


    Private Enum asyncLoadStates
        Stopped
        Running
        Canceled
    End Enum

    Private Class clientsFilter
        Public query As String
        Public selectedGroupValue As String
    End Class

    ''' <summary>
    ''' Runs on the thread started by BaseLoad, so every control access goes through Invoke. It
    ''' returns the filtered count, 0 when canceled and -1 on error, and sets asyncLoadState to
    ''' Stopped on each of these paths. The ThreadStart wrapper discards the return value.
    ''' </summary>
    Private Function loadClient2() As Integer
        Try
            Nlogger.Debug("Начинаю асинхронную загрузку покупателей")

            'прячем таблицу, чтобы не было лагов при добавлении строк
            dg_clients.Invoke(Sub() dg_clients.Visible = False)

            ' Used only to log how long the load takes.
            Dim loadTimer As Stopwatch = New Stopwatch()
            loadTimer.Start()

            StatusStrip1.Invoke(Sub() ToolStripProgressBar1.Value = 0)
            StatusStrip1.Invoke(Sub() ToolStripProgressBar1.Visible = True)

            'Получаем список покупателей
            Dim _clients = tellavel.db.clientsAndGroups.client.getClientsList(True, -1)

            'Фильтруем список по фильтру
            'По выбанной группе
            If filter.selectedGroupValue <> "all" Then _clients = _clients.Where(Function(y) y.groupId = CInt(filter.selectedGroupValue))
            'по строке поиска
            If filter.query.Length > 0 Then
                ' Both sides are lowercased, so the match ignores case. For example, the query
                ' "Ann" matches the name "ANNA" or any phone, email or card containing "ann".
                Dim queryLower As String = filter.query.ToLower
                _clients = _clients.Where(Function(y) y.name.ToLower.Contains(queryLower) _
                                              OrElse
                                              y.phone.ToLower.Contains(queryLower) _
                                              OrElse
                                              y.email.ToLower.Contains(queryLower) _
                                              OrElse
                                              y.card.ToLower.Contains(queryLower))
            End If

            ' _clients is a deferred LINQ query. The filters and the sort run each time it is
            ' enumerated, including the Count calls used for the progress bar.
            If CyvaZa.design.descOrderSotr Then
                _clients = _clients.OrderByDescending(Function(y) y.id)
            Else
                _clients = _clients.OrderBy(Function(y) y.id)
            End If


            ' Per-client totals are fetched once and looked up by id inside the loop. A client
            ' with no totals record makes First throw, and the general handler then ends the load
            ' with -1.
            Dim clientsSumm As IEnumerable(Of tellavel.db.clientsAndGroups.client.clientSumms) = tellavel.db.clientsAndGroups.client.getLocalSummForAllClients(-1)
            Dim clientGroups As IEnumerable(Of tellavel.db.clientsAndGroups.group) = tellavel.db.clientsAndGroups.group.getGroupsList(False, -1)

            ' This check comes before the grid is touched, so a cancel here leaves the grid as
            ' BaseLoad cleared it.
            If asyncLoadState = asyncLoadStates.Canceled Then
                asyncLoadState = asyncLoadStates.Stopped
                Return 0
            End If

            ' The grid was hidden while the data was fetched and is shown again before rows are
            ' added.
            dg_clients.Invoke(Sub() dg_clients.Visible = True)

            Dim countAdded As Integer = 0
            Dim totalSaleSumm As Decimal = 0
            Dim totalCreditSumm As Decimal = 0
            Dim totalDepositSumm As Decimal = 0

            dg_clients.Invoke(Sub() dg_clients.Rows.Clear())
            Dim rowsBatch As New List(Of DataGridViewRow)

            Debug.WriteLine("clients in list: " & _clients.Count)
            For Each client As tellavel.db.clientsAndGroups.client In _clients


                ' A cancel during the loop leaves the rows already added in place. The next
                ' BaseLoad clears them.
                If asyncLoadState = asyncLoadStates.Canceled Then
                    asyncLoadState = asyncLoadStates.Stopped
                    Return 0
                End If

                countAdded += 1

                Dim clientSummf As tellavel.db.clientsAndGroups.client.clientSumms = clientsSumm.AsParallel.Where(Function(y) y.id = client.id).First

                totalSaleSumm += clientSummf.salesSumm
                totalCreditSumm += clientSummf.creditSum
                ' In a group flagged nonUseBonus, the deposit is zeroed before it is shown and
                ' summed. A client with a deposit of 150 in such a group shows 0 and adds 0 to the
                ' bonus total.
                If clientGroups.Where(Function(y As tellavel.db.clientsAndGroups.group) y.id = client.groupId).First.nonUseBonus Then clientSummf.depositSum = 0
                totalDepositSumm += clientSummf.depositSum


                Dim newRow = New DataGridViewRow
                ' The cell order must match the grid's column order. The id goes in the first
                ' cell, which clientEdit and cmd_delete_Click read as Cells(0). A birthday of 1
                ' January 1900 is shown as empty.
                newRow.CreateCells(dg_clients,
                                   client.id,
                                   clientGroups.Where(Function(y As tellavel.db.clientsAndGroups.group) y.id = client.groupId).First.name,
                                   client.card,
                                   client.name,
                                   client.phone,
                                   clientSummf.salesSumm,
                                   clientSummf.creditSum,
                                   clientSummf.depositSum,
                                   client.address,
                                   client.email,
                                   client.dateIn,
                                   If(client.birthday = New DateTime(1900, 1, 1), "", client.birthday),
                                   client.companyInfo.inn,
                                   client.companyInfo.kpp,
                                   client.companyInfo.rs,
                                   client.companyInfo.ks,
                                   client.companyInfo.bank,
                                   client.companyInfo.bik)
                rowsBatch.Add(newRow)
                ' For the first 50 clients, batches are flushed once they exceed 10 rows, so rows
                ' appear quickly. After that a batch waits until it exceeds 100 rows. Traced:
                ' flushes happen at clients 11, 22, 33 and 44, and the next batch holds clients 45
                ' to 145.
                If (rowsBatch.Count > 100) Or (countAdded < 50 And rowsBatch.Count > 10) Then
                    dg_clients.Invoke(Sub() dg_clients.Rows.AddRange(rowsBatch.ToArray))
                    rowsBatch.Clear()
                End If

                ' Footer totals are refreshed every 99 clients, so they grow visibly during a long
                ' load.
                If countAdded Mod 99 = 0 Then
                    StatusStrip1.Invoke(Sub()
                                            lbl_totalClients.Text = countAdded.ToString("N0")
                                            lbl_totalSaleSumm.Text = totalSaleSumm.ToString("N2")
                                            lbl_totalCredit.Text = totalCreditSumm.ToString("N2")
                                            lbl_totalBonusSumm.Text = totalDepositSumm.ToString("N2")
                                        End Sub)
                End If

                ' The progress value is a percentage of the filtered total, updated every 9
                ' clients. For example, 45 of 300 gives 15.
                If countAdded Mod 9 = 0 Then
                    StatusStrip1.Invoke(Sub() ToolStripProgressBar1.Value = CInt((countAdded / _clients.Count) * 100))
                    Application.DoEvents()
                End If

            Next

            'доавяем оставшуюся пачку
            If rowsBatch.Count > 0 Then
                ' Rows left over after the loop, fewer than the flush threshold, are added here.
                Debug.WriteLine("added: " & rowsBatch.Count)
                dg_clients.Invoke(Sub() dg_clients.Rows.AddRange(rowsBatch.ToArray))
                rowsBatch.Clear()
            End If


            StatusStrip1.Invoke(Sub()
                                    ' The final client count comes from the grid rows rather than
                                    ' countAdded.
                                    lbl_totalClients.Text = dg_clients.Rows.Count.ToString("N0")
                                    lbl_totalSaleSumm.Text = totalSaleSumm.ToString("N2")
                                    lbl_totalCredit.Text = totalCreditSumm.ToString("N2")
                                    lbl_totalBonusSumm.Text = totalDepositSumm.ToString("N2")
                                    ToolStripProgressBar1.Visible = False
                                End Sub)

            loadTimer.Stop()
            Nlogger.Debug("Покупатели загружена за " & loadTimer.Elapsed.TotalSeconds.ToString("N4") & " сек")

            asyncLoadState = asyncLoadStates.Stopped


            ' Counts the filtered query again to produce the return value.
            Return _clients.Count

        Catch ex As SQLite.SQLiteException
            ' Only "incomplete input" errors are logged. Any other SQLite error is shown to the user
            ' and ends the load with -1.
            If ex.Message.ToLower.Contains("incomplete input") Then Nlogger.Error(ex, "incomplete imput") Else frm_errorMsg.error("Ошибка при загрузке базы покупателей", ex, True)
            asyncLoadState = asyncLoadStates.Stopped
            Return -1
        Catch ex As ObjectDisposedException
            frm_errorMsg.error("Ошибка загрузки базы покупателей", ex, False)
            asyncLoadState = asyncLoadStates.Stopped
            Return -1
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке базы покупателей", ex, True)
            asyncLoadState = asyncLoadStates.Stopped
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Starts a load, or cancels the one already running. Must be called on the UI thread, because
    ''' it reads the search box and the group combo. A call made while a load is running does not
    ''' start a new one; it only marks the running load as canceled and rearms the timer.
    ''' </summary>
    Public Sub BaseLoad()

        If asyncLoadState <> asyncLoadStates.Stopped Then
            'Идет поиск
            Nlogger.Debug("Выполняется предыдущий поиск, отменяем")
            ' With _keyDownTime this close to now, the next tick after CyvaZa.main.searchDelay
            ' milliseconds calls BaseLoad again, and by then the canceled load should have
            ' stopped.
            _keyDownTime = Now.AddSeconds(0.01)
            asyncLoadState = asyncLoadStates.Canceled
            Exit Sub
        End If

        ' Set before the thread starts, so a call that arrives during the load takes the cancel
        ' branch.
        asyncLoadState = asyncLoadStates.Running

        Nlogger.Debug("Начинаю поиск контактов")
        dg_clients.Rows.Clear()

        ' Copying the filter here lets the user keep typing without changing the values the
        ' running load uses.
        filter = New clientsFilter With {.query = txt_searchQuery.Text,
                                         .selectedGroupValue = cmo_group.SelectedValue.ToString}

        Dim thread = New Threading.Thread(New Threading.ThreadStart(Function() loadClient2()))
        thread.Start()

    End Sub

    ''' <summary>
    ''' Needs exactly one selected row. The dialog gets the id from the first cell and the current
    ''' user id, and the list is reloaded after it closes whatever the outcome.
    ''' </summary>
    Private Sub clientEdit() Handles cmd_edit.Click, dg_clients.DoubleClick

        If dg_clients.SelectedRows.Count <> 1 Then
            locate.showTranslatedMsgBox(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись, "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim selectedRow = dg_clients.SelectedRows(0)
        With frm_ClientCard
            ._autheredUserId = _autheredUserId
            .clientId = selectedRow.Cells(0).Value
            .ShowDialog()
        End With
        BaseLoad()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Opens the same card form with clientId set to -1, then reloads so a newly saved client
    ''' appears.
    ''' </summary>
    Private Sub clientAdd() Handles cmd_add.Click
        With frm_ClientCard
            ._autheredUserId = _autheredUserId
            .clientId = -1
            .ShowDialog()
        End With
        BaseLoad()
        Exit Sub
    End Sub

    Private Sub СохранитьВExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СохранитьВExcelToolStripMenuItem.Click
        Call exportData.dataGridViewToFile(Me.dg_clients)
    End Sub

    Private Sub cmd_delete_Click(sender As Object, e As EventArgs) Handles cmd_delete.Click
        Try
            ' The checks run in order: network role, work mode, selection, access, then
            ' confirmation. Any one of them can end the delete before the database is touched.
            If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                MessageBox.Show("Функция доступна только на 'сервере'", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.выполненинеДанногоДействияНедопустимоВрежимеДомОфис),
                                "TELLAVEL.Market - " & Me.Text,
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim RowsCount As Integer = dg_clients.SelectedRows.Count

            If RowsCount = 0 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьХотяБыОднуЗапись),
                                "TELLAVEL.Market - " & Me.Text,
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If


            ' The access check can return a different user id. It replaces the field and is
            ' recorded in the history entries below.
            _autheredUserId = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.clients_delete, _autheredUserId, False)
            If _autheredUserId = defs.authUserId_cancel Then Exit Sub

            Dim answer As DialogResult = MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.выУвереныЧтоХотитеУдалить0Записей), RowsCount),
                                                         "TELLAVEL.Market - " & Me.Text,
                                                         MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If answer = Windows.Forms.DialogResult.Yes Then
                ' Each selected client is marked with is_deleted=1 rather than removed, and a
                ' delete action is saved to the history for it. All of this happens between
                ' SQLbegin and SQLcommit.
                SQLbegin()
                For Each ClientRow As DataGridViewRow In dg_clients.SelectedRows
                    Dim deletedClientId As Integer = ClientRow.Cells(0).Value
                    ' The id comes from an Integer variable, so only digits go into the SQL text.
                    SQLInsertUpdate("UPDATE clients SET is_deleted=1 WHERE id=" & deletedClientId, True)
                    Dim cAction = New tellavel.db.actionsHystory.action With {.actionType = tellavel.db.actionsHystory.action.actionsTypes.delete,
                                                                                 .subjectType = tellavel.db.actionsHystory.action.subjectTypes.client,
                                                                                 .subjectId = deletedClientId,
                                                                                 .userId = _autheredUserId}
                    cAction.save()

                Next
                SQLcommit()
            End If
            ' The list is reloaded whether or not the user confirmed the delete.
            BaseLoad()

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при удалении покупателей из списка", ex, True)
        End Try
    End Sub

    Private Sub ЗагрузитьИзExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ЗагрузитьИзExcelToolStripMenuItem.Click
        If CyvaZa.main.workMode = CyvaZa.workModes.home Then
            MessageBox.Show(
                locate.getMsg(locate.stringsForMsgs.выполненинеДанногоДействияНедопустимоВрежимеДомОфис),
                 "TELLAVEL.Market - " & Me.Text,
                 MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The list is reloaded after the import dialog so imported clients appear.
        frm_clientsAddFromExcel.ShowDialog()
        BaseLoad()
    End Sub

    Private Sub dg_clients_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dg_clients.ColumnHeaderMouseClick
        ' Only the columns in this array are offered in the header menu. The id column is not
        ' among them.
        myDesign.DGViews.createDGCollumnsMenu(sender, e, dg_clients, Me,
                             {cBarcode, cPhone, cGroupName, cSaleSumm, cCreditSumm, cDeposit, cAddress, cEmail, cDateTime, cBirthDate,
                             cCompanyInn, cCompanyKpp, cCompanyRs, cCompanyKs, cCompanyBank, cCompanyBik},
                             "")
    End Sub

    Private Sub frm_clientsBase_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'сохраняем размер и положение формы
        formsDesign.saveFormSize(Me, dg_clients, SplitContainer1, "")
        ' Clears the user id, so a later use of the form needs a new access check.
        _autheredUserId = -1
    End Sub

    Private Sub txt_searchQuery_TextChanged(sender As Object, e As EventArgs) Handles txt_searchQuery.TextChanged
        ' Only stamps the time. The search itself waits for Timer1_Tick.
        _keyDownTime = Now
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Debounce: with a searchDelay of 500, each keystroke restarts the wait, and the first
        ' tick more than 500 ms after the last keystroke runs BaseLoad once. Moving the stamp a
        ' year ahead stops further ticks from repeating the search.
        If (Now - _keyDownTime).TotalMilliseconds > CyvaZa.main.searchDelay Then
            _keyDownTime = Now.AddYears(1)
            BaseLoad()
        End If
    End Sub

    Private Sub cmd_clearSearch_Click(sender As Object, e As EventArgs) Handles cmd_clearSearch.Click
        ' If the box held text, clearing it raises TextChanged, so the reload goes through the
        ' timer.
        txt_searchQuery.Clear()
        txt_searchQuery.Select()
    End Sub

    ''' <summary>
    ''' Builds a table from the grid's visible rows, adding the full client and group records looked
    ''' up by id. The money columns come from the grid cells, so the report shows the same values as
    ''' the grid, including zeroed deposits.
    ''' </summary>
    Private Sub ПечататьToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ПечататьToolStripMenuItem.Click
        Try

            Dim AllClients = tellavel.db.clientsAndGroups.client.getClientsList(False, -1)
            Dim allGroups = tellavel.db.clientsAndGroups.group.getGroupsList(False, -1)

            Dim dtb As New DataTable("clients")
            dtb.Columns.Add("id", GetType(Integer))
            For Each fld As String In {"name", "email", "phone", "barcode", "address"}
                dtb.Columns.Add(fld, GetType(String))
            Next
            For Each fld As String In {"payed", "credit", "deposit", "discount"}
                dtb.Columns.Add(fld, GetType(Decimal))
            Next

            For Each row As DataGridViewRow In dg_clients.Rows
                ' Hidden rows are left out, so the report matches what the grid shows.
                If row.Visible = False Then Continue For
                Dim clID As Integer = row.Cells(cId.Index).Value
                Dim clnt As tellavel.db.clientsAndGroups.client = AllClients.Where(Function(cl) cl.id = clID).First
                Dim clntGroup As tellavel.db.clientsAndGroups.group = allGroups.Where(Function(gr) gr.id = clnt.groupId).First
                Dim clPayed As Decimal = row.Cells(cSaleSumm.Index).Value
                Dim clCredit As Decimal = row.Cells(cCreditSumm.Index).Value
                Dim clDeposit As Decimal = row.Cells(cDeposit.Index).Value

                dtb.Rows.Add(clID, clnt.name, clnt.email, clnt.phone, clnt.card, clnt.address,
                                clPayed, clCredit, clDeposit, clntGroup.discount)
            Next

            Dim idrTemplateDir As String = Funcs.Paths.AppDataPath & "\TemplatesFR\clientsCatalog"
            ' An empty file name means no template was chosen, and printing stops.
            Dim idrFileName As String = frm_selectFRtemplate._show(idrTemplateDir, False)

            If idrFileName.Length = 0 Then Exit Sub
            ' The preview offers only the print, save and page setup buttons.
            Dim FRset As New FastReport.EnvironmentSettings : FRset.PreviewSettings.Buttons = FastReport.PreviewButtons.Print Or FastReport.PreviewButtons.Save Or FastReport.PreviewButtons.PageSetup
            FRset.PreviewSettings.ShowInTaskbar = True

            Using rpt As New FastReport.Report
                With rpt
                    .Load(idrTemplateDir & "\" & idrFileName)
                    ' Registered under the name "clients", which is the data source name the
                    ' templates use.
                    .RegisterData(dtb, "clients")
                    printDocs.setReportCompanyInfo(rpt)

                    .Show()
                    .Dispose()
                End With
            End Using

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при печати покупателей", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Asks a running load to stop and stops the timer. It then pumps pending messages and waits
    ''' 300 ms, giving the loader time to see the cancel flag before the controls are disposed.
    ''' </summary>
    Private Sub frm_clientsBase_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        asyncLoadState = asyncLoadStates.Canceled
        Timer1.Stop()
        Application.DoEvents()
        Threading.Thread.Sleep(300)
    End Sub

    Private Sub cmd_filter_Click(sender As Object, e As EventArgs) Handles cmd_filter.Click
        ' Each click shows or hides the filter panel.
        SplitContainer1.Panel1Collapsed = Not SplitContainer1.Panel1Collapsed
    End Sub

    Private Sub cmo_group_DropDownClosed(sender As Object, e As EventArgs) Handles cmo_group.DropDownClosed
        ' The list is reloaded each time the dropdown closes, even if the selected group did not
        ' change.
        BaseLoad()
    End Sub
End Class
End Namespace
