' Shows a journal of incoming waybills filtered by date range, supplier and a search string, and
' acts on the selected grid rows: add, edit, soft delete, print, send to price tags, group edit,
' transfer and sale. The date pickers, supplier button, deletion and a 250 ms timer all go through
' loadWaybillsList. That method either starts a worker thread running asyncLoadList or, if one is
' busy, flags it Canceled. The shared asyncLoadState flag is the only hand-off between the UI
' thread and the worker, and the worker sets it back to Stopped when it finishes or exits.
' keyDownTime links the search box, the timer and the loader so that typing triggers one delayed
' reload. Rights checks compare rule levels against autheredUserId, which is set by the access
' prompt on load.
Imports System.ComponentModel

Namespace RenviZo
Public Class frm_waybillsJournal
    ''' <summary>
    ''' Id returned by the access prompt on load; replaced when deletion needs a higher level,
    ''' passed to opened cards and history records, and set to -1 when the form closes.
    ''' </summary>
    Private autheredUserId As Integer
    ''' <summary>
    ''' Supplier filter; -1 means all suppliers and is the value set on load and when the selection
    ''' dialog returns -1.
    ''' </summary>
    Dim selectedSupplier As Integer = -1
    ''' <summary>
    ''' Cleared on load; the loader declares a local of the same name for each row, so it never
    ''' writes this field.
    ''' </summary>
    Private wbNumber As String = String.Empty
    ''' <summary>
    ''' Moment of the last keystroke in the search box; the timer reloads once searchDelay ms have
    ''' passed since it, and setting it far in the future keeps the timer idle.
    ''' </summary>
    Dim keyDownTime As Date

    ''' <summary>
    ''' Stopped becomes Running in loadWaybillsList. Running becomes Canceled on a new request or on
    ''' closing. The worker turns Canceled or Running back into Stopped.
    ''' </summary>
    Private Enum asyncLoadStates
        Stopped
        Running
        Canceled
    End Enum

    Dim asyncLoadState As asyncLoadStates = asyncLoadStates.Stopped

    ''' <summary>
    ''' Reloads when either date picker's drop-down closes.
    ''' </summary>
    Private Sub changeDate() Handles date_1.CloseUp, date_2.CloseUp
        loadWaybillsList()
    End Sub

    ''' <summary>
    ''' Footer paid and credit labels follow the visibility of their grid columns; called before
    ''' each load and whenever a column's visibility changes.
    ''' </summary>
    Private Sub hideShowLbls()
        lbl_payText.Visible = cPayedSumm.Visible
        lbl_paySumm.Visible = cPayedSumm.Visible
        lbl_creditText.Visible = cCredit.Visible
        lbl_creditSumm.Visible = cCredit.Visible
    End Sub

    ''' <summary>
    ''' Runs on a worker thread, so every change to grid or status bar controls is marshalled with
    ''' Invoke.
    ''' </summary>
    Private Sub asyncLoadList()
        Try
            Dim sw = New Stopwatch
            sw.Start()
            PublicSub.Nlogger.Debug("Начинаю загрузку журнала поступлений")

            StatusStrip1.Invoke(Sub() ToolStripProgressBar1.Visible = True)
            StatusStrip1.Invoke(Sub() lbl_loading.Visible = True)
            StatusStrip1.Invoke(Sub() ToolStripProgressBar1.Value = 0)
            StatusStrip1.Invoke(Sub() lbl_loading.Text = ToolStripProgressBar1.Value.ToString("N0") & " %")

            Dim searchDate1, searchDate2 As Date
            Dim searchStr As String
            Dim wbList As IEnumerable(Of tellavel.db.waybills.waybill)
            Dim usersList As List(Of tellavel.db.Users.user)
            Dim suppliersList As List(Of tellavel.db.other.suppliers.supplier)

            ' Pushing the keystroke time a year ahead makes (Now - keyDownTime) negative, so the
            ' timer stays idle until the user types again.
            keyDownTime = Now.AddYears(1)

            Dim wbRowsList As New List(Of DataGridViewRow)

            Dim wbCount As Integer

            Dim waybillsCount As Integer = 0
            Dim summGoods As Decimal = 0
            Dim summResult As Decimal = 0
            Dim summPayed As Decimal = 0

            searchDate1 = date_1.Value.Date
            ' Makes the upper bound inclusive for the whole last day, e.g. date_2 on the 10th
            ' gives the 10th at 23:59:59.999.
            searchDate2 = date_2.Value.Date.AddDays(1).AddMilliseconds(-1)
            searchStr = Trim(txt_search.Text.ToLower)

            ' Soft-deleted waybills are dropped here; the rest of the filtering and sorting builds
            ' on this query.
            wbList = From x In tellavel.db.waybills.getWaybillsList()
            Where Not x.isDeleted And
                x.dateTime >= searchDate1 And x.dateTime <= searchDate2

            If CyvaZa.design.descOrderSotr Then
                wbList = From x In wbList
                         Order By x.dateTime Descending
            Else
                wbList = From x In wbList
                         Order By x.dateTime
            End If

            usersList = tellavel.db.Users.GetUsersList(False).ToList
            suppliersList = tellavel.db.other.suppliers.getSupplieersList().ToList

            ' ToList materialises the filtered sequence, so the loop below and the Count call in
            ' the progress update work on a fixed list.
            If selectedSupplier <> -1 Then wbList = (From x In wbList Where x.supplierId = selectedSupplier).ToList

            ' With auto numbering the search matches the id as text, otherwise the stored number,
            ' both as a case-insensitive substring; "12" matches ids 112 and 120.
            If searchStr.Length > 0 Then
                If CyvaZa.ext.autoNumerateWaybills Then
                    wbList = (From x In wbList Where x.id.ToString.Contains(searchStr)).ToList
                Else
                    wbList = (From x In wbList Where x.number.ToLower.Contains(searchStr.ToLower)).ToList
                End If
            End If

            ' First cancellation checkpoint, after the data is fetched and before the grid is
            ' touched; resetting to Stopped lets the retry scheduled by loadWaybillsList start a
            ' fresh load.
            If asyncLoadState = asyncLoadStates.Canceled Then
                asyncLoadState = asyncLoadStates.Stopped
                Return
            End If

            Debug.WriteLine("Данные из БД загружены за " & sw.Elapsed.TotalSeconds.ToString("N4"))

            ' The grid is cleared only once loading has succeeded, so a cancelled load leaves the
            ' previous rows in place.
            dg_waybillsList.Invoke(Sub() dg_waybillsList.Rows.Clear())

            wbCount = 0

            waybillsCount = 0
            summGoods = 0
            summResult = 0

            wbRowsList = New List(Of DataGridViewRow)

            For Each wb In wbList
                ' Checked on every waybill so a newer search interrupts a long fill quickly; rows
                ' already added stay in the grid.
                If asyncLoadState = asyncLoadStates.Canceled Then
                    Debug.WriteLine("search canceled")
                    asyncLoadState = asyncLoadStates.Stopped
                    Return
                End If

                Dim wbSupplier, wbPerson As String

                ' Shown number follows the same rule as the search, so what the user types matches
                ' what is displayed.
                Dim wbNumber As String = If(CyvaZa.ext.autoNumerateWaybills, wb.id.ToString, wb.number)
                Dim supplierId As Integer = wb.supplierId
                Dim userId As Integer = wb.userId

                ' A supplier id of -1 means the waybill has no supplier and shows an empty name.
                If wb.supplierId <> -1 Then
                    wbSupplier = suppliersList.Where(Function(x) x.id = supplierId).SingleOrDefault.shortName
                Else
                    wbSupplier = ""
                End If

                ' Ids of zero or less, or ids not in the user list, give an empty name; the Any
                ' test keeps Single from throwing on a missing user.
                If wb.userId > 0 Then
                    If usersList.Any(Function(x) x.id = userId) Then
                        wbPerson = usersList.Single(Function(x) x.id = userId).alias
                    Else
                        wbPerson = ""
                    End If
                Else
                    wbPerson = ""
                End If

                ' Only non-deleted items count. For items 2 × 50 and 3 × 10 the goods count is 5
                ' and the sum is 130.
                Dim wbItems = wb.itemsList.Where(Function(x) Not x.isDeleted).ToList
                Dim wbGoodsCount As Decimal = wbItems.Sum(Function(x) x.quantity)
                Dim wbSumm As Decimal = wbItems.Sum(Function(x) x.quantity * x.incomePrice)
                Dim wbPayed As Decimal

                ' A waybill without payments is treated as fully paid, so its debt cell (sum minus
                ' paid) is 0.
                If wb.withPayments Then
                    wbPayed = wb.paymentsList.Where(Function(x) Not x.isDeleted).Sum(Function(x) x.summ)
                Else
                    wbPayed = wbSumm
                End If

                wbCount += 1

                Dim row As New DataGridViewRow
                ' Cell values must follow the grid's column order; the id in column 0 is what
                ' every action handler reads from the selected rows.
                row.CreateCells(dg_waybillsList, New Object() _
                                {wb.id, wb.dateTime, wbNumber, wbSupplier,
                                wbGoodsCount, wbSumm, wbPayed, wbSumm - wbPayed,
                                 wb.comment, wbPerson, If(wb.inWay, "Да", "Нет")})
                wbRowsList.Add(row)

                ' Rows are added in batches. While fewer than 50 waybills are done, the buffer is
                ' flushed once it holds more than 10 rows, so the 11th row triggers the first
                ' flush. After that, flushes happen when it exceeds 100 rows.
                If wbRowsList.Count > 100 Or (wbCount < 50 And wbRowsList.Count > 10) Then
                    dg_waybillsList.Invoke(Sub() dg_waybillsList.Rows.AddRange(wbRowsList.ToArray))
                    wbRowsList.Clear()
                End If

                ' summGoods is the total quantity shown in lbl_goods.
                waybillsCount += 1
                summGoods += wbGoodsCount
                summResult += wbSumm
                summPayed += wbPayed

                ' Every 99th waybill refreshes the footer totals so they grow during a long load.
                If wbCount Mod 99 = 0 Then
                    StatusStrip1.Invoke(Sub() lbl_wayBills.Text = waybillsCount.ToString("N0"))
                    StatusStrip1.Invoke(Sub() lbl_goods.Text = summGoods.ToString("# ##0.####"))
                    StatusStrip1.Invoke(Sub() lbl_summ.Text = summResult.ToString("N2"))
                    StatusStrip1.Invoke(Sub() lbl_paySumm.Text = summPayed.ToString("N2"))
                    StatusStrip1.Invoke(Sub() lbl_creditSumm.Text = (summResult - summPayed).ToString("N2"))
                End If

                ' Every 9th waybill moves the progress bar to the share done, e.g. 45 of 300 gives
                ' 15; DoEvents keeps the form responsive.
                If (wbCount Mod 9 = 0) Then
                    StatusStrip1.Invoke(Sub() lbl_loading.Text = ToolStripProgressBar1.Value.ToString("N0") & " %")
                    StatusStrip1.Invoke(Sub() ToolStripProgressBar1.Value = CInt(wbCount / wbList.Count * 100))
                    Application.DoEvents()
                End If

            Next

            ' Flushes whatever the last batch left below the threshold.
            If wbRowsList.Count > 0 Then
                dg_waybillsList.Invoke(Sub() dg_waybillsList.Rows.AddRange(wbRowsList.ToArray))
                wbRowsList.Clear()
            End If

            ' Final totals replace any partial values shown during the loop.
            StatusStrip1.Invoke(Sub() ToolStripProgressBar1.Visible = False)
            StatusStrip1.Invoke(Sub() lbl_loading.Visible = False)

            StatusStrip1.Invoke(Sub() lbl_wayBills.Text = waybillsCount.ToString("N0"))
            StatusStrip1.Invoke(Sub() lbl_goods.Text = summGoods.ToString("# ##0.####"))
            StatusStrip1.Invoke(Sub() lbl_summ.Text = summResult.ToString("N2"))
            StatusStrip1.Invoke(Sub() lbl_paySumm.Text = summPayed.ToString("N2"))
            StatusStrip1.Invoke(Sub() lbl_creditSumm.Text = (summResult - summPayed).ToString("N2"))

            Application.DoEvents()

            ' Marks the worker finished so the next loadWaybillsList call can start a new thread.
            asyncLoadState = asyncLoadStates.Stopped
            PublicSub.Nlogger.Debug("Журнал поступлений загружен за " & sw.Elapsed.TotalSeconds.ToString("N4"))
        Catch ex As ObjectDisposedException
            PublicSub.Nlogger.Error(ex, "Не удалось загрузить журнал поступлений")
        Catch ex As Exception
            ' Any other failure frees the flag so later loads are not blocked, and reports the
            ' error without closing the form.
            asyncLoadState = asyncLoadStates.Stopped
            frm_errorMsg.error("Ошибка загрузки журнала поступлений", ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Single entry point for reloading. If a worker is busy, it asks it to stop and sets
    ''' keyDownTime just past now, so the timer calls back here after searchDelay. Each such call
    ''' repeats the request until the worker has returned to Stopped.
    ''' </summary>
    Sub loadWaybillsList()
        hideShowLbls()

        If asyncLoadState <> asyncLoadStates.Stopped Then
            PublicSub.Nlogger.Debug("Выполняется предыдущий поиск, отменяем")
            keyDownTime = Now.AddSeconds(0.01)
            asyncLoadState = asyncLoadStates.Canceled
            Return
        End If

        ' The flag is set before the thread starts so a second call arriving meanwhile already
        ' sees the load as busy.
        asyncLoadState = asyncLoadStates.Running
        Dim thread = New Threading.Thread(AddressOf asyncLoadList)
        thread.Start()
    End Sub


    Private Sub frm_waybillsJournal_Load(sender As Object, e As EventArgs) Handles Me.Load
        asyncLoadState = asyncLoadStates.Stopped

        selectedSupplier = -1
        wbNumber = String.Empty

        ' Keeps the timer idle until the first keystroke; the initial load is started directly
        ' below.
        keyDownTime = Now.AddYears(1)
        Timer1.Interval = 250
        Timer1.Start()

        ' Cancelling the access prompt closes the form before any data is loaded.
        autheredUserId = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.waybill_journal, -1, False)

        If autheredUserId = defs.authUserId_cancel Then
            Me.Close()
            Return
        End If

        ' Amounts are visible when the user's rule level reaches the level required for the
        ' in-price action.
        Dim showSumms As Boolean = frm_usersRules.getLevel(frm_usersRules.actions.waybill_inprice) <= frm_usersRules.getUserRuleAccess(autheredUserId)

        miWaybillToSale.Visible = CyvaZa.ext.saleFromWaybill

        ' A failure to set the splitter position is ignored so the form still opens.
        Try
            SplitContainer1.SplitterDistance = group_filter.Height + 5
        Catch ex As Exception
        End Try

        ' Paid and debt columns start hidden; users allowed to see amounts can show them from the
        ' column header menu.
        cPayedSumm.Visible = False
        cCredit.Visible = False

        Me.BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, New Object() {lbl_goods, lbl_summ, lbl_wayBills})


        formsDesign.setFormSize(Me, dg_waybillsList, SplitContainer1, "")

        formsDesign.setButtonStyle(Nothing, Nothing, New Button() {cmd_add, cmd_delete, cmd_edit, cmd_menu, cmd_print, cmd_search, cmd_supplier}, Nothing)

        miPrintDoc.Text = locate.getStr(locate.strs.накладная)
        miPrintPriceTags.Text = locate.getStr(locate.strs.ценники)
        miPrintLabels.Text = locate.getStr(locate.strs.этикетки)

        If showSumms = False Then
            cSumm.Visible = False
            cPayedSumm.Visible = False
            cCredit.Visible = False
            lbl_summ.Visible = False
            lbl_summText.Visible = False
        End If

        ' Default start of the period: 0 is a year back, 1 three months, 2 one month, 3 a week;
        ' any other value falls back to a year.
        Select Case CyvaZa.ext.journalDefaultPeriod
            Case 0
                date_1.Value = Now.AddYears(-1)
            Case 1
                date_1.Value = Now.AddMonths(-3)
            Case 2
                date_1.Value = Now.AddMonths(-1)
            Case 3
                date_1.Value = Now.AddDays(-7)
            Case Else
                date_1.Value = Now.AddYears(-1)
        End Select

        date_2.Value = Now

        ' Must follow the date setup because the loader reads both pickers.
        loadWaybillsList()

        ' Read-only mode hides adding, deleting, the extra menu and printing; editing stays
        ' available.
        If Main.readOnlyMode Then
            cmd_add.Visible = False
            cmd_delete.Visible = False
            cmd_menu.Visible = False
            cmd_print.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Добавляет накладную
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmd_add_Click(sender As Object, e As EventArgs) Handles cmd_add.Click
        ' Only allowed when the network state is not client; opens an empty card with -1 for both
        ' the user and waybill ids.
        If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
            MessageBox.Show("Функция доступна только на 'сервере'", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim frm As New frm_waybillCard
        With frm
            ._autheredUserId = -1
            ._waybillId = -1
            .Show()
        End With

    End Sub

    ''' <summary>
    ''' Soft-deletes the selected waybills. It returns card-paid amounts to the cash box, takes the
    ''' received quantities back out of stock and writes a history record for each.
    ''' </summary>
    Private Sub deleteWaybills() Handles cmd_delete.Click
        Try
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                MessageBox.Show("Выполнение данного действия недопустимо в режиме Дом\Офис", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                MessageBox.Show("Функция доступна только на 'сервере'", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ' Deletion is refused while any waybill card is open, since a card could be editing
            ' one of the rows being deleted.
            Dim whForms As IEnumerable(Of frm_waybillCard) = Application.OpenForms().OfType(Of frm_waybillCard)()
            If whForms.Count > 0 Then
                MessageBox.Show("Открыто одна или несколько накладных. Удалять накладные нельзя, когда редактируются другие." &
                                vbNewLine & vbNewLine &
                                "Закройте все редактируемые накладные и повторите попытку.",
                                "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ' If the current user's level is too low, the access prompt runs again and its user
            ' becomes the one recorded in history.
            Dim level As Integer = frm_usersRules.getLevel(frm_usersRules.actions.waybill_delete)
            Dim userLevel As Integer = frm_usersRules.getUserRuleAccess(autheredUserId)
            If level > userLevel Then
                autheredUserId = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.waybill_delete, -1, False)

                ' Ничего не делаем, если не авторизован
                If autheredUserId = defs.authUserId_cancel Then Return
            End If

            'Выбираем записи
            Dim countWaybills As Integer
            countWaybills = dg_waybillsList.SelectedRows.Count

            If countWaybills = 0 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьХотяБыОднуНакладную), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            'Спрашиваем
            Dim result As DialogResult
            result = MessageBox.Show("Удаление накладных влечет за собой уменьшение остатка товаров (если накладная не в статусе ""Еще в пути"")." & vbNewLine & vbNewLine &
                                    String.Format("Уверены, что хотите удалить {0} накладных?", countWaybills), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If result = Windows.Forms.DialogResult.Yes Then


                ' All selected waybills are processed inside one SQL transaction committed after
                ' the loop.
                SQL.SQLbegin()
                Dim totalPayedBack As Decimal = 0
                For Each row As DataGridViewRow In dg_waybillsList.SelectedRows

                    'id накладной
                    Dim wbId As Integer = row.Cells(0).Value

                    'Помечаем накладную как удаленную
                    SQL.SQLInsertUpdate("UPDATE waybills SET is_deleted=1 WHERE id=" & wbId, True)

                    ' Status is read after the soft delete by id, which matches the row whether or
                    ' not it is deleted.
                    Dim wbSelect As DataTable = SQL.SQLSelect("SELECT in_way, with_payments FROM waybills WHERE id=" & wbId).Tables(0)
                    Dim withPayments As Boolean = CInt(wbSelect.Rows(0)("with_payments")) = 1

                    'Если с платежами, то возвращаем деньги из кассы
                    If withPayments Then
                        ' Only payments with method 2 count as cash paid; TOTAL yields 0 when
                        ' there are none, and the sum is added back to moneyInBox(-1).
                        Dim wayBillPayments As Decimal = SQL.SQLSelect("SELECT TOTAL(summ) FROM waybill_payments WHERE method=2 and is_deleted=0 and waybill_id=" & wbId).Tables(0).Rows(0)(0)
                        totalPayedBack += wayBillPayments
                        CyvaZa.main.moneyInBox(-1) = CyvaZa.main.moneyInBox(-1) + wayBillPayments
                    End If

                    'Если не в пути, то уменьшаем остаток на товары из выбранных накладных
                    Dim inWay As Boolean = CBool(wbSelect.Rows(0)("in_way"))
                    ' Waybills still in transit never added to stock, so their goods are not
                    ' subtracted.
                    If Not inWay Then
                        Dim wbItems As DataTable = SQL.SQLSelect("SELECT good_id, income FROM waybill_items WHERE waybill_id=" & wbId & " and is_deleted =0").Tables(0)
                        For Each wbItemRow As DataRow In wbItems.Rows
                            Dim goodId As Integer = wbItemRow(0)
                            Dim count As Decimal = wbItemRow(1)

                            SQL.SQLInsertUpdate("UPDATE goods SET stock=stock-(" & Funcs.SummSQL(count) & ") WHERE id=" & goodId, True)
                        Next
                    End If

                    ' One delete record per waybill, attributed to autheredUserId.
                    Dim actHyst As New tellavel.db.actionsHystory.actionHystory
                    With actHyst
                        .actionType = tellavel.db.actionsHystory.action.actionsTypes.delete
                        .subjectType = tellavel.db.actionsHystory.action.subjectTypes.waybill
                        .userId = autheredUserId
                        .subjectId = wbId
                        .comment = ""
                        .save()
                    End With

                Next
                SQL.SQlcommit()

                ' Cash returned from all deleted waybills is reported once as a single total.
                If totalPayedBack <> 0 Then
                    MessageBox.Show("Удаленные накладные содержали платежи ""Из кассы"" на сумму " & totalPayedBack.ToString("N2") & ". Данная сумма прибавлена к наличным в кассе", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                loadWaybillsList()
            End If

        Catch ex As Exception
            frm_errorMsg.error("Ошибка удаления накладной из журнала поступлений", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Меняет накладную вне зависимости от того на какую ячейку в строке накладной юзер нажал
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmd_edit_Click(sender As Object, e As EventArgs) Handles cmd_edit.Click, dg_waybillsList.CellDoubleClick
        ' Also wired to double-clicking a cell, so any cell of the row opens that waybill. Exactly
        ' one row must be selected.
        If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
            MessageBox.Show("Функция доступна только на 'сервере'", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If dg_waybillsList.SelectedRows.Count <> 1 Then MsgBox("Необходимо выбрать 1 накладную") : Exit Sub
        Dim selectedWaybill As Integer = dg_waybillsList.SelectedRows(0).Cells(0).Value

        Dim whForms As IEnumerable(Of frm_waybillCard) = Application.OpenForms().OfType(Of frm_waybillCard)()
        ' An already open card for the same waybill is brought to the front instead of opening a
        ' second editor.
        If whForms.Where(Function(w) w._waybillId = selectedWaybill).Count > 0 Then
            MessageBox.Show("Данная накладная уже редактируется!", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            whForms.Where(Function(w) w._waybillId = selectedWaybill).First.Activate()
        Else
            Dim frm As New frm_waybillCard
            With frm
                ._autheredUserId = autheredUserId
                ._waybillId = selectedWaybill
                .Show()
            End With

        End If

    End Sub

    Private Sub cmd_print_Click(sender As Object, e As EventArgs) Handles cmd_print.Click
        ' Drops the print menu down from the button's bottom-left corner.
        print_menu.Show(Funcs.bottomLeftCorner(cmd_print))
    End Sub

    ''' <summary>
    ''' Builds an in-memory "goods" table for exactly one selected waybill. A report template chosen
    ''' by the user gets the table plus header parameters and is shown in preview.
    ''' </summary>
    Private Sub printDoc()
        Try
            If dg_waybillsList.SelectedRows.Count <> 1 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Column names and types here are what the report template binds to under the data
            ' name "goods".
            Dim gc As New DataTable("goods")

            Dim strFields() As String = New String() {"barcode", "name", "ext1", "ext2", "ext3", "ext4", "ext5", "groupName"}
            For Each strfld As String In strFields
                gc.Columns.Add(strfld, GetType(String))
            Next

            Dim decFields() As String = New String() {"inprice", "income", "price"}
            For Each strfld As String In decFields
                gc.Columns.Add(strfld, GetType(Decimal))
            Next

            Dim selectedWaybillId As Integer = dg_waybillsList.SelectedRows(0).Cells(0).Value
            Dim wbSelect As DataRow = SQL.SQLSelect("SELECT " & _
                                          "date_time, " & _
                                          " supplier_id, user_id, number, " & _
                                          "comment, " & _
                                          "in_way" & _
                                          " FROM waybills WHERE id=" & selectedWaybillId).Tables(0).Rows(0)

            ' Fields are read by position, following the column order of the SELECT above.
            Dim wbDate As Date = wbSelect(0)
            Dim wbSupplierId As Integer = wbSelect(1)
            Dim wbUserId As Integer
            ' A null user becomes -1 and prints as a blank line to be filled in by hand.
            If IsDBNull(wbSelect(2)) Then
                wbUserId = -1
            Else
                wbUserId = wbSelect(2)
            End If

            Dim wbNum As String = If(CyvaZa.ext.autoNumerateWaybills, selectedWaybillId.ToString, Funcs.ToType.str(wbSelect(3)))
            Dim userName, supplierName As String

            If wbUserId = -1 Then
                userName = "_________________________"
            Else
                userName = Collections.userName(wbUserId, True)
            End If

            If wbSupplierId = -1 Then
                supplierName = "-"
            Else
                supplierName = SQL.SQLSelect("SELECT short_name FROM suppliers WHERE id=" & wbSupplierId).Tables(0).Rows(0)(0).ToString
            End If

            Dim showSumms As Boolean = frm_usersRules.getLevel(frm_usersRules.actions.waybill_inprice) <= frm_usersRules.getUserRuleAccess(autheredUserId)

            Dim dataForDraftBeer As Boolean = CyvaZa.main.egais.stockDraftBeerInDal

            ' Column positions 0 to 10 are read by index below: position 1 is the category name
            ' and position 2 the good name.
            Dim selectGoods As DataTable = SQL.SQLSelect("SELECT " & _
                                                        "g.barcode, " & _
                                                        "gc.name, " & _
                                                        "g.name, " & _
                                                        "g.ext1, " & _
                                                        "g.ext2, " & _
                                                        "g.ext3, " & _
                                                        "g.ext4, " & _
                                                        "g.ext5, " & _
                                                        "wbi.income, " & _
                                                        "wbi.in_price, " & _
                                                        "g.price, " & _
                                                        "wbi.mod_id as mod_id, " & _
                                                        "gc.goods_type " & _
                                                    "FROM goods as g, goodsCategories as gc, waybill_items as wbi " & _
                                                    "WHERE gc.id=g.group_id and " & _
                                                    "g.id=wbi.good_id and wbi.is_deleted=0 and " & _
                                                    "wbi.waybill_id=" & selectedWaybillId).Tables(0)

            For Each row As DataRow In selectGoods.Rows

                Dim goodBarcode As String = row(0).ToString
                Dim goodName As String = row(2).ToString
                Dim gtoupName As String = row(1).ToString
                Dim ext1 As String = row(3).ToString
                Dim ext2 As String = row(4).ToString
                Dim ext3 As String = row(5).ToString
                Dim ext4 As String = row(6).ToString
                Dim ext5 As String = row(7).ToString
                Dim income As Decimal = row(8)
                Dim inprice As Decimal = row(9)
                Dim salePrice As Decimal = row("price")
                ' Assigning Nothing to a Decimal gives 0, so users without amount rights get a
                ' zero in-price on the printout.
                If Not showSumms Then inprice = Nothing

                Dim modId As Integer = row("mod_id")

                ' A modification name is appended in brackets, e.g. "Shirt" with modification "XL"
                ' prints as "Shirt [XL]".
                If modId <> -1 Then
                    Dim modRow As DataRow = SQL.SQLSelect("SELECT name as name FROM goods_modifications WHERE id=" & modId).Tables(0).Rows(0)
                    Dim modName As String = modRow("name").ToString

                    goodName = goodName & " [" & modName & "]"
                End If

                ' When that flag is on, the sale price of goods of type pivoRazliv is multiplied
                ' by 10 before printing.
                If dataForDraftBeer Then
                    Dim goodTypeBeer As Integer = row("goods_type")
                    If goodTypeBeer = tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv Then
                        salePrice = salePrice * 10
                    End If
                End If

                ' Values follow the column order of gc: eight text fields, then inprice, income
                ' and price.
                gc.Rows.Add(goodBarcode,
                            goodName,
                            ext1,
                            ext2,
                            ext3,
                            ext4,
                            ext5,
                            gtoupName,
                            inprice,
                            income,
                            salePrice)
            Next

            Dim userSettings As New FastReport.EnvironmentSettings
            With userSettings
                .PreviewSettings.Buttons = FastReport.PreviewButtons.Print Or FastReport.PreviewButtons.Save Or FastReport.PreviewButtons.PageSetup
                .PreviewSettings.ShowInTaskbar = True
            End With

            ' An empty file name from the template picker means the user cancelled, so nothing is
            ' printed.
            Dim path As String = Funcs.Paths.AppDataPath & "\TemplatesFR\waybill"
            Dim file As String = frm_selectFRtemplate._show(path, False)
            If file.Length = 0 Then Exit Sub

            ' The Using block disposes the report once the preview call returns.
            Using report As New FastReport.Report()
            With report
                .Load(path & "\" & file)
                .RegisterData(gc, "goods")
                printDocs.setReportCompanyInfo(report)

                .SetParameterValue("UserName", userName)
                .SetParameterValue("dateTime", wbDate)
                .SetParameterValue("number", wbNum)
                .SetParameterValue("supplierName", supplierName)
                .Show()
            End With
            End Using
        Catch ex As Exception
            frm_errorMsg.error("Ошибка печати документа для накладной", ex, True)
        End Try
    End Sub

    Private Sub miPrintDoc_Click(sender As Object, e As EventArgs) Handles miPrintDoc.Click
        printDoc()
    End Sub

    ''' <summary>
    ''' Works on all selected waybills. Each of their goods is added to the price tag or label form;
    ''' labels take the received quantity, price tags one per good.
    ''' </summary>
    Private Sub printPriceTags(isLables As Boolean)
        Try
            If dg_waybillsList.SelectedRows.Count = 0 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьХотяБыОднуНакладную), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim frm As New frm_goodsListForActions()

            If isLables Then
                frm._show(frm_goodsListForActions.actionsWithGoods.printLables, -1)
            Else
                frm._show(frm_goodsListForActions.actionsWithGoods.printPricePags, -1)
            End If
            ' Stops when the action form's grid has no columns after it was shown.
            If frm.dg_goodsList.ColumnCount = 0 Then Exit Sub

            Dim selectedIds As String = String.Empty
            For Each row In dg_waybillsList.SelectedRows
                Dim wbId As Integer = row.Cells(0).Value
                ' Builds a comma-separated id list for the IN clause, e.g. 3, 7, 12.
                selectedIds = selectedIds & If(selectedIds.Length > 0, ", ", "") & wbId
            Next

            Dim goodsList As DataTable = SQL.SQLSelect("SELECT wbi.good_id, wbi.income FROM " &
                                                        " waybill_items as wbi WHERE " &
                                                        " wbi.is_deleted=0 and wbi.waybill_id IN (" & selectedIds & ")").Tables(0)
            For Each row As DataRow In goodsList.Rows
                With frm.dg_goodsList

                    Funcs.addFilledRow(frm.dg_goodsList, CInt(row(0)), Nothing, Nothing)
                    .Rows(.RowCount - 1).Cells(frm.cGoodCount.Index).Value = If(isLables, CDec(row(1)), 1)

                End With
            Next

            frm.reCalc()

        Catch ex As Exception
            frm_errorMsg.error("Ошибка добавления товаров из накладной для печати ценников", ex, True)
        End Try
    End Sub

    Private Sub miPrintPriceTags_Click(sender As Object, e As EventArgs) Handles miPrintPriceTags.Click
        printPriceTags(False)
    End Sub

    Private Sub miPrintLabels_Click(sender As Object, e As EventArgs) Handles miPrintLabels.Click
        printPriceTags(True)
    End Sub

    Private Sub print_menu_Opening(sender As Object, e As CancelEventArgs) Handles print_menu.Opening
    End Sub

    Private Sub cmd_search_Click(sender As Object, e As EventArgs) Handles cmd_search.Click
        ' Xor True toggles the filter panel between collapsed and shown.
        SplitContainer1.Panel1Collapsed = SplitContainer1.Panel1Collapsed Xor True
    End Sub

    Private Sub frm_waybillsJournal_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Saves the window and grid layout, then forgets the authorised user.
        formsDesign.saveFormSize(Me, dg_waybillsList, SplitContainer1, "")

        autheredUserId = -1
    End Sub

    Private Sub СохранитьВExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СохранитьВExcelToolStripMenuItem.Click
        exportData.dataGridViewToFile(dg_waybillsList)
    End Sub

    Private Sub cmd_menu_Click(sender As Object, e As EventArgs) Handles cmd_menu.Click
        ext_menu.Show(Funcs.bottomLeftCorner(cmd_menu))
    End Sub

    ''' <summary>
    ''' Shared by the group edit and move items; the sender decides which action the goods form
    ''' opens with.
    ''' </summary>
    Private Sub ГрупповоеРедактированиеToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СоздатьПеремеещениеToolStripMenuItem.Click, ГрупповоеРедактированиеToolStripMenuItem.Click
        'Выбираем id накладной
        'Вносим товары из накладной в открываемую форму
        Try
            If dg_waybillsList.SelectedRows.Count <> 1 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim wbId As Integer = dg_waybillsList.SelectedRows(0).Cells(0).Value

            Dim frm As New frm_goodsListForActions()

            Dim actionType As frm_goodsListForActions.actionsWithGoods = frm_goodsListForActions.actionsWithGoods.groupEdit
            If sender Is СоздатьПеремеещениеToolStripMenuItem Then
                actionType = frm_goodsListForActions.actionsWithGoods.moveToOtherPoint
            End If

            frm._show(actionType, -1)
            If frm.dg_goodsList.ColumnCount = 0 Then Exit Sub

            Dim goodsList As DataTable = SQL.SQLSelect("SELECT wbi.good_id, wbi.income FROM " &
                                                        " waybill_items as wbi WHERE " &
                                                        " wbi.is_deleted=0 and wbi.waybill_id=" & wbId).Tables(0)
            For Each row As DataRow In goodsList.Rows
                With frm.dg_goodsList
                    ' Rows are built here with only the good id and a count of 1, unlike the price
                    ' tag path, which uses the received quantity for labels.
                    Dim newItem As New DataGridViewRow
                    newItem.CreateCells(frm.dg_goodsList)
                    newItem.Cells(frm.cGoodId.Index).Value = CInt(row(0))
                    newItem.Cells(frm.cGoodCount.Index).Value = 1

                    .Rows.Add(newItem)

                End With
            Next

            frm.reCalc()

        Catch ex As Exception
            frm_errorMsg.error("Ошибка добавления товара для группового редактирования из накладной", ex, True)
        End Try
    End Sub

    Private Sub dg_waybillsList_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_waybillsList.CellContentClick

    End Sub

    Private Sub dg_waybillsList_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dg_waybillsList.ColumnHeaderMouseClick
        Dim extHiddenColumns() As DataGridViewTextBoxColumn

        ' The paid and debt columns are offered in the header menu only to users allowed to see
        ' amounts.
        Dim isAllowInprice As Boolean = frm_usersRules.getLevel(frm_usersRules.actions.waybill_inprice) <= frm_usersRules.getUserRuleAccess(autheredUserId)

        If isAllowInprice = True Then
            extHiddenColumns = New DataGridViewTextBoxColumn() {cPayedSumm, cCredit, cComment, cInWay}
        Else
            extHiddenColumns = New DataGridViewTextBoxColumn() {cComment, cInWay}
        End If
        myDesign.DGViews.createDGCollumnsMenu(sender, e, dg_waybillsList, Me, extHiddenColumns, "")
    End Sub

    Private Sub cmd_supplier_Click(sender As Object, e As EventArgs) Handles cmd_supplier.Click
        Try
            ' The dialog's selected id becomes the filter; -1 restores "all suppliers" on the
            ' button.
            frm_suppliersSelect.ShowDialog()
            selectedSupplier = frm_suppliersSelect.selectedSupplierId

            If selectedSupplier = -1 Then
                cmd_supplier.Text = "Все поставщики"
            Else
                Dim supplierName As String = SQL.SQLSelect("SELECT short_name FROM suppliers WHERE id='" & selectedSupplier & "'").Tables(0).Rows(0)(0).ToString
                cmd_supplier.Text = supplierName
            End If

            ' Reloads so the grid matches the new supplier filter.
            loadWaybillsList()

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при выборе поставщика для фильтрации", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Для таймера
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt_search_TextChanged(sender As Object, e As EventArgs) Handles txt_search.TextChanged
        ' Each keystroke restarts the delay the timer waits for before searching.
        keyDownTime = Now
    End Sub

    ''' <summary>
    ''' Ticks every 250 ms and reloads only after searchDelay ms of quiet. With searchDelay at 500
    ''' and the last key at t, the tick at t+250 returns and the one at t+500 loads. The loader then
    ''' moves keyDownTime a year ahead so no further tick fires.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If (Now - keyDownTime).TotalMilliseconds < CyvaZa.main.searchDelay Then Return

        loadWaybillsList()
    End Sub

    Private Sub dg_waybillsList_ColumnStateChanged(sender As Object, e As DataGridViewColumnStateChangedEventArgs) Handles dg_waybillsList.ColumnStateChanged
        ' Only visibility changes matter here; other column state changes are ignored.
        If e.StateChanged <> DataGridViewElementStates.Visible Then Return

        hideShowLbls()
    End Sub

    ''' <summary>
    ''' After confirmation, adds every non-deleted item of the first selected waybill to the main
    ''' basket at its received quantity, then recalculates the basket.
    ''' </summary>
    Private Sub miWaybillToSale_Click(sender As Object, e As EventArgs) Handles miWaybillToSale.Click
        Try
            If MessageBox.Show("Добавить все товары из накладной в чек?", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

            'Выбираем id накладной
            'Вносим товары из накладной в продажу

            Dim wbId As Integer = dg_waybillsList.SelectedRows(0).Cells(0).Value

            Dim goodsList As DataTable = SQL.SQLSelect("SELECT wbi.good_id, wbi.income FROM " &
                                                        " waybill_items as wbi WHERE " &
                                                        " wbi.is_deleted=0 and wbi.waybill_id=" & wbId).Tables(0)
            For Each row As DataRow In goodsList.Rows
                With Main.dg_basket
                    Dim goodId As Object = row("good_id")
                    Dim goodCount As Object = row("income")
                    Funcs.addFilledRow(Main.dg_basket, goodId, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, goodCount)
                End With
            Next

            Main.basket.reCalc()

        Catch ex As Exception
            frm_errorMsg.error("Ошибка создания продажи из накладной", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Asks any running load to stop and stops the timer. It then pumps messages and waits 300 ms
    ''' to give the worker time to notice the cancel flag before the controls are disposed.
    ''' </summary>
    Private Sub frm_waybillsJournal_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        asyncLoadState = asyncLoadStates.Canceled
        Timer1.Stop()
        Application.DoEvents()
        Threading.Thread.Sleep(300)
    End Sub
End Class
End Namespace
