' Shows a journal of one kind of goods operation: write-offs, moves to another point, inventories,
' opened-pack records or client orders, chosen by the action passed to _show. _show stores that
' action in currentAction, resets the toolbar and filters, runs the access check and calls the
' matching loader. The button, date and status handlers later switch on currentAction again to
' pick the load, print, edit or delete routine for that kind. Each loader rebuilds dg_actionsList
' with the record id in its first column, and the print, edit and delete routines read that id to
' look the record up again in the database. Printing fills DataTables and hands them to a
' FastReport template the user picks. Deleting marks rows as deleted and, for most kinds, puts the
' quantities back into stock.
Imports System.Threading
Imports FastReport
Imports RenviZo.Funcs
Imports RenviZo.SQL

Namespace RenviZo
Public Class frm_actionsHistory
    ''' <summary>
    ''' Set only by _show. It also serves as the key under which the form size and splitter position
    ''' are loaded and saved, so each journal kind keeps its own layout.
    ''' </summary>
    Public currentAction As frm_goodsListForActions.actionsWithGoods
    ''' <summary>
    ''' Entry point for the form. It must run before the form is displayed, because Show() at the
    ''' end triggers Load, and Load reads currentAction. When an access check is cancelled the
    ''' method returns before Show, so the form is never displayed.
    ''' </summary>
    Sub _show(ByVal _action As frm_goodsListForActions.actionsWithGoods)
        Try
            currentAction = _action

            ' The edit button is reset to hidden with the edit icon so that each case starts from
            ' the same state. Only the inventory and client-order cases show it again, and
            ' inventory swaps in the play icon.
            cmd_edit.Visible = False
            cmd_edit.BackgroundImage = My.Resources.ic_edit_black_48dp
            cmd_add.Visible = True
            cmd_print.Visible = True

            ' Every menu item is hidden here. Only the moves case turns one back on, together with
            ' the menu button itself.
            For Each t As ToolStripMenuItem In action_menu.Items
                t.Visible = False
            Next

            ' Maps the configured default period to a start date: 0 is one year back, 1 is three
            ' months, 2 is one month and 3 is seven days. Any other value falls back to one year.
            ' The end date is always today.
            Select Case CyvaZa.ext.journalDefaultPeriod
                Case 0 : date_1.Value = Now.AddYears(-1)
                Case 1 : date_1.Value = Now.AddMonths(-3)
                Case 2 : date_1.Value = Now.AddMonths(-1)
                Case 3 : date_1.Value = Now.AddDays(-7)
                Case Else : date_1.Value = Now.AddYears(-1)
            End Select
            date_2.Value = Now

            cmd_menu.Visible = False
            panel_ordersFilter.Visible = False

            ' Clearing the columns lets each loader build its own layout. loadClientOrders relies
            ' on this because it only builds its columns when ColumnCount is 0.
            dg_actionsList.Columns.Clear()
            g_clientSelect.Visible = False
            panel_client.Enabled = False
            chk_client.Checked = False
            ' -1 means no client filter in the orders query. The client checkbox and panel start
            ' off to match.
            _clientId = -1

            Select Case currentAction
                Case frm_goodsListForActions.actionsWithGoods.writeOff
                    ' A cancel result from the access dialog aborts the whole call, so the journal
                    ' is neither loaded nor shown.
                    If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.writeOff_journal, -1, False) = defs.authUserId_cancel Then Return
                    loadWriteOffs()

                Case frm_goodsListForActions.actionsWithGoods.moveToOtherPoint
                    If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.move_journal, -1, False) = defs.authUserId_cancel Then Return
                    ' Only the moves journal gets the action menu, and the repeat-send item is its
                    ' one visible entry.
                    miRepeateMove.Visible = True
                    miRepeateMove.Text = locate.getStr(locate.strs.повторитьОтправку)
                    cmd_menu.Visible = True
                    loadSends()

                Case frm_goodsListForActions.actionsWithGoods.inventory
                    If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.inventarisation_journal, -1, False) = defs.authUserId_cancel Then Return
                    ' For inventory the edit button means continuing a paused inventory, hence the
                    ' play icon. Adding is hidden because a new inventory is started elsewhere.
                    loadInventories()
                    cmd_edit.Visible = True
                    cmd_edit.BackgroundImage = My.Resources.ic_play
                    cmd_add.Visible = False

                Case frm_goodsListForActions.actionsWithGoods.egaisOpenPack
                    ' The opened-pack journal is loaded without any access check.
                    loadEgaisOpenJournal()

                Case frm_goodsListForActions.actionsWithGoods.clientOrder
                    ' The returned user id is kept and passed back as the second argument to the
                    ' later add, edit and delete access checks. The other journals pass -1 there.
                    _authUserId = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.clientsOrders_journal, -1, False)
                    If _authUserId = defs.authUserId_cancel Then Return
                    cmd_edit.Visible = True
                    g_clientSelect.Visible = True
                    panel_ordersFilter.Visible = True
                    ' The status combo layout is fixed: index 0 means all statuses, index 1 means
                    ' unclosed orders, and from index 2 onward come the entries of
                    ' frm_orderCard.stats in order. loadClientOrders depends on this offset of 2.
                    cmo_status.Items.Clear()
                    cmo_status.Items.Add("Все статусы")
                    cmo_status.Items.Add("Незакрытые")
                    cmo_status.Items.AddRange(frm_orderCard.stats)
                    ' Unclosed orders are the default filter.
                    cmo_status.SelectedIndex = 1
                    loadClientOrders()
            End Select
            ' Show is called last so that Load sees the final currentAction and the title the
            ' loader set.
            Show()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки формы истории действий", ex, True)
        End Try
    End Sub
#Region "clientOrder"
    ''' <summary>
    ''' Client filter for the orders journal. -1 means all clients. It is set by getClient, and
    ''' reset by _show and by unticking the client checkbox.
    ''' </summary>
    Private _clientId As Integer = -1
    ''' <summary>
    ''' User id returned by the last client-order access check. It is reused so later checks can
    ''' take the already identified user into account.
    ''' </summary>
    Private _authUserId As Integer = -1
    ''' <summary>
    ''' Builds the order columns once, then queries live orders joined to their clients within the
    ''' date range, with optional client and status filters. For each order it runs three more
    ''' queries: item count and sum, prepaid total, and author alias. It adds one grid row per order
    ''' and shows the running totals in the status strip.
    ''' </summary>
    Private Sub loadClientOrders()
        Try
            Text = locate.getStr(locate.strs.заказы)
            ' Columns are built only on the first load after _show. Later reloads triggered by the
            ' date, status or client filters keep them and only clear the rows.
            If dg_actionsList.ColumnCount = 0 Then
                Dim colNames As String() = {"cId", "cDateOpen", "cDateClose", "cStatus", "cClient", "cGoodsCount", "cComment", "cUser", "cOrderSumm", "cOrderPrepaid"}
                Dim colHeaders As String() = {
                    "№",
                    locate.getStr(locate.strs.создан),
                    locate.getStr(locate.strs.закрыт),
                    locate.getStr(locate.strs.статус),
                    locate.getStr(locate.strs.покупатель),
                    locate.getStr(locate.strs.товаров),
                    locate.getStr(locate.strs.комментарий),
                    locate.getStr(locate.strs.пользователь),
                    locate.getStr(locate.strs.сумма),
                    locate.getStr(locate.strs.предоплата)
                }
                ' Empty strings leave a column unformatted. N2 gives the two sum columns thousands
                ' separators and two decimals.
                Dim colFormats As String() = {"", "dd.MM.yyyy HH:mm", "dd.MM.yyyy HH:mm", "", "", "", "", "", "N2", "N2"}
                Dim sizes As Integer() = {30, 70, 70, 100, 150, 70, 150, 150, 80, 80}

                For i As Integer = 0 To colNames.GetLength(0) - 1
                    Dim col As New DataGridViewTextBoxColumn With {.Name = colNames(i), .HeaderText = colHeaders(i), .Width = sizes(i)}
                    col.DefaultCellStyle.Format = colFormats(i)
                    dg_actionsList.Columns.Add(col)
                Next

                ' The sum and prepaid columns stay at indexes 8 and 9, so the Rows.Add order is
                ' unchanged. DisplayIndex only moves them on screen, ahead of the comment and user
                ' columns.
                With dg_actionsList.Columns("cOrderSumm")
                    .DisplayIndex = 6
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With

                With dg_actionsList.Columns("cOrderPrepaid")
                    .DisplayIndex = 7
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            End If
            dg_actionsList.Rows.Clear()
            Dim _dateFrom As Date = date_1.Value.Date
            ' The range covers whole days. With date_1 on the 3rd and date_2 on the 10th, the
            ' bounds are the 3rd at 00:00 and the 10th at 23:59:59.999. The query compares with
            ' strict > and <.
            Dim _dateTo As Date = date_2.Value.Date.AddDays(1).AddMilliseconds(-1)
            ' Status filter: index 0 adds nothing, index 1 keeps statuses 0, 1 and 2, and a higher
            ' index keeps the single status index minus 2. For example, selected index 3 becomes
            ' o.status=1. The client condition is added only when _clientId is not -1. Rows come
            ' back newest first when descOrderSotr is set.
            Dim ord As DataTable = SQLSelect("SELECT " _
                & "o.id as id, " _
                & "o.date_create as date_create, " _
                & "o.date_close as date_close, " _
                & "o.status as status, " _
                & "c.name as name, " _
                & "o.user_id as user_id, " _
                & "o.comment as comment " _
                & "FROM " _
                & "orders as o, clients as c " _
                & "WHERE " _
                & If(_clientId = -1, "", " c.id=" & _clientId & " and ") _
                & " c.id=o.client_id and o.is_deleted=0 " _
                & " and o.date_create>" & dateSQL(_dateFrom) _
                & " and o.date_create<" & dateSQL(_dateTo) _
                & If(cmo_status.SelectedIndex > 1, " and o.status=" & cmo_status.SelectedIndex - 2, "") _
                & If(cmo_status.SelectedIndex = 1, " and o.status IN (0,1,2) ", "") _
                & "  ORDER by o.id " & If(CyvaZa.design.descOrderSotr, "DESC", "")).Tables(0)
            Dim totalSum As Decimal = 0
            Dim prepaidSum As Decimal = 0
            For Each row As DataRow In ord.Rows
                Dim id As Integer = row("id")
                Dim dateCreate As Date = row("date_create")
                Dim dateClose As Date = row("date_close")
                Dim orderStatus As Integer = row("status")
                ' The stored status is used directly as an index into frm_orderCard.stats, so it
                ' must lie within that array.
                Dim status As String = frm_orderCard.stats(orderStatus)
                Dim comment As String = row("comment").ToString
                ' The line price is the saved line price when present, otherwise the current goods
                ' price, and the discount is a percentage. Price 200, count 3 and discount 10 give
                ' 200*3*90/100 = 540. Because of the GROUP BY, an order with no live items returns
                ' no row at all rather than zeros.
                Dim items As DataTable = SQLSelect("SELECT " _
                    & "TOTAL(oi.good_count) as count, " _
                    & "TOTAL(COALESCE(oi.good_price, g.price)*oi.good_count*(100.0-oi.good_discount)/100) as summ " _
                    & "FROM order_items as oi, goods as g " _
                    & "WHERE oi.good_id=g.id and  oi.is_deleted=0 and oi.order_id=" & id _
                    & " group by oi.order_id").Tables(0)
                Dim cnt As Decimal = 0
                Dim summ As Decimal = 0
                ' No item row means the count and sum stay 0.
                If items.Rows.Count > 0 Then
                    cnt = items.Rows(0)("count")
                    summ = items.Rows(0)("summ")
                End If
                ' This query is also grouped, so an order without live payments yields no row, and
                ' the prepaid amount falls back to 0.
                Dim pays As DataTable = SQLSelect("SELECT TOTAL(summ) as summ FROM order_payments WHERE is_deleted=0 and order_id=" & id & " group by order_id").Tables(0)
                Dim prepaid As Decimal = If(pays.Rows.Count = 1, pays.Rows(0)("summ"), 0)
                Dim clientName As String = row("name").ToString
                Dim userId As Integer = row("user_id")

                ' Assumes the author's user row exists. A missing row throws and ends the whole
                ' load in the error handler.
                Dim autName As String = SQLSelect("SELECT u.alias FROM users as u WHERE  u.id=" & userId).Tables(0).Rows(0)("alias").ToString

                ' The close date is shown only when it is later than the fixed cutoff literal.
                ' Earlier values display as an empty cell.
                dg_actionsList.Rows.Add(id, dateCreate.ToString("dd.MM.yyyy"), If(dateClose > #1/1/2001#, dateClose.ToString("dd.MM.yyyy"), ""), status, clientName, cnt, comment, autName, summ, prepaid)
                totalSum += summ
                prepaidSum += prepaid
            Next
            ' The status strip is rebuilt on every load. It holds a single Label hosted in a
            ' ToolStripControlHost with the order count, the order sum and the prepaid total.
            StatusStrip1.Items.Clear()
            Dim _status As Label = New Label With {.Text = locate.getStr(locate.strs.всегоЗаказов) & ": " & dg_actionsList.RowCount.ToString("N0") & " | " & locate.getStr(locate.strs.суммаЗаказов) & ": " & totalSum.ToString("N2") & " | " & locate.getStr(locate.strs.предоплата) & ": " & prepaidSum.ToString("N2")}
            StatusStrip1.Items.Add(New ToolStripControlHost(_status))
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке списка заказов", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Builds an "orders" table and an "orderItems" table linked by order_id, fills them from the
    ''' database, and passes both to a user-chosen template. With onlySelected only the highlighted
    ''' grid rows are printed; otherwise every grid row is, so the current filters decide what is
    ''' printed.
    ''' </summary>
    Private Sub printClientOrders(Optional onlySelected As Boolean = False)
        Try
            Dim ord As New DataTable("orders")
            With ord.Columns
                .Add("id", GetType(Integer))
                .Add("date_create", GetType(Date))
                .Add("date_close", GetType(Date))
                .Add("date_actual", GetType(Date))
                ' Columns added without a type default to String.
                .Add("status")
                .Add("client_name")
                .Add("client_phone")
                .Add("comment")
                .Add("prepaid_summ", GetType(Decimal))
            End With

            Dim items As New DataTable("orderItems")
            With items.Columns
                .Add("order_id", GetType(Integer))
                .Add("good_name")
                .Add("good_group")
                .Add("good_count", GetType(Decimal))
                .Add("good_price", GetType(Decimal))
                .Add("good_barcode")
                .Add("good_ext1")
                .Add("good_ext2")
                .Add("good_ext3")
                .Add("good_ext4")
                .Add("good_ext5")
                .Add("good_discount", GetType(Decimal))
            End With
            ' Each row starts with only the id filled in. The loop below loads that order again
            ' and fills the remaining fields in place.
            If onlySelected Then
                For Each row As DataGridViewRow In dg_actionsList.SelectedRows
                    ord.Rows.Add(row.Cells(cId.Index).Value)
                Next
            Else
                For Each row As DataGridViewRow In dg_actionsList.Rows
                    ord.Rows.Add(row.Cells(cId.Index).Value)
                Next
            End If

            For Each _ord As DataRow In ord.Rows
                Dim ordId As Integer = _ord("id")
                ' is_save_price decides further down whether items are priced at the order price
                ' or at the current goods price.
                Dim ordRow As DataRow = SQLSelect("SELECT date_create, date_close, date_actual, status, client_id, comment, is_save_price FROM orders WHERE id=" & ordId).Tables(0).Rows(0)
                Dim dateCreate As Date = ordRow("date_create")
                Dim dateClose As Date = ordRow("date_close")
                Dim dateActual As Date = ordRow("date_actual")
                Dim orderStatus As Integer = ordRow("status")
                Dim clientId As Integer = ordRow("client_id")
                Dim comment As String = ordRow("comment").ToString
                Dim savePrice As Integer = ordRow("is_save_price")

                Dim status As String = frm_orderCard.stats(orderStatus)
                ' Client name and phone come from the client record rather than the join used by
                ' the grid.
                Dim client As tellavel.db.clientsAndGroups.client = tellavel.db.clientsAndGroups.client.getClientById(clientId)

                ' Without GROUP BY, TOTAL always returns exactly one row, giving 0 for an order
                ' with no payments, so Rows(0) is safe here.
                Dim prepaidSumm As Decimal = SQLSelect("SELECT TOTAL(summ) FROM order_payments WHERE is_deleted=0 and order_id=" & ordId).Tables(0).Rows(0)(0)

                With _ord
                    !id = ordId
                    !date_create = dateCreate
                    !date_close = dateClose
                    !date_actual = dateActual
                    !status = status
                    !client_name = client.name
                    !client_phone = client.phone
                    !comment = comment
                    !prepaid_summ = prepaidSumm
                End With

                ' Both prices are selected so the choice can be made per order. order_price falls
                ' back to the current goods price when the line has none. The inner join with
                ' categories leaves out goods whose group_id has no category row.
                Dim items_ As DataTable = SQLSelect("SELECT " _
                    & "g.name as name, " _
                    & "gc.name as group_name, " _
                    & "oi.good_count as count, " _
                    & "COALESCE(oi.good_price, g.price) as order_price, " _
                    & "g.price as good_price, " _
                    & "g.barcode as barcode, " _
                    & "g.ext1 as ext1, " _
                    & "g.ext2 as ext2, " _
                    & "g.ext3 as ext3, " _
                    & "g.ext4 as ext4, " _
                    & "g.ext5 as ext5, " _
                    & "oi.good_discount " _
                    & "FROM goods as g, goodsCategories as gc, order_items as oi " _
                    & "WHERE g.group_id=gc.id and oi.is_deleted=0 and " _
                    & " g.id=oi.good_id " _
                    & " and oi.order_id=" & ordId).Tables(0)
                For Each _item As DataRow In items_.Rows
                    ' With is_save_price = 1 the line is priced at order_price, otherwise at
                    ' today's goods price. A line saved at 90 for a good now priced at 100 prints
                    ' 90 only when the flag is 1. The discount is passed on unchanged, and the
                    ' template applies it.
                    items.Rows.Add(ordId, _item("name"), _item("group_name"), CType(_item("count"), Decimal), If(savePrice = 1, CType(_item("order_price"), Decimal), CType(_item("good_price"), Decimal)), _item("barcode"), _item("ext1"), _item("ext2"), _item("ext3"), _item("ext4"), _item("ext5"), _item("good_discount"))
                Next
            Next

            Dim _set As New EnvironmentSettings
            ' The preview offers only print, save and page-setup buttons and appears in the
            ' taskbar.
            _set.PreviewSettings.Buttons = PreviewButtons.Print Or PreviewButtons.Save Or PreviewButtons.PageSetup
            _set.PreviewSettings.ShowInTaskbar = True
            ' Each journal kind has its own template folder under the application data path. An
            ' empty name from the chooser means the user cancelled, and nothing is printed.
            Dim path = Paths.AppDataPath & "\TemplatesFR\clientOrders"
            Dim file As String = frm_selectFRtemplate._show(path, False)
            If file.Length = 0 Then Exit Sub
            ' Using disposes the report once Show returns.
            Using rep As New Report
            With rep
                .Load(path & "\" & file)
                ' The registered names must match the data source names used inside the template.
                .RegisterData(ord, "orders")
                .RegisterData(items, "orderItems")
                .SetParameterValue("CompanyName", CyvaZa.company.name)
                .SetParameterValue("CompanyInfo", CyvaZa.company.Info)
                .Show()
            End With
            End Using
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при печати списка заказов", ex, True)
        End Try
    End Sub
#End Region
#Region "egaisHistory"
    ''' <summary>
    ''' Lists opened-pack records in the date range together with the person behind each record.
    ''' That person is found through users to clients, and the client name is shortened by
    ''' short_name. Columns are rebuilt on every call. The row count goes to lbl_rowCount.
    ''' </summary>
    Private Sub loadEgaisOpenJournal()
        Try
            Text = "Журнал вскрытий тары алкогольной продукции"
            dg_actionsList.Columns.Clear()
            Dim colNames As String() = {"cId", "cDateTime", "cUserName"}
            Dim colTitles As String() = {"id", locate.getStr(locate.strs.датаВремя), locate.getStr(locate.strs.пользователь)}
            Dim colFormats As String() = {" ", "dd.MM.yyyy HH:mm", " "}
            Dim colSize As Integer() = {150, 150, 150}


            For i As Integer = 0 To colNames.GetLength(0) - 1
                Dim _col As New DataGridViewTextBoxColumn With {.Name = colNames(i), .HeaderText = colTitles(i), .Width = colSize(i)}
                _col.DefaultCellStyle.Format = colFormats(i)
                dg_actionsList.Columns.Add(_col)
            Next
            ' The id stays in the first column so code reading Cells(0) can find it, but it is
            ' hidden from view.
            dg_actionsList.Columns(0).Visible = False


            Dim dateFrom As Date = date_1.Value.Date
            Dim dateTo As Date = date_2.Value.Date.AddDays(1).AddMilliseconds(-1)
            ' Records are always ordered by id ascending here; this loader ignores descOrderSotr.
            Dim dt As DataTable = SQLSelect("SELECT op.id, op.date_time, c.name FROM egais_openPack as op, users as u, clients as c WHERE op.is_deleted=0 and op.user_id = u.id and u.client_id=c.id and op.date_time>" + dateSQL(dateFrom) + " and op.date_time<" + dateSQL(dateTo) & " ORDER by op.id").Tables(0)
            For Each row As DataRow In dt.Rows
                Dim _id As Integer = row(0)
                Dim _dateTime As Date = row(1)
                Dim _userName As String = short_name(row(2).ToString)

                dg_actionsList.Rows.Add(_id, _dateTime, _userName)
            Next
            lbl_rowCount.Text = dg_actionsList.RowCount.ToString("N0")
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки журнала вскрытия алкогольной тары", ex, True)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Every journal except client orders needs exactly one selected record to print. For client
    ''' orders a menu appears under the button and offers printing all orders or only the selected
    ''' ones. The opened-pack journal has no print case, so the click does nothing after the check.
    ''' </summary>
    Private Sub cmd_print_Click(sender As Object, e As System.EventArgs) Handles cmd_print.Click
        If dg_actionsList.SelectedRows.Count <> 1 And currentAction <> frm_goodsListForActions.actionsWithGoods.clientOrder Then
            MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Select Case currentAction
            Case frm_goodsListForActions.actionsWithGoods.writeOff
                printWriteOffDocument()
            Case frm_goodsListForActions.actionsWithGoods.inventory
                printInventoryAct()
            Case frm_goodsListForActions.actionsWithGoods.moveToOtherPoint
                printSendDocument()
            Case frm_goodsListForActions.actionsWithGoods.clientOrder
                menu_printOrders.Show(bottomLeftCorner(cmd_print))
        End Select
    End Sub
    ''' <summary>
    ''' Sends the selected move waybill again with the same destination and live items. It returns
    ''' True when home mode blocks it (after a warning) or when the send succeeds. It returns False
    ''' on a wrong selection, a refusal, a failed send or an exception. The only caller ignores the
    ''' result.
    ''' </summary>
    Private Function repeateMove() As Boolean
        Try
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.выполненинеДанногоДействияНедопустимоВрежимеДомОфис), "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return True
            End If

            ' Exactly one waybill must be selected, because only SelectedRows(0) is resent.
            If dg_actionsList.SelectedRows.Count <> 1 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьХотяБыОднуНакладную), "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            Dim d As DialogResult = MessageBox.Show("Уверены, что хотите повторно отправить накладную на перемещение?" & vbNewLine & vbNewLine & "Используйте данную функцию только в случае, когда отправка накладной в предыдущий раз была неудачной. ", "TELLAVEL.Market - " & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Not d = Windows.Forms.DialogResult.Yes Then Return False

            Dim xId As Integer = dg_actionsList.SelectedRows(0).Cells(cId.Index).Value

            ' The destination point id is read as a string and passed unchanged to
            ' createMoveWaybill, the same identifier loadSends uses for the .info file name.
            Dim toPoint As String = SQLSelect("SELECT toPoint_id FROM sends where id=" & xId).Tables(0).Rows(0)(0).ToString
            Dim dt As DataTable = SQLSelect("SELECT good_id as good_id, count as count FROM send_items WHERE is_deleted=0 and send_id=" & xId).Tables(0)
            ' Items are rebuilt from the stored send_items as goods id and quantity pairs, the
            ' shape createMoveWaybill takes.
            Dim goods As New List(Of frm_goodsListForActions.goodsToMove)
            For Each row As DataRow In dt.Rows
                Dim _id As Integer = row("good_id")
                Dim _count As Decimal = row("count")
                goods.Add(New frm_goodsListForActions.goodsToMove() With {.id = _id, .quantity = _count})
            Next
            If frm_goodsListForActions.createMoveWaybill(toPoint, goods) Then
                MessageBox.Show("Накладная на перемещение повторно отправлена.", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return True
            Else
                MessageBox.Show("Не удалось отправить на перемещение.", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при повторном отправлении накладной на перемещение", ex, True)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' translateForm may overwrite the title, so the title the loader set in _show is saved first
    ''' and restored afterwards.
    ''' </summary>
    Private Sub frm_actionsHistory_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim _txt As String = Text
        locate.translateForm(Me, Nothing)
        setFormSize(Me, dg_actionsList, SplitContainer1, currentAction.ToString)
        setButtonStyle(Nothing, Nothing, {cmd_add, cmd_delete, cmd_edit, cmd_menu, cmd_print, cmd_search}, Nothing)
        Try
            ' The splitter is sized to the filter group plus a 5-pixel margin. Any error from an
            ' out-of-range distance is swallowed, and the layout loaded just before is kept.
            SplitContainer1.SplitterDistance = group_filter.Height + 5
        Catch
        End Try
        ' Read-only mode hides add, edit and delete after _show has set their visibility, so it
        ' always wins.
        If Main.readOnlyMode Then
            cmd_add.Visible = False
            cmd_edit.Visible = False
            cmd_delete.Visible = False
        End If
        Text = _txt
        BackColor = CyvaZa.design.backColor
    End Sub

    ''' <summary>
    ''' Inventory only explains where a new inventory is started. Client orders pass canDoIt and an
    ''' access check, then open an empty order card. The other kinds open the goods list for the
    ''' current action with -1.
    ''' </summary>
    Private Sub cmd_add_Click(sender As System.Object, e As System.EventArgs) Handles cmd_add.Click
        Select Case currentAction
            Case frm_goodsListForActions.actionsWithGoods.inventory
                MessageBox.Show("Чтобы начать новый процесс инвентаризации, закройте данное окно и выберите: Товары-Действия с товарами-Инвентаризация", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case frm_goodsListForActions.actionsWithGoods.clientOrder
                If Not canDoIt(False, False) Then Exit Sub
                _authUserId = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.clientsOrders_add, _authUserId, False)
                If _authUserId = defs.authUserId_cancel Then Exit Sub
                ' _orderId = -1 tells the order card to create a new order.
                Dim frm As New frm_orderCard With {._orderId = -1}
                frm.ShowDialog()
                ' If the card left an order in Main.clientOrder, this journal closes. Otherwise
                ' the list is reloaded to show the changes.
                If Main.clientOrder Is Nothing Then
                    loadClientOrders()
                Else
                    Close()
                End If
            Case Else
                Dim fg As New frm_goodsListForActions
                fg._show(currentAction, -1)
        End Select
    End Sub
    ''' <summary>
    ''' Needs exactly one selected row. For inventory it continues the selected one only while it is
    ''' unfinished. For client orders it opens that order's card after canDoIt and an access check.
    ''' The other kinds only show a message.
    ''' </summary>
    Private Sub cmd_edit_Click(sender As Object, e As EventArgs) Handles cmd_edit.Click
        Try
            If dg_actionsList.SelectedRows.Count <> 1 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Select Case currentAction
                Case frm_goodsListForActions.actionsWithGoods.inventory
                    Dim xId As Integer = dg_actionsList.SelectedRows(0).Cells(cId.Index).Value
                    Dim inventoryDetail As DataTable = SQLSelect("SELECT is_complete FROM inventories WHERE id=" & xId).Tables(0)
                    ' is_complete = 1 marks a finished inventory, which cannot be resumed.
                    Dim isComplete As Boolean = CInt(inventoryDetail.Rows(0)(0)) = 1
                    If isComplete Then
                        MessageBox.Show(locate.getMsg(locate.stringsForMsgs.выбраннаяИнвентаризацияУжеЗавершенаНельзяПродолжить), "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        ' An unfinished inventory is handed to frm_revision by id to continue
                        ' counting.
                        frm_revision._show(xId)
                    End If
                Case frm_goodsListForActions.actionsWithGoods.clientOrder
                    If Not canDoIt(False, False) Then Exit Sub
                    _authUserId = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.clientsOrders_edit, _authUserId, False)
                    If _authUserId = defs.authUserId_cancel Then Exit Sub
                    Dim xId As Integer = dg_actionsList.SelectedRows(0).Cells(cId.Index).Value
                    Dim frm As New frm_orderCard With {._orderId = xId}
                    frm.ShowDialog()
                    ' Same rule as when adding: an order placed in Main.clientOrder closes this
                    ' journal, otherwise the list reloads.
                    If Main.clientOrder Is Nothing Then
                        loadClientOrders()
                    Else
                        Close()
                    End If
                Case Else
                    MessageBox.Show("Сейчас эта функция недоступна", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Select
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при нажатии кнопки ""редактировать""", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Blocked in home mode and with no selection. Each kind asks for confirmation showing the
    ''' number of selected rows, then calls its own delete routine. Stock is returned for
    ''' write-offs, moves and completed inventories, and for client orders only when they were
    ''' reserved.
    ''' </summary>
    Private Sub cmd_delete_Click(sender As System.Object, e As System.EventArgs) Handles cmd_delete.Click
        Try
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                MessageBox.Show("Выполнение данного действия недопустимо в режиме Дом\Офис", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Dim selectedRowsCount As Integer = dg_actionsList.SelectedRows.Count
            If selectedRowsCount < 1 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьХотяБыОднуЗапись), "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Select Case currentAction
                Case frm_goodsListForActions.actionsWithGoods.writeOff
                    Dim d As DialogResult = MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.выУвереныЧтоХотитеУдалить0Записей), selectedRowsCount), "TELLAVEL.Market - " & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If Not d = Windows.Forms.DialogResult.Yes Then Exit Sub
                    deleteWriteOffs()
                Case frm_goodsListForActions.actionsWithGoods.inventory
                    Dim d As DialogResult = MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.выДействительноХотитеУдалитьЗаписейОбИнвентаризации), selectedRowsCount), "TELLAVEL.Market - " & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If Not d = Windows.Forms.DialogResult.Yes Then Exit Sub
                    ' deleteInventory runs its own access check on each call, so the check repeats
                    ' once per selected inventory. Each one is deleted independently, and the list
                    ' reloads once at the end.
                    For Each row As DataGridViewRow In dg_actionsList.SelectedRows
                        ' Cells(0) is the id column that loadInventories puts first.
                        Dim xId As Integer = row.Cells(0).Value
                        deleteInventory(xId)
                    Next
                    loadInventories()
                Case frm_goodsListForActions.actionsWithGoods.moveToOtherPoint
                    Dim d As DialogResult = MessageBox.Show("Уверены, что хотите удалить " & selectedRowsCount & " записей о перемещениях?" & vbNewLine & vbNewLine & "Информация будет удалена только с этого компьютера. Изменений в торговой точке, в которую товары были отправлены, не произойдет. Количество товара, которое было отправлено, будет возвращено в исходное." & vbNewLine & vbNewLine & "Продолжить?", "TELLAVEL.Market - " & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If Not d = Windows.Forms.DialogResult.Yes Then Exit Sub
                    deleteMoves()
                Case frm_goodsListForActions.actionsWithGoods.clientOrder
                    If Not canDoIt(False, False) Then Exit Sub
                    _authUserId = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.clientsOrders_delete, _authUserId, False)
                    If _authUserId = defs.authUserId_cancel Then Exit Sub
                    Dim d As DialogResult = MessageBox.Show("Удалить " & dg_actionsList.SelectedRows.Count & " заказов?", "TELLAVEL.Market - " & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If Not d = Windows.Forms.DialogResult.Yes Then Exit Sub
                    deleteClientOrders()
            End Select
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при нажатии кнопки ""удалить""", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Works in two passes over the selected orders. The first pass sums their live payments, and
    ''' any positive total refuses the whole batch. The second pass marks each order deleted and,
    ''' when it was reserved, returns every live item quantity to stock. The list reloads at the
    ''' end.
    ''' </summary>
    Private Sub deleteClientOrders()
        Try
            Dim prepaidSumm As Decimal = 0
            For Each row As DataGridViewRow In dg_actionsList.SelectedRows
                Dim xId As Integer = row.Cells(cId.Index).Value
                ' TOTAL without GROUP BY always yields one row, so orders without payments add 0.
                Dim summ As Decimal = SQLSelect("SELECT TOTAL(summ) as summ FROM order_payments WHERE is_deleted=0 and order_id=" & xId).Tables(0).Rows(0)("summ")
                prepaidSumm += summ
            Next
            If prepaidSumm > 0 Then
                MessageBox.Show("По некоторым выбранным заказам была внесена предоплата. Удаление таких заказов невозможно.", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            For Each row As DataGridViewRow In dg_actionsList.SelectedRows
                Dim xId As Integer = row.Cells(cId.Index).Value
                ' The reservation flag is read before the order is marked deleted; only reserved
                ' orders had their goods taken out of stock.
                Dim isReserved As Integer = SQLSelect("SELECT is_reserved FROM orders WHERE id=" & xId).Tables(0).Rows(0)("is_reserved")
                SQLInsertUpdate("UPDATE orders SET is_deleted=1 WHERE id=" & xId, True)
                Dim goods As DataTable = SQLSelect("SELECT good_id, good_count FROM order_items WHERE is_deleted=0 and order_id=" & xId).Tables(0)
                For Each _row As DataRow In goods.Rows
                    Dim gId As Integer = _row("good_id")
                    Dim cnt As Decimal = _row("good_count")
                    ' For a reserved order with 2 units of good 5, stock of good 5 grows by 2.
                    ' Unreserved orders leave stock untouched.
                    If isReserved = 1 Then AddToGoodStock(gId, cnt, parentAtionsType.unknown, -1, -1)
                Next
            Next
            loadClientOrders()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при удалении заказов\резервов", ex, True)
        End Try
    End Sub
#Region "inventory"
    ''' <summary>
    ''' Prints the single selected inventory. It reads the date and author from the header row, then
    ''' one line per live item with its expected and counted quantities, its last in-price and any
    ''' modification name. The table is named "goods" and the template receives it along with the
    ''' company, author, date and inventory id parameters.
    ''' </summary>
    Private Sub printInventoryAct()
        Try
            Dim dtg As New DataTable("goods")
            With dtg.Columns
                .Add("barcode")
                .Add("name")
                .Add("price", GetType(Decimal))
                .Add("realCount", GetType(Decimal))
                .Add("baseCount", GetType(Decimal))
                .Add("ext1", GetType(String))
                .Add("ext2", GetType(String))
                .Add("ext3", GetType(String))
                .Add("ext4", GetType(String))
                .Add("ext5", GetType(String))
                .Add("groupName", GetType(String))
                .Add("in_price", GetType(Decimal))
            End With

            ' Cells(0) holds the hidden id column built by loadInventories.
            Dim invId As Integer = dg_actionsList.SelectedRows(0).Cells(0).Value
            Dim inv As DataRow = SQLSelect("SELECT date_time, user_id FROM inventories WHERE id=" & invId).Tables(0).Rows(0)
            Dim inv_date As Date = inv(0)
            Dim inv_author_id As Integer = inv(1)
            Dim inv_author As String = userName(inv_author_id, True)

            Dim dra As Boolean = CyvaZa.main.egais.stockDraftBeerInDal
            ' The inner join with active_goods_with_lastInPrice leaves out any item whose good has
            ' no row in that view. Columns are read partly by position: 0 is barcode, 1 is group
            ' name, 2 is goods name, 3 to 7 are ext1 to ext5, 8 is price, 9 is count_base and 10
            ' is count_fact.
            Dim dt As DataTable = SQLSelect("SELECT g.barcode, gc.name, g.name, g.ext1, g.ext2, g.ext3, g.ext4, g.ext5, g.price, invi.count_base, invi.count_fact, agwlp.in_price, invi.mod_id as mod_id, gc.goods_type FROM goods as g, goodsCategories as gc, inventories as inv, inventories_items as invi, active_goods_with_lastInPrice as agwlp WHERE agwlp.id=g.id and inv.id=invi.inventory_id and gc.id=g.group_id and invi.good_id=g.id and invi.is_deleted=0 and inv.id=" & invId).Tables(0)
            For Each row As DataRow In dt.Rows
                Dim bc As String = row(0).ToString
                Dim gr As String = row(1).ToString
                Dim nm As String = row(2).ToString
                Dim e1 As String = row(3).ToString
                Dim e2 As String = row(4).ToString
                Dim e3 As String = row(5).ToString
                Dim e4 As String = row(6).ToString
                Dim e5 As String = row(7).ToString
                Dim p1 As Decimal = row(8)
                Dim pb As Decimal = row(9)
                Dim pr As Decimal = row(10)
                Dim prc As Decimal = row("in_price")

                Dim modId As Integer = row("mod_id")
                ' A mod_id of -1 means no modification. Otherwise the name gets the modification
                ' in brackets, for example "Name [Mod]".
                If Not modId = -1 Then
                    Dim modName As DataRow = SQLSelect("SELECT name as name FROM goods_modifications WHERE id=" & modId).Tables(0).Rows(0)
                    Dim modNameStr As String = modName("name").ToString
                    nm = nm & " [" & modNameStr & "]"
                End If

                ' When stockDraftBeerInDal is on, goods of type pivoRazliv print at ten times the
                ' stored price. Other goods keep their price.
                If dra Then
                    Dim typ As Integer = row("goods_type")
                    If typ = tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv Then
                        p1 *= 10
                    End If
                End If

                ' realCount takes the counted quantity (count_fact) and baseCount the expected one
                ' (count_base).
                dtg.Rows.Add(bc, nm, p1, pr, pb, e1, e2, e3, e4, e5, gr, prc)
            Next

            Dim _set As New EnvironmentSettings
            _set.PreviewSettings.Buttons = PreviewButtons.Print Or PreviewButtons.Save Or PreviewButtons.PageSetup
            _set.PreviewSettings.ShowInTaskbar = True
            ' The report is created before the template is chosen, and Dispose runs only after
            ' Show, inside the With block.
            Dim rep As New Report
            Dim path = Paths.AppDataPath & "\TemplatesFR\inventory"
            Dim file As String = frm_selectFRtemplate._show(path, False)
            If file.Length = 0 Then Exit Sub
            With rep
                .Load(path & "\" & file)
                .RegisterData(dtg, "goods")
                .SetParameterValue("CompanyName", CyvaZa.company.name)
                .SetParameterValue("CompanyInfo", CyvaZa.company.Info)
                .SetParameterValue("UserName", inv_author)
                .SetParameterValue("dateTime", inv_date)
                .SetParameterValue("inventoryId", invId)
                .Show()
                rep.Dispose()
            End With
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при подготовке отчета по инвентаризации", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the inventory columns and lists live inventories in the date range, each with its
    ''' date, a status text and the author alias. Rows follow the descOrderSotr ordering. The row
    ''' count goes to lbl_rowCount.
    ''' </summary>
    Private Sub loadInventories()
        Try
            Text = locate.getStr(locate.strs.журналИнвентаризаций)
            dg_actionsList.Columns.Clear()
            Dim colNames As String() = {"cId", "cDateTime", "cStatus", "cUserName"}
            Dim colTitles As String() = {"id", locate.getStr(locate.strs.датаВремя), locate.getStr(locate.strs.статус), locate.getStr(locate.strs.пользователь)}
            Dim colFormats As String() = {"", "dd.MM.yyyy HH:mm", "", ""}
            Dim colSize As Integer() = {150, 150, 150, 150}
            For i As Integer = 0 To colNames.GetLength(0) - 1
                Dim _col As New DataGridViewTextBoxColumn With {.Name = colNames(i), .HeaderText = colTitles(i), .Width = colSize(i)}
                _col.DefaultCellStyle.Format = colFormats(i)
                dg_actionsList.Columns.Add(_col)
            Next
            dg_actionsList.Columns(0).Visible = False

            Dim dateFrom As Date = date_1.Value.Date
            Dim dateTo As Date = date_2.Value.Date.AddDays(1).AddMilliseconds(-1)
            Dim dt As DataTable = SQLSelect("SELECT id, date_time, user_id, is_complete, is_deleted FROM inventories WHERE is_deleted=0 and date_time>" + dateSQL(dateFrom) + " and date_time<" + dateSQL(dateTo) + " ORDER by id " & If(CyvaZa.design.descOrderSotr, "DESC", "")).Tables(0)
            For Each row As DataRow In dt.Rows
                Dim _id As Integer = row(0)
                Dim _dateTime As Date = row(1)
                Dim _userid As Integer = CInt(row(2))
                Dim _userName As String = userAlias(_userid)
                ' Status text: is_deleted = 1 gives the cancelled text, otherwise is_complete = 1
                ' gives finished and anything else gives paused.
                Dim _status As String = If(CInt(row(4)) = 1, locate.getStr(locate.strs.отменена), If(CInt(row(3)) = 1, locate.getStr(locate.strs.завершена), locate.getStr(locate.strs.приостановлена)))

                dg_actionsList.Rows.Add(_id, _dateTime, _status, _userName)
            Next
            lbl_rowCount.Text = dg_actionsList.RowCount.ToString("N0")
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке истории инвентаризаций", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Asks for delete access. For a completed inventory it first reverses the stock changes
    ''' through rollbackInventory and stops if that fails, so the inventory stays undeleted. It then
    ''' marks the inventory deleted. A paused inventory is marked deleted without touching stock.
    ''' </summary>
    Private Sub deleteInventory(ByVal invId As Integer)
        Try
            If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.inventarisation_delete, -1, False) = defs.authUserId_cancel Then Exit Sub
            Dim inventoryDetail As DataTable = SQLSelect("SELECT is_complete FROM inventories WHERE id=" & invId).Tables(0)
            Dim isComplete As Boolean = CInt(inventoryDetail.Rows(0)(0)) = 1
            If isComplete Then
                If Not rollbackInventory(invId) Then Exit Sub
            End If
            SQLInsertUpdate("UPDATE inventories SET is_deleted=1 WHERE id=" & invId, True)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка удаления инвентаризаций", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Shows a splash screen on a background thread. Inside one transaction it adds each live
    ''' item's expected minus counted quantity back to stock, then commits. On any error it closes
    ''' the splash, rolls back, reports the error and returns False.
    ''' </summary>
    Private Function rollbackInventory(ByVal invId As Integer) As Boolean
        Try
            Dim thr As New Thread(AddressOf wait.ShowSplashScreen)
            ' As a background thread the splash cannot keep the process alive.
            thr.IsBackground = True
            thr.Start()
            wait.UdpateStatusText("Идет удаление инвентаризации")

            SQLbegin()
            Dim dt As DataTable = SQLSelect("SELECT good_id as id, count_base as count_base, count_fact as count_fact FROM inventories_items WHERE is_deleted=0 and inventory_id=" & invId).Tables(0)
            For Each row As DataRow In dt.Rows
                Dim gId As Integer = row("id")
                Dim cntFact As Decimal = row("count_fact")
                Dim cntBase As Decimal = row("count_base")
                ' Expected 10 and counted 7 adds 3 to stock. Expected 5 and counted 8 adds -3.
                ' Either way the stock returns to the level before the inventory corrected it.
                SQLInsertUpdate("UPDATE goods SET stock=stock+(" + SummSQL(cntBase - cntFact) + ") WHERE id=" & gId, True)
            Next
            SQlcommit()
            wait.CloseSplashScreen()
            Return True
        Catch ex As Exception
            wait.CloseSplashScreen()
            SQLrollback()
            frm_errorMsg.error("Ошибка при удалении инвентаризации", ex, True)
            Return False
        End Try
    End Function
