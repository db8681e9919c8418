' Implements the waybill card form's loading, totals and cell editing. Load resets the controls
' and checks the user's rights, then either prepares a new waybill (_waybillId = -1) or calls
' loadWaybillFromBase to fill the header and goods grid from the database. reCalcGoodsList runs
' after the grid is filled and after each numeric cell edit, and it rewrites the per-row sums and
' the total labels. The handlers share _waybillId, selectedSupplierId, _autheredUserId and the
' edited flag. CellEndEdit sets edited, and FormClosing reads it to decide whether to ask before
' closing.
Imports System.ComponentModel
Imports NLog
Imports System.IO

Namespace RenviZo
Partial Public Class frm_waybillCard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' In home work mode goods can be added only while the waybill is still unsaved (_waybillId =
    ''' -1). In the other modes adding is refused once _fromEgais is set. When allowed, the add menu
    ''' opens at the button's bottom-left corner.
    ''' </summary>
    Private Sub cmd_add_Click(sender As Object, e As EventArgs) Handles cmd_add.Click
        If CyvaZa.main.workMode = CyvaZa.workModes.home Then
            If _waybillId <> -1 Then
                MessageBox.Show("В режиме Дом\Офис добавление товаров в ранее сохраненную накладную недоступно.", "TELLAVEL.Market - редактирование накладной", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                add_menu.Show(Funcs.bottomLeftCorner(cmd_add))
            End If
        Else
            If _fromEgais Then
                MessageBox.Show("В накладную нельзя добавить другие товары, т.к. были загружены данные из ЕГАИС.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                add_menu.Show(Funcs.bottomLeftCorner(cmd_add))
            End If
        End If
    End Sub

    Private Sub frm_waybillCard_FormClosing(sender As System.Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The form and grid sizes are saved before the confirmation, so they are stored even when
        ' the user then cancels the close.
        formsDesign.saveFormSize(Me, dg_goodsList, Nothing, "")
        ' Only a close with CloseReason.UserClosing and unsaved edits asks for confirmation; any
        ' answer other than Yes cancels the close.
        If e.CloseReason = CloseReason.UserClosing And edited Then
            Dim ans As DialogResult = MessageBox.Show(locate.getMsg(locate.stringsForMsgs.увереныЧтоХотитеЗакрытьВсеНесохраненныеДанныеБудутУтеряны), "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If ans <> DialogResult.Yes Then
                e.Cancel = True
                Return
            End If
        End If
    End Sub

    Private Sub frm_waybillCard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any exception during setup is passed to the error form instead of propagating out of
        ' Load.
        Try
            Me.BackColor = CyvaZa.design.backColor
            locate.translateForm(Me, Nothing)
            formsDesign.setButtonStyle(Me.cmd_save, Me.cmd_cancel, New Button() {Me.cmd_supplier}, New Button() {cmd_add, cmd_addPayment, cmd_delete, cmd_deletePayment, cmd_edit, cmd_editPayment, cmd_menu})
            miFromCatalog.Text = locate.getStr(locate.strs.изКаталога)
            miFromExcel.Text = locate.getStr(locate.strs.изЭксель)
            miFromOtherPoint.Text = locate.getStr(locate.strs.изДругойТочки)
            miNewGood.Text = locate.getStr(locate.strs.новыйТовар)
            dg_goodsList.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
            findPanel.Visible = False
            fromOtherPoint = False
            dg_goodsList.ReadOnly = False
            ' The grid itself stays editable, but every column is locked first; the new-waybill or
            ' existing-waybill branch below unlocks only the columns that may be edited.
            For Each col As DataGridViewColumn In dg_goodsList.Columns
                col.ReadOnly = True
            Next
            ' Outside home mode the user counts as having edit access. Without it, the other-point
            ' import and the payments checkbox are switched off, although the file check near the
            ' end recomputes the import item's visibility.
            Dim isEditAccess As Boolean = CyvaZa.main.workMode <> CyvaZa.workModes.home
            miFromEgais.Visible = isEditAccess And CyvaZa.main.egais.isOn
            panel_payments.Visible = False
            If Not isEditAccess Then
                miFromOtherPoint.Visible = False
                chk_withPayments.Enabled = False
            End If
            chk_withPayments.Checked = False
            'чистка элементов
            lbl_priceSumm.Visible = _waybillId = -1
            lbl_priceSummText.Visible = _waybillId = -1
            formsDesign.setFormSize(Me, dg_goodsList, Nothing, "")
            dg_goodsList.Rows.Clear()
            dg_payments.Rows.Clear()
            txt_comment.Clear()
            txt_waybillNumber.Clear()
            InvateDate.Value = Now
            chk_waybillInWay.Checked = False
            selectedSupplierId = -1
            edited = False
            ' With the four-digit option, purchase prices and sums show up to four decimals;
            ' otherwise they show exactly two.
            Dim priceFormat As String = If(CyvaZa.ext.fourDigitsInPrice, "# ### ##0.00##", "# ### ##0.00")
            cGoodInPrice.DefaultCellStyle.Format = priceFormat
            cGoodSumm.DefaultCellStyle.Format = priceFormat
            'не дадим пользователю изменить номер накладной
            txt_waybillNumber.ReadOnly = CyvaZa.ext.autoNumerateWaybills
            'проверяем уровень прав пользователя
            Dim action As frm_usersRules.actions = If(_waybillId = -1, frm_usersRules.actions.waybill_add, frm_usersRules.actions.waybill_edit)
            ' If the action (add or edit) needs a higher level than the current user has, another
            ' authorization is requested and its user id replaces _autheredUserId. If the user
            ' cancels, the form closes and the rest of Load is skipped.
            If frm_usersRules.getLevel(action) > frm_usersRules.getUserRuleAccess(_autheredUserId) Then
                _autheredUserId = frm_usersRules.doWithLevelAccess(action, -1, False)
                If _autheredUserId = defs.authUserId_cancel Then
                    Me.Close()
                    Return
                End If
            End If
            'проверяем права на закупку
            Dim accessPlaceInPrice As Boolean = frm_usersRules.getLevel(frm_usersRules.actions.waybill_inprice) <= frm_usersRules.getUserRuleAccess(_autheredUserId)
            ' The purchase price and sum columns, and their totals, are hidden from users below
            ' the waybill_inprice level.
            cGoodInPrice.Visible = accessPlaceInPrice
            cGoodSumm.Visible = accessPlaceInPrice
            lbl_summ.Visible = accessPlaceInPrice
            ToolStripStatusLabel5.Visible = accessPlaceInPrice

            If _waybillId = -1 Then 'новая накладная
                If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                    ' In home mode a new waybill can be created only when remote control is
                    ' enabled on the selected point; otherwise the form closes.
                    If Not Main.selectedPoint.remoteControl Then
                        MessageBox.Show("В выбранной торговой точке отключено удаленное управление, создание накладной недопустимо.", "TELLAVEL.Market - новая накладная", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.Close()
                        Return
                    End If
                End If
                If CyvaZa.ext.autoNumerateWaybills Then
                    ' The auto number is the highest waybills id plus one, for example 41 gives
                    ' "42", and an empty table gives "1". loadWaybillFromBase likewise shows the
                    ' record id as the number when auto-numbering is on.
                    Dim tempTable As DataTable = SQL.SQLSelect("SELECT id FROM waybills ORDER by id DESC LIMIT 1").Tables(0)
                    If tempTable.Rows.Count > 0 Then
                        txt_waybillNumber.Text = (CInt(tempTable.Rows(0).Item(0)) + 1).ToString
                    Else
                        txt_waybillNumber.Text = 1.ToString
                    End If
                End If
                cmd_save.Text = locate.getStr(locate.strs.добавить)
                ' For a new waybill the purchase price and count are editable in every mode; the
                ' sale price is editable only outside home mode.
                cGoodInPrice.ReadOnly = False
                cGoodCount.ReadOnly = False
                If CyvaZa.main.workMode <> CyvaZa.workModes.home Then cGoodPrice.ReadOnly = False
            Else 'подгрузка накладной
                ' The header and goods are loaded before the payments. After that the sale price
                ' column is hidden for existing waybills.
                loadWaybillFromBase()
                loadPayments()
                cGoodPrice.Visible = False
                cmd_save.Text = locate.getStr(locate.strs.сохранить)
                ' An existing waybill's purchase prices and counts can be edited only outside home
                ' mode; in home mode every column stays locked.
                If CyvaZa.main.workMode <> CyvaZa.workModes.home Then
                    cGoodInPrice.ReadOnly = False
                    cGoodCount.ReadOnly = False
                End If
            End If
            'проверка наличия файлов с товарами с других точек
            Dim toCurrentPointPath As String = CyvaZa.remoteControl.dataPath & "\send\" & KEY.getTellavelID("key.tellavel")
            If Directory.Exists(toCurrentPointPath) Then
                Dim Filenames As String() = Directory.GetFiles(toCurrentPointPath, "*.db", SearchOption.TopDirectoryOnly)
                miFromOtherPoint.Visible = Filenames.Length > 0
            Else
                miFromOtherPoint.Visible = False
            End If

            ' In read-only mode the save button is hidden, but the form still loads normally.
            If Main.readOnlyMode Then cmd_save.Visible = False
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке формы накладной", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' подгрузка данных из базы в существующую накладную
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub loadWaybillFromBase()
        Try
            ' Rows(0) assumes the id exists; if no row comes back, the indexing throws and the
            ' catch below reports it.
            Dim waybillTable As DataTable = SQL.SQLSelect("SELECT date_time, number, comment, in_way, supplier_id, with_payments FROM waybills WHERE id=" & _waybillId).Tables(0)
            PublicSub.Nlogger.Debug("Строк в таблице с накладными: " & waybillTable.Rows.Count)
            Dim waybillRow As DataRow = waybillTable.Rows(0)
            InvateDate.Value = CDate(waybillRow(0))
            ' With auto-numbering the displayed number is the record id, not the stored number
            ' column.
            txt_waybillNumber.Text = If(CyvaZa.ext.autoNumerateWaybills, _waybillId.ToString, waybillRow(1).ToString)
            txt_comment.Text = waybillRow(2).ToString
            chk_waybillInWay.Checked = CType(waybillRow(3), Boolean)
            selectedSupplierId = CInt(waybillRow(4))
            chk_withPayments.Checked = CType(waybillRow.Item("with_payments"), Boolean)
            PublicSub.Nlogger.Warn(selectedSupplierId)
            ' The query returns only items that are not deleted and joins each good to its
            ' category through group_id. The column positions used below (0 to 12, plus mod_id by
            ' name) depend on this select order.
            Dim goodsTable As DataTable = SQL.SQLSelect("SELECT wbi.good_id, wbi.id, g.name, g.barcode, gc.name, " &
                                                        " wbi.income, wbi.in_price, g.ext1, g.ext2, g.ext3, g.ext4, g.ext5, gc.digits, wbi.mod_id " &
                                                        " FROM goods as g, waybill_items as wbi, goodsCategories as gc " &
                                                        "WHERE g.group_id=gc.id and wbi.waybill_id = " & _waybillId & " and wbi.is_deleted=0  and g.id=wbi.good_id").Tables(0)
            ' A supplier id of -1 means no supplier, so the supplier button keeps its current
            ' text.
            If selectedSupplierId <> -1 Then
                Dim supplierTable As DataTable = SQL.SQLSelect("SELECT short_name FROM suppliers WHERE id=" & selectedSupplierId).Tables(0)
                PublicSub.Nlogger.Debug("Строк в таблице поставщиков: " & supplierTable.Rows.Count)
                Dim supplier As String = supplierTable.Rows(0).Item(0).ToString
                cmd_supplier.Text = supplier
            End If
            ' With no items the method returns before reCalcGoodsList, so the total labels are not
            ' recalculated.
            If goodsTable.Rows.Count = 0 Then Exit Sub
            ' Rows are built into an array and added in one AddRange with row autosizing turned
            ' off, which avoids resizing the grid after every row.
            Dim dgvr(0 To goodsTable.Rows.Count - 1) As DataGridViewRow
            Dim i As Integer = 0
            For Each dgvRow As DataRow In goodsTable.Rows
                dgvr(i) = New DataGridViewRow
                Dim goodId As Integer = CType(dgvRow(0), Integer)
                Dim goodInWaybillId As Integer = CType(dgvRow(1), Integer)
                Dim goodName As String = dgvRow(2).ToString
                Dim goodBarcode As String = dgvRow(3).ToString
                Dim goodCategory As String = dgvRow(4).ToString
                Dim goodCount As Decimal = CType(dgvRow(5), Decimal)
                Dim goodInPrice As Decimal = CType(dgvRow(6), Decimal)
                Dim ext1 As String = dgvRow(7).ToString
                Dim ext2 As String = dgvRow(8).ToString
                Dim ext3 As String = dgvRow(9).ToString
                Dim ext4 As String = dgvRow(10).ToString
                Dim ext5 As String = dgvRow(11).ToString
                Dim digits As Integer = CType(dgvRow(12), Integer)
                Dim modid As Integer = CInt(dgvRow.Item("mod_id"))
                ' A mod_id of -1 means the good has no modification. Otherwise the modification
                ' name is appended, for example "Milk" becomes "Milk [1 l]". If zero or several
                ' rows are found, the error is only logged and the name is left unchanged.
                If modid <> -1 Then
                    Dim modTable As DataTable = SQL.SQLSelect("SELECT name FROM goods_modifications WHERE id=" & modid).Tables(0)
                    If modTable.Rows.Count = 1 Then
                        Dim modName As String = modTable.Rows(0).Item(0).ToString
                        goodName = goodName & " [" & modName & "]"
                    Else
                        PublicSub.Nlogger.Error("Не найден модификатор товара с ИД: " & modid)
                    End If
                End If
                ' The values must follow the grid's column order: 14 values, with the 13th left
                ' empty. Index 11 holds the count, so its display format is taken from the
                ' category's digits.
                dgvr(i).CreateCells(dg_goodsList, {goodId, goodInWaybillId, goodBarcode, goodCategory, goodName, ext1, ext2, ext3, ext4, ext5, goodInPrice, goodCount, Nothing, digits})
                dgvr(i).Cells(11).Style.Format = Funcs.countFormat(digits)
                i += 1
            Next
            With dg_goodsList
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                .Rows.AddRange(dgvr)
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
            End With
            reCalcGoodsList()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузке накладной", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Обновление общей суммы накладной
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub reCalcGoodsList()
        ' Only visible rows are counted and summed, so rows hidden by filtering are left out of
        ' every total. Each row's purchase sum (count × purchase price) is written back into its
        ' sum cell.
        Try
            Dim goodsNames As Integer = 0
            Dim goodsCount As Decimal = 0
            Dim goodsSumm As Decimal = 0
            Dim priceSumm As Decimal = 0
            Dim stockDraftBeer As Boolean = CyvaZa.main.egais.stockDraftBeerInDal
            For Each gr As DataGridViewRow In
            From iRow1 In dg_goodsList.Rows
            Where CType(iRow1, DataGridViewRow).Visible
                goodsNames += 1
                ' An empty cell converts to 0 here, so rows without a count or price add nothing.
                goodsCount += CType(gr.Cells(cGoodCount.Index).Value, Decimal)
                Dim currGoodsSumm As Decimal = CType(gr.Cells(cGoodCount.Index).Value, Decimal) * CType(gr.Cells(cGoodInPrice.Index).Value, Decimal)
                gr.Cells(cGoodSumm.Index).Value = currGoodsSumm
                Dim currenPriceSumm As Decimal = CType(gr.Cells(cGoodCount.Index).Value, Decimal) * CType(gr.Cells(cGoodPrice.Index).Value, Decimal)
                Dim intType As Integer = CInt(gr.Cells(cGoodType.Index).Value)
                ' When stockDraftBeerInDal is on, draft-beer rows count ten times their sale
                ' value. For example, count 2 at price 5 gives 10, which becomes 100.
                If stockDraftBeer And intType = tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv Then currenPriceSumm *= 10
                priceSumm += currenPriceSumm
                goodsSumm += currGoodsSumm
                ' A row without a good id is a good not yet in the catalog, so its barcode and
                ' name stay editable and the whole row is drawn in blue. Rows with an id have
                ' those two cells locked.
                If gr.Cells(cGoodId.Index).Value Is Nothing Then
                    gr.Cells(cGoodBarcode.Index).ReadOnly = False
                    gr.Cells(cGoodName.Index).ReadOnly = False
                    For Each cell As DataGridViewCell In gr.Cells
                        cell.Style.ForeColor = Color.Blue
                    Next
                Else
                    gr.Cells(cGoodBarcode.Index).ReadOnly = True
                    gr.Cells(cGoodName.Index).ReadOnly = True
                End If
            Next
            lbl_goods.Text = goodsCount.ToString("# ##0.####")
            lbl_names.Text = goodsNames.ToString("N0")
            lbl_summ.Text = goodsSumm.ToString("N2")
            lbl_priceSumm.Text = priceSumm.ToString("N2")
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при пересчете общей суммы в накладной", ex, True)
        End Try
    End Sub

    Private Sub dg_goodsList_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dg_goodsList.CellEndEdit
        Try
            ' The handler reads the grid's CurrentCell rather than the event arguments.
            Dim cell As DataGridViewCell = dg_goodsList.CurrentCell
            ' Empty, missing or non-numeric input becomes "0". Counts are rounded to at most three
            ' decimals, prices to two (purchase prices to four with the four-digit price option),
            ' and stored back as text.
            If cell.ColumnIndex = cGoodPrice.Index Or cell.ColumnIndex = cGoodInPrice.Index Or cell.ColumnIndex = cGoodCount.Index Then
                ' The Nothing check comes first, so the Trim call below never receives a null
                ' value.
                If IsNothing(cell.Value) Then
                    cell.Value = 0.ToString("###0.##")
                End If
                If Trim(cell.Value.ToString).Length = 0 Then cell.Value = 0.ToString("###0.##")
                If Not IsNumeric(cell.Value) Then
                    cell.Value = 0.ToString("##0.##")
                Else
                    ' For example, 2.5678 entered as a count is stored as the text "2.568", using
                    ' the current culture's decimal separator. reCalcGoodsList converts that text
                    ' back to a decimal.
                    cell.Value = CDec(cell.Value).ToString(If(cell.ColumnIndex = cGoodCount.Index, "##0.###", If(CyvaZa.ext.fourDigitsInPrice And cell.ColumnIndex = cGoodInPrice.Index, "##0.####", "##0.##")))
                End If
                ' Only edits to the three numeric columns recalculate the totals and mark the
                ' waybill as edited; edits to other columns do not set the flag.
                reCalcGoodsList()
                edited = True
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка редактирования данных в ячейке", ex, True)
        End Try
    End Sub
End Class
End Namespace
