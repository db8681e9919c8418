' Fills newly added rows of the waybill goods grid, deletes rows, and saves the waybill either
' locally or by sending it from the home/office mode. saveWaybill drives the save. It checks the
' date, then runs checkInPrice and then checkPricesForExistsGoods, which may repoint rows to
' copies of goods or update catalog prices. It then hands the grid to sendWaybillFromHome or to
' the local path (EGAIS act, addNewGoodsToCatalog, addNewWaybill or editWaybill). All of these
' share grid state: a hidden row counts as deleted, and _waybillId = -1 marks an unsaved waybill.
' The category cell Tag holds the group id, and in home mode the Tags on the goods-id and
' modification-id cells carry the original ids of goods that need copies.
Imports RenviZo.CyvaZa
Imports NPOI.HSSF.Util
Imports NPOI.SS.Formula.Functions
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Namespace RenviZo
Partial Public Class frm_waybillCard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Completes the row that was just added. It looks the good up by the id in cell 0, fills
    ''' barcode, category, name, ext fields, in-price, a default of 1 and 0, digits and goods type,
    ''' then optionally asks for a modification and runs editItem. Any exception goes to
    ''' frm_errorMsg and does not propagate.
    ''' </summary>
    Private Sub dg_goodsList_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dg_goodsList.RowsAdded
        Try
            Const colsCount As Integer = 10
            ' The row worked on is always the last grid row, not e.RowIndex; e.RowIndex is used
            ' only for scrolling at the end.
            Dim rowIndex As Integer = dg_goodsList.Rows.Count - 1
            ' A row with no good id in cell 0 is left as it is, and no scrolling is done.
            If IsNothing(dg_goodsList.Rows(rowIndex).Cells(0).Value) Then
                Exit Sub
            End If
            Dim id_row As Integer = dg_goodsList.Rows(rowIndex).Cells(0).Value
            Dim rowToAdd As DataRow
            Dim catName As String = ""
            Dim goodName As String = ""
            Dim barcode As String = ""
            Dim grp As Integer = 0
            Dim price As Decimal = 0
            Dim ext3 As String = ""
            Dim ext4 As String = ""
            Dim ext5 As String = ""
            Dim digits As Integer = 0
            Dim goods_type As Integer = 0
            Dim ext1 As String = ""
            Dim ext2 As String = ""
            Dim inPrice As Decimal

            ' Filling happens only when cell 1 is still empty, so a row that already carries a
            ' barcode keeps its values and only gets scrolled to.
            If IsNothing(dg_goodsList.Rows(rowIndex).Cells(1).Value) Then
                ' Cached rows are checked first, comparing the id as text, so a cached good needs
                ' no database query.
                Dim rowRows = From qwe As DataRow In goodsToRowsAdd Where qwe("good_id").ToString = id_row.ToString Select qwe
                Dim rowsList As List(Of DataRow) = rowRows.ToList

                If Not rowsList.Any Then
                    ' The positional reads below depend on this column order. Rows cached in
                    ' goodsToRowsAdd must follow the same layout, match on the "good_id" column holding
                    ' the good id, and carry "set_status".
                    rowsList = SQLSelect("SELECT g.name, g.barcode, gc.name, g.ext1, g.ext2, g.ext3, g.ext4, g.ext5, gc.digits, gc.goods_type , gc.id, g.price, gwip.in_price, g.set_status, g.id as good_id FROM goods as g, goodsCategories as gc, active_goods_with_lastinPrice as gwip WHERE g.group_id=gc.id and gwip.id=g.id and g.id=" & id_row).Tables(0).AsEnumerable.ToList
                End If

                ' An id that matches neither the cache nor an active good leaves the row blank.
                If Not rowsList.Any Then
                    Exit Sub
                End If
                rowToAdd = rowsList(0)

                ' Reads are positional, so index 10 is gc.id (the group), 11 is g.price and 12 is
                ' the last in-price.
                barcode = rowToAdd(1).ToString
                goodName = rowToAdd(0).ToString
                catName = rowToAdd(2).ToString
                grp = rowToAdd(10)
                price = rowToAdd(11)
                ext1 = rowToAdd(3).ToString
                ext2 = rowToAdd(4).ToString
                ext3 = rowToAdd(5).ToString
                ext4 = rowToAdd(6).ToString
                ext5 = rowToAdd(7).ToString
                digits = rowToAdd(8)
                goods_type = rowToAdd(9)
                ' Certificates are hidden rather than removed, so the check and save loops, which
                ' skip invisible rows, ignore them.
                If (goods_type = tellavel.db.goodsAndCategories.goodsTypes.certificates) Then
                    MessageBox.Show("Товар данного типа не может быть добавлен в накладную.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    dg_goodsList.Rows(rowIndex).Visible = False
                    Exit Sub
                End If
                ' Without the oldInPriceToWaybill setting, the in-price starts at 0 instead of the
                ' last known purchase price.
                If CyvaZa.ext.oldInPriceToWaybill Then
                    inPrice = rowToAdd(12)
                Else
                    inPrice = 0
                End If


                ' Element k goes to grid cell k + 2: barcode to 2, category to 3, name to 4, ext1
                ' to ext5 to 5 through 9, then inPrice to 10, 1 to 11 and 0 to 12.
                Dim defaultProps() = New Object() {barcode, catName, goodName, ext1, ext2, ext3, ext4, ext5, inPrice, 1, 0}
                ' The category group id travels in the cell Tag; sendWaybillFromHome reads it back
                ' as groupId.
                dg_goodsList.Rows(rowIndex).Cells(Me.cGoodCategory.Index).Tag = grp
                ' A price already in the row is kept; only an empty price cell takes the catalog
                ' price.
                If dg_goodsList.Rows(rowIndex).Cells(cGoodPrice.Index).Value Is Nothing Then
                    dg_goodsList.Rows(rowIndex).Cells(cGoodPrice.Index).Value = price
                End If
                ' For i = 2 to 9 the cells are always overwritten. For i = 10, 11 and 12 (not
                ' below colsCount) they are filled only when empty. For example, a preset in-price
                ' in cell 10 survives, while an empty cell 11 gets 1.
                For i As Integer = 2 To 11 + 1
                    If i >= colsCount Then
                        If IsNothing(dg_goodsList.Rows(rowIndex).Cells(i).Value) Then
                            dg_goodsList.Rows(rowIndex).Cells(i).Value = defaultProps(i - 2)
                        End If
                    Else
                        dg_goodsList.Rows(rowIndex).Cells(i).Value = defaultProps(i - 2)
                    End If
                Next

                ' Cell 14 holds the goods type that checkInPrice reads through cGoodType.
                dg_goodsList.Rows(rowIndex).Cells(13).Value = digits
                dg_goodsList.Rows(rowIndex).Cells(14).Value = goods_type

                ' Cell 11 gets the display format that countFormat builds from the category's
                ' digits.
                dg_goodsList.Rows(rowIndex).Cells(11).Style.Format = countFormat(digits)


                ' On an already saved waybill (_waybillId not -1), added rows are shown in green.
                If _waybillId <> -1 Then
                    For Each cl As DataGridViewCell In dg_goodsList.Rows(rowIndex).Cells
                        cl.Style.ForeColor = Color.Green
                    Next
                End If

                ' Clearing the other selections leaves only the new row selected, so editItem and
                ' deleteItem act on it.
                For Each rw As DataGridViewRow In dg_goodsList.SelectedRows
                    rw.Selected = False
                Next
                dg_goodsList.Rows(rowIndex).Selected = True
                ' -1 means no modification; checkPricesForExistsGoods and sendWaybillFromHome both
                ' treat it that way.
                dg_goodsList.Rows(rowIndex).Cells(cModId.Index).Value = -1

                Dim setStat As Integer = rowToAdd("set_status")

                ' Rows marked notFromCatalog skip the modification prompt and the editItem prompt.
                If Not notFromCatalog = True Then
                    If setStat = tellavel.db.goodsAndCategories.goodsSetStatuses.Assortiment Then
                        Dim frm As New frm_selecModificators
                        ' A Nothing result from the modification dialog hides the row and
                        ' recalculates the totals, so the good is effectively not added.
                        Dim mod_ As frm_selecModificators.good_modificator = frm._show(id_row)
                        If IsNothing(mod_) Then
                            dg_goodsList.Rows(rowIndex).Visible = False
                            dg_goodsList.Rows(rowIndex).Selected = False
                            reCalcGoodsList()
                        Else
                            ' For example, name "Shirt" with modification "Red" becomes "Shirt
                            ' [Red]", and the modification id replaces -1.
                            goodName = goodName & " " & "[" & mod_.name & "]"
                            dg_goodsList.Rows(rowIndex).Cells(Me.cGoodName.Index).Value = goodName
                            dg_goodsList.Rows(rowIndex).Cells(cModId.Index).Value = mod_.id
                        End If
                    End If
                    ' The editItem prompt is skipped for rows already hidden by a cancelled
                    ' modification choice. A False result hides the row as if it had never been
                    ' added.
                    If Not CyvaZa.ext.notAskCountInWaybill And dg_goodsList.Rows(rowIndex).Visible Then
                        If Not editItem() Then
                            dg_goodsList.Rows(rowIndex).Visible = False
                            dg_goodsList.Rows(rowIndex).Selected = False
                            reCalcGoodsList()
                        End If
                    End If
                End If

            End If

            ' The grid scrolls only to a visible row, so a hidden row does not become the first
            ' displayed row.
            If dg_goodsList.Rows(e.RowIndex).Visible Then
                dg_goodsList.FirstDisplayedScrollingRowIndex = e.RowIndex
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при добавлении строки в накладную", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected rows after a permission check and a confirmation. EGAIS-loaded waybills
    ''' are refused; there, a count of zero is the way to record that a good did not arrive.
    ''' </summary>
    Private Sub deleteItem() Handles cmd_delete.Click
        Try
            ' Waybills moved from another point need the waybill_editMoved access level; a denied
            ' access ends the delete quietly.
            If fromOtherPoint Then
                If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.waybill_editMoved, _autheredUserId, False) = accsessMode.denied Then
                    Exit Sub
                End If
            End If
            If _fromEgais Then
                MessageBox.Show("Удаление позиций в накладной, загруженной из ЕГАИС, недопустимо. Если такой товар фактически не поступал, укажите для него количество равное нулю. ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Dim t = dg_goodsList.SelectedRows.Count
            If t = 0 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьХотябыОдинТовар), "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim qw = MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.выУвереныЧтоХотитеУдалить0Записей), t), "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If qw = Windows.Forms.DialogResult.Yes Then
                ' An unsaved waybill drops its rows outright. A saved waybill only hides them, so
                ' the hidden rows stay in the grid while every visible-row loop here skips them.
                For Each r As DataGridViewRow In dg_goodsList.SelectedRows
                    If _waybillId = -1 Then
                        dg_goodsList.Rows.Remove(r)
                    Else
                        r.Visible = False
                    End If
                Next
                ' Setting edited marks the form as changed; reCalcGoodsList then refreshes the
                ' totals without the removed rows.
                edited = True
                reCalcGoodsList()
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при удалении товара из накладной", ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Compares each visible row's retail price with the catalog price and colours the differences.
    ''' On a mismatch the user chooses Yes to overwrite catalog prices, No to use copies of the
    ''' goods, or Cancel, which returns False so saveWaybill stops.
    ''' </summary>
    Private Function checkPricesForExistsGoods() As Boolean
        'существующие товары
        'Перебираем строки сравниваем цены и если нужно, сразу изменяем
        Try
            Dim forChange As Integer = 0
            For Each gr As DataGridViewRow In dg_goodsList.Rows
                If IsNothing(gr.Cells(cGoodId.Index).Value) Then
                    Continue For
                End If
                If Not gr.Visible Then
                    Continue For
                End If
                Dim gId As Integer = gr.Cells(cGoodId.Index).Value
                Dim setPrice As Decimal = gr.Cells(cGoodPrice.Index).Value
                ' Rows whose goods id is -1 have no catalog entry to compare, so they are skipped
                ' here and in the No branch.
                If gId = -1 Then
                    Continue For
                End If
                ' For example, catalog 100 and grid 90 turns the cell red and counts 1; grid 110
                ' turns it light green. Either way the tooltip shows the previous price 100 with
                ' two decimals.
                Dim catPrice As Decimal = SQL.SQLSelect("SELECT price FROM goods WHERE id=" & gId).Tables(0).Rows(0)(0)
                If catPrice > setPrice Then
                    gr.Cells(cGoodPrice.Index).Style.BackColor = Color.Red
                    forChange += 1
                ElseIf setPrice > catPrice Then
                    gr.Cells(cGoodPrice.Index).Style.BackColor = Color.LightGreen
                    forChange += 1
                Else
                    gr.Cells(cGoodPrice.Index).Style.BackColor = Color.White
                End If
                If Not setPrice = catPrice Then
                    gr.Cells(cGoodPrice.Index).ToolTipText = "Предыдущая цена: " & catPrice.ToString("N2")
                Else
                    gr.Cells(cGoodPrice.Index).ToolTipText = String.Empty
                End If
            Next
            If forChange > 0 Then
                Dim qw = MessageBox.Show("Для " & forChange & " товаров розничная цена в накладной отличается от розничной цены указанной в каталоге. " & vbCrLf & vbCrLf & "Нажмите ДА, чтобы изменить розничную цену в каталоге на розничную цену из накладной. " & vbCrLf & vbCrLf & "Нажмите НЕТ, чтобы не изменять розничную цену в каталоге. В таком случае будет создана копия товара с новой розничной ценой. ", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
                ' No: each visible row whose price still differs is moved to a new good that
                ' carries the grid price. The catalog price is queried again for each row.
                If qw = Windows.Forms.DialogResult.No Then
                    For Each gr As DataGridViewRow In dg_goodsList.Rows
                        If Not gr.Visible Then
                            Continue For
                        End If
                        If Not IsNothing(gr.Cells(cGoodId.Index).Value) Then
                            Dim gId As Integer = gr.Cells(cGoodId.Index).Value
                            If gId = -1 Then
                                Continue For
                            End If
                            Dim setPrice As Decimal = gr.Cells(cGoodPrice.Index).Value
                            Dim catPrice As Decimal = SQL.SQLSelect("SELECT price FROM goods WHERE id=" & gId).Tables(0).Rows(0)(0)
                            If catPrice <> setPrice Then
                                Dim modId As Integer = gr.Cells(cModId.Index).Value
                                ' In home mode nothing is created here. The original good and
                                ' modification ids go into the cell Tags and the goods id becomes
                                ' -1, and sendWaybillFromHome turns that into copy_id and
                                ' mod_copy_id.
                                If CyvaZa.main.workMode = workModes.home Then
                                    gr.Cells(cGoodId.Index).Tag = gId
                                    gr.Cells(cModId.Index).Tag = modId
                                    gr.Cells(cGoodId.Index).Value = -1
                                Else
                                    ' Elsewhere a copy is created at once, the row is repointed to
                                    ' it, and the copy gets the grid price.
                                    Dim copyId As Integer = frm_goodsCatalog.createGoodCopy(New Integer() {gId}).Rows(0)("copyId")
                                    gr.Cells(cGoodId.Index).Value = copyId
                                    SQL.SQLInsertUpdate("UPDATE goods SET price='" & SummSQL(setPrice) & "' WHERE id='" & copyId & "'", True)
                                    If modId <> -1 Then
                                        Dim modName As String = SQLSelect("SELECT name FROM goods_modifications WHERE id='" & modId & "'").Tables(0).Rows(0)("name").ToString
                                        ' The copy's modification is found by the same name among
                                        ' its non-deleted modifications, so the row keeps the same
                                        ' variant.
                                        Dim modIdCopy As Integer = SQL.SQLSelect("SELECT id FROM goods_modifications WHERE good_id='" & copyId & "' and name='" & TextSQL(modName) & "' and is_deleted=0").Tables(0).Rows(0)(0)
                                        gr.Cells(cModId.Index).Value = modIdCopy
                                    End If
                                End If

                            End If
                        End If
                    Next
                ElseIf qw = Windows.Forms.DialogResult.Cancel Then
                    ' Cancel returns False with the cell colours and tooltips still set, so the
                    ' user can see which prices differ.
                    Return False
                Else
                    ' Yes in home mode changes nothing here and lets the save continue.
                    If CyvaZa.main.workMode = workModes.home Then
                        'Do nothing
                        Return True
                    End If
                    ' Otherwise every visible row with a goods id writes its grid price to the
                    ' catalog inside one SQLbegin/SQLcommit block.
                    SQLbegin()
                    For Each gr As DataGridViewRow In dg_goodsList.Rows
                        If Not gr.Visible Then
                            Continue For
                        End If
                        If Not IsNothing(gr.Cells(cGoodId.Index).Value) Then
                            Dim gId As Integer = gr.Cells(cGoodId.Index).Value
                            Dim setPrice As Decimal = gr.Cells(cGoodPrice.Index).Value
                            SQLInsertUpdate("UPDATE goods SET price=" & SummSQL(setPrice.ToString) & " WHERE id=" & gId, True)
                        End If
                    Next
                    SQLcommit()
                End If
            End If
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при проверке розничных цен в накладной", ex, True)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Packs the header fields and every visible row into a DataTable and passes them to
    ''' tellavelHome.newWaybill. The form closes whether or not the send succeeds; True is returned
    ''' unless an exception occurs.
    ''' </summary>
    Private Function sendWaybillFromHome() As Boolean
        Try
            Dim waybillNumber As String = txt_waybillNumber.Text
            Dim supplierId As Integer = selectedSupplierId
            Dim waybillDate As Date = InvateDate.Value
            Dim waybillInWay As Boolean = chk_waybillInWay.Checked
            Dim waybillComment As String = txt_comment.Text

            Dim goods As New DataTable
            ' Columns.Add with only a name creates string columns, so all values, numbers
            ' included, are stored as text.
            For Each colName As String In {"id", "count", "inPrice", "groupId", "barcode", "name", "ext1", "ext2", "ext3", "ext4", "ext5", "price", "mod_id", "copy_id", "mod_copy_id"}
                goods.Columns.Add(colName)
            Next
            Nlogger.Debug("Начинаю работу с циклов. Всего записей: " & dg_goodsList.Rows.Count)

            For Each row As DataGridViewRow In dg_goodsList.Rows
                If Not row.Visible Then
                    Continue For
                End If
                Dim goodId As Integer = If(row.Cells(cGoodId.Index).Value Is Nothing, -1, row.Cells(cGoodId.Index).Value)
                ' A Tag set by checkPricesForExistsGoods marks a row that needs a copy. For
                ' example, Tag 57 sends id -1 with copy_id 57, and the mod_id/mod_copy_id pair
                ' works the same way.
                Dim copyId As Integer = If(IsNothing(row.Cells(cGoodId.Index).Tag), -1, row.Cells(cGoodId.Index).Tag)
                If copyId > -1 Then
                    goodId = -1
                End If
                Dim count As Decimal = row.Cells(cGoodCount.Index).Value
                Dim inPrice As Decimal = row.Cells(cGoodInPrice.Index).Value
                Dim groupId As Integer = row.Cells(cGoodCategory.Index).Tag
                ' Cell 2 is the barcode cell; an empty barcode is sent as an empty string.
                Dim barcode As String = If(IsNothing(row.Cells(2).Value), "", row.Cells(2).Value.ToString)
                Dim goodName As String = row.Cells(cGoodName.Index).Value.ToString
                Dim ext1 As String = row.Cells(cGoodExt1.Index).Value.ToString
                Dim ext2 As String = row.Cells(cGoodExt2.Index).Value.ToString
                Dim ext3 As String = row.Cells(cGoodExt3.Index).Value.ToString
                Dim ext4 As String = row.Cells(cGoodExt4.Index).Value.ToString
                Dim ext5 As String = row.Cells(cGoodExt5.Index).Value.ToString
                Dim price As Decimal = row.Cells(cGoodPrice.Index).Value
                Dim modId As Integer = row.Cells(cModId.Index).Value
                Dim modCopyId As Integer = If(IsNothing(row.Cells(cModId.Index).Tag), -1, row.Cells(cModId.Index).Tag)
                If modCopyId > -1 Then
                    modId = -1
                End If
                goods.Rows.Add(goodId, count, inPrice, groupId, barcode, goodName, ext1, ext2, ext3, ext4, ext5, price, modId, copyId, modCopyId)
            Next
            ' Success clears edited and shows a notification; failure shows an error message.
            ' Neither outcome keeps the form open.
            If tellavelHome.newWaybill(waybillNumber, supplierId, waybillDate, waybillInWay, waybillComment, goods) Then
                edited = False
                showNotification("TELLAVEL.Market - новая накладная", "Информация о новой накладной отправлена в торговую точку.", 30, False)
            Else
                MessageBox.Show("Накладная не была сохранена, возможно, из-за возникшей ошибки.", "TELLAVEL.Market - сохранение накладной", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Me.Close()
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при сохранении накладной в Дом\Офис", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Save entry point. A new waybill is either sent from home mode or checked, confirmed with
    ''' EGAIS if needed, and added locally. A saved waybill is edited locally only. After any path
    ''' that does not exit early, an open waybills journal is reloaded.
    ''' </summary>
    Private Sub saveWaybill() Handles cmd_save.Click
        Try
            ' Only the calendar date is compared, so any time later today passes without the
            ' prompt.
            If InvateDate.Value.Date > DateTime.Now.Date Then
                If Not MessageBox.Show("Дата накладной больше, чем текущая дата, возможно, допущена ошибка." & vbCrLf & vbCrLf & "Продолжить сохранение накладной?", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
            End If
            If _waybillId = -1 Then
                If CyvaZa.main.workMode = workModes.home Then
                    'check remote control
                    If Not Main.selectedPoint.remoteControl Then
                        MessageBox.Show("В выбранной торговой точке отключено удаленное управление. Данные не будет сохранены!", "TELLAVEL.Market - новая накладная", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        If Not checkInPrice() Then
                            Exit Sub
                        End If
                        If Not checkPricesForExistsGoods() Then
                            Exit Sub
                        End If
                        sendWaybillFromHome()
                    End If
                Else
                    ' A negative user id means nobody is signed in yet; a failed sign-in ends the
                    ' save, and a successful one is kept for later saves.
                    If _autheredUserId < 0 Then
                        Auth_user.doAuth(0, "unknown")
                        If Not Auth_user.authSuccess Then
                            Exit Sub
                        Else
                            _autheredUserId = Auth_user.authUserId
                        End If
                    End If
                    ' Both price checks run before the EGAIS act is sent, so cancelling a price
                    ' prompt never sends a confirmation for an unsaved waybill.
                    If Not checkInPrice() Then
                        Exit Sub
                    End If
                    If Not checkPricesForExistsGoods() Then
                        Exit Sub
                    End If
                    ' An EGAIS-loaded waybill is saved only after the user agrees and the
                    ' confirmation act is sent; a No or a failed send stops the save.
                    If _fromEgais Then
                        Dim qwe = MessageBox.Show("Данные в накладную были загружены из ЕГАИС. " & vbCrLf & vbCrLf & "Отправить акт подтверждения накладной в ЕГАИС и сохранить накладную в базу?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If qwe = Windows.Forms.DialogResult.Yes Then
                            If Not sendActToEGAIS(True).result Then
                                MessageBox.Show("Не удалось отправить акт подтверждения накладной в ЕГАИС. Накладная не будет сохранена. Попробуйте выполнить действие позже или проверьте подключение к УТМ.", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End If
                        Else
                            Exit Sub
                        End If
                    End If
                    ' New goods must reach the catalog before addNewWaybill; a False result stops
                    ' the save.
                    If Not addNewGoodsToCatalog() Then Exit Sub
                    addNewWaybill()
                    Main.add_zip(False, False)
                End If
            Else
                ' Saved waybills are not re-checked for in-price or retail price mismatches; they
                ' go straight to addNewGoodsToCatalog and editWaybill.
                If CyvaZa.main.workMode = workModes.home Then
                    MessageBox.Show("Сохранение изменений в накладной в режиме Дом\Офис сейчас не поддерживается", "TELLAVEL.Market - сохранение накладной", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    If _fromEgais Then
                        MessageBox.Show("Загрузка данных из ЕГАИС в ранее сохраненную накладную недопустимо. Накладная не будет сохранена!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    If Not addNewGoodsToCatalog() Then Exit Sub
                    editWaybill()
                    Main.add_zip(False, False)
                End If
            End If
            ' The journal list is reloaded only when a journal form is open.
            If Application.OpenForms.OfType(Of frm_waybillsJournal)().Count = 0 Then
                Debug.WriteLine("Журнал закрыт")
            Else
                frm_waybillsJournal.loadWaybillsList()
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка сохранения накладной", ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Counts visible rows whose purchase price is above the retail price, marking them red, and
    ''' asks whether to save anyway. Any answer but Yes returns False.
    ''' </summary>
    Private Function checkInPrice() As Boolean
        Try
            Dim forChange As Integer = 0
            For Each gr As DataGridViewRow In dg_goodsList.Rows
                If Not gr.Visible Then
                    Continue For
                End If
                Dim setInPrice As Decimal = gr.Cells(cGoodInPrice.Index).Value
                Dim priceValue As Object = gr.Cells(cGoodPrice.Index).Value
                ' An empty or missing retail price counts as 0, so any positive in-price on such a
                ' row is flagged.
                If IsNothing(priceValue) OrElse priceValue.ToString.Length = 0 Then priceValue = "0"
                Dim setPrice As Decimal = CDec(priceValue)
                Dim goodType As Integer = gr.Cells(cGoodType.Index).Value
                ' Each visible row is reset to white first, so marks from an earlier save attempt
                ' are cleared.
                gr.Cells(cGoodInPrice.Index).Style.BackColor = Color.White
                ' For example, in-price 120 against price 100 is flagged, except for goods of the
                ' parts and pivoRazliv types, which may exceed retail.
                If setInPrice > setPrice And Not goodType = tellavel.db.goodsAndCategories.goodsTypes.parts And Not goodType = tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv Then
                    gr.Cells(cGoodInPrice.Index).Style.BackColor = Color.Red
                    forChange += 1
                End If
            Next
            If forChange > 0 Then
                Dim qw = MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.для0товаровЗакупочнаяЦенаПревышаетРозничнуюВсеРавноСохранитьНакладную), forChange), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If Not qw = Windows.Forms.DialogResult.Yes Then
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка проверки закупочных цен в накладной", ex, True)
            Return False
        End Try
    End Function
End Class
End Namespace