#End Region
#Region "writeOffs"
    ''' <summary>
    ''' Prints the single selected write-off. It reads the header date, author and reason, then one
    ''' line per live item with retail price, quantity, last in-price and any modification name. The
    ''' template receives the "goods" table and parameters for the company, reason, author, date and
    ''' write-off id.
    ''' </summary>
    Private Sub printWriteOffDocument()
        Try
            Dim dtg As New DataTable("goods")
            dtg.Columns.Add("barcode")
            dtg.Columns.Add("name")
            dtg.Columns.Add("price", GetType(Decimal))
            dtg.Columns.Add("count", GetType(Decimal))
            dtg.Columns.Add("ext1", GetType(String))
            dtg.Columns.Add("ext2", GetType(String))
            dtg.Columns.Add("ext3", GetType(String))
            dtg.Columns.Add("ext4", GetType(String))
            dtg.Columns.Add("ext5", GetType(String))
            dtg.Columns.Add("groupName", GetType(String))
            dtg.Columns.Add("in_price", GetType(Decimal))


            Dim xId As Integer = dg_actionsList.SelectedRows(0).Cells(0).Value
            Dim wo As DataRow = SQLSelect("SELECT date_time, user_id, comment FROM write_offs WHERE id=" & xId).Tables(0).Rows(0)
            Dim wo_date As Date = wo(0)
            Dim wo_author_id As Integer = wo(1)
            Dim wo_reason As String = wo(2)
            Dim wo_author As String = userName(wo_author_id, True)

            Dim dra As Boolean = CyvaZa.main.egais.stockDraftBeerInDal
            ' The inner join with active_goods_with_lastinprice leaves out items whose good is
            ' missing from that view. By position: 8 is quantity, 9 is price, and in_price and
            ' mod_id are read by name.
            Dim dt As DataTable = SQLSelect("SELECT g.barcode, gc.name, g.name, g.ext1, g.ext2, g.ext3, g.ext4, g.ext5, woi.count, g.price, agwip.in_price, woi.mod_id, gc.goods_type FROM goods as g, goodsCategories as gc, write_offs_items as woi, active_goods_with_lastinprice as agwip WHERE gc.id=g.group_id and g.id=woi.good_id and woi.is_deleted=0 and g.id=agwip.id and woi.write_off_id=" & xId).Tables(0)
            For Each row As DataRow In dt.Rows
                Dim bc As String = row(0).ToString
                Dim gr As String = row(1).ToString
                Dim n As String = row(2).ToString
                Dim e1 As String = row(3).ToString
                Dim e2 As String = row(4).ToString
                Dim e3 As String = row(5).ToString
                Dim e4 As String = row(6).ToString
                Dim e5 As String = row(7).ToString
                Dim pieCnt As Decimal = row(8)
                Dim pr As Decimal = row(9)
                Dim prc As Decimal = row("in_price")

                Dim modId As Integer = row("mod_id")
                ' -1 means the line has no modification. Otherwise its name is appended in
                ' brackets.
                If Not modId = -1 Then
                    Dim modName As DataRow = SQLSelect("SELECT name as name FROM goods_modifications WHERE id=" & modId).Tables(0).Rows(0)
                    Dim modNameStr As String = modName("name").ToString
                    n = n & " [" & modNameStr & "]"
                End If
                ' With stockDraftBeerInDal on, pivoRazliv goods print at ten times the stored
                ' price, the same factor used for the sums in loadWriteOffs.
                If dra Then
                    Dim typ As Integer = row("goods_type")
                    If typ = tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv Then
                        pr *= 10
                    End If
                End If

                dtg.Rows.Add(bc, n, pr, pieCnt, e1, e2, e3, e4, e5, gr, prc)
            Next

            Dim _set As New EnvironmentSettings
            _set.PreviewSettings.Buttons = PreviewButtons.Print Or PreviewButtons.Save Or PreviewButtons.PageSetup
            _set.PreviewSettings.ShowInTaskbar = True
            Dim rep As New Report
            Dim path = Paths.AppDataPath & "\TemplatesFR\writeOff"
            Dim file As String = frm_selectFRtemplate._show(path, False)
            If file.Length = 0 Then Exit Sub
            With rep
                .Load(path & "\" & file)
                .RegisterData(dtg, "goods")
                .SetParameterValue("CompanyName", CyvaZa.company.name)
                .SetParameterValue("CompanyInfo", CyvaZa.company.Info)
                .SetParameterValue("writeOffReason", wo_reason)
                .SetParameterValue("UserName", wo_author)
                .SetParameterValue("dateTime", wo_date)
                .SetParameterValue("writeOffId", xId)
                .Show()
                rep.Dispose()
            End With
        Catch ex As Exception
            frm_errorMsg.error("Ошибка печати акта списаний", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the other loaders, this one works on in-memory lists from tellavel.db instead of SQL.
    ''' It keeps live write-offs after the start of date_1's day up to the end of date_2's day,
    ''' sorts them by date, and adds one row each with the item count, retail sum, author alias and
    ''' reason. The grand sum and the record count go to the status strip.
    ''' </summary>
    Private Sub loadWriteOffs()
        Try
            Text = locate.getStr(locate.strs.журналСписанийТоваров)
            dg_actionsList.Columns.Clear()

            ' The id stays first and hidden, so code reading Cells(0) gets the write-off id. The
            ' count column uses a grouped format with up to three decimals for fractional
            ' quantities.
            dg_actionsList.Columns.AddRange({
                New DataGridViewTextBoxColumn With {.Name = "cId", .HeaderText = "id", .Width = 10, .Visible = False},
                New DataGridViewTextBoxColumn With {.Name = "cDateTime", .HeaderText = locate.getStr(locate.strs.датаВремя), .Width = 150, .DefaultCellStyle = New DataGridViewCellStyle With {.Format = "dd.MM.yyyy HH:mm"}},
                New DataGridViewTextBoxColumn With {.Name = "cGoodsCount", .HeaderText = locate.getStr(locate.strs.товаров), .Width = 100, .DefaultCellStyle = New DataGridViewCellStyle With {.Format = "# ### ##0.###", .Alignment = DataGridViewContentAlignment.MiddleRight}},
                New DataGridViewTextBoxColumn With {.Name = "cGoodsSumm", .HeaderText = "Сумма (розница)", .Width = 100, .DefaultCellStyle = New DataGridViewCellStyle With {.Format = "N2", .Alignment = DataGridViewContentAlignment.MiddleRight}},
                New DataGridViewTextBoxColumn With {.Name = "cUserName", .HeaderText = locate.getStr(locate.strs.пользователь), .Width = 150},
                New DataGridViewTextBoxColumn With {.Name = "cComment", .HeaderText = locate.getStr(locate.strs.причина), .Width = 200, .DefaultCellStyle = New DataGridViewCellStyle With {.WrapMode = DataGridViewTriState.True}}})

            Dim dateFrom As Date = date_1.Value.Date
            Dim dateTo As Date = date_2.Value.Date.AddDays(1).AddMilliseconds(-1)

            ' The lower bound is strict and the upper bound inclusive, with dateTo being the last
            ' millisecond of date_2's day.
            Dim writeOffs = tellavel.db.writeOffs.GetList.Where(Function(x) Not x.isDeleted And x.dateTime > dateFrom And x.dateTime <= dateTo)
            Dim users = tellavel.db.Users.GetUsersList(False)
            Dim allGoods = tellavel.db.goodsAndCategories.goods.getGoodsList(False)
            Dim groups = tellavel.db.goodsAndCategories.groups.getGroupsList()
            Dim useInDal = CyvaZa.main.egais.stockDraftBeerInDal

            ' Sorted by date, not by id, and newest first when descOrderSotr is set.
            writeOffs = If(CyvaZa.design.descOrderSotr, writeOffs.OrderByDescending(Function(x) x.dateTime), writeOffs.OrderBy(Function(x) x.dateTime))
            Dim sumTotal As Decimal
            For Each wo In writeOffs
                Dim userName As String = ""
                ' A userId of 0 or less leaves the name blank. Otherwise the alias is looked up,
                ' and SingleOrDefault expects at most one matching user.
                If wo.userId > 0 Then userName = users.Where(Function(x) x.id = wo.userId).SingleOrDefault.alias
                ' Counts only live item lines, so a write-off whose lines were all removed shows
                ' 0.
                Dim totalCount As Decimal = Aggregate i In wo.itemsList Where Not i.isDeleted Into Sum(i.quantity)
                ' Retail value is goods price times quantity, multiplied by 10 for pivoRazliv
                ' goods when useInDal is on. For such a good at price 50 with quantity 3 the line
                ' adds 1500; for any other good it adds 150. Lines whose good is missing from
                ' allGoods drop out of the join.
                Dim totalSumm As Decimal =
                    Aggregate i In wo.itemsList
                    Where Not i.isDeleted
                    Join good In allGoods On i.goodId Equals good.id
                    Into Sum(good.price * i.quantity * If(groups.Single(Function(gr) gr.id = good.groupId).goodsType = tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv AndAlso useInDal, 10, 1))

                sumTotal += totalSumm
                dg_actionsList.Rows.Add(wo.id, wo.dateTime, totalCount, totalSumm, userName, wo.comment)
            Next
            StatusStrip1.Items.Clear()
            ' Count re-enumerates the filtered and sorted query, which matches the number of rows
            ' added.
            Dim stat_count As New ToolStripStatusLabel() With {.Text = "Количество записей: " & writeOffs.Count}
            Dim stat_summ As New ToolStripStatusLabel() With {.Text = " | Сумма (розница): " & sumTotal.ToString("N2")}
            StatusStrip1.Items.AddRange({stat_count, stat_summ})
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки списаний", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Asks for access, then inside one transaction marks each selected write-off deleted and
    ''' returns every live item quantity to stock through AddToGoodStock. After the commit it
    ''' reloads the list and reports success. Any error rolls back all selected deletions together.
    ''' </summary>
    Private Sub deleteWriteOffs()
        Try
            If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.writeOff_delete, -1, False) = defs.authUserId_cancel Then Exit Sub
            SQLbegin()
            For Each row As DataGridViewRow In dg_actionsList.SelectedRows
                ' Cells(0) is the hidden id column built by loadWriteOffs.
                Dim xId As Integer = row.Cells(0).Value
                SQLInsertUpdate("UPDATE write_offs SET is_deleted=1 WHERE id=" & xId, True)
                Dim goodsAndCounts As DataTable = SQLSelect("SELECT good_id, count FROM write_offs_items WHERE is_deleted=0 and write_off_id=" & xId).Tables(0)
                For Each goodRow As DataRow In goodsAndCounts.Rows
                    Dim gId As Integer = goodRow("good_id")
                    Dim cnt As Decimal = goodRow("count")

                    ' Stock goes back up by the written-off quantity. The parent action is
                    ' recorded as unknown with -1 ids.
                    AddToGoodStock(gId, cnt, parentAtionsType.unknown, -1, -1)
                Next
            Next

            SQlcommit()
            loadWriteOffs()
            MessageBox.Show("Выбранные списания удалены, количество ранее списанных товаров возвращено в исходное.", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            SQLrollback()
            Dim errorStr = "Ошибка удалении списания из истории"
            frm_errorMsg.error(errorStr, ex, True)
        End Try
    End Sub
#End Region
#Region "sends"
    ''' <summary>
    ''' Same pattern as deleteWriteOffs for move waybills: an access check, then one transaction
    ''' that marks each selected send deleted and adds its live item quantities back to stock. After
    ''' the commit the list reloads and a notification appears; on error everything rolls back.
    ''' </summary>
    Private Sub deleteMoves()
        Try
            If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.move_delete, -1, False) = defs.authUserId_cancel Then Exit Sub
            SQLbegin()
            For Each row As DataGridViewRow In dg_actionsList.SelectedRows
                Dim xId As Integer = row.Cells(0).Value
                SQLInsertUpdate("UPDATE sends SET is_deleted=1 WHERE id=" & xId, True)
                Dim goodsAndCounts As DataTable = SQLSelect("SELECT good_id, count FROM send_items WHERE is_deleted=0 and send_id=" & xId).Tables(0)
                For Each goodRow As DataRow In goodsAndCounts.Rows
                    Dim gId As Integer = goodRow("good_id")
                    Dim cnt As Decimal = goodRow("count")

                    AddToGoodStock(gId, cnt, parentAtionsType.unknown, -1, -1)
                Next
            Next
            SQlcommit()
            loadSends()
            ' The notification stays for 10 units of its timeout argument.
            showNotification("Перемещения удалены", "Выбранные перемещения товаров удалены. Количество ранее отправленых товаров возвращено в исходное.", 10, False)
        Catch ex As Exception
            SQLrollback()
            frm_errorMsg.error("Ошибка при удалении перемещения товаров из истории", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the move columns and lists live sends in the date range with their date,
    ''' destination, author alias and comment. The destination text is read from a per-point .info
    ''' file and is not stored in the database. Rows follow the descOrderSotr ordering.
    ''' </summary>
    Private Sub loadSends()
        Try
            Text = locate.getStr(locate.strs.журналПеремещений)
            dg_actionsList.Columns.Clear()
            Dim colNames As String() = {"cId", "cDateTime", "cPoint", "cUserName", "cReason"}
            Dim colHeaders As String() = {"id", locate.getStr(locate.strs.датаВремя), locate.getStr(locate.strs.отправленоВ), locate.getStr(locate.strs.пользователь), locate.getStr(locate.strs.комментарий)}
            Dim colFormats As String() = {" ", "dd.MM.yyyy HH:mm", " ", " ", " "}
            Dim sizes As Integer() = {150, 150, 200, 150, 300}
            For i As Integer = 0 To colNames.GetLength(0) - 1
                Dim col As New DataGridViewTextBoxColumn With {.Name = colNames(i), .HeaderText = colHeaders(i)}
                col.DefaultCellStyle.Format = colFormats(i)
                col.Width = sizes(i)
                dg_actionsList.Columns.Add(col)
            Next
            dg_actionsList.Columns(0).Visible = False


            Dim dateFrom As Date = date_1.Value.Date
            Dim dateTo As Date = date_2.Value.Date.AddDays(1).AddMilliseconds(-1)
            Dim dt As DataTable = SQLSelect("SELECT s.id, s.date_time, u.alias, s.toPoint_id, s.comment FROM sends as s, users as u WHERE s.is_deleted=0 and s.user_id=u.id and s.date_time>" + dateSQL(dateFrom) + " and s.date_time<" + dateSQL(dateTo) & " ORDER by s.id " & If(CyvaZa.design.descOrderSotr, "DESC", "")).Tables(0)
            For Each row As DataRow In dt.Rows
                Dim _id As Integer = row(0)
                Dim _dateTime As Date = row(1)
                Dim _userName As String = row(2).ToString
                ' The point id is kept as a string because it forms the .info file name.
                Dim _pointId As String = row(3)
                ' A file named after the point id inside remoteControl.dataPath holds the point
                ' description. When the file is missing, a fixed "not found" text is shown
                ' instead.
                Dim infoFile As String = CyvaZa.remoteControl.dataPath & "\" & _pointId & ".info"
                Dim _point As String
                If IO.File.Exists(infoFile) Then
                    _point = IO.File.ReadAllText(infoFile)
                Else
                    _point = "Информация о точке не найдена"
                End If
                Dim _comment As String = row(4).ToString

                dg_actionsList.Rows.Add(_id, _dateTime, _point, _userName, _comment)
            Next

            lbl_rowCount.Text = dg_actionsList.RowCount.ToString("N0")
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки истории перемещений", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the single selected move waybill. It reads the header, resolves the destination text
    ''' from the same .info file as loadSends, and builds one line per live item. These lines have
    ''' no in-price and no modification name. The template receives the destination and source point
    ''' names, the author, the date and the waybill id.
    ''' </summary>
    Private Sub printSendDocument()
        Try
            Dim dtg As New DataTable("goods")
            dtg.Columns.Add("barcode")
            dtg.Columns.Add("name")
            dtg.Columns.Add("price", GetType(Decimal))
            dtg.Columns.Add("count", GetType(Decimal))
            dtg.Columns.Add("ext1", GetType(String))
            dtg.Columns.Add("ext2", GetType(String))
            dtg.Columns.Add("ext3", GetType(String))
            dtg.Columns.Add("ext4", GetType(String))
            dtg.Columns.Add("ext5", GetType(String))
            dtg.Columns.Add("groupName", GetType(String))


            Dim xId As Integer = dg_actionsList.SelectedRows(0).Cells(0).Value
            Dim snd As DataRow = SQLSelect("SELECT date_time, user_id, comment, topoint_Id FROM sends WHERE id=" & xId).Tables(0).Rows(0)
            Dim snd_date As Date = snd(0)
            Dim snd_author_id As Integer = snd(1)
            Dim snd_toPoint_id As String = snd(3)
            Dim infoFile As String = CyvaZa.remoteControl.dataPath & "\" & snd_toPoint_id & ".info"
            Dim snd_toPoint As String
            If IO.File.Exists(infoFile) Then
                snd_toPoint = IO.File.ReadAllText(infoFile)
            Else
                snd_toPoint = "Информация о точке не найдена"
            End If
            Dim snd_author As String = userName(snd_author_id, True)

            Dim dra As Boolean = CyvaZa.main.egais.stockDraftBeerInDal
            ' By position: 8 is quantity, 9 is price and 10 is goods_type. The join with
            ' categories is an inner join.
            Dim dt As DataTable = SQLSelect("SELECT g.barcode, gc.name, g.name, g.ext1, g.ext2, g.ext3, g.ext4, g.ext5, sni.count, g.price, gc.goods_type FROM goods as g, goodsCategories as gc, send_items as  sni  WHERE gc.id=g.group_id and g.id=sni.good_id and sni.is_deleted=0 and sni.send_id=" & xId).Tables(0)
            For Each row As DataRow In dt.Rows
                Dim bc As String = row(0).ToString
                Dim gr As String = row(1).ToString
                Dim n As String = row(2).ToString
                Dim e1 As String = row(3).ToString
                Dim e2 As String = row(4).ToString
                Dim e3 As String = row(5).ToString
                Dim e4 As String = row(6).ToString
                Dim e5 As String = row(7).ToString
                Dim pieCnt As Decimal = row(8)
                Dim pr As Decimal = row(9)

                ' With stockDraftBeerInDal on, pivoRazliv goods print at ten times the stored
                ' price.
                If dra Then
                    Dim typ As Integer = row("goods_type")
                    If typ = tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv Then
                        pr *= 10
                    End If
                End If

                dtg.Rows.Add(bc, n, pr, pieCnt, e1, e2, e3, e4, e5, gr)
            Next

            Dim _set As New EnvironmentSettings
            _set.PreviewSettings.Buttons = PreviewButtons.Print Or PreviewButtons.Save Or PreviewButtons.PageSetup
            _set.PreviewSettings.ShowInTaskbar = True
            Dim rep As New Report
            Dim path = Paths.AppDataPath & "\TemplatesFR\sendWaybill"
            Dim file As String = frm_selectFRtemplate._show(path, False)
            If file.Length = 0 Then Exit Sub
            With rep
                .Load(path & "\" & file)
                .RegisterData(dtg, "goods")
                .SetParameterValue("CompanyName", CyvaZa.company.name)
                .SetParameterValue("CompanyInfo", CyvaZa.company.Info)
                .SetParameterValue("toPointName", snd_toPoint)
                ' The sending point is always this installation's own point name.
                .SetParameterValue("fromPointName", CyvaZa.company.pointName)
                .SetParameterValue("UserName", snd_author)
                .SetParameterValue("dateTime", snd_date)
                .SetParameterValue("waybillId", xId)
                .Show()
                rep.Dispose()
            End With
        Catch ex As Exception
            frm_errorMsg.error("Ошибка печати документа для перемещения", ex, True)
        End Try
    End Sub
#End Region
#Region "contextMenu"
    Private Sub cmd_menu_Click(sender As System.Object, e As System.EventArgs) Handles cmd_menu.Click
        ' The menu opens at the mouse position rather than under the button.
        action_menu.Show(Cursor.Position)
    End Sub
    Private Sub miRepeateMove_Click(sender As System.Object, e As System.EventArgs) Handles miRepeateMove.Click
        repeateMove()
    End Sub
    Private Sub СохранитьВExcelToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles СохранитьВExcelToolStripMenuItem.Click
        ' Exports whatever rows and columns the grid currently shows.
        exportData.dataGridViewToFile(dg_actionsList)
    End Sub
#End Region

    Private Sub cmd_search_Click(sender As System.Object, e As System.EventArgs) Handles cmd_search.Click
        ' Every click toggles the filter panel.
        SplitContainer1.Panel1Collapsed = Not SplitContainer1.Panel1Collapsed
    End Sub


    ''' <summary>
    ''' Saves the layout under the same currentAction key Load used to restore it.
    ''' </summary>
    Private Sub frm_actionsHistory_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        saveFormSize(Me, dg_actionsList, SplitContainer1, currentAction.ToString)
    End Sub


    Private Sub date_1_ValueChanged(sender As Object, e As EventArgs) Handles date_1.ValueChanged

    End Sub

    ''' <summary>
    ''' The journal reloads only when the calendar drop-down of either date picker closes, not on
    ''' every value change. The opened-pack journal is included here even though it has no print or
    ''' delete case.
    ''' </summary>
    Private Sub date_1_CloseUp(sender As Object, e As EventArgs) Handles date_1.CloseUp, date_2.CloseUp
        Select Case currentAction
            Case frm_goodsListForActions.actionsWithGoods.inventory
                loadInventories()
            Case frm_goodsListForActions.actionsWithGoods.egaisOpenPack
                loadEgaisOpenJournal()
            Case frm_goodsListForActions.actionsWithGoods.moveToOtherPoint
                loadSends()
            Case frm_goodsListForActions.actionsWithGoods.writeOff
                loadWriteOffs()
            Case frm_goodsListForActions.actionsWithGoods.clientOrder
                loadClientOrders()
        End Select
    End Sub
    ''' <summary>
    ''' Only the client-order journal uses the status combo, so other kinds ignore it.
    ''' </summary>
    Private Sub cmo_status_DropDownClosed(sender As Object, e As EventArgs) Handles cmo_status.DropDownClosed
        Select Case currentAction
            Case frm_goodsListForActions.actionsWithGoods.clientOrder
                loadClientOrders()
        End Select
    End Sub

    Private Sub miPrintAllOrders_Click(sender As Object, e As EventArgs) Handles miPrintAllOrders.Click
        printClientOrders()
    End Sub

    Private Sub miPrintSelectedOrders_Click(sender As Object, e As EventArgs) Handles miPrintSelectedOrders.Click
        printClientOrders(True)
    End Sub

    ''' <summary>
    ''' A double-click opens the order card for client orders only. It calls the edit handler
    ''' directly, so the same one-row, canDoIt and access rules apply.
    ''' </summary>
    Private Sub dg_actionsList_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_actionsList.CellDoubleClick
        If currentAction <> frm_goodsListForActions.actionsWithGoods.clientOrder Then Exit Sub
        cmd_edit_Click(Nothing, Nothing)
    End Sub

    Private Sub lbl_client_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_client.LinkClicked
        getClient()
    End Sub
    ''' <summary>
    ''' Asks the client search for an id. -1 means the search was cancelled: the filter is left off
    ''' and the grid is not reloaded. Otherwise the label shows the client's name and phone, and the
    ''' orders reload filtered to that client.
    ''' </summary>
    Sub getClient()
        Try
            _clientId = frm_clentsSearch.getClientId
            If _clientId = -1 Then Exit Sub
            Dim client As DataTable = SQLSelect("SELECT name, phone FROM Clients WHERE id=" & _clientId).Tables(0)
            ' Assumes the chosen id exists in Clients; a missing row ends in the error handler.
            lbl_clientName.Text = client.Rows(0)("name").ToString & " (" & client.Rows(0)("phone").ToString & ")"
            loadClientOrders()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при получении данных о покупателе", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Ticking the box opens the client search at once. Unticking clears the filter, restores the
    ''' prompt text and reloads all clients' orders.
    ''' </summary>
    Private Sub chk_client_CheckedChanged(sender As Object, e As EventArgs) Handles chk_client.CheckedChanged
        panel_client.Enabled = chk_client.Checked
        If chk_client.Checked Then
            getClient()
        Else
            _clientId = -1
            lbl_clientName.Text = locate.getStr(locate.strs.выберитеКлиента)
            loadClientOrders()
        End If
    End Sub
End Class
End Namespace
