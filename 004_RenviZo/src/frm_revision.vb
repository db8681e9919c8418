' Runs a stock-taking window. The user picks categories and loads matching goods and goods
' modifications into a grid, then enters counted quantities by scanning, searching or editing, and
' saves the result as a suspended or completed inventory. allGoods holds the full loaded list, and
' the grid is rebuilt from it whenever the search changes, so every edit and deletion is mirrored
' into it. A 100 ms timer compares the time of the last keystroke in the search box (downTime)
' with the configured delay and then runs either a barcode lookup or a name filter. Finishing
' re-reads stock from the database and stores the inventory through goodsInventory, either in the
' local database or on a server when working as a network client; a completed local inventory also
' overwrites stock with the counted values in one transaction.
Imports System.ComponentModel
Imports System.Threading
Imports Newtonsoft.Json

Namespace RenviZo
Public Class frm_revision
    ''' <summary>
    ''' Category ids chosen through the category selector; an empty list means no category condition
    ''' is added to the query.
    ''' </summary>
    Private checkedCategories As New List(Of Integer)
    ''' <summary>
    ''' Time of the last typed or scanned character in the search box. Setting it a year ahead stops
    ''' the timer from searching again, and setting it in the past makes the next tick search at
    ''' once.
    ''' </summary>
    Private downTime As Date
    ''' <summary>
    ''' Becomes True only after a successful save, so closing the form then skips the unsaved-data
    ''' prompt; list_generate resets it.
    ''' </summary>
    Private baseCorrected As Boolean = False
    Private inventoryId As Integer = -1 ' id инвентаризации из базы, в случае если нужно продолжить инвентаризацию
    ''' <summary>
    ''' Full list for the current session, and the source loadGoodsFromDT is fed from when the
    ''' search box is cleared; cell edits and deletions are copied into it so filtering does not
    ''' lose them.
    ''' </summary>
    Private allGoods As DataTable
    ''' <summary>
    ''' Entry point; invId other than -1 makes the Load handler reopen a saved inventory instead of
    ''' starting on the category page.
    ''' </summary>
    Public Sub _show(Optional invId As Integer = -1)
        If Not Me.Visible Then
            ' A declined access check returns before the form is shown and before inventoryId is
            ' changed.
            If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.inventarisation_do, -1, False) = defs.authUserId_cancel Then
                Exit Sub
            End If
            Nlogger.Debug($"Открываем инветаризацию {invId}")
            inventoryId = invId
        Else
            ' When the form is already open only the warning is shown; inventoryId keeps its
            ' value, and the existing window is still passed to showForm below.
            MessageBox.Show("Уже запущена одна инвентаризация. Несколько инвентаризаций одновременно нельзя проводить.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        miCopyForBarcodeHarvester.Visible = CyvaZa.ext.barcodeHarvester
        Main.showForm(Me, True, False)
    End Sub
    Private Sub cmd_categories_Click(sender As Object, e As EventArgs) Handles cmd_category.Click
        frm_CategorySelect._getGrups(cmd_category, checkedCategories, True)
    End Sub
    ''' <summary>
    ''' Builds the initial list from the database for the chosen categories; returns False when the
    ''' user refuses to discard an existing list or the query fails, which keeps cmd_ok on the first
    ''' page.
    ''' </summary>
    Private Function list_generate() As Boolean
        Try

            Nlogger.Debug("Подготовка списка товаров для инвентаризации")
            baseCorrected = False

            If dg_goodsList.Rows.Count > 0 Then
                Dim r As DialogResult = MessageBox.Show(locate.getMsg(locate.stringsForMsgs.выУвереныЧтоХотитеЗагрузитьДругиеКатегорииРанееВнесенныеДанныеБудутУдалены), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If r <> Windows.Forms.DialogResult.Yes Then
                    Return False
                End If
            End If

            ' in_fact starts at 0 and edit_time gets a fixed early date for every row; mod_id '-1'
            ' marks a plain good, as opposed to a modification row from the UNION below.
            Dim sLine As String = "select id, barcode, group_name, name, price, stock, digits, (0.0) as in_fact, ('01.01.2001') as edit_time, ext1, ext2, ext3, ext4, ext5, '-1' as mod_id  FROM active_goods WHERE "
            Dim groupIds As String = String.Empty
            ' For categories 4 and 9 this builds "(group_id=4 or group_id=9)", which both halves
            ' of the query append with "and".
            If checkedCategories.Count > 0 Then
                groupIds &= "  (group_id=" & checkedCategories(0).ToString
                For i As Integer = 1 To checkedCategories.Count - 1
                    groupIds &= " or group_id=" & checkedCategories(i).ToString
                Next
                groupIds &= ") "
            End If


            Dim n As String = String.Empty
            n &= " goods_type<>2 and goods_type<>7 and set_status=0 " & If(groupIds.Length > 0, " and " & groupIds, "")

            ' Дополнительные условия выборки
            '1. не разукомплектованные наборы
            '2. не услуги
            '3. пропускаем пустые остатки если не выбрана опция бюудет выгрущаться больно
            If chk_loadGoodsWithZero.Checked = False Then
                n &= " and stock>0  "
            End If
            sLine &= n

            ' Second half of the UNION, for goods with set_status=3. It returns one row per
            ' non-deleted modification, with the modification's own stock, the name written as
            ' "good [modification]", and the modification id as mod_id. Its columns match the
            ' first SELECT in count and order.
            Dim adSql As String = "UNION SELECT g.id, g.barcode, g.group_name, (g.name || ' [' || gm.name || ']') as name, g.price, gm.stock, g.digits, (0.0) as in_fact, ('01.01.2001') as edit_time, g.ext1, g.ext2, g.ext3, g.ext4, g.ext5, gm.id FROM active_goods as g, goods_modifications as gm WHERE g.id=gm.good_id and gm.is_deleted=0 and g.set_status=3 " & If(Not chk_loadGoodsWithZero.Checked, " and gm.stock>0 ", "") & If(groupIds.Length > 0, " and " & groupIds, "")


            ' Replaces the session list; loadGoodsFromDT clears the grid first, so earlier entries
            ' are gone after this point.
            allGoods = SQL.SQLSelect(sLine & adSql).Tables(0)
            loadGoodsFromDT(allGoods)
            recalc()
            Return True
        Catch ex As Exception
            Dim errText As String = "Ошибка при загрузке списка товаров"
            frm_errorMsg.error(errText, ex, True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Fills the grid from any table that has the fifteen columns produced by list_generate,
    ''' whether their values are typed or plain strings, by converting each value with CInt, CDec or
    ''' CDate.
    ''' </summary>
    Private Sub loadGoodsFromDT(dt As DataTable)
        Try
            dg_goodsList.Rows.Clear()
            ' gCount is the last index, so an empty table gives -1 and a zero-length array; the
            ' loop is then skipped and AddRange adds nothing.
            Dim gCount As Integer = dt.Rows.Count - 1
            Dim arr(gCount) As DataGridViewRow

            Nlogger.Warn("Результатов: " & dt.Rows.Count)
            For i As Integer = 0 To gCount

                arr(i) = New DataGridViewRow
                Dim dr As DataRow = dt.Rows(i)

                Dim id As Integer = CInt(dr("id"))
                Dim barcode As String = dr("barcode").ToString
                Dim group As String = dr("group_name").ToString
                Dim name As String = dr("name").ToString
                Dim ext1 As String = dr("ext1").ToString
                Dim ext2 As String = dr("ext2").ToString
                Dim ext3 As String = dr("ext3").ToString
                Dim ext4 As String = dr("ext4").ToString
                Dim ext5 As String = dr("ext5").ToString
                Dim cost As Decimal = CDec(dr("price"))
                Dim in_fact As Decimal = CDec(dr("in_fact"))
                Dim stock As Decimal = CDec(dr("stock"))
                ' The difference is counted minus recorded, for example 3 counted against 5 in the
                ' database gives -2.
                Dim summ As Decimal = in_fact - stock
                Dim digits As Integer = CInt(dr("digits"))
                Dim dtime As Date = CDate(dr("edit_time"))
                Dim modId As Integer = CInt(dr("mod_id"))

                ' Cell order is fixed here: id 0, barcode 1, group 2, name 3, ext1–ext5 4–8, cost
                ' 9, fact 10, base 11, difference 12, digits 13, edit time 14, mod id 15. recalc,
                ' correctBase and editCount read cells by these positions.
                arr(i).CreateCells(dg_goodsList, New Object() {id, barcode, group, name, ext1, ext2, ext3, ext4, ext5, cost, in_fact, stock, summ, digits, dtime, modId})

                ' The three quantity cells use a format derived from the good's digits value, so
                ' piece goods and weighed goods display differently.
                Dim numFormat As String = Funcs.countFormat(digits)
                arr(i).Cells(cGoodFactCount.Index).Style.Format = numFormat
                arr(i).Cells(cGoodBaseCount.Index).Style.Format = numFormat
                arr(i).Cells(cGoodSumm.Index).Style.Format = numFormat
            Next


            ' Row autosizing is turned off during the bulk add and restored afterwards. Sorting by
            ' edit time descending puts the most recently changed rows at the top.
            With dg_goodsList
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                .Rows.AddRange(arr)
                .Sort(.Columns(cTimeChange.Index), ListSortDirection.Descending)
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
            End With
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке товаров из таблицы данных", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from allGoods using the search text; it matches the name or the barcode,
    ''' and an empty text restores the full list.
    ''' </summary>
    Private Sub filtering()
        Try
            Main.lastAccessTime = Now

            ' Nothing has been loaded yet, so there is nothing to filter.
            If allGoods Is Nothing Then
                Exit Sub
            End If


            Debug.WriteLine("фильтрация")
            If txt_barcode.TextLength = 0 Then
                loadGoodsFromDT(allGoods)
                Exit Sub
            End If

            ' Prepares the text for a DataTable LIKE expression: single quotes are dropped, and [,
            ' % and * are wrapped in brackets so they match literally. For example, a*b becomes
            ' a[*]b.
            Dim _barcode As String = Replace(txt_barcode.Text, "'", "", 1, -1, CompareMethod.Binary)
            _barcode = Replace(_barcode, "[", "[[]", 1, -1, CompareMethod.Binary)
            _barcode = Replace(_barcode, "%", "[%]", 1, -1, CompareMethod.Binary)
            _barcode = Replace(_barcode, "*", "[*]", 1, -1, CompareMethod.Binary)
            Dim dRows As DataRow() = allGoods.Select("name like '*" & _barcode & "*' OR barcode like '*" & _barcode & "*'")

            Dim tmpTable As New DataTable
            ' Columns added without a type are strings; loadGoodsFromDT converts them back, so the
            ' copied rows keep their values.
            For Each cn As String In {"id", "barcode", "group_name", "name", "price", "stock", "digits", "in_fact", "edit_time", "ext1", "ext2", "ext3", "ext4", "ext5", "mod_id"}
                tmpTable.Columns.Add(cn)
            Next


            Debug.WriteLine("")
            For Each dr As DataRow In dRows
                tmpTable.ImportRow(dr)
            Next
            Debug.WriteLine("")

            loadGoodsFromDT(tmpTable)
            ' The grid holds its own cell values once loaded, so the temporary table can be
            ' disposed.
            tmpTable.Dispose()

            ' With no current cell, a later Enter or double-click does not act on a row the user
            ' did not choose.
            dg_goodsList.ClearSelection()
            dg_goodsList.CurrentCell = Nothing
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при фильтрации товаров", ex, True)
        End Try
    End Sub
    Private Sub frm_revision_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Nlogger.Debug("Попытка закрытия формы инвентаризации")
        ' The prompt appears only when rows exist and no save has succeeded. The size is saved
        ' afterwards even when closing is cancelled.
        If dg_goodsList.Rows.Count > 0 And Not baseCorrected Then
            Nlogger.Debug("Есть несохраненные измнеения, запрос пользователю")
            Dim r As DialogResult = MessageBox.Show(locate.getMsg(locate.stringsForMsgs.увереныЧтоХотитеЗакрытьВсеНесохраненныеДанныеБудутУтеряны), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If r <> Windows.Forms.DialogResult.Yes Then
                Nlogger.Debug("Пользователь отменил закрытие")
                e.Cancel = True
            Else
                Nlogger.Debug("Пользователь подтвердил закрытие без сохранения")
            End If
        End If

        formsDesign.saveFormSize(Me, dg_goodsList, Nothing, "")
    End Sub
    ''' <summary>
    ''' The tab headers are hidden (see Load), so the two buttons change caption with the page:
    ''' load/close on the category page, done/back on the list page.
    ''' </summary>
    Private Sub activatePage(pageNumber As Integer)
        TabControl1.SelectTab(pageNumber)
        Select Case pageNumber
            Case 0
                cmd_ok.Text = locate.getStr(locate.strs.загрузить)
                cmd_cancel.Text = locate.getStr(locate.strs.закрыть)
            Case 1
                cmd_ok.Text = locate.getStr(locate.strs.готово)
                cmd_cancel.Text = locate.getStr(locate.strs.назад)
        End Select
    End Sub
    ''' <summary>
    ''' Compares each row's recorded quantity with the current database stock. Rows whose stock has
    ''' changed are marked red and given the new value; the function then returns False, so the user
    ''' must re-check and press Done again. The second pass finds no mismatch and succeeds.
    ''' </summary>
    Private Function checkCorrectStock() As Boolean
        Try
            Dim gTable As DataTable = SQL.SQLSelect("SELECT id, stock FROM all_goods").Tables(0)
            Dim mTable As DataTable = SQL.SQLSelect("SELECT id, stock FROM goods_modifications").Tables(0)
            Dim cntChanges As Integer = 0

            For Each r As DataGridViewRow In dg_goodsList.Rows
                Dim id As Integer = CInt(r.Cells(cId.Index).Value)
                Dim modId As Integer = CInt(r.Cells(cModId.Index).Value)
                Dim dbCount As Decimal = CDec(r.Cells(cGoodBaseCount.Index).Value)
                ' Plain goods (modId -1) are looked up in all_goods by id, and modifications in
                ' goods_modifications by modId. The filter expects exactly one matching id.
                Dim stock As Decimal = If(modId = -1,
                    CDec(gTable.Select("id='" & id & "'")(0)("stock")),
                    CDec(mTable.Select("id='" & modId & "'")(0)("stock")))

                If stock <> dbCount Then
                    r.Cells(cGoodBaseCount.Index).Style.BackColor = Color.Red
                    ' Writing the cell raises CellValueChanged, which recomputes the difference
                    ' and copies the new stock into allGoods.
                    r.Cells(cGoodBaseCount.Index).Value = stock
                    cntChanges += 1
                Else
                    r.Cells(cGoodBaseCount.Index).Style.BackColor = Color.White
                End If
            Next
            recalc()

            If cntChanges > 0 Then
                MessageBox.Show("В процессе проведения инвентаризации остатки для " & cntChanges & " товаров изменились. Это могло возникнуть из-за выполнения других действий в момент инвентаризации (продажи, поступления и т.п.). Товары, для которых изменились остатки, отмечены красным цветом. Данные в столбце ""Количество в базе"" изменены на текущее значение." & vbNewLine & vbNewLine &
                                "Необходимо проверить их фактические остатки во избежании расхождений.",
                                "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при проверке остаток в процессе инвентаризации", ex, True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reopens a saved inventory. It reads the saved items and current stock, rebuilds the grid,
    ''' and replaces allGoods with a table of the same shape so later searches and edits keep
    ''' working.
    ''' </summary>
    Private Sub loadInventoryFromHistory()
        'формируем sql запрос для выборки таблицы с товарамми инвентаризации
        Try
            ' ID, barcode, group_name, name, digits, edit_time, ext1, ext2, ext3, ext4, ext5, price, in_fact, stock
            Nlogger.Debug("Начинаю загрузку инвентаризации из истории")

            Dim sqlText As String = String.Empty
            ' count_base and count_fact come from the saved items; stock is the current stock of
            ' the good, and for modifications it is replaced below.
            sqlText = "Select " &
            "inv.good_id As id, " &
            "ag.barcode As barcode, " &
            "ag.group_name As group_name, " &
            "ag.name As name, " &
            "ag.price As price, " &
            "inv.count_base As count_base, " &
            "inv.count_fact As count_fact, " &
            "ag.digits As digits, " &
            "ag.stock As stock, " &
            "ag.ext1 as ext1, " &
            "ag.ext2 as ext2, " &
            "ag.ext3 as ext3, " &
            "ag.ext4 as ext4, " &
            "ag.ext5 as ext5, " &
            "inv.mod_id as mod_id " &
            "FROM " &
            "inventories_items As inv, " &
            "all_goods As ag " &
            "WHERE " &
            "ag.id=inv.good_id And " &
            "inv.is_deleted=0 And " &
            "inv.inventory_id=" & inventoryId


            Dim dt As DataTable = SQL.SQLSelect(sqlText).Tables(0)

            Dim cnt As Integer = 0
            Dim cntWithError As Integer = 0

            ' формируем таблицу с товарами
            Dim tGoods As DataTable = New DataTable()
            ' tGoods.Rows.Add below passes values in this exact column order: the string columns
            ' first, then the three decimal columns.
            For Each colName As String In {"id", "barcode", "group_name", "name", "digits", "edit_time", "ext1", "ext2", "ext3", "ext4", "ext5", "mod_id"}
                tGoods.Columns.Add(colName)
            Next
            For Each colName As String In {"price", "in_fact", "stock"}
                tGoods.Columns.Add(colName, GetType(Decimal))
            Next

            Dim arr(dt.Rows.Count - 1) As DataGridViewRow
            For Each r As DataRow In dt.Rows
                arr(cnt) = New DataGridViewRow


                ' ID, barcode, group_name, name, digits, edit_time, ext1, ext2, ext3, ext4, ext5, price, in_fact, stock
                Dim id As Integer = CInt(r("id"))
                Dim barcode As String = r("barcode").ToString
                Dim gr As String = r("group_name").ToString
                Dim name As String = r("name").ToString
                Dim price As Decimal = CDec(r("price"))
                Dim modId As Integer = CInt(r("mod_id"))

                Dim stock As Decimal = 0
                If modId = -1 Then
                    stock = CDec(r("stock"))
                Else
                    ' Each modification row runs its own query for the modification's current
                    ' stock and name, and the name takes the same "good [modification]" form as in
                    ' list_generate.
                    Dim gTable As DataTable = SQL.SQLSelect("SELECT name, stock FROM goods_modifications WHERE id=" & modId).Tables(0)
                    Dim gr1 As DataRow = gTable.Rows(0)

                    stock = CDec(gr1("stock"))
                    name &= " [" & gr1("name").ToString & "]"
                End If

                Dim ext1 As String = r("ext1").ToString
                Dim ext2 As String = r("ext2").ToString
                Dim ext3 As String = r("ext3").ToString
                Dim ext4 As String = r("ext4").ToString
                Dim ext5 As String = r("ext5").ToString
                Dim dbCount As Decimal = CDec(r("count_base"))
                ' The saved count is shifted by the change in stock since saving. Example: saved
                ' base 10, saved fact 8, stock now 7 gives dbSumm 3 and factSumm 5, so the
                ' difference shown is 5 - 7 = -2, the same as the saved 8 - 10.
                Dim dbSumm As Decimal = dbCount - stock
                Dim factSumm As Decimal = CDec(r("count_fact")) - dbSumm
                Dim digits As Integer = CInt(r("digits"))


                ' The base cell gets the current stock, not the saved count_base, and edit time
                ' gets the same fixed date that list_generate uses.
                arr(cnt).CreateCells(dg_goodsList, New Object() {id, barcode, gr, name, ext1, ext2, ext3, ext4, ext5, price, factSumm, stock, factSumm - stock, digits, #1/1/2001#, modId})

                ' All cells of a row turn red when stock moved after the inventory was saved; the
                ' count feeds the message shown once the loop ends.
                If stock <> dbCount Then
                    For Each c As DataGridViewCell In arr(cnt).Cells
                        c.Style.ForeColor = Color.Red
                    Next
                    cntWithError += 1

                End If
                tGoods.Rows.Add(id, barcode, gr, name, digits, #1/1/2001#, ext1, ext2, ext3, ext4, ext5, modId, price, factSumm, stock)

                Dim numFormat As String = Funcs.countFormat(digits)
                arr(cnt).Cells(cGoodBaseCount.Index).Style.Format = numFormat
                arr(cnt).Cells(cGoodFactCount.Index).Style.Format = numFormat
                arr(cnt).Cells(cGoodSumm.Index).Style.Format = numFormat

                cnt += 1
            Next
            Nlogger.Debug("Инвентаризация загружена из истории")
            If cntWithError > 0 Then
                MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.сПредыдущегоСохраненияИвентаризацииДля0ТоваровКоличествоИзменилось), cntWithError),
                                "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            With dg_goodsList
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                .Rows.AddRange(arr)
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
            End With
            ' From here on, searches rebuild the grid from the history data instead of a fresh
            ' query.
            allGoods = tGoods
            recalc()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке инвентаризации из истории", ex, True)
        End Try
    End Sub
    Private Sub frm_revision_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Nlogger.Debug("Загрузка формы инвентаризации")

            ' Stock-taking is refused in the home work mode; the form closes during its own Load.
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.выполненинеДанногоДействияНедопустимоВрежимеДомОфис), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Close()
                Exit Sub
            End If


            cmd_clearSearch.BackColor = txt_barcode.BackColor
            txt_barcode.Clear()
            chk_filterByName.Checked = False

            Me.BackColor = CyvaZa.design.backColor

            locate.translateForm(Me, Nothing)

            formsDesign.setFormSize(Me, dg_goodsList, Nothing, "")
            formsDesign.setButtonStyle(cmd_ok, cmd_cancel, New Button() {cmd_category, cmd_delete, cmd_edit}, Nothing)
            For Each p As TabPage In TabControl1.TabPages
                p.BackColor = CyvaZa.design.backColor
            Next

            ' A 1×1 item size with right alignment hides the tab headers, so pages change only
            ' through activatePage.
            TabControl1.ItemSize = New Size(1, 1)
            TabControl1.Alignment = TabAlignment.Right
            dg_goodsList.Rows.Clear()

            ' A saved inventory opens straight on the list page. Back is disabled there because
            ' returning to the category page would lead to replacing the reopened list.
            If inventoryId = -1 Then
                activatePage(0)
                cmd_cancel.Enabled = True
            Else
                activatePage(1)
                cmd_cancel.Enabled = False
                loadInventoryFromHistory()
            End If

            checkedCategories.Clear()
            cmd_category.Text = locate.getStr(locate.strs.всеКатегории)
            ' The zero-stock option starts checked each time the form loads, so the first query
            ' includes goods with no stock unless the user unchecks it.
            chk_loadGoodsWithZero.Checked = True
            recalc()

            ' The timer runs for the whole life of the form; Timer1_Tick decides on each tick
            ' whether a search is due.
            Timer1.Interval = 100
            Timer1.Start()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки формы инвентаризации", ex, True)
        End Try
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            ' A search runs once the typing pause exceeds searchDelay. Pushing downTime a year
            ' ahead makes later ticks see a negative gap, so the search runs once per pause rather
            ' than every 100 ms.
            If (Now - downTime).TotalMilliseconds > CyvaZa.main.searchDelay Then
                downTime = Now.AddYears(1)

                checkBarcode() ' поиск совпадений по ШК
            End If

        Catch ex As Exception
            frm_errorMsg.error("Ошибка таймера формы инвентаризации", ex, True)
        End Try
    End Sub

    Private Sub checkBarcode()
        Try
            Debug.WriteLine("начинаю поиск...")
            Dim b As String = txt_barcode.Text
            ' Text that is not a valid barcode is only used as a name filter, and only when that
            ' option is checked; otherwise it is left in the box.
            If Not barcodes.isCorrectBarcode(b) Then
                If chk_filterByName.Checked Then
                    filtering()
                End If
                Exit Sub
            End If

            ' начинаем искать товары по штрих-коду
            oldMethodOfScanBarcode()
            ' Clearing raises TextChanged, which sets downTime again, so one more tick follows
            ' after the delay with an empty box.
            txt_barcode.Clear()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка проверки ШК", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Totals count, recorded and counted quantities and their cost values over every grid row.
    ''' Because filtering rebuilds the grid, the totals cover only the rows currently loaded in it.
    ''' </summary>
    Private Sub recalc()
        Try
            Debug.WriteLine("recalc on inventory")
            Dim totalCount As Integer = dg_goodsList.Rows.Count
            Dim totalInFact As Decimal = 0
            Dim totalInBase As Decimal = 0
            Dim baseCostTotal As Decimal = 0
            Dim factCostTotal As Decimal = 0
            For i As Integer = 0 To dg_goodsList.Rows.Count - 1
                ' Cells 11, 10 and 9 are base count, fact count and cost in the layout from
                ' loadGoodsFromDT.
                Dim countInBase As Decimal = CDec(dg_goodsList.Rows(i).Cells(11).Value)
                Dim countInFact As Decimal = CDec(dg_goodsList.Rows(i).Cells(10).Value)
                Dim cost As Decimal = CDec(dg_goodsList.Rows(i).Cells(9).Value)

                totalInBase += countInBase
                totalInFact += countInFact

                baseCostTotal += countInBase * cost
                factCostTotal += countInFact * cost
            Next

            lbl_names.Text = totalCount.ToString
            lbl_totalInBaseCount.Text = totalInBase.ToString("N3")
            lbl_totalInFactCount.Text = totalInFact.ToString("N3")
            lbl_summInBase.Text = baseCostTotal.ToString("N2")
            lbl_summInFact.Text = factCostTotal.ToString("N2")
        Catch ex As Exception
            frm_errorMsg.error("Ошибка пересчета списка товаров в инвентаризации", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Collects grid rows whose barcode cell contains the scanned text and hands them to
    ''' revision_choice as a modal dialog; when there is no match it plays a sound and shows a
    ''' message instead.
    ''' </summary>
    Private Sub oldMethodOfScanBarcode()
        Try
            'верися, которая сама ищет в списке подходящие товары
            revision_choice.dg_goodsList.Rows.Clear() 'очищаем таблицу для выбора товара
            Dim findedBarcode As String = txt_barcode.Text
            ' Only rows now in the grid are searched, so an active name filter narrows the barcode
            ' lookup too.
            For Each r As DataGridViewRow In Me.dg_goodsList.Rows   ' перебираме строчки основной таблицы и ищем совпадения
                Dim id As Integer = CInt(r.Cells(cId.Index).Value)
                Dim group As String = CStr(r.Cells(cGoodCategory.Index).Value)
                Dim name As String = CStr(r.Cells(cGoodName.Index).Value)
                Dim cost As Decimal = CDec(r.Cells(cGoodCost.Index).Value)
                Dim ext1 As String = r.Cells(cGoodExt1.Index).Value.ToString
                Dim ext2 As String = r.Cells(cGoodExt2.Index).Value.ToString
                Dim ext3 As String = r.Cells(cGoodExt3.Index).Value.ToString
                Dim ext4 As String = r.Cells(cGoodExt4.Index).Value.ToString
                Dim ext5 As String = r.Cells(cGoodExt5.Index).Value.ToString
                Dim mod_id As Integer = CInt(r.Cells(cModId.Index).Value)
                Dim barcodes As String = CStr(r.Cells(1).Value)

                ' Cell 1 is the barcode text; the match is by substring, so a row whose barcode
                ' field holds several codes matches on any of them.
                If barcodes Like "*" & findedBarcode & "*" Then ' проверяем на совпадения с тем что отсканировано
                    revision_choice.dg_goodsList.Rows.Add(id, group, name, ext1, ext2, ext3, ext4, ext5, cost, mod_id)
                End If
            Next

            If revision_choice.dg_goodsList.Rows.Count = 0 Then 'если таких товаров не нашлось 
                ' WaitToComplete blocks until the sound ends, so it plays before the message
                ' appears. Under Mono with no sound device (no /dev/snd) the player never ends, so
                ' there it is skipped.
                If Environment.OSVersion.Platform <> PlatformID.Unix OrElse IO.Directory.Exists("/dev/snd") Then My.Computer.Audio.Play(My.Resources.break_ignored, AudioPlayMode.WaitToComplete)
                MessageBox.Show($"Товар со штрих-кодом {findedBarcode} не найден в списке.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Else 'если таки найдены подходящие товары то открываем формочку выбора товара
                revision_choice.ShowDialog()
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка поиска товара по ШК в инвентаризации", ex, True)
        End Try
    End Sub

    Private Sub txt_barcode_TextChanged(sender As Object, e As EventArgs) Handles txt_barcode.TextChanged
        ' Each change restarts the pause that Timer1_Tick measures.
        downTime = Now
    End Sub

    ''' <summary>
    ''' Keeps the difference cell and the allGoods copy in step with manual or programmatic edits to
    ''' a row.
    ''' </summary>
    Private Sub dg_goodsList_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dg_goodsList.CellValueChanged
        Try
            ' Header row, which has no data, and the difference cell, which this handler writes
            ' itself (its change would raise this event again without end).
            If e.RowIndex < 0 OrElse e.ColumnIndex = cGoodSumm.Index Then
                Exit Sub
            End If
            Dim r As DataGridViewRow = dg_goodsList.Rows(e.RowIndex)

            Dim id As Integer = CInt(r.Cells(cId.Index).Value)
            Dim modId As Integer = CInt(r.Cells(cModId.Index).Value)
            Dim goodName As String = r.Cells(cGoodName.Index).Value.ToString
            Dim countInFact_obj As Object = r.Cells(cGoodFactCount.Index).Value
            ' A non-numeric count is replaced with 0; that write raises this event again, and the
            ' second pass continues with the numeric value.
            If Not IsNumeric(countInFact_obj) Then
                MessageBox.Show("Вероятно, Вы указали некорректное значение в поле 'количество по факту' для товара " & goodName & "." & vbNewLine & vbNewLine & "Количество по факту для данного товара будет установлено=0", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                r.Cells(cGoodFactCount.Index).Value = 0
            End If
            Dim countInFact As Decimal = CDec(r.Cells(cGoodFactCount.Index).Value)
            Dim countInBase As Decimal = CDec(r.Cells(cGoodBaseCount.Index).Value)

            r.Cells(cGoodSumm.Index).Value = countInFact - countInBase
            Dim dtime As Date = CDate(r.Cells(cTimeChange.Index).Value)
            ' The row is found by both id and mod_id, because a good and its modifications share
            ' the same id. The values are copied so that rebuilding the grid from allGoods keeps
            ' the edit.
            Dim rows As DataRow() = allGoods.Select("id='" & id & "' and mod_id='" & modId & "'")

            rows(0)("stock") = countInBase
            rows(0)("in_fact") = countInFact
            rows(0)("edit_time") = dtime
        Catch ex As Exception
            frm_errorMsg.error("Ошибка изменения значения в ячейке в форме инвентаризации", ex, True)
        End Try
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Select Case TabControl1.SelectedIndex
            Case 0
                Me.Close()
            Case 1
                ' Going back only switches the page; the rows stay until list_generate replaces
                ' them, and it asks for confirmation again at that point.
                If dg_goodsList.Rows.Count > 0 Then
                    Dim r As DialogResult = MessageBox.Show(locate.getMsg(locate.stringsForMsgs.хотитеНачатьСначалаСписокБудетОчищен), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If r = Windows.Forms.DialogResult.Yes Then
                        activatePage(0)
                    End If
                Else
                    activatePage(0)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Counts rows with a counted quantity of 0 but a nonzero recorded quantity. With 3 such rows,
    ''' the question names 3 items; No, or any error, returns False and stops completion.
    ''' </summary>
    Private Function checkToZeros() As Boolean
        Try
            Dim cnt As Integer = 0
            For Each r As DataGridViewRow In dg_goodsList.Rows
                If CDec(r.Cells(cGoodFactCount.Index).Value) = 0 And
                    CDec(r.Cells(cGoodBaseCount.Index).Value) <> 0 Then
                    cnt += 1
                End If
            Next

            If cnt > 0 Then
                Dim r As DialogResult = MessageBox.Show(String.Format("Для {0} наименований количество по факту указано 0, хотя в базе количество отличается от 0. Возможно, что вы не указали необходимое количество для этих товаров. Если завершить инвентаризацию, то остаток для данных товаров будет изменен на 0. " & vbNewLine & vbNewLine & "Все равно завершить инвентаризацию?", cnt), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If r = Windows.Forms.DialogResult.Yes Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при проверка остатков на нули", ex, True)
            Return False
        End Try

    End Function

    Private Sub cmd_ok_Click(sender As Object, e As EventArgs) Handles cmd_ok.Click
        Select Case TabControl1.SelectedIndex
            Case 0
                ' The list page opens only after the query succeeded and any earlier list was
                ' confirmed for replacement.
                If list_generate() Then
                    activatePage(1)
                End If
            Case 1
                ' страница с редактированием списка
                txt_barcode.Clear()
                downTime = Now.AddYears(1)
                filtering()
                If checkCorrectStock() = False Then
                    Exit Sub
                End If

                ' A network client can only store the inventory as suspended on the server; stock
                ' is never updated from here in that mode.
                If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                    If saveInventoryToBase(False) Then
                        MessageBox.Show("Инвентаризация сохранена на сервере в статусе ""Приостановлена"". Остатки товаров до завершения инвентаризации не будут изменены." & vbNewLine & vbNewLine & "При необходимости завершите инвентаризацию на сервере. ", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        baseCorrected = True
                        Me.Close()
                    Else
                        MessageBox.Show("Не удалось сохранить инвентаризацию на сервере или не был получен ответ об успешном сохранении, возможно, из-за обрыва связи с сервером. " & vbNewLine & vbNewLine & "Если инвентаризация не сохранилась на сервере, попробуйте сделать это еще раз.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Exit Sub
                End If


                ' frm_inventory_state returns -1 when closed, 0 for a suspended save, and 1 for a
                ' save with stock update.
                Select Case frm_inventory_state._show
                    Case -1 ' пользователь нажал крестик
                        Exit Sub
                    Case 0 ' пользователь выбрал сохранение инвентаризации в статусе приостановлена
                        If Not saveInventoryToBase(False) Then
                            MessageBox.Show("Информация об инвентаризации не была сохранена", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                        baseCorrected = True
                        Me.Close()
                    Case 1 ' пользователь выбрал сохранение и обновление остатков
                        ' The zero check comes before saving, so refusing it leaves nothing
                        ' written.
                        If checkToZeros() = False Then
                            Exit Sub
                        End If
                        If Not saveInventoryToBase(True) Then
                            MessageBox.Show("Информация об инвентаризации не была сохранена в базе данных.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        ' The inventory record is written as complete before stock is changed; if
                        ' correctBase fails, the form stays open and a later save reuses the
                        ' inventory id set by saveInventoryToBase.
                        If Not correctBase() Then Exit Sub 'если прошли проверки и сохранение и фиксация инвентаризации в базе, корректируем базу
                        baseCorrected = True
                        Me.Close()
                End Select

        End Select
    End Sub
    ''' <summary>
    ''' Carries one inventory. Its data object is what gets serialized for the server, or written
    ''' row by row into the inventories tables.
    ''' </summary>
    Public Class goodsInventory
        Public data As New inventoryData
        Public Class inventoryData
            Public goodsList As New List(Of good)
            Public userId As Integer = -1
            Public inventoryId As Integer = 0
            Public complete As Boolean = False
            Public sectionId As Integer = -1

            ''' <summary>
            ''' modId stays -1 for a plain good; otherwise it holds the goods_modifications id.
            ''' </summary>
            Public Class good
                Public id As Integer
                Public modId As Integer = -1
                Public factCount As Decimal = 0
                Public dbCount As Decimal = 0

            End Class
        End Class

        ''' <summary>
        ''' A network client sends the data to the server; any other mode writes to the local
        ''' database.
        ''' </summary>
        Public Function save() As Boolean
            If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                Return sendToServer()
            Else
                Return writeToDb()
            End If
        End Function
        Private Function writeToDb() As Boolean
            Try
                Nlogger.Debug("Запись результатов инвентаризации в БД")
                SQL.SQLbegin()

                ' An existing inventory has its items deleted and its header rewritten; a new one
                ' gets a header row, and its id is read back as the highest id in inventories.
                If data.inventoryId <> -1 Then
                    SQL.SQLInsertUpdate("DELETE FROM inventories_items WHERE inventory_id=" & data.inventoryId, True)
                    SQL.SQLInsertUpdate("UPDATE inventories SET date_time=" & Funcs.dateSQL(Now) & ", user_id=" & data.userId & ", is_complete=" & If(data.complete, 1, 0) & " WHERE id=" & data.inventoryId, True)
                Else
                    SQL.SQLInsertUpdate("INSERT INTO inventories (date_time, user_id, comment, is_complete, is_deleted) VALUES (" & Funcs.dateSQL(Now) & ", " & data.userId & ",''," & If(data.complete, 1, 0) & ",0)", True)
                    data.inventoryId = CInt(SQL.SQLSelect("SELECT id FROM inventories ORDER BY id DESC LIMIT 1").Tables(0).Rows(0)(0))
                End If

                ' All inserts share the transaction begun above, so a failure rolls back the
                ' header change together with the items.
                For Each g As goodsInventory.inventoryData.good In data.goodsList
                    SQL.SQLInsertUpdate("INSERT INTO inventories_items (inventory_id, good_id, count_base, count_fact, is_deleted, mod_id) VALUES ('" & data.inventoryId & "', '" & g.id & "', '" & Funcs.SummSQL(g.dbCount) & "', '" & Funcs.SummSQL(g.factCount) & "', '0', '" & g.modId & "')", True)
                Next
                SQL.SQlcommit()

                ' The upload runs after commit, only for completed inventories and only when the
                ' sync flag is set.
                If data.complete And CyvaZa.remoteControl.syncWith1C Then
                    syncXml.uploadInventory(data.inventoryId)
                End If
                Return True
            Catch ex As Exception
                SQL.SQLrollback()
                frm_errorMsg.error("Ошибка записи инвентаризации в базу данных", ex, True)
                Return False
            End Try
        End Function
        Private Function sendToServer() As Boolean
            Try
                Nlogger.Debug("Начинаю отправку инвентаризации на сервер")
                Dim sendData As New networkData
                sendData.command = TellavelClient.Commands.sendInventory
                ' The whole inventoryData object is sent as a single JSON string produced by
                ' Newtonsoft.Json.
                sendData.data = New Object() {JsonConvert.SerializeObject(data)}
                ' The request is sent with 60 as its second argument. A missing reply counts as
                ' failure; otherwise the first element of the reply, read as a Boolean, is the
                ' result.
                Dim requestResult As Object() = TellavelClient.sendData(sendData, 60).data
                If IsNothing(requestResult) Then
                    Nlogger.Error("Не удалось отправить данные об инвентаризации на сервер")
                    Return False
                Else
                    Nlogger.Debug("Отправка инвентаризации выполнена")
                    Return CBool(requestResult(0))
                End If
            Catch ex As Exception
                frm_errorMsg.error("Ошибка отправки инвентаризации на сервер", ex, True)
                Return False
            End Try

        End Function
    End Class
    ''' <summary>
    ''' Overwrites stock with the counted quantity for every grid row inside one transaction, and
    ''' shows a wait splash on a background thread until it finishes.
    ''' </summary>
    Private Function correctBase() As Boolean
        Dim thread As Thread = New Thread(AddressOf wait.ShowSplashScreen)
        thread.IsBackground = True
        thread.Start()
        wait.UdpateStatusText("Идет сохранение результатов инвентаризации")
        Nlogger.Debug("Корректировка БД по инвентаризации")

        SQL.SQLbegin()
        Try
            For Each r As DataGridViewRow In dg_goodsList.Rows
                Dim id As Integer = CInt(r.Cells(0).Value)
                Dim countInFact As Decimal = CDec(r.Cells(10).Value)
                Dim modId As Integer = CInt(r.Cells(cModId.Index).Value)


                Dim ss As String = String.Empty
                If modId = -1 Then
                    ' A plain good's stock lives in goods, and a modification's stock lives in
                    ' goods_modifications under its own id.
                    ss = "UPDATE goods SET stock='" & Funcs.SummSQL(countInFact) & "' WHERE id=" & id
                Else
                    ss = "UPDATE goods_modifications SET stock='" & Funcs.SummSQL(countInFact) & "' WHERE id=" & modId
                End If
                ' A failed update throws, so the catch rolls back every row already updated
                ' instead of leaving stock partly changed.
                If Not SQL.SQLInsertUpdate(ss, True) Then Throw New DataException("Остаток не записан в базу данных: " & ss)
            Next


            SQL.SQlcommit()
            wait.CloseSplashScreen()
            Return True
        Catch ex As Exception
            ' The splash is closed on both paths so the wait window never outlives the operation.
            wait.CloseSplashScreen()
            SQL.SQLrollback()
            frm_errorMsg.error("Ошибка при корректировке данных при инвентаризации", ex, True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Asks the user to authenticate, builds a goodsInventory from the grid rows, and saves it. The
    ''' complete flag chooses between a suspended and a completed record.
    ''' </summary>
    Private Function saveInventoryToBase(complete As Boolean) As Boolean
        Try
            Nlogger.Debug("Сохранение инвентаризации в БД")

            Dim user As Integer
            Auth_user.doAuth(user, "unknown")
            If Not Auth_user.authSuccess Then
                Return False
            End If
            ' The id used for the record is the one set by the authentication dialog, not the
            ' value passed in.
            user = Auth_user.authUserId

            Dim inventory As New goodsInventory
            inventory.data.userId = user
            inventory.data.complete = complete
            ' -1 means the inventory has never been saved, so writeToDb inserts a new header.
            inventory.data.inventoryId = inventoryId

            For Each r As DataGridViewRow In dg_goodsList.Rows
                ' Hidden rows are skipped; cmd_ok reloads the full list just before saving, so at
                ' that point all rows are included.
                If Not r.Visible Then
                    'добвлять только отображаемые на ЭФ
                    Continue For
                End If

                Dim id As Integer = CInt(r.Cells(cId.Index).Value)
                Dim modId As Integer = CInt(r.Cells(cModId.Index).Value)

                Dim countInFact As Decimal = CDec(r.Cells(cGoodFactCount.Index).Value)
                Dim countInBase As Decimal = CDec(r.Cells(cGoodBaseCount.Index).Value)

                inventory.data.goodsList.Add(New goodsInventory.inventoryData.good With {
                                             .id = id,
                                             .modId = modId,
                                             .factCount = countInFact,
                                             .dbCount = countInBase})

            Next


            If Not inventory.save Then Return False
            ' A later save from this form, after a failed stock update, rewrites the same count.
            inventoryId = inventory.data.inventoryId
            Return True
        Catch ex As Exception
            SQL.SQLrollback()
            frm_errorMsg.error("Ошибка при сохранении результатов инвентаризации", ex, True)
            Return False
        End Try
    End Function
    Private Sub editCount() Handles dg_goodsList.MouseDoubleClick, cmd_edit.Click
        ' The numeric arguments 3, 10, 9 and 13 are the positions of the name, fact count, cost
        ' and digits cells in the row layout.
        count._setCount(dg_goodsList, 3, 10, 9, 13, -1, "", "Количество по факту", False, "", False, -1, False, True)
    End Sub

    Private Sub cmd_delete_Click(sender As Object, e As EventArgs) Handles cmd_delete.Click
        Try
            Dim sr As Integer = dg_goodsList.SelectedRows.Count
            If sr = 0 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьХотяБыОднуЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim result As DialogResult = MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.выУвереныЧтоХотитеУдалить0Записей), sr), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                ' Each removed grid row also loses its allGoods row, matched by id and mod_id, so
                ' a later search does not bring it back.
                For Each r As DataGridViewRow In dg_goodsList.SelectedRows
                    Dim id As Integer = CInt(r.Cells(cId.Index).Value)
                    Dim modId As Integer = CInt(r.Cells(cModId.Index).Value)
                    dg_goodsList.Rows.Remove(r)
                    Dim rows As DataRow() = allGoods.Select("id='" & id & "' and mod_id='" & modId & "'")
                    allGoods.Rows.Remove(rows(0))
                Next
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при удалении позиции из списка инвентаризации", ex, True)
        End Try

    End Sub

    Private Sub frm_revision_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Registers this form's search box as the current barcode field in Main.
        Main.curBarcodeField = txt_barcode
    End Sub
    Private Sub lbl_reCalc_Click(sender As Object, e As EventArgs) Handles lbl_reCalc.Click
        recalc()
    End Sub

    Private Sub txt_barcode_GotFocus(sender As Object, e As EventArgs) Handles txt_barcode.LostFocus, txt_barcode.GotFocus


    End Sub

    ''' <summary>
    ''' Routes keystrokes. Enter in the search box searches at once; characters typed while the list
    ''' page has focus elsewhere go to the search box.
    ''' </summary>
    Private Sub frm_revision_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Main.lastAccessTime = Now

        ' A downTime a year back makes the direct tick call run the search immediately instead of
        ' waiting for the delay.
        If Asc(e.KeyChar) = 13 And txt_barcode.Focused Then
            downTime = Now.AddYears(-1)
            e.Handled = True
            Timer1_Tick(Nothing, Nothing)
        Else
            ' Enter that arrives within searchDelay of the last character is swallowed, so the
            ' Enter that ends a fast scanned code does not act on the grid.
            If Asc(e.KeyChar) = 13 And (Now - downTime).TotalMilliseconds < CyvaZa.main.searchDelay And (Now - downTime).TotalMilliseconds > 0 Then
                e.Handled = True
            End If

            ' Letters (Latin or Cyrillic) and digits typed while the grid has focus but is not
            ' editing move focus into the search box and are appended there, restarting the pause.
            If Not txt_barcode.Focused And TabControl1.SelectedIndex = 1 And Not dg_goodsList.IsCurrentCellInEditMode Then
                If e.KeyChar Like "[a-zA-Zа-яА-Я0-9]" Then
                    downTime = Now
                    With txt_barcode
                        .Focus()
                        .Text &= e.KeyChar
                        .SelectionStart = txt_barcode.TextLength
                        .SelectionLength = 0
                    End With
                End If

                ' Backspace outside the search box still removes the last character of the search
                ' text.
                If Asc(e.KeyChar) = 8 And txt_barcode.TextLength > 0 Then
                    txt_barcode.Text = txt_barcode.Text.Remove(txt_barcode.TextLength - 1, 1)
                    downTime = Now
                End If
            End If
        End If


    End Sub

    Private Sub frm_revision_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Key commands are ignored while characters are still arriving within the search delay;
        ' when downTime lies in the future the gap is negative and commands work normally.
        If (Now - downTime).TotalMilliseconds < CyvaZa.main.searchDelay And (Now - downTime).TotalMilliseconds > 0 Then
            Exit Sub
        End If

        ' Plain Enter on the grid opens the count editor for the current row.
        If e.Control = False And e.Shift = False Then

            Select Case e.KeyCode
                Case Keys.Enter
                    If dg_goodsList.Focused Then
                        editCount()
                        e.Handled = True
                    End If
            End Select
        End If


        ' Ctrl+E opens the count editor and Ctrl+Delete removes the selected rows.
        If e.Control = True And e.Shift = False Then

            Select Case e.KeyCode
                Case Keys.E
                    editCount()
                Case Keys.Delete
                    cmd_delete_Click(Nothing, Nothing)
            End Select

        End If
    End Sub

    Private Sub dg_goodsList_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dg_goodsList.ColumnHeaderMouseClick
        myDesign.DGViews.createDGCollumnsMenu(sender, e, dg_goodsList, Me, New DataGridViewColumn() {cGoodBarcode, cGoodCategory}, "")
    End Sub


    Private Sub cmd_clearSearch_Click(sender As Object, e As EventArgs) Handles cmd_clearSearch.Click
        txt_barcode.Clear()
        ' A day-old downTime makes the tick search now; with the box just cleared, this can reload
        ' the full list when name filtering is on.
        downTime = Now.AddDays(-1)
        Timer1_Tick(Nothing, Nothing)
        txt_barcode.Select()
    End Sub

    Private Sub chk_filterByName_CheckedChanged(sender As Object, e As EventArgs) Handles chk_filterByName.CheckedChanged
        ' Toggling the option re-evaluates the current text at once rather than waiting for the
        ' next keystroke.
        downTime = Now.AddDays(-1)
        Timer1_Tick(Nothing, Nothing)
    End Sub

    Private Sub СохранитьВExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СохранитьВExcelToolStripMenuItem.Click
        exportData.dataGridViewToFile(dg_goodsList)
    End Sub

    ''' <summary>
    ''' Removes rows whose counted and recorded quantities are equal. Rows are collected first and
    ''' removed after the loop so the grid's row collection is not changed while it is being
    ''' enumerated.
    ''' </summary>
    Private Sub УдалитьИзСпискаТоварыСРазница0ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles УдалитьИзСпискаТоварыСРазница0ToolStripMenuItem.Click
        Try
            Dim rowsForRemove As New List(Of DataGridViewRow)
            For Each r As DataGridViewRow In dg_goodsList.Rows
                If CDec(r.Cells(cGoodSumm.Index).Value) = 0 Then
                    Dim goodId As Integer = CInt(r.Cells(cId.Index).Value)
                    Dim modId As Integer = CInt(r.Cells(cModId.Index).Value)
                    rowsForRemove.Add(r)

                    ' A missing allGoods match is tolerated here; the grid row is still removed.
                    Dim rows As DataRow() = allGoods.Select("id='" & goodId & "' and mod_id='" & modId & "'")
                    If rows.Length > 0 Then
                        allGoods.Rows.Remove(rows(0))
                    End If
                End If
            Next

            For Each r2 As DataGridViewRow In rowsForRemove
                dg_goodsList.Rows.Remove(r2)
            Next
        Catch ex As Exception
            frm_errorMsg.error("Ошибка удаления товаров с кол-вом 0 из списка инвентаризации", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Copies visible rows as tab-separated lines of name, barcode, recorded quantity and cost, one
    ''' row per line, to the clipboard as text.
    ''' </summary>
    Private Sub СкопироватьДляBarcodeHarvesterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles miCopyForBarcodeHarvester.Click
        Try
            Dim cpStr As String = String.Empty
            For Each r As DataGridViewRow In dg_goodsList.Rows
                If Not r.Visible Then
                    Continue For
                End If
                cpStr &= r.Cells(cGoodName.Index).Value.ToString & vbTab _
                     & r.Cells(cGoodBarcode.Index).Value.ToString & vbTab _
                     & r.Cells(cGoodBaseCount.Index).Value.ToString & vbTab _
                     & r.Cells(cGoodCost.Index).Value.ToString & vbNewLine
            Next

            My.Computer.Clipboard.SetText(cpStr, TextDataFormat.Text)
            showNotification("Копирование завершено", "Копирование товаров для Barcode Harvester выполнено успешно", 10, False)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка копирования товаров для Barcode Harvester", ex, True)
        End Try
    End Sub
End Class
End Namespace
