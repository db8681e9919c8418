' Collects goods in a grid and then performs one chosen action on them: a write-off, a transfer to
' another trade point, printing price tags or labels, recording opened alcohol containers, a group
' edit, or a return waybill to EGAIS. _show stores the action and record id before showing the
' form, because the Load handler reads them to set captions, visible columns and layout rows, and
' closes early when the work mode, network role or user rights forbid the action. Goods reach the
' grid through the search dialog; the RowsAdded handler fills each new row from the goods table,
' and reCalc refreshes the totals after every change. The save button picks a routine by
' _currentAction that writes to the database between SQLbegin and SQlcommit, builds an exchange
' file, or opens a report. A True result clears needCheckClose, so the form closes without the
' unsaved-data prompt.
Imports RenviZo.Funcs
Imports RenviZo.tellavel.db

Namespace RenviZo
Public Class frm_goodsListForActions
    ''' <summary>
    ''' Carries one good id and quantity from newMoveToPoint to createMoveWaybill. Both fields
    ''' default to 0.
    ''' </summary>
    Public Class goodsToMove
        Public id As Integer = 0
        Public quantity As Decimal = 0
    End Class
    ''' <summary>
    ''' Selects how Load, addItem, editItem, saveButton and deleteItem behave. ToString of the value
    ''' is also passed to setFormSize, saveFormSize and the column menu, so renaming a member
    ''' changes the string those calls receive.
    ''' </summary>
    Public Enum actionsWithGoods
        groupEdit
        writeOff
        moveToOtherPoint
        waybill
        printPricePags
        printLables
        egaisOpenPack
        inventory
        egaisReturn
        clientOrder
    End Enum

    ''' <summary>
    ''' Set only by _show. If the form is shown another way, it keeps the enum default, which is the
    ''' first member, groupEdit.
    ''' </summary>
    Private _currentAction As actionsWithGoods
    ''' <summary>
    ''' -1 means a new action. Any other value is an existing record id, which the write-off caption
    ''' shows after "№".
    ''' </summary>
    Private _actionId As Integer = -1
    ''' <summary>
    ''' Filled only by the groupEdit branch of Load, from the rights check. saveButton writes it as
    ''' the user of the group-edit log entry.
    ''' </summary>
    Private _autheredUserId As Integer = -1
    ''' <summary>
    ''' Set from outside the form. returnToEgais_v2 looks up the source waybill whose regId equals
    ''' "TTN-" followed by this value.
    ''' </summary>
    Public _egaisTtnRegId As String
    ''' <summary>
    ''' Two-row table filled by loadPoints: row 0 holds point ids and row 1 holds display names.
    ''' Column i matches item i of cmo_pointToSend, and newMoveToPoint relies on that to turn the
    ''' selected index into a point id.
    ''' </summary>
    Private salePoints(,) As String

    ''' <summary>
    ''' Stores the action and id before Show, because Show raises Load, and Load configures the form
    ''' from these two fields.
    ''' </summary>
    Public Sub _show(currentAction As actionsWithGoods, actionId As Integer)
        _currentAction = currentAction
        _actionId = actionId
        Nlogger.Debug("Загрузка формы истории действий. Действие: " & currentAction.ToString() & ", ИД: " & actionId)
        Me.Show()

    End Sub

    ''' <summary>
    ''' The search dialog adds the chosen goods to dg_goodsList, which raises RowsAdded for each
    ''' one. The calls differ only in the boolean flags, the count column passed when printing, and
    ''' the integer list. Their meaning belongs to frm_goodsSearch.
    ''' </summary>
    Private Sub addItem() Handles cmd_add.Click


        Select Case _currentAction
            Case actionsWithGoods.printPricePags, actionsWithGoods.printLables
                frm_goodsSearch._showMe(dg_goodsList, "", True, True, True, True, False, False, cGoodCount.Index, Nothing)
            Case = actionsWithGoods.egaisOpenPack
                frm_goodsSearch._showMe(dg_goodsList, "", False, True, False, True, False, False, -1, {0, 1, 2, 3, 4, 6, 7})
            Case = actionsWithGoods.writeOff
                frm_goodsSearch._showMe(dg_goodsList, "", True, True, False, True, False, False, -1, {7})
            Case = actionsWithGoods.groupEdit
                frm_goodsSearch._showMe(dg_goodsList, "", True, True, True, True, False, False, -1, {7})
            Case = actionsWithGoods.moveToOtherPoint
                frm_goodsSearch._showMe(dg_goodsList, "", False, True, False, True, False, False, -1, {7})
            Case Else
                'показываем все товары
                frm_goodsSearch._showMe(dg_goodsList, "", False, True, False, True, False, False, -1, Nothing)
        End Select
    End Sub


    ''' <summary>
    ''' Totals cover visible rows only. Rows hidden by RowsAdded or editItem, such as a cancelled
    ''' count, an expanded bundle or an unsupported good, take no part in totals, saving or
    ''' printing. When printing, any count above 5000 is written back as 5000. Example: counts 7000
    ''' and 2 at prices 10 and 3 become 5000 and 2, giving 5002 goods and a sum of 5000*10 + 2*3 =
    ''' 50006.
    ''' </summary>
    Public Sub reCalc()
        Try
            ' True only for price tags and labels. The 5000 cap applies to the number of printed
            ' copies.
            Dim needCheckCount = _currentAction = actionsWithGoods.printLables Or _currentAction = actionsWithGoods.printPricePags
            Dim goodsCount = 0D
            Dim summ = 0D
            Dim needShowCountMessage = False

            For Each row As DataGridViewRow In dg_goodsList.Rows
                If row.Visible Then
                    Dim rowCount = CDec(row.Cells(cGoodCount.Index).Value)
                    If needCheckCount AndAlso rowCount > 5000 Then
                        needShowCountMessage = True
                        row.Cells(cGoodCount.Index).Value = 5000
                        rowCount = 5000
                    End If
                    goodsCount += rowCount
                    ' Reads the count cell again after the cap, so the capped value is used in the
                    ' sum.
                    summ += CDec(row.Cells(cGoodCount.Index).Value) * CDec(row.Cells(cGoodCost.Index).Value)
                End If
            Next

            ' One message is shown after the loop, however many rows were capped.
            If needCheckCount And needShowCountMessage Then
                MessageBox.Show("Для некоторых товаров было указано количество ценников\этикеток более " & 5000 & ". " & vbNewLine & vbNewLine & "Максимально допустимое количество ценников\этикетов для товара не может превышать " & 5000 & " шт.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End If

            ' The position count is the number of visible rows. The goods total is the sum of
            ' quantities, shown with up to three fractional digits.
            lbl_names.Text = dg_goodsList.Rows.GetRowCount(DataGridViewElementStates.Visible).ToString("N0")
            lbl_goods.Text = goodsCount.ToString("# ##0.###")
            lbl_summ.Text = summ.ToString("N2")

        Catch ex As Exception
            frm_errorMsg.error("Ошибка пересчета товаров", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Starts with needCheckClose False so the Me.Close calls in the early-exit branches below
    ''' close without the unsaved-data prompt. Form.Close reports UserClosing, which would otherwise
    ''' trigger it.
    ''' </summary>
    Private Sub frm_goodsListForActions_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            needCheckClose = False
            Me.BackColor = CyvaZa.design.backColor
            translateForm(Me, Nothing)

            setButtonStyle(cmd_save, cmd_cancel, {cmd_add, cmd_delete, cmd_edit}, Nothing)
            setFormSize(Me, dg_goodsList, Nothing, _currentAction.ToString())
            'ставим типовые настройки
            dg_goodsList.Rows.Clear()
            ' Collapses every layout row except the last. Only the rows a branch sets back to 60
            ' below become visible again.
            For i As Integer = 0 To table_layout.RowCount - 2
                table_layout.RowStyles(i).Height = 0
            Next

            ' Resets the column and button state that some branches change, so each load starts
            ' from the same defaults.
            cGoodCount.HeaderText = getStr(strs.количество)
            cGoodCount.Visible = True
            cmd_edit.Enabled = True

            'в зависимости от действия настраиваем форму
            Select Case _currentAction
                Case actionsWithGoods.writeOff
                    If _actionId = -1 Then
                        'новое списание товаров
                        ' проверяем, включен ли режим удаленного управления в режиме дом-офис
                        If Not Main.selectedPoint.remoteControl And CyvaZa.main.workMode = CyvaZa.workModes.home Then
                            MessageBox.Show("В выбранной торговой точке отключено удаленное управление. Действие не может быть выполнено!", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Me.Close()
                            Exit Sub
                        End If

                        ' The rights check returns a user id, or defs.authUserId_cancel when
                        ' access is refused or cancelled, and then the form closes.
                        If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.writeOff_do, -1, False) = defs.authUserId_cancel Then
                            Close()
                            Exit Sub
                        End If
                        Me.Text = getStr(strs.товарыДляСписания)
                        cmd_save.Text = getStr(strs.списать)
                    Else
                        'просмотр или редактирование списания товаров
                        If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                            MessageBox.Show(getMsg(stringsForMsgs.выполненинеДанногоДействияНедопустимоВрежимеДомОфис), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Me.Close()
                            Exit Sub
                        End If
                        'настраиваем форму
                        Me.Text = getStr(strs.редактироватьСписание) & " №" & _actionId
                        cmd_save.Text = getStr(strs.сохранить)
                    End If
                    table_layout.RowStyles(1).Height = 60

                Case actionsWithGoods.moveToOtherPoint
                    'перемещение товаров в другую тороговую точку
                    If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                        MessageBox.Show(getMsg(stringsForMsgs.выполненинеДанногоДействияНедопустимоВрежимеДомОфис), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.Close()
                        Exit Sub
                    End If
                    ' Moving goods is refused on a network client, as well as in home mode.
                    If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                        MessageBox.Show("Выполнение данного действия доступно только на ""Сервере""", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.Close()
                        Exit Sub
                    End If

                    If _actionId = -1 Then
                        'настраиваем форму на новую передачу
                        If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.move_do, -1, False) = defs.authUserId_cancel Then
                            Me.Close()
                            Exit Sub
                        End If

                        Me.Text = getStr(strs.переместитьТоварыВДругуюТочку)
                        cmd_save.Text = getStr(strs.отправить)

                        'загружаем список торговых точек для перемещения
                        loadPoints()
                        If cmo_pointToSend.Items.Count = 0 Then
                            MessageBox.Show(getMsg(stringsForMsgs.неНайденыДругиеТорговыеТочкиДляПеремещенияДолжаБытьНастроенаСинхроинизация),
                                            "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Me.Close()
                        End If

                    Else
                        'настраиваем форму на просмотр
                        MessageBox.Show(getMsg(stringsForMsgs.данноеДействитеНеПоддерживается), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.Close()
                    End If

                    table_layout.RowStyles(0).Height = 60


                Case actionsWithGoods.printPricePags
                    'печатаем ценники
                    Me.Text = getStr(strs.печатьЦенников)
                    cmd_save.Text = getStr(strs.печатать)
                    cGoodCount.HeaderText = getStr(strs.колвоЦенников)

                Case actionsWithGoods.printLables
                    'печатаем этикетки
                    Me.Text = getStr(strs.печатьЭтикеток)
                    cmd_save.Text = getStr(strs.печатать)
                    cGoodCount.HeaderText = getStr(strs.колвоЭтикеток)

                Case actionsWithGoods.egaisOpenPack
                    If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                        MessageBox.Show(getMsg(stringsForMsgs.выполненинеДанногоДействияНедопустимоВрежимеДомОфис), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.Close()
                        Exit Sub
                    End If

                    ' Opening a container needs neither a count nor a price, only the 2D barcode
                    ' column, which editItem fills in this mode.
                    Me.Text = "Открытие алкогольной тары"
                    cmd_save.Text = "Выполнить"
                    cGoodCount.Visible = False
                    cGoodCost.Visible = False
                    cGoodAlcBarcode.Visible = True

                Case actionsWithGoods.groupEdit
                    'групповое редактирование
                    If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                        MessageBox.Show(getMsg(stringsForMsgs.выполненинеДанногоДействияНедопустимоВрежимеДомОфис), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.Close()
                        Exit Sub
                    End If
                    If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                        MessageBox.Show("Выполнение данного действия доступно только на ""Сервере""", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.Close()
                        Exit Sub
                    End If

                    'проверяем права на групповые действия
                    _autheredUserId = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.goods_groupActions, -1, False)
                    If _autheredUserId = defs.authUserId_cancel Then
                        Me.Close()
                        Exit Sub
                    End If

                    ' In group edit, quantities are not used: editing and the count column are
                    ' switched off, and save leads to the next step.
                    cmd_edit.Enabled = False
                    cmd_save.Text = getStr(strs.далее)
                    cGoodCount.Visible = False


            End Select

        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки формы истории товаров", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Treats the last grid row as the row just added. Cell 0 holds the good id. An empty cell 2
    ''' marks a row that has not been filled yet, so rows already filled by their source are left
    ''' alone.
    ''' </summary>
    Private Sub dg_goodsList_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dg_goodsList.RowsAdded
        Try
            needCheckClose = True
            Dim rowIndex = dg_goodsList.Rows.Count - 1
            Dim goodId As Integer = CInt(dg_goodsList.Rows(rowIndex).Cells(0).Value)
            If IsNothing(dg_goodsList.Rows(rowIndex).Cells(2).Value) Then
                'если не задан штрих код, значит строка пустая, добавляем название, штрих всатим из ид

                Dim tbl As DataTable = SQLSelect("SELECT g.name, g.barcode, gc.name, g.ext1, g.ext2, g.ext3, g.ext4, g.ext5, g.price," & _
                                                 " gc.digits, gc.goods_type, g.set_status" & _
                                                 " FROM goods as g, goodsCategories as gc" & _
                                                 " WHERE g.group_id=gc.id and g.id=" & goodId).Tables(0)

                Dim row As DataRow = tbl.Rows(0)
                Dim barcode As String = row(1).ToString
                Dim name As String = row(0).ToString
                Dim groupName As String = row(2).ToString
                Dim ext1 = row(3).ToString
                Dim ext2 = row(4).ToString
                Dim ext3 = row(5).ToString
                Dim ext4 = row(6).ToString
                Dim ext5 = row(7).ToString
                Dim price As Decimal = row("price")

                ' In printing and container-opening modes digits stays 0, so the count is treated
                ' as a whole number. Otherwise the category's digits value sets the count
                ' precision.
                Dim digits As Integer = 0
                If _currentAction = actionsWithGoods.printLables Or _currentAction = actionsWithGoods.printPricePags Or _currentAction = actionsWithGoods.egaisOpenPack Then
                    'для этикеток и ценников не показываем
                Else
                    digits = CInt(row(9))
                End If
                Dim goodType As Integer = CInt(row(10))


                ' When stockDraftBeerInDal is set and the good is pivoRazliv, the shown price is
                ' multiplied by 10, for example 150 becomes 1500.
                If goodType = goodsAndCategories.goodsTypes.pivoRazliv And CyvaZa.main.egais.stockDraftBeerInDal Then
                    'цены на разливное пиво указываются за декалитр, если на остатках мы торгуем пивом
                    'в литрах, то переводим цену в декалитры
                    price *= 10
                End If

                Dim setStatus As Integer = row("set_status")
                ' An Assortiment good cannot be moved. Its row is hidden, so reCalc and
                ' newMoveToPoint, which both read visible rows only, ignore it.
                If _currentAction = actionsWithGoods.moveToOtherPoint And setStatus = goodsAndCategories.goodsSetStatuses.Assortiment Then
                    'перемещение комплексных товаров не поддерживается, хотя некоторых случаях это можно отключить
                    dg_goodsList.Rows(rowIndex).Visible = False
                    MessageBox.Show("Перемещение товаров с модификаторами сейчас недоступно!", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                End If


                ' The order matches grid cells 2 to 10: barcode, group, name, ext1 to ext5, price.
                Dim valusList() As Object = {barcode, groupName, name, ext1, ext2, ext3, ext4, ext5, price}
                For i As Integer = 2 To 10
                    dg_goodsList.Rows(rowIndex).Cells(i).Value = valusList(i - 2)
                Next

                ' Cell 11 is the count. It defaults to 1 only when the source of the row left it
                ' empty. Cell 12 keeps the digits used by the count editor, and cell 13 keeps the
                ' good type.
                If IsNothing(dg_goodsList.Rows(rowIndex).Cells(11).Value) Then dg_goodsList.Rows(rowIndex).Cells(11).Value = 1
                dg_goodsList.Rows(rowIndex).Cells(11).Style.Format = countFormat(digits)
                dg_goodsList.Rows(rowIndex).Cells(12).Value = digits
                dg_goodsList.Rows(rowIndex).Cells(13).Value = goodType
                ' -1 means no modificator. A write-off of an Assortiment good replaces it with the
                ' chosen modificator id below.
                dg_goodsList.Rows(rowIndex).Cells(cModId.Index).Value = -1

                ' With the matching option on, a count is asked for as soon as a good is added.
                ' The new row alone is selected because editItem works on the selected rows. A
                ' cancelled count hides the row and ends the handler.
                If (
                    _currentAction = actionsWithGoods.moveToOtherPoint And CyvaZa.ext.requestCountInMove) Or (
                    _currentAction = actionsWithGoods.writeOff And CyvaZa.ext.requestCountInWriteOff) Then
                    dg_goodsList.ClearSelection()
                    dg_goodsList.Rows(rowIndex).Selected = True
                    If Not editItem() Then
                        dg_goodsList.Rows(rowIndex).Visible = False
                        reCalc()
                        Exit Sub
                    End If
                End If


                ' A bundle is written off as its parts. The bundle row is hidden and each
                ' non-deleted component from good_sets becomes its own row. Example: a bundle made
                ' of 2 of A and 1 of B adds rows with counts 2 and 1, whatever count the bundle
                ' row held.
                If _currentAction = actionsWithGoods.writeOff Then
                    If setStatus = goodsAndCategories.goodsSetStatuses.Bundle Then
                        'это комплект, списываем отдельно каждый товар из состава комплекта
                        dg_goodsList.Rows(rowIndex).Visible = False
                        Dim tbl2 As DataTable = SQLSelect("SELECT good_id, count" & _
                                                         " FROM good_sets" & _
                                                         " WHERE parent_id=" & goodId & " and is_deleted = 0").Tables(0)
                        For Each row2 As DataRow In tbl2.Rows
                            Dim setGoodId As Integer = CInt(row2(0))
                            Dim setGoodCount As Decimal = CDec(row2(1))
                            ' Adding the component row raises this handler again for that row. The
                            ' count is set after the call, so it overrides whatever count the
                            ' nested call gave the row.
                            Dim setRowIndex As Integer = Funcs.addFilledRow(dg_goodsList, setGoodId, Nothing, Nothing)
                            dg_goodsList.Rows(setRowIndex).Cells(cGoodCount.Index).Value = setGoodCount
                        Next
                    ElseIf setStatus = goodsAndCategories.goodsSetStatuses.Assortiment Then
                        'комплексный товар, нужно выбрать способ приготовления
                        Dim sel As New frm_selecModificators
                        ' The dialog returns Nothing when no modificator is chosen, and then the
                        ' row is hidden instead of being written off without one.
                        Dim currentMod As frm_selecModificators.good_modificator = sel._show(goodId)
                        If IsNothing(currentMod) Then
                            'возникла ошибка
                            dg_goodsList.Rows(rowIndex).Visible = False
                        Else
                            'способ приготовления успешно выбран, добавляем его в наименование и подставляем в столбец
                            name = name & " [" & currentMod.name & "]"
                            dg_goodsList.Rows(rowIndex).Cells(cGoodName.Index).Value = name
                            dg_goodsList.Rows(rowIndex).Cells(cModId.Index).Value = currentMod.id
                        End If
                    End If

                End If

            End If

            ' Runs on every path that reaches here, including rows that were already filled, so
            ' the totals always include the new row.
            reCalc()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка добавления строки в форме истории", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the edit button, Ctrl+E, a double-click, and from RowsAdded when a count is asked
    ''' for at once. Returns True when the edit is accepted. RowsAdded hides the row on False. In
    ''' container-opening mode it asks for the 2D barcode of exactly one selected row; in other
    ''' modes count._setCount edits the selected rows using grid columns 4 (name), 11 (count), 10
    ''' (price) and 12 (digits).
    ''' </summary>
    Private Function editItem() As Boolean Handles cmd_edit.Click
        Try
            Dim result As Boolean = False
            needCheckClose = True
            If _currentAction = actionsWithGoods.egaisOpenPack Then
                If Not dg_goodsList.SelectedRows.Count = 1 Then
                    MessageBox.Show("Для указания 2D штрих-кода необходимо выбрать 1 позицию в списке", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
                ' An empty cell is passed as an empty string, so the dialog opens blank instead of
                ' failing on Nothing.
                Dim oldVal = If(dg_goodsList.SelectedRows(0).Cells(cGoodAlcBarcode.Index).Value Is Nothing, "", dg_goodsList.SelectedRows(0).Cells(cGoodAlcBarcode.Index).Value.ToString)
                Dim newBarcode = frm_goodComment._show(oldVal, dg_goodsList.SelectedRows(0).Cells(cGoodName.Index).Value.ToString, True, -1, False, False)
                dg_goodsList.SelectedRows(0).Cells(cGoodAlcBarcode.Index).Value = newBarcode
                result = True
            Else
                result = count._setCount(dg_goodsList, 4, 11, 10, 12, -1, "", "", False, "", False, -1, False, True)
                If Not result Then
                    Return False
                End If
            End If
            ' For a transfer, each selected count is checked against the stock in the goods table,
            ' and the user may lower the excess counts. Example: stock 3 and count 5 become 3; a
            ' negative stock of -2 gives 0, never a negative count. The answer does not change the
            ' returned result.
            If _currentAction = actionsWithGoods.moveToOtherPoint Then
                Dim haveNotEnought = 0
                For Each row As DataGridViewRow In dg_goodsList.SelectedRows
                    Dim goodId As Integer = row.Cells(cGoodId.Index).Value
                    Dim rowCount As Decimal = row.Cells(cGoodCount.Index).Value
                    Dim goodCount As Decimal = SQLSelect("SELECT stock FROM goods WHERE id=" & goodId).Tables(0).Rows(0)(0)
                    If rowCount > goodCount Then haveNotEnought += 1
                Next

                If haveNotEnought > 0 Then
                    Dim result2 As DialogResult = MessageBox.Show(String.Format("Для {0} выбранных товаров количество в списке указано больше, чем имеется в наличии. Изменить количество для таких товаров на максимально доступное?", haveNotEnought), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If result2 = Windows.Forms.DialogResult.Yes Then
                        'проходим еще раз все строки и устанавливаем максимально возможное количество товаров
                        For Each row As DataGridViewRow In dg_goodsList.SelectedRows
                            Dim goodId As Integer = row.Cells(cGoodId.Index).Value
                            Dim rowCount As Decimal = row.Cells(cGoodCount.Index).Value
                            ' Stock is read again for each row, so the clamp uses current values
                            ' rather than the ones counted in the first pass.
                            Dim goodCount As Decimal = SQLSelect("SELECT stock FROM goods WHERE id=" & goodId).Tables(0).Rows(0)(0)
                            If rowCount > goodCount Then row.Cells(cGoodCount.Index).Value = If(goodCount < 0, 0, goodCount)
                        Next
                    End If
                End If

            End If

            ' Totals are refreshed after either kind of edit, before the result is returned.
            reCalc()
            Return result
        Catch ex As Exception
            frm_errorMsg.error("Ошибка редактирования позиции в форме истории", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closing here goes through FormClosing, which asks for confirmation while needCheckClose is
    ''' True.
    ''' </summary>
    Private Sub cancelForm() Handles cmd_cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rows.Count also counts hidden rows, so a list whose rows are all hidden passes this check.
    ''' newMoveToPoint counts visible rows separately.
    ''' </summary>
    Private Sub saveButton() Handles cmd_save.Click
        Try
            If dg_goodsList.Rows.Count = 0 And _actionId = -1 Then
                MessageBox.Show(getMsg(stringsForMsgs.вСпискеНетТоваров), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If


            Dim result = False

            Select Case _currentAction

                Case actionsWithGoods.writeOff
                    If _actionId = -1 Then
                        'новое списание товаров
                        ' проверяем, включен ли режим удаленного управления в режиме дом-офис
                        If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                            ' The remote-control check from Load is repeated at save time, and the
                            ' form closes without saving when it is off.
                            If Not Main.selectedPoint.remoteControl Then
                                MessageBox.Show("В выбранной торговой точке отключено удаленное управление. Данные не будет сохранены!", "TELLAVEL.Market - Списание товаров", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Me.Close()
                                Exit Sub
                            End If
                        End If
                        ' A new write-off needs a reason and sign-in, and either writes to the
                        ' local database or hands the data to tellavelHome.
                        result = newWriteOffGoods()
                    Else
                        'просмотр или редактирование списания товаров
                        result = loadWriteOffInfo()
                    End If

                Case actionsWithGoods.moveToOtherPoint
                    'перемещение в другую точку
                    If _actionId = -1 Then
                        'новая передача 
                        result = newMoveToPoint()
                    Else
                        'пока функционал не поддерживаем
                    End If

                ' Printing sets no result, so the form stays open for more printing.
                Case actionsWithGoods.printPricePags
                    'печатаем ценники
                    printPriceTags(False)

                Case actionsWithGoods.printLables
                    'печатаем этикетки
                    printPriceTags(True)

                Case actionsWithGoods.egaisOpenPack
                    'открытие алкогольной тары
                    If _actionId = -1 Then
                        result = openAlcPack()
                    End If

                Case actionsWithGoods.groupEdit
                    ' The group action dialog receives this form and returns True when its action
                    ' succeeded. Only then is a notification shown and an edit of goods logged
                    ' under the user from the rights check, with the grid's row count in the
                    ' comment.
                    result = frm_selectGroupActions._show(Me)
                    If result Then
                        showNotification("Действие выполнено!", "Групповое редактирование товаров успешно выполнено.", 10, False)
                        Dim actionLog As New actionsHystory.action With {
                            .actionType = actionsHystory.action.actionsTypes.edit,
                            .subjectType = actionsHystory.action.subjectTypes.goods,
                            .userId = _autheredUserId,
                            .comment = "Групповое редактирование для " & dg_goodsList.RowCount & " товаров"
                        }
                        actionLog.save()
                    End If
                ' result stays False here. returnToEgais_v2 closes the form itself once the return
                ' is sent.
                Case actionsWithGoods.egaisReturn
                    'возврат в огайс
                    returnToEgais()
            End Select
            ' Clearing needCheckClose first lets the form close without the unsaved-data prompt.
            If result Then
                needCheckClose = False
                Me.Close()
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка сохранения данные в форме истории", ex, True)
        End Try
    End Sub

    Private Sub returnToEgais()
        'возврат в егаис полностью переделан
        returnToEgais_v2()
    End Sub

    ''' <summary>
    ''' Builds a return waybill from the WayBill_v2 template and sends it through the UTM. The
    ''' source waybill is found by regId, its XML is read from the UTM, and the parties are swapped:
    ''' the original consignee becomes supplier and shipper, and the original shipper becomes
    ''' consignee. The positions matching the grid rows are copied with the grid counts. Any missing
    ''' node or failed lookup throws into the Catch, and nothing is sent.
    ''' </summary>
    Private Sub returnToEgais_v2()
        Try
            Nlogger.Debug("Начинаю готовить накладную на возврат для отправки в ЕГАИС v2")

            '1. Готовим файл накладную
            Dim templatePath As String = Funcs.Paths.AppDataPath & "\Egais\templates\WayBill_v2.xml"

            If Not IO.File.Exists(templatePath) Then
                Nlogger.Error("Не найден шаблон накладной для формирования возврата через ЕГАИС по пути: " & templatePath)
                MessageBox.Show("Файл шаблона для накладной ЕГАИС не найден!", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim newDocument As String = IO.File.ReadAllText(templatePath)

            newDocument = Replace(newDocument, "#FSRAR_ID#", CyvaZa.main.egais.fsrar_id)
            newDocument = Replace(newDocument, "#WB_DATE#", Now.ToString("yyyy-MM-dd"))
            newDocument = Replace(newDocument, "#SHIPPING_DATE#", Now.ToString("yyyy-MM-dd"))
            ' IDENTITY and WB_NUMBER share one timestamp to the second, so two returns made in the
            ' same second get the same number.
            newDocument = Replace(newDocument, "#IDENTITY#", Now.ToString("yyyyMMddHHmmss"))
            newDocument = Replace(newDocument, "#WB_NUMBER#", Now.ToString("yyyyMMddHHmmss"))
            newDocument = Replace(newDocument, "#WB_TYPE#", "WBReturnFromMe")

            'готовим строки обмена и ТТН
            Dim egaisTtnsT = egais.getEgaisWaybills()
            Dim selectedRows() As DataRow
            ' The filter needs exactly one match. No match and several matches both stop the
            ' return with a message.
            selectedRows = egaisTtnsT.Select("regId='TTN-" & _egaisTtnRegId & "'")

            If selectedRows.Count = 0 Then
                MessageBox.Show("Накладная с ИД: " & _egaisTtnRegId & " не найдена", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf selectedRows.Count = 1 Then
            Else
                MessageBox.Show("Очень много результатов для накладной с ИД: " & _egaisTtnRegId, "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim selectedRow As DataRow = selectedRows(0)
            Dim path1 As String = selectedRow("path").ToString
            Dim path2 As String = selectedRow("regBpath").ToString
            Dim regId As String = selectedRow("regId").ToString
            Dim waybillInfo As New Egais.waybillInfo
            ' waybillInfo.goods is used below as a table of positions with columns id and
            ' formBregId, searched by EGAIS position id.
            waybillInfo.loadInfo(path1, path2, regId)
            Dim egaisIdAndFormRegId = waybillInfo.goods

            Nlogger.Debug("Получаю содержимое накладной по пути: " & path1)
            ' The source waybill XML is read again from the UTM by its path. A failed read stops
            ' the return before any file is written.
            Dim answer As Egais.answerFromUtm = egais.getCmd(path1, True)
            If Not answer.result Then
                MessageBox.Show("Не удалось получить данные от УТМ, возможно, УТМ не запущен")
                Nlogger.Error("Не удалось получить данные от УТМ")
                Exit Sub
            End If
            Dim waybill As New Xml.XmlDocument
            waybill.InnerXml = answer.ToString

            ' Takes the child nodes of the first wb:Consignee and joins them as XML text, which
            ' fills both the supplier and shipper placeholders.
            Dim consignees As Xml.XmlNodeList = waybill.GetElementsByTagName("wb:Consignee")
            Dim consignee As String = String.Empty
            For Each node As Xml.XmlNode In consignees(0).ChildNodes
                consignee += Egais.xmlToStrin(node)
            Next
            newDocument = Replace(newDocument, "#SUPPLIER#", consignee)
            newDocument = Replace(newDocument, "#SHIPPER#", consignee)
            Dim shippers As Xml.XmlNodeList = waybill.GetElementsByTagName("wb:Shipper")
            Dim shipper As String = String.Empty
            For Each node As Xml.XmlNode In shippers(0).ChildNodes
                shipper += Egais.xmlToStrin(node)
            Next
            newDocument = Replace(newDocument, "#CONSIGNEE#", shipper)

            ' The answer is inserted with XML special characters escaped. An empty answer,
            ' including Cancel, gives an empty base.
            Dim reason As String = InputBox("Введите причину\основание возврата")
            newDocument = Replace(newDocument, "#BASE#", System.Security.SecurityElement.Escape(reason))

            ' Each grid row holds the EGAIS position id in cIdFromAction. Every grid row is
            ' processed, visible or not.
            Dim goods As Xml.XmlNode = waybill.GetElementsByTagName("wb:Content")(0)
            Dim newGoods As String = String.Empty
            For Each gridRow As DataGridViewRow In dg_goodsList.Rows
                Dim egaisId As String = gridRow.Cells(cIdFromAction.Index).Value.ToString

                'ищем такую позицию в товарах
                For Each product As Xml.XmlNode In goods.ChildNodes
                    Dim identy = False
                    For Each value As Xml.XmlNode In product.ChildNodes
                        ' A product matches only when a child named wb:Identity (compared in lower
                        ' case) has exactly that id as its text.
                        If value.InnerText = egaisId And value.Name.ToLower = "wb:identity" Then
                            identy = True
                            Exit For
                        End If
                    Next

                    If identy Then
                        'мы нашли такую позицию, в ней нашли позицию
                        Dim formRegID As String = egaisIdAndFormRegId.Select("id='" & egaisId & "'")(0)("formBregId").ToString
                        newGoods += "<wb:Position>" & vbNewLine
                        For Each value As Xml.XmlNode In product.ChildNodes
                            ' Quantity is replaced by the grid count and InformF2 by a single item
                            ' with the stored F2 reg id. Every other child is copied as it was.
                            If value.Name.ToLower = "wb:quantity" Then
                                newGoods += "<wb:Quantity>" & xmlHelper.decToXml(gridRow.Cells(cGoodCount.Index).Value) & "</wb:Quantity>" & vbNewLine
                            ElseIf value.Name.ToLower = "wb:informf2" Then
                                newGoods += "<wb:InformF2><pref:InformF2Item><pref:F2RegId>" & formRegID & "</pref:F2RegId></pref:InformF2Item></wb:InformF2>"
                            Else
                                newGoods += Egais.xmlToStrin(value)
                            End If

                        Next
                        newGoods += "</wb:Position>" & vbNewLine
                    End If
                Next
            Next
            newDocument = Replace(newDocument, "#CONTENT#", newGoods)

            Nlogger.Debug("Готовим файл накладную на возврат для отправки в УТМ")
            Dim filePath As String = Funcs.Paths.AppDataPath & "\egais\to_send\WayBill_v2.xml"

            ' Same file name on every return, so each send overwrites the previous file before it
            ' is posted.
            IO.File.WriteAllText(filePath, newDocument, System.Text.Encoding.UTF8)

            Nlogger.Debug("Отправляем накладную на возврат в УТМ")
            Dim sendAnswer As Egais.answerFromUtm = Egais.sendFileCmd("/opt/in/WayBill_v2", filePath)
            Nlogger.Debug("Получен ответ от УТМ: " & sendAnswer.answer)

            ' A failed send shows a message and keeps the form open with the list.
            If Not sendAnswer.result Then
                Dim senderror = "Не удалось отправить накладную на возврат в ЕГАИС, возможно, УТМ не запущен."
                MessageBox.Show(senderror, "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Nlogger.Error(senderror)
                Exit Sub
            End If

            Nlogger.Debug("Разбираю ответ от УТМ")
            Dim answerxml As New Xml.XmlDocument
            answerxml.InnerXml = sendAnswer.answer

            Nlogger.Debug("Получаю РеплиИд из ответа")
            ' The first url element of the reply is taken as the reply id and is only logged.
            Dim replyId As String = answerxml.GetElementsByTagName("url").Item(0).InnerText
            Nlogger.Debug("ReplyId: " & replyId)

            Nlogger.Debug("Отправка накладной на возврат в ЕГАИС завершена")

            MessageBox.Show("В ЕГАИС отправлена накладная на возврат. " & vbNewLine & vbNewLine & "Обратите внимание: товары, для которых был сделан возврат не были списаны с остатков в каталоге товаров - это необходимо выполнить вручную!", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Me.Close()

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при возврате поставщику в ЕГАИС в.2", ex, True)
        End Try
    End Sub


    ''' <summary>
    ''' Signs in a user, then writes one egais_openPack header and one item per visible row in a
    ''' single transaction. Returns True after commit. On any exception the transaction is rolled
    ''' back and False is returned.
    ''' </summary>
    Private Function openAlcPack() As Boolean
        Try
            'аутентификация
            Auth_user.doAuth(0, "unknown")
            If Not Auth_user.authSuccess Then
                Return False
            End If
            Dim autorId = Auth_user.authUserId

            'добавляем заголовок
            SQLbegin()
            SQLInsertUpdate("INSERT INTO egais_openPack (date_time, user_id, is_deleted) VALUES (" &
                            dateSQL(Now) & ", " & autorId & ", 0)", True)

            ' The header id is taken as the highest id in egais_openPack, read inside the same
            ' transaction as the insert.
            Dim openId As Integer = SQLSelect("SELECT id FROM egais_openPack ORDER BY id DESC LIMIT 1").Tables(0).Rows(0)(0)

            For Each row As DataGridViewRow In dg_goodsList.Rows

                If row.Visible Then
                    Dim goodId As Integer = row.Cells(cGoodId.Index).Value
                    ' An empty barcode cell is stored as an empty string rather than failing.
                    Dim alcBarcode As String = If(IsNothing(row.Cells(cGoodAlcBarcode.Index).Value), String.Empty, row.Cells(cGoodAlcBarcode.Index).Value.ToString)

                    SQLInsertUpdate("INSERT INTO egais_openPack_items (open_id, good_id, alcBarcode, is_deleted)" &
                                    " VALUES (" & openId & "," & goodId & ", '" & TextSQL(alcBarcode) & "', 0)", True)

                End If
            Next

            SQlcommit()

            Return True

        Catch ex As Exception
            SQLrollback()
            frm_errorMsg.error("Ошибка фиксации вскрытия алкогольной тары", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each *.info file directly inside the exchange folder stands for a trade point: its file name
    ''' without ".info" is the point id, and its content is the display name. The current point's
    ''' own id is skipped. If the folder is missing, the list stays empty and Load closes the form
    ''' with a message.
    ''' </summary>
    Private Sub loadPoints()
        Try
            cmo_pointToSend.Items.Clear()
            Dim i = 0
            If Not IO.Directory.Exists(CyvaZa.remoteControl.dataPath) Then
                Nlogger.Error("Не удалось загрузить точки для перемещения, т.к. папка для обмена не найдена")
                Exit Sub
            End If

            For Each folder As String In IO.Directory.GetFiles(CyvaZa.remoteControl.dataPath, "*.info", IO.SearchOption.TopDirectoryOnly)
                Dim name As String = IO.File.ReadAllText(folder)
                ' Replace removes ".info" wherever it appears in the file name, not only at the
                ' end.
                Dim id = Replace(FileIO.FileSystem.GetName(folder), ".info", "")
                If getTellavelID("key.tellavel") <> id Then
                    ' ReDim Preserve may grow only the last dimension, which is why points are
                    ' stored column by column: column i holds the id and name of combo item i.
                    ReDim Preserve salePoints(1, i)
                    salePoints(0, i) = id
                    salePoints(1, i) = name
                    cmo_pointToSend.Items.Add(name)
                    i += 1
                End If
            Next

        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрзуки торговых точек для перемещения", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Checks that a point is chosen and that there are visible rows, signs in a user, then writes
    ''' the sends header, one send_items row per visible good, and a stock decrease for each.
    ''' Example: stock 10 and count 3 leave 7. The transaction is committed only if
    ''' createMoveWaybill builds the exchange file; otherwise it is rolled back, so stock and file
    ''' stay in step.
    ''' </summary>
    Private Function newMoveToPoint() As Boolean
        Try
            If cmo_pointToSend.SelectedIndex = -1 Then
                MessageBox.Show("Необходимо указать торговую точку, в которую отправляете товары", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            Dim gCount = dg_goodsList.Rows.GetRowCount(DataGridViewElementStates.Visible)
            If gCount = 0 Then
                MessageBox.Show("В списке нет товаров для перемещения", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            'аутентификация
            Auth_user.doAuth(0, "unknown")
            If Not Auth_user.authSuccess Then
                Return False
            End If
            Dim authorId = Auth_user.authUserId

            ' The combo index picks the column of salePoints, which is why loadPoints fills both
            ' in the same order.
            Dim toPointId = salePoints(0, cmo_pointToSend.SelectedIndex)

            SQLbegin()

            SQLInsertUpdate("INSERT INTO sends (date_time, user_id, toPoint_id, comment, is_deleted)" &
                            " VALUES (" & dateSQL(Now) & ", " & authorId & ",'" & TextSQL(toPointId) & "',''," & 0 & ")", True)

            ' The header id is taken as the highest id in sends, read inside the open transaction.
            Dim sendId As Integer = SQLSelect("SELECT  id FROM sends ORDER BY id DESC LIMIT 1").Tables(0).Rows(0)(0)

            Dim goodsList As New List(Of goodsToMove)
            Dim i = 0
            For Each row As DataGridViewRow In dg_goodsList.Rows

                If row.Visible Then
                    ' Cells 0 and 11 are the id and count columns filled by RowsAdded.
                    Dim goodId As Integer = row.Cells(0).Value
                    Dim goodCount As Decimal = row.Cells(11).Value


                    goodsList.Add(New goodsToMove With {.id = goodId, .quantity = goodCount})

                    SQLInsertUpdate("INSERT INTO send_items (send_id, good_id, count, is_deleted)" &
                                    " VALUES (" & sendId & ", " & goodId & ", " & SummSQL(goodCount) & ", " &
                                    0 & ")", True)

                    SQLInsertUpdate("UPDATE goods SET stock=stock-(" & SummSQL(goodCount) & ")" &
                                    " WHERE id=" & goodId, True)

                    i += 1

                End If
            Next

            'создаем накладную на перемещение
            If createMoveWaybill(toPointId, goodsList) Then

                SQlcommit()

                showNotification("TELLAVEL.Market - перемещение товаров", "Товары успешно отправлены в другую торговую точку.", 10, False)

            Else
                SQLrollback()
                Return False
            End If

            Return True
        Catch ex As Exception
            SQLrollback()
            frm_errorMsg.error("Ошибка при попытке отправить товары", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the transfer as a separate SQLite file: a goods table with one row per moved good and
    ''' an options row fromPoint with this point's id. The file is created under the local AppData
    ''' send folder and then copied into the exchange folder of the target point. Returns False when
    ''' the folder cannot be created or any step fails. The failure path also calls SQLrollback on
    ''' the main database connection.
    ''' </summary>
    Public Function createMoveWaybill(pointToSend As String, goodsList As List(Of goodsToMove)) As Boolean
        'Geterate Waybill
        Dim outPath As String = CyvaZa.remoteControl.dataPath & "\send\" & pointToSend
        Try
            If Not IO.Directory.Exists(outPath) Then
                IO.Directory.CreateDirectory(outPath)
            End If
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка при попытке создать папку для перемещения товаров")
            MessageBox.Show("Не удалось создать или получить доступ к папке обмена. Перемещение товаров не может быть выполнено.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        ' A random 10-character prefix plus a timestamp to the second names the file, so several
        ' transfers in the same second still get different names.
        Dim fileName As String = Funcs.randomText(10, False) & "_" & Now.ToString("yyyyMMdd-HHmmss") & ".db"
        Dim tempFile As String = Paths.AppDataPath & "\send\" & fileName
        Dim outFile As String = outPath & "\" & fileName

        Dim conn As SQLite.SQLiteConnection = SQL.ConnectSQL(tempFile, True)

        Dim comm As SQLite.SQLiteCommand = conn.CreateCommand
        Try
            'создаем структуру таблиицы
            comm.CommandText = "CREATE TABLE IF NOT EXISTS goods (id INTEGER PRIMARY KEY AUTOINCREMENT, group_name TEXT, barcode TEXT, name TEXT," &
                " price NUMERIC, price1 NUMERIC, price2 NUMERIC, price3 NUMERIC, priceC NUMERIC,in_price NUMERIC,count NUMERIC, ext1 TEXT, ext2 TEXT," &
                " ext3 TEXT, ext4 TEXT, ext5 TEXT, comment TEXT, good_type INTEGER)"

            comm.ExecuteNonQuery()

            comm.CommandText = "CREATE TABLE IF NOT EXISTS options (id INTEGER PRIMARY KEY AUTOINCREMENT, optionName TEXT, optionValue TEXT)"
            comm.ExecuteNonQuery()

            ' The options row is inserted before BEGIN, so it is written outside the transaction
            ' that holds the goods rows.
            comm.CommandText = "INSERT INTO options (optionName, optionValue) VALUES ('fromPoint', '" & getTellavelID("key.tellavel") & "')"
            comm.ExecuteNonQuery()

            comm.CommandText = "BEGIN;"
            comm.ExecuteNonQuery()

            Dim StockDraftBeerInDal As Boolean = CyvaZa.main.egais.stockDraftBeerInDal

            For Each item As goodsToMove In goodsList
                Dim goodId = item.id

                ' Goods data is read from the main database while rows are written into the new
                ' file. A good missing from the join view leaves no row, so Rows(0) throws and the
                ' whole waybill fails.
                Dim row As DataRow = SQLSelect("SELECT g.barcode, g.name, gc.name as groupName, g.price, g.price1, g.price2, g.price3, g.priceC, g.ext1, g.ext2, g.ext3, g.ext4, g.ext5, g.comment, agwip.in_price as inPrice, gc.goods_type as goods_type FROM goods as g, goodsCategories as gc, active_goods_with_lastinPrice as agwip WHERE g.group_id=gc.id and agwip.id=g.id and g.id=" & goodId).Tables(0).Rows(0)

                Dim barcode As String = row("barcode")
                Dim name As String = row("name")
                Dim groupName As String = row("groupName")
                Dim price As Decimal = row("price")
                Dim price1 As Decimal = row("price1")
                Dim price2 As Decimal = row("price2")
                Dim price3 As Decimal = row("price3")
                Dim priceC As Decimal = row("priceC")
                Dim inPrice As Decimal = row("inPrice")
                Dim ext1 As String = row("ext1")
                Dim ext2 As String = row("ext2")
                Dim ext3 As String = row("ext3")
                Dim ext4 As String = row("ext4")
                Dim ext5 As String = row("ext5")
                Dim comment = Convert.ToString(row("comment"))
                Dim goodType As Integer = CInt(row("goods_type"))

                ' The same factor of 10 as in RowsAdded is applied to all five prices of
                ' pivoRazliv goods when stockDraftBeerInDal is set.
                If StockDraftBeerInDal And goodType = goodsAndCategories.goodsTypes.pivoRazliv Then
                    'если разливное пиво ведем в декалитры
                    price *= 10
                    price1 *= 10
                    price2 *= 10
                    price3 *= 10
                    priceC *= 10
                End If

                ' count takes the moved quantity, not the stock. good_type is written as a quoted
                ' string, which SQLite stores as an integer under the column's INTEGER affinity.
                comm.CommandText = "INSERT INTO goods (barcode, name, group_name, price, price1, price2, price3, priceC, ext1, ext2, ext3, ext4," &
                    " ext5, comment, count, in_price, good_type) VALUES ('" & TextSQL(barcode) & "', '" & TextSQL(name) & "', '" & TextSQL(groupName) & "', " & SummSQL(price) & ", " & SummSQL(price1) & "," & SummSQL(price2) & ", " & SummSQL(price3) & ", " & SummSQL(priceC) & ",'" & TextSQL(ext1) & "', '" & TextSQL(ext2) & "', '" & TextSQL(ext3) & "','" & TextSQL(ext4) & "', '" & TextSQL(ext5) & "','" & TextSQL(comment) & "'," & SummSQL(item.quantity) & ", " & SummSQL(inPrice) & ", '" & goodType & "' )"

                comm.ExecuteNonQuery()

            Next

            comm.CommandText = "COMMIT;"
            comm.ExecuteNonQuery()

            'перемещаем файл 
            IO.File.Copy(tempFile, outFile, True)

            conn.Close()

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при подготовке накладной на перемещение товаров", ex, True)
            Try
                ' The file's own transaction is rolled back separately, and a failure of that
                ' rollback is only logged, so conn.Close still runs.
                comm.CommandText = "ROLLBACK;"
                comm.ExecuteNonQuery()
            Catch ex2 As Exception
                Nlogger.Error(ex2, "Ошибка отката транзакции в файле накладной на перемещение")
            End Try
            SQLrollback()
            conn.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs the item query for the opened write-off. It returns True when the query succeeds and
    ''' False after an error message.
    ''' </summary>
    Private Function loadWriteOffInfo() As Boolean
        Try
            Dim tbl As DataTable = SQLSelect("SELECT id, good_id, count" &
                    " FROM write_offs_items as woi WHERE is_deleted=0 and write_off_id=" & _actionId).Tables(0)

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки информации о списании", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The reason must be at least 5 characters long. A shorter one shows a tip under the text box
    ''' and selects its text. After sign-in, the visible rows are packed into a table with columns
    ''' id, count and mod_id.
    ''' </summary>
    Private Function newWriteOffGoods() As Boolean
        Try
            Dim comment As String = txt_writeOffReason.Text
            If comment.Length < 5 Then
                showTip("Не все данные введены!", getMsg(stringsForMsgs.слишкомКороткаяПричина), txt_writeOffReason, ToolTipIcon.Error, False, TipPosition.bottom)
                txt_writeOffReason.SelectAll()
                txt_writeOffReason.Select()
                Return False
            End If

            'аутентификация
            Auth_user.doAuth(0, "unknown")
            If Not Auth_user.authSuccess Then
                Return False
            End If
            Dim userId = Auth_user.authUserId

            'формируем таблицу с данными о списанных товарах
            Dim goodsData As New DataTable
            ' Columns added without a type are strings. createWriteOff converts them back with
            ' CInt and CDec, using the same culture, so the values survive the round trip.
            For Each value In {"id", "count", "mod_id"}
                goodsData.Columns.Add(value)
            Next

            For Each row As DataGridViewRow In dg_goodsList.Rows
                If row.Visible Then
                    Dim goodId As Integer = row.Cells(cGoodId.Index).Value
                    Dim goodCount As Decimal = row.Cells(cGoodCount.Index).Value
                    Dim goodMod As Integer = row.Cells(cModId.Index).Value
                    goodsData.Rows.Add(goodId, goodCount, goodMod)
                End If
            Next

            ' In home-office mode nothing is written locally. The write-off is only passed to the
            ' trade point through tellavelHome.
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                If tellavelHome.newWriteOff(comment, goodsData) Then
                    showNotification("TELLAVEL.Market - списание товаров", "Информация о новом списании товаров отправлена в торговую точку.", 30, False)
                    Return True
                Else
                    Return False
                End If
            End If

            ' Outside home mode the write-off is written locally under the signed-in user.
            Return createWriteOff(comment, goodsData, userId)

        Catch ex As Exception
            SQLrollback()
            frm_errorMsg.error("Ошибка при добавлении информации о новом списании товаров", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Public entry point for a write-off from any table that has id and count columns; mod_id is
    ''' optional and defaults to -1. It inserts the header and then, for each row, an item and a
    ''' stock change. Any failed insert or stock change rolls back the whole write-off and returns
    ''' False.
    ''' </summary>
    Public Function createWriteOff(comment As String, goodsT As DataTable, Optional userId As Integer = -1) As Boolean
        Try

            SQLbegin()
            If Not SQLInsertUpdate("INSERT INTO write_offs (date_time, user_id, comment, is_deleted)" &
                            " VALUES (" & dateSQL(Now) & "," & userId & ",'" & TextSQL(comment) & "', 0)", True) Then
                SQLrollback()
                Return False
            End If

            ' The header id is the highest id in write_offs, read inside the same transaction.
            ' Each item id below is found the same way.
            Dim writeOffId As Integer = SQLSelect("SELECT  id FROM write_offs ORDER BY id DESC LIMIT 1").Tables(0).Rows(0)(0)

            For Each row As DataRow In goodsT.Rows
                Dim goodId As Integer = CInt(row("id"))
                Dim goodCount As Decimal = CDec(row("count"))
                Dim goodMod As Integer = -1
                If goodsT.Columns.Contains("mod_id") Then
                    goodMod = CInt(row("mod_id"))
                End If
                If Not SQLInsertUpdate("INSERT INTO write_offs_items (write_off_id, good_id, count, mod_id) VALUES (" & writeOffId & ", " & goodId & "," & SummSQL(goodCount) & ", " & goodMod & ")", True) Then
                    SQLrollback()
                    Return False
                End If

                Dim write_off_itemId As Integer = SQLSelect("SELECT  id FROM write_offs_items ORDER by ID DESC LIMIT 1").Tables(0).Rows(0)(0)

                ' The stock change gets the negated count, for example count 2.5 becomes -2.5, and
                ' is linked to the item through its id and the write_off type.
                If Not AddToGoodStock(goodId, -goodCount, parentAtionsType.write_off, write_off_itemId, goodMod) Then
                    'ошиблись с кол-вом, осталось меньше чем нужно удалить, выходим
                    SQLrollback()
                    Return False
                End If
            Next
            SQlcommit()

            ' Upload runs only after commit, and only when syncWith1C is set.
            If CyvaZa.remoteControl.syncWith1C Then
                syncXml.UploadWriteOff(writeOffId)
            End If

            Return True

        Catch ex As Exception
            SQLrollback()
            frm_errorMsg.error("Ошибка создания нового списания", ex, True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Turns each visible row into as many table rows as its count, lets the user pick a report
    ''' template, and opens a FastReport preview filled with that table. The save button is disabled
    ''' meanwhile. Finally enables it again on every path, including the Exit Sub ones.
    ''' </summary>
    Private Sub printPriceTags(printLables As Boolean)
        cmd_save.Enabled = False
        Nlogger.Debug("Начинаю печатать ценники или этикетки")

        Try
            Nlogger.Debug("Создаю dataTable")
            Dim FRtemplate As String = Funcs.Paths.AppDataPath & "\TemplatesFR\"

            Dim dt As New DataTable("goods")
            Try
                With dt.Columns
                    .Add("id", GetType(Integer))
                    .Add("barcode", GetType(String))
                    .Add("name", GetType(String))
                    .Add("groupName", GetType(String))
                    .Add("ext1", GetType(String))
                    .Add("ext2", GetType(String))
                    .Add("ext3", GetType(String))
                    .Add("ext4", GetType(String))
                    .Add("ext5", GetType(String))
                    .Add("price", GetType(Decimal))
                    .Add("price1", GetType(Decimal))
                    .Add("price2", GetType(Decimal))
                    .Add("price3", GetType(Decimal))
                    .Add("priceC", GetType(Decimal))
                    .Add("comment", GetType(String))
                    .Add("units", GetType(String))
                End With
            Catch ex As Exception
                frm_errorMsg.error("Ошибка при создании таблицы данных для печати ценников", ex, True)
                Exit Sub
            End Try

            Try
                Nlogger.Debug("Начинаю работать с циклом")
                For Each row As DataGridViewRow In dg_goodsList.Rows
                    If row.Visible Then
                        ' CInt rounds a fractional count half to even, so 2.5 gives 2 copies and
                        ' 3.5 gives 4. A count of 0 adds no rows.
                        Dim count As Integer = CInt(row.Cells(cGoodCount.Index).Value)
                        For j As Integer = 1 To count
                            Dim id As Integer = row.Cells(cGoodId.Index).Value
                            Dim barcode As String = row.Cells(cGoodBarcode.Index).Value.ToString
                            Dim groupName As String = row.Cells(cGoodCategory.Index).Value.ToString
                            Dim name As String = row.Cells(cGoodName.Index).Value.ToString
                            Dim ext1 As String = row.Cells(cGoodExt1.Index).Value.ToString
                            Dim ext2 As String = row.Cells(cGoodExt2.Index).Value.ToString
                            Dim ext3 As String = row.Cells(cGoodExt3.Index).Value.ToString
                            Dim ext4 As String = row.Cells(cGoodExt4.Index).Value.ToString
                            Dim ext5 As String = row.Cells(cGoodExt5.Index).Value.ToString
                            Dim price As Decimal = CDec(row.Cells(cGoodCost.Index).Value)

                            ' The extra prices, comment and units are read from the database once
                            ' per copy, not once per good.
                            Dim dt2 As DataTable = SQLSelect("SELECT g.price1 as price1, g.price2 as price2," &
                                                             " g.price3 as price3, g.priceC as priceC," &
                                                             " g.comment, gc.units as units FROM goods as g, goodsCategories as gc" &
                                                             " WHERE g.group_id=gc.id and g.id=" & id).Tables(0)
                            Dim price1 As Decimal = CDec(dt2.Rows(0)("price1"))
                            Dim price2 As Decimal = CDec(dt2.Rows(0)("price2"))
                            Dim price3 As Decimal = CDec(dt2.Rows(0)("price3"))
                            Dim priceC As Decimal = CDec(dt2.Rows(0)("priceC"))
                            Dim comment As String = dt2.Rows(0)("comment").ToString
                            Dim units As String = dt2.Rows(0)("units").ToString

                            dt.Rows.Add(id, barcode, name, groupName, ext1, ext2, ext3, ext4, ext5, price,
                                        price1, price2, price3, priceC, comment, units)
                        Next

                    End If
                Next
                Nlogger.Debug("Цикл завершен")
            Catch ex As Exception
                frm_errorMsg.error("Ошибка при формировании списка товаров для печати ценников", ex, True)
                Exit Sub
            End Try

            Dim templFolder As String = String.Empty
            Dim label As String
            Try
                Nlogger.Debug("Готовимся к печати")
                ' Labels use the template folder from CyvaZa.FRpaths.label; price tags use the
                ' Ценники folder under AppData\TemplatesFR.
                If printLables Then
                    'печатаем этикетки
                    templFolder = CyvaZa.FRpaths.label
                Else
                    'печатаем ценники
                    templFolder = FRtemplate & "Ценники\"
                End If

                ' The dialog returns the chosen template file name, or an empty string, which ends
                ' printing here.
                label = frm_selectFRtemplate._show(templFolder, False)
                If label.Length = 0 Then
                    Exit Sub
                End If

                Dim settings As New FastReport.EnvironmentSettings
                With settings.PreviewSettings
                    .Buttons = FastReport.PreviewButtons.Print Or FastReport.PreviewButtons.Save Or FastReport.PreviewButtons.PageSetup
                    .ShowInTaskbar = True
                End With
            Catch ex As Exception
                frm_errorMsg.error("Ошибка подготовке к печати ценников", ex, True)
                Exit Sub
            End Try

            Using report As New FastReport.Report
                With report
                    Nlogger.Debug("делаю load fr")
                    .Load(templFolder & "\" & label)
                    Nlogger.Debug("регистрирую данные")
                    ' The template reads the rows as the data source "goods", so the table name
                    ' and its column names must match the template.
                    .RegisterData(dt, "goods")
                    Nlogger.Debug("Регистрирую параметры")
                    printDocs.setReportCompanyInfo(report)

                    ' Passes the display names of ext1 to ext5 as report parameters ext1Name to
                    ' ext5Name.
                    For extIndex = 1 To 5
                        .SetParameterValue("ext" & extIndex & "Name", CyvaZa.goodsProperty.ExtCollumnName(extIndex))
                    Next
                    Nlogger.Debug($"dtable isNothing={IsNothing(dt).ToString}")
                    Nlogger.Debug("Пытаюсь показать")
                    .Show()
                End With
            End Using


            Nlogger.Debug("выход из метода печати")
        Catch ex As Exception
            Dim errorMsg = "Ошибка при печати " & If(printLables, "этикеток", "ценников")
            frm_errorMsg.error(errorMsg, ex, True)
        Finally
            cmd_save.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' In printing modes rows can always be deleted. In other modes only while building a new
    ''' action (_actionId = -1). Totals are refreshed either way.
    ''' </summary>
    Private Sub deleteItem() Handles cmd_delete.Click
        Select Case _currentAction
            Case actionsWithGoods.printPricePags, actionsWithGoods.printLables
                deleteSelectedRows()
            Case Else
                If _actionId = -1 Then deleteSelectedRows()

        End Select
        reCalc()
    End Sub
    Private Sub deleteSelectedRows()
        Try
            ' The flag is set before the confirmation, so even a declined delete makes closing ask
            ' for confirmation.
            needCheckClose = True
            Dim selectedRows = dg_goodsList.SelectedRows.Count
            If selectedRows = 0 Then
                MessageBox.Show(getMsg(stringsForMsgs.необходимоВыбратьХотябыОдинТовар), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The message template gets the number of selected rows as {0}.
            Dim result As DialogResult = MessageBox.Show(String.Format(getMsg(stringsForMsgs.выУвереныЧтоХотитеУдалить0Записей), selectedRows),
                                                         "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If result = System.Windows.Forms.DialogResult.Yes Then
                For Each row As DataGridViewRow In dg_goodsList.SelectedRows
                    dg_goodsList.Rows.Remove(row)
                Next
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка удаления выбранных строк", ex, True)
        End Try
    End Sub


    ''' <summary>
    ''' Ctrl+E edits, Ctrl+Insert adds, Ctrl+Delete deletes and Ctrl+Enter saves; Escape without
    ''' Ctrl closes through cancelForm.
    ''' </summary>
    Private Sub frm_goodsListForActions_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.E : editItem()
                Case Keys.Insert : addItem()
                Case Keys.Delete : deleteItem()
                Case Keys.Enter : saveButton()
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape : cancelForm()
            End Select
        End If
    End Sub

    Private Sub dg_goodsList_DoubleClick(sender As Object, e As EventArgs) Handles dg_goodsList.DoubleClick
        editItem()
    End Sub

    ''' <summary>
    ''' Shows the column menu, keyed by the same action string as the saved form size.
    ''' </summary>
    Private Sub dg_goodsList_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dg_goodsList.ColumnHeaderMouseClick
        myDesign.DGViews.createDGCollumnsMenu(sender, e, dg_goodsList, Me, Nothing, _currentAction.ToString())
    End Sub
    ''' <summary>
    ''' True while the list holds unsaved changes. Load clears it, adding, editing or deleting rows
    ''' sets it, and a successful save clears it before closing.
    ''' </summary>
    Dim needCheckClose As Boolean = True
    Private Sub frm_goodsListForActions_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Asks only when the user closes and needCheckClose is set. Any answer other than Yes
        ' cancels the closing.
        If e.CloseReason = CloseReason.UserClosing And needCheckClose Then
            Dim answer = MessageBox.Show("Все не сохраненные данные будут утеряны." & vbNewLine & vbNewLine & "Уверены, что хотите закрыть?",
                                         "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If answer <> Windows.Forms.DialogResult.Yes Then
                e.Cancel = True
            End If
        End If
        ' The form and grid size are saved on every closing attempt, including one the user
        ' cancels.
        saveFormSize(Me, dg_goodsList, Nothing, _currentAction.ToString())
    End Sub

    Private Sub dg_goodsList_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_goodsList.CellContentClick

    End Sub

End Class
End Namespace
