' Keeps the composition list of a product card and saves it to the database. The dg_goodsInSet
' grid holds either modifications, when the status combo is at index 3 (table
' goods_modifications), or component goods (table good_sets). saveGoodsSets writes the grid in one
' transaction and uses newGoodId when the card is still new (_goodId = -1). calcCountOfGood works
' out the stock shown in txt_stock from the grid. The status combo handler first asks
' canChangeModificationStaus, which relies on goodHasAction and the goods list, and only then sets
' up columns and read-only fields. A hidden grid row stands for an entry the user removed.
Namespace RenviZo
Partial Public Class frm_goodCard
    Inherits System.Windows.Forms.Form


#Region "Товары в составе"


    ''' <summary>
    ''' Every write happens between SQLbegin and SQlcommit. An exception at any point goes to the
    ''' Catch, which calls SQLrollback and shows the error, so the grid is saved as one unit.
    ''' newGoodId is read only when the card was new, meaning _goodId is -1.
    ''' </summary>
    Private Sub saveGoodsSets(newGoodId As Integer)
        Try
            Nlogger.Debug("Начинаю сохранять состав модификаций. Тип модификации: " & cmo_setStatus.SelectedIndex & ", id товара: " & Me._goodId)
            ' Index 3 saves rows as named modifications with their own stock. Every other index
            ' saves them as references to other goods in good_sets.
            If cmo_setStatus.SelectedIndex = 3 Then
                sql.SQLbegin()
                If _goodId = -1 Then
                    'Сохраняем новую модификацию
                    For Each r As DataGridViewRow In dg_goodsInSet.Rows
                        ' A new product has nothing stored yet, so hidden rows are simply skipped
                        ' instead of being flagged.
                        If r.Visible Then
                            Dim _name As String = r.Cells(cGoodName.Index).Value.ToString
                            Dim _count As Decimal = r.Cells(cGoodCount.Index).Value
                            SQL.SQLInsertUpdate("INSERT INTO goods_modifications (good_id, name, stock) VALUES (" & newGoodId & ", '" & TextSQL(_name) & "', '" & SummSQL(_count) & "')", True)
                            ' The new modification's id is read back as the highest id in the
                            ' table. writeToHistory then records the full initial stock as the
                            ' change for that id.
                            Dim _id As Integer = SQL.SQLSelect("SELECT id FROM goods_modifications ORDER by id DESC LIMIT 1").Tables(0).Rows(0)(0)
                            writeToHistory(newGoodId, _count, _id)
                        End If
                    Next
                Else
                    'Правим старую модификацию
                    For Each r As DataGridViewRow In dg_goodsInSet.Rows
                        ' A cIdInList value of -1 marks a modification added in the form that is
                        ' not yet in the database.
                        Dim _id As Integer = r.Cells(cIdInList.Index).Value
                        Dim _name As String = r.Cells(cGoodName.Index).Value.ToString
                        Dim _count As Decimal = r.Cells(cGoodCount.Index).Value
                        Dim _delete As Integer
                        If r.Visible Then
                            _delete = 0
                        Else
                            _delete = 1
                        End If
                        ' A new row that was also hidden falls through both branches, so nothing
                        ' is written for it.
                        If _id = -1 Then
                            'Добавляем новую
                            If _delete = 0 Then
                                SQL.SQLInsertUpdate("INSERT INTO goods_modifications (good_id, name, stock) VALUES (" & Me._goodId & ", '" & TextSQL(_name) & "', '" & SummSQL(_count) & "')", True)
                                Dim _modificationId As Integer = SQL.SQLSelect("SELECT id FROM goods_modifications ORDER by id DESC LIMIT 1").Tables(0).Rows(0)(0)
                                writeToHistory(Me._goodId, _count, _modificationId)
                            End If
                        Else
                            'Обновляем старую
                            Dim _oldCount As Decimal = SQL.SQLSelect("SELECT stock FROM goods_modifications WHERE id=" & _id).Tables(0).Rows(0)(0)
                            SQL.SQLInsertUpdate("UPDATE goods_modifications SET name='" & TextSQL(_name) & "', stock='" & SummSQL(_count) & "', is_deleted=" & _delete & " WHERE id=" & _id, True)
                            writeToHistory(Me._goodId, _count - _oldCount, _id)
                        End If

                    Next
                End If
                SQL.SQlcommit()
            Else
                'Сохраняем состав
                sql.SQLbegin()
                ' The component branch reads cells by fixed position: 0 is the component good id,
                ' 1 is the good_sets row id, 4 is the discount and 5 is the count.
                If _goodId = -1 Then
                    'Сохраняем новый состав
                    For Each row As DataGridViewRow In dg_goodsInSet.Rows
                        If row.Visible Then
                            ' Inside this loop the local _goodId hides the form field and holds
                            ' the component's id. The outer If had already tested the field.
                            Dim _goodId As Integer = row.Cells(0).Value
                            Dim _count As Decimal = row.Cells(5).Value
                            Dim _discount As Decimal = row.Cells(4).Value
                            ' For a new product, only visible rows are inserted, each with
                            ' is_deleted set to 0.
                            SQL.SQLInsertUpdate("INSERT INTO good_sets (parent_id, good_id, count, discount, is_deleted) VALUES (" &
                                                "'" & newGoodId & "', " &
                                                "'" & _goodId & "'," &
                                               SummSQL(_count) & ", " &
                                               SummSQL(_discount) & ",0)", True)

                        End If
                    Next
                Else
                    'Сохраняем существующий состав
                    For Each row As DataGridViewRow In dg_goodsInSet.Rows
                        Dim setRowId As Integer = row.Cells(1).Value ' 0 - новый
                        Dim goodId As Integer = row.Cells(0).Value
                        Dim _count As Decimal = row.Cells(5).Value
                        Dim _discount As Decimal = row.Cells(4).Value
                        Dim _delete As Integer
                        If row.Visible Then _delete = 0 Else _delete = 1
                        If setRowId = 0 Then
                            'Новый товар, не записанный в БД
                            If _delete = 0 Then
                                SQL.SQLInsertUpdate("INSERT INTO good_sets (parent_id, good_id, count, discount, is_deleted) VALUES (" &
                                                    "'" & Me._goodId & "'," &
                                                    "'" & goodId & "', '" &
                                                    SummSQL(_count) & "','" &
                                                   SummSQL(_discount) & "','0')", True)
                            End If
                        Else
                            ' Stored component rows are never removed from good_sets. A hidden row
                            ' is updated with is_deleted=1, and good_id stays unchanged.
                            SQL.SQLInsertUpdate("UPDATE good_sets SET count=" & SummSQL(_count) & ", discount=" & SummSQL(_discount) & ", is_deleted=" & _delete & " WHERE id=" & setRowId, True)
                        End If
                    Next
                End If
                SQL.SQlcommit()
            End If
        Catch ex As Exception
            ' Any write already made in this call is rolled back before the message appears.
            SQL.SQLrollback()
            frm_errorMsg.error("Ошибка сохранения состава товара", ex, True)
        End Try
    End Sub


    ''' <summary>
    ''' At indexes 1 and 2 the stock is how many whole sets the components' stock allows. At index 3
    ''' it is the sum of the modification stocks. At index 0 the field becomes editable.
    ''' </summary>
    Private Sub calcCountOfGood()
        Try
            If cmo_setStatus.SelectedIndex > 0 And cmo_setStatus.SelectedIndex <> 3 Then
                txt_stock.ReadOnly = True
                ' Start value for the minimum. If no row is visible, the loop never runs and
                ' txt_stock shows 99999.
                Dim minimumItemSetCount As Decimal = 99999
                Dim dt As New DataTable
                dt.Columns.Add("id")
                dt.Columns.Add("count", GetType(Decimal))
                ' Rows are copied into a DataTable so that a good listed in several rows can be
                ' totalled with Compute.
                For Each row As DataGridViewRow In dg_goodsInSet.Rows
                    If row.Visible Then
                        Dim goodId As Integer = row.Cells(cGoodId.Index).Value
                        Dim goodcount As Decimal = row.Cells(cGoodCount.Index).Value
                        dt.Rows.Add(goodId, goodcount)
                    End If
                Next
                For Each r As DataRow In dt.Rows
                    Dim goodId As Integer = r("id")
                    ' Example: good A appears in two rows with counts 2 and 3, and its stock is
                    ' 20. componentQty is then 5, giving 20 / 5 = 4 sets. If a second component
                    ' yields 2.5, the minimum becomes 2.5, because no rounding happens.
                    Dim componentQty As Decimal = CDec(dt.Compute("SUM(count)", "id='" & goodId & "'"))
                    Dim totalCountOfSet As Decimal = 0
                    ' A component with a total quantity of 0 leaves totalCountOfSet at 0, which
                    ' also pulls the minimum down to 0. Each row costs one stock query, and a good
                    ' listed twice is queried twice.
                    If componentQty <> 0 Then totalCountOfSet = CDec(SQL.SQLSelect("SELECT stock FROM goods WHERE id=" & goodId).Tables(0).Rows(0)(0)) / componentQty
                    If totalCountOfSet < minimumItemSetCount Then minimumItemSetCount = totalCountOfSet
                Next
                txt_stock.Text = minimumItemSetCount.ToString
            ElseIf cmo_setStatus.SelectedIndex = 3 Then
                'Расчитываем кол-во для модификации
                txt_stock.ReadOnly = True
                Dim _totalModificationCount As Decimal = 0
                For Each r As DataGridViewRow In dg_goodsInSet.Rows
                    If r.Visible Then
                        _totalModificationCount += CDec(r.Cells(cGoodCount.Index).Value)
                    End If
                Next
                ' The format keeps at most three decimals. For example, visible stocks 2.5 and
                ' 1.25 display as "3.75".
                txt_stock.Text = _totalModificationCount.ToString("#0.###")
            Else
                txt_stock.ReadOnly = False
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка подсчета остатка товара", ex, True)
        End Try
    End Sub


    ''' <summary>
    ''' Проверяем возможность смены типа модификации у товара
    ''' </summary>
    Private Function canChangeModificationStaus() As Boolean
        ' Returns True when the card is new or the chosen status matches the stored one. It
        ' returns False when the change is refused or an error occurs.
        Try
            If _goodId <> -1 Then 'для новых товаров проверка не нужна
                ' The whole goods list is loaded. First throws if _goodId is missing from it,
                ' which lands in the Catch and refuses the change.
                Dim goods = tellavel.db.goodsAndCategories.goods.getGoodsList(False)
                ' setStauts is compared directly with the combo index, so stored statuses and
                ' combo items use the same numbering.
                Dim oldSetStatus As Integer = goods.Where(Function(g) g.id = _goodId).Select(Function(g) g.setStauts).First
                ' The checks run in order: history, own modifications, bundles or components, then
                ' set and bundle entries that name this product as a component. Any hit refuses the
                ' change.
                If Me.cmo_setStatus.SelectedIndex <> oldSetStatus Then
                    'Проверяем наличие истории товара
                    If Not goodHasAction(_goodId) Then
                        'Смотрим, не содержит ли товар модификации, наборы или составы
                        If Not goods.Where(Function(g) g.id = _goodId And (g.modificationsList.Any OrElse g.goodsInBundleList.Any OrElse g.goodsInSetList.Any)).Any Then
                            'Смотрим, не включен ли товар в какой-нибудь состав
                            If Not goods.
                                SelectMany(Function(g) g.goodsInSetList, Function(g, gis) New With {.g = g, .gis = gis}).
                                 Where(Function(b) b.gis.goodId = _goodId AndAlso Not b.gis.isDeleted).Select(Function(b) b.gis.Id).Any Then
                                'Смотрим, не включен ли товар в какой-нибудь набор
                                If Not goods.
                                    SelectMany(Function(g) g.goodsInBundleList, Function(g, gib) New With {.g = g, .gib = gib}).
                                    Where(Function(b) b.gib.goodId = _goodId AndAlso Not b.gib.isDeleted).Select(Function(b) b.gib.Id).Any Then
                                    'Можно менять
                                    Return True
                                End If
                            End If
                        End If

                    End If
                    'Возвращаем прежний тип модификации
                    Me.cmo_setStatus.SelectedIndex = oldSetStatus
                    ' Putting SelectedIndex back fires SelectedIndexChanged again. On that second
                    ' pass the status matches the stored one, so this check passes and the handler
                    ' rebuilds the UI for the old status.
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка проверки возможности смены типа модификации", ex, True)
            ' An error counts as a refusal, so the status cannot change without a successful
            ' check.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Проверяем наличие истории у данного товара
    ''' </summary>
    Private Function goodHasAction(goodId As Integer) As Boolean
        ' Nine SELECTs for the product's rows in document and journal tables are sent as one
        ' batch. A row found in any returned table counts as history.
        Try
            Dim selectQuery As String = ""
            selectQuery &= "SELECT * FROM waybill_items WHERE good_id=" & goodId & ";"
            selectQuery &= "SELECT * FROM sale_items WHERE good_id=" & goodId & ";"
            selectQuery &= "SELECT * FROM send_items WHERE good_id=" & goodId & ";"
            selectQuery &= "SELECT * FROM stockChangesByActions_journal WHERE good_id=" & goodId & ";"
            selectQuery &= "SELECT * FROM write_offs_items WHERE good_id=" & goodId & ";"
            selectQuery &= "SELECT * FROM cafe_order_items WHERE good_id=" & goodId & ";"
            selectQuery &= "SELECT * FROM egais_openPack_items WHERE good_id=" & goodId & ";"
            selectQuery &= "SELECT * FROM inventories_items WHERE good_id=" & goodId & ";"
            selectQuery &= "SELECT * FROM order_items WHERE good_id=" & goodId & ";"

            Dim ds As DataSet = SQL.SQLSelect(selectQuery)
            For Each dt As DataTable In ds.Tables
                If dt.Rows.Count > 0 Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            frm_errorMsg.error("Ошибка проверки истории товара", ex, True)
            ' If the check itself fails, the product is treated as having history, which blocks
            ' the status change.
            Return True
        End Try
    End Function

    Private Sub cmo_setStatus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmo_setStatus.SelectedIndexChanged
        Try
            ' The selection is captured before canChangeModificationStaus runs, because that check
            ' may put the combo back to the old status.
            Dim newCurrentSetStatus As Integer = cmo_setStatus.SelectedIndex
            ' When the change is refused, the combo has already been reset inside the check. The
            ' nested event has therefore already configured the form, and this call only shows the
            ' message.
            If Not canChangeModificationStaus() Then
                MessageBox.Show("Изменить свойство модификации для данного товара нельзя, т.к. с ним уже были выполнены действия, он входит в состав другого товара или содержит в себе другие товары.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Only good types 0 and 1 accept a status above 0. Other types get a message and are
            ' reset to 0, which fires the handler again with status 0. A type not listed below
            ' leaves goodName empty in the message.
            If selectedGoodType <> 0 And selectedGoodType <> 1 And newCurrentSetStatus > 0 Then
                Dim goodName As String = String.Empty
                Select Case selectedGoodType
                    Case -1
                        MessageBox.Show("Сначала выберите категорию товара, затем установите статус ""Модификации"".", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        cmo_setStatus.SelectedIndex = 0
                        Exit Sub
                    Case 2 : goodName = "услуг"
                    Case 3 : goodName = "составных частей"
                    Case GoodTypes.alcohol, GoodTypes.beer, GoodTypes.tobacco : goodName = "алкоголь"
                    Case GoodTypes.certificate : goodName = "подарочный сертификат"
                End Select
                MessageBox.Show("Данный товар принадлежит к категории " & goodName & " и не может быть с модификацией. Если необходимо создать товар с модификацией, выберите другую категорию или измените тип товаров для данной категории.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmo_setStatus.SelectedIndex = 0
                Exit Sub
            End If

            'блокируем остаток
            Dim blockStockEditing As Boolean = newCurrentSetStatus > 0
            ' Discount column and button appear only at status 2.
            cGoodDiscount.Visible = newCurrentSetStatus = 2
            cmd_discountInSet.Visible = newCurrentSetStatus = 2

            ' At status 3, modifications are edited one at a time through their own card, so
            ' multi-selection is switched off.
            If newCurrentSetStatus = 3 Then
                cmd_editInSet.BackgroundImage = My.Resources.ic_edit_black_48dp
                Me.dg_goodsInSet.MultiSelect = False
            Else
                cmd_editInSet.BackgroundImage = My.Resources.ic_exposure_black_48dp
                Me.dg_goodsInSet.MultiSelect = True
            End If
            cGoodPrice.Visible = newCurrentSetStatus <> 3
            cGoodSumm.Visible = newCurrentSetStatus <> 3

            If newCurrentSetStatus = 3 Then
                cGoodName.HeaderText = "Название модификации"
                cGoodName.Width = 300
                cGoodCount.HeaderText = "Остаток"
                cGoodCount.Width = 100
            Else
                cGoodName.HeaderText = "Товар"
                cGoodName.Width = 210
                cGoodCount.HeaderText = "Кол-во"
                cGoodCount.Width = 50
            End If

            ' Stock becomes read-only when the user's access level is below the goodCard_editStock
            ' level. Price rights apply only to stored products, so a new card keeps prices
            ' editable.
            Dim stockReadOnly As Boolean = (frm_usersRules.getUserRuleAccess(_authUserId) < frm_usersRules.getLevel(frm_usersRules.actions.goodCard_editStock))
            Dim priceReadOnly As Boolean = (frm_usersRules.getUserRuleAccess(_authUserId) < frm_usersRules.getLevel(frm_usersRules.actions.goodCard_editPrice)) And _goodId <> -1

            txt_stock.ReadOnly = blockStockEditing Or stockReadOnly
            For Each txt As TextBox In {txt_price, txt_price1, txt_price2, txt_price3, txt_price4, txt_price5, txt_priceC}
                ' Status 2 locks every price field regardless of the user's rights.
                txt.ReadOnly = (newCurrentSetStatus = 2 Or priceReadOnly)
            Next
            p_set.Visible = blockStockEditing
        Catch ex As Exception
            frm_errorMsg.error("Ошибка выбора типа модификации в карточке товара", ex, True)
        End Try


    End Sub

    ''' <summary>
    ''' Certificate goods get a random barcode built with the scanner's certificatesPrefix. Other
    ''' goods open barcode_menu at the link's bottom-left corner.
    ''' </summary>
    Private Sub lbl_genBarcode_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_genBarcode.LinkClicked
        If selectedGoodType = GoodTypes.certificate Then
            txt_barcode.Text = barcodes.randomShtrihCode(CyvaZa.devices.barcodeScaner.certificatesPrefix, True, Nothing)
        Else
            barcode_menu.Show(Funcs.bottomLeftCorner(lbl_genBarcode))
        End If
    End Sub


#End Region


    ''' <summary>
    ''' At least one selected row is required. At status 3 only the first selected row is edited.
    ''' After either branch, reCalcGoodsInSet runs whether or not anything changed.
    ''' </summary>
    Private Sub cmd_editInSet_Click(sender As Object, e As EventArgs) Handles cmd_editInSet.Click
        Try
            If dg_goodsInSet.SelectedRows.Count = 0 Then
                MessageBox.Show("Необходимо выбрать хотя бы один товар для редактирования", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If cmo_setStatus.SelectedIndex = 3 Then
                Dim _r As DataGridViewRow = Me.dg_goodsInSet.SelectedRows(0)
                Dim _card As New frm_modificationCard
                ' The row's name and stock are copied into a modification object. They are written
                ' back to the row only when _show returns True.
                Dim _modification As New frm_modificationCard.modification With {.name = _r.Cells(cGoodName.Index).Value.ToString, .stock = _r.Cells(cGoodCount.Index).Value}
                If _card._show(_modification) Then
                    If Not IsNothing(_modification) Then
                        _r.Cells(cGoodName.Index).Value = _modification.name
                        _r.Cells(cGoodCount.Index).Value = _modification.stock
                    End If

                End If
            Else
                count._setCount(Me.dg_goodsInSet, 2, 5, 3, 7, -1, "", "", False, "", False, -1, False, True)
            End If
            reCalcGoodsInSet()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка редактирования товара в составе", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Both the discount dialog and the recalculation run without first checking whether any rows
    ''' are selected.
    ''' </summary>
    Private Sub cmd_discountInSet_Click(sender As Object, e As EventArgs) Handles cmd_discountInSet.Click
        frm_goodDiscount._setDiscount(Me.dg_goodsInSet, 2, 3, 4, 5)
        reCalcGoodsInSet()
    End Sub

End Class
End Namespace
