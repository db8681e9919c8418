' Applies bulk edits to every good listed in the grid of a frm_goodsListForActions: it can move
' them to another category, give them random barcodes, set or recalculate the retail price or one
' of five extra prices, and set the minimum stock. _show stores the calling form and opens this
' form as a modal dialog. cmd_save_Click then validates the input, asks for confirmation, runs the
' check functions that paint rejected rows red, and finally runs each checked action in a fixed
' order. Each action opens a transaction with SQL.SQLbegin, issues one UPDATE per grid row, and
' commits; on an exception it rolls back and reports the error. For more than 10 rows a splash
' screen runs on a background thread, and its status text is updated for every row.
Namespace RenviZo
Public Class frm_selectGroupActions
    ''' <summary>
    ''' Holds the category picked through lbl_selectGroup_LinkClicked, with -1 meaning none is
    ''' chosen. changeGroup refuses to run while it is -1, and checkGroupTypes compares every good's
    ''' type against this group's type.
    ''' </summary>
    Dim selectedGroupId As Integer
    ''' <summary>
    ''' The value _show returns after the dialog closes. Only cmd_save_Click sets it to True, and
    ''' only after every checked action has succeeded.
    ''' </summary>
    Dim doAction As Boolean
    ''' <summary>
    ''' The calling form, set in _show before ShowDialog. Its dg_goodsList rows supply the good ids
    ''' through the cGoodId column, and the checks paint its cGoodCost and cGoodCategory cells, so
    ''' every action and check assumes it is already assigned.
    ''' </summary>
    Dim frm As frm_goodsListForActions

    ''' <summary>
    ''' Resets every control to an unchecked, empty, disabled state so that nothing is applied
    ''' unless the user turns it on explicitly.
    ''' </summary>
    Private Sub frm_selectGroupActions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            locate.translateForm(Me, Nothing)
            Me.BackColor = CyvaZa.design.backColor

            'кнопки сохранения
            formsDesign.setButtonStyle(cmd_save, cmd_cancel, Nothing, Nothing)

            'чекбоксы
            For Each chk As CheckBox In {chk_changeGroup, Me.chk_setRandomBarcode, Me.chk_changePrice, chk_roundPrice, Me.chk_changeExtPrice, Me.chk_roundExtPrice, Me.chk_setMinimumStock}
                chk.Checked = False
            Next
            'лэйблы
            For Each lbl As LinkLabel In {lbl_selectGroup}
                lbl.Enabled = False
            Next
            'панели
            For Each pnl As System.Windows.Forms.Panel In {panel_changePrice, panel_priceCountFrom, panel_changeExtPrice, Me.panel_extPriceCountFrom, Me.panel_minStock}
                pnl.Enabled = False
            Next
            'радиобаттоны
            For Each r As RadioButton In {r_countPriceFrom, r_setPriceSumm, r_countExtPriceFrom, r_setExtPriceSum}
                r.Checked = False
            Next
            'комбобоксы
            For Each cmb As ComboBox In {cmo_countPrceFrom, cmo_priceCountRule, Me.cmo_countExtPriceFrom, Me.cmo_countExtPriceRule, Me.cmo_extPriceToChange}
                ' SelectedIndex -1 means no selection, which the validation in changePrice and
                ' changeExtPrice treats as a missing parameter.
                cmb.SelectedIndex = -1
            Next
            'текстбоксы
            For Each txt As TextBox In {txt_priceCountFrom, txt_priceSumm, txt_extPriceCountFrom, txt_extPriceSum, txt_minStock}
                txt.Clear()
            Next
            ' Clearing the radio buttons may not raise their CheckedChanged handlers either, so
            ' both amount boxes are disabled explicitly.
            txt_priceSumm.Enabled = False
            txt_extPriceSum.Enabled = False

            'заполняем столбцы доп. цен
            cmo_extPriceToChange.Items.Clear()
            ' Lists extra prices 1 to 5 in order, because changeExtPrice turns the selected index
            ' plus one into the column suffix: index 0 becomes price1 and index 4 becomes price5.
            For i = 1 To 5
                cmo_extPriceToChange.Items.Add(CyvaZa.goodsProperty.PriceName(i))
            Next

            'сбрасываем округление
            num_priceRoundCoef.Value = 0
            num_priceRoundCoef.Enabled = False
            num_roundExtPriceCoef.Value = 0
            num_roundExtPriceCoef.Enabled = False

            'сбрасываем
            selectedGroupId = -1
            lbl_selectGroup.Text = locate.getStr(locate.strs.выберите)

            'флаг выполнения
            doAction = False
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки формы группового редактирования", ex, True)
        End Try
    End Sub


    ''' <summary>
    ''' ShowDialog blocks until the form closes, so doAction is read only after cmd_save_Click or
    ''' cmd_cancel_Click has set it. An exception escaping the dialog is reported, any open
    ''' transaction is rolled back, and the result is False.
    ''' </summary>
    Public Function _show(_frm As frm_goodsListForActions) As Boolean
        Try
            frm = _frm

            Me.ShowDialog()

            'строим ответ
            Return doAction
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при выполнении группового редактирования товаров", ex, True)
            SQL.SQLrollback()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Moves every listed good into selectedGroupId inside a single transaction. When no category
    ''' is chosen, it returns False before starting a transaction.
    ''' </summary>
    Private Function changeGroup() As Boolean
        Try
            'проверяем
            If selectedGroupId = -1 Then
                MessageBox.Show("Необходимо выбрать новую категорию для товаров.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            'изменяем
            SQL.SQLbegin()
            With frm
                'сплешскрин
                If .dg_goodsList.Rows.Count > 10 Then
                    Dim splashThread As New Threading.Thread(AddressOf wait.ShowSplashScreen)
                    splashThread.IsBackground = True
                    splashThread.Start()
                End If
                ' A 1-based counter for the status text; for example, the third of 25 rows shows
                ' "3/25".
                Dim i As Integer = 1
                For Each line As DataGridViewRow In .dg_goodsList.Rows
                    wait.UdpateStatusText("Изменение категории товаров: " & i & "/" & .dg_goodsList.Rows.Count)
                    i += 1

                    'узнаем id и обновляем
                    Dim goodId As Integer = line.Cells(.cGoodId.Index).Value
                    SQLInsertUpdate("UPDATE goods SET group_id=" & selectedGroupId & " WHERE id=" & goodId, True)

                Next
            End With
            ' The commit happens only after every row is updated. An exception on any row reaches
            ' the Catch, where the rollback discards the category changes already made for earlier
            ' rows.
            SQL.SQlcommit()
            wait.CloseSplashScreen()
            Return True
        Catch ex As Exception
            wait.CloseSplashScreen()
            SQL.SQLrollback()
            frm_errorMsg.error("Ошибка при групповом изменении категории товаров", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Gives every listed good its own barcode, calling barcodes.randomShtrihCode once per row, all
    ''' within one transaction. It has no input to validate, so it always starts the transaction.
    ''' </summary>
    Private Function setRandomBarcode() As Boolean
        Try
            'изменяем
            SQL.SQLbegin()
            With frm
                'сплешскрин
                If .dg_goodsList.Rows.Count > 10 Then
                    Dim splashThread As New Threading.Thread(AddressOf wait.ShowSplashScreen)
                    splashThread.IsBackground = True
                    splashThread.Start()
                End If
                Dim i As Integer = 1
                For Each line As DataGridViewRow In .dg_goodsList.Rows
                    wait.UdpateStatusText("Изменение штрих-кода товаров: " & i & "/" & .dg_goodsList.Rows.Count)
                    i += 1

                    'узнаем id и обновляем
                    Dim goodId As Integer = line.Cells(.cGoodId.Index).Value
                    ' The generated value is concatenated into the statement without quotes,
                    ' unlike the minimum stock value below.
                    SQLInsertUpdate("UPDATE goods SET barcode=" & barcodes.randomShtrihCode("", True, Nothing) & " WHERE id=" & goodId, True)

                Next
            End With
            SQL.SQlcommit()
            wait.CloseSplashScreen()
            Return True
        Catch ex As Exception
            wait.CloseSplashScreen()
            SQL.SQLrollback()
            frm_errorMsg.error("Ошибка при групповом изменении штрих-кода товаров", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets the same minimum stock on every listed good. The text is checked with IsNumeric before
    ''' the transaction opens, so bad input leaves the database untouched.
    ''' </summary>
    Private Function changeMinStock() As Boolean
        Try
            'проверяем
            If Not IsNumeric(txt_minStock.Text) Then
                MessageBox.Show("Некорректно указан минимальный остаток, который необходимо установить.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            'изменяем
            SQL.SQLbegin()
            With frm
                'сплешскрин
                If .dg_goodsList.Rows.Count > 10 Then
                    Dim splashThread As New Threading.Thread(AddressOf wait.ShowSplashScreen)
                    splashThread.IsBackground = True
                    splashThread.Start()
                End If
                Dim i As Integer = 1
                For Each line As DataGridViewRow In .dg_goodsList.Rows
                    wait.UdpateStatusText("Изменение минимального остатка товаров: " & i & "/" & .dg_goodsList.Rows.Count)
                    i += 1

                    'узнаем id и обновляем
                    Dim goodId As Integer = line.Cells(.cGoodId.Index).Value
                    ' The text box value is reformatted by Funcs.SummSQL for each row and written
                    ' as a quoted literal.
                    SQLInsertUpdate("UPDATE goods SET minimum_stock='" & Funcs.SummSQL(txt_minStock.Text) & "' WHERE id=" & goodId, True)

                Next
            End With
            SQL.SQlcommit()
            wait.CloseSplashScreen()
            Return True
        Catch ex As Exception
            wait.CloseSplashScreen()
            SQL.SQLrollback()
            frm_errorMsg.error("Ошибка при групповом изменении минимального остатка товаров", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Changes the retail price in one of two modes chosen by the radio buttons: set a fixed
    ''' amount, or compute a value from an existing price. If neither radio is checked, it falls
    ''' through to return False without touching the database, and cmd_save_Click stops with the
    ''' form still open.
    ''' </summary>
    Private Function changePrice() As Boolean
        Try
            'округление
            Dim roundCoef As Decimal = 0
            ' roundCoef is nonzero only when rounding is checked; otherwise it is never used.
            If chk_roundPrice.Checked Then roundCoef = num_priceRoundCoef.Value

            'сплешскрин
            Dim showSplash As Boolean = frm.dg_goodsList.Rows.Count > 10


            'устанавливаем напрямую
            If r_setPriceSumm.Checked Then
                ' Fixed mode needs non-empty numeric text, and that one amount is written to every
                ' good.
                If txt_priceSumm.TextLength = 0 Or Not IsNumeric(Me.txt_priceSumm.Text) Then
                    MessageBox.Show("Не указана стоимость, которая будет присвоена товарам.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If

                'сплешскрин
                If showSplash Then
                    Dim splashThread As New Threading.Thread(AddressOf wait.ShowSplashScreen)
                    splashThread.IsBackground = True
                    splashThread.Start()
                End If

                Dim i As Integer = 1
                ' Here the splash starts before the transaction opens, while the computed branch
                ' does the same inside the With block; the ordering has no effect on the updates.
                SQL.SQLbegin()
                With frm
                    For Each line As DataGridViewRow In .dg_goodsList.Rows
                        wait.UdpateStatusText("Изменение цены товаров: " & i & "/" & .dg_goodsList.Rows.Count) : i += 1
                        'обновляем
                        Dim goodId As Integer = line.Cells(.cGoodId.Index).Value
                        SQLInsertUpdate("UPDATE goods SET price=" & Funcs.SummSQL(txt_priceSumm.Text) & " WHERE id=" & goodId, True)
                    Next
                End With
                SQL.SQlcommit()
                wait.CloseSplashScreen()
                Return True
            End If


            'высчитываем
            If r_countPriceFrom.Checked Then
                ' Computed mode needs a source, a rule and a non-empty number. The number is not
                ' checked with IsNumeric here, so a value CDec cannot parse throws inside the loop
                ' and the whole change is rolled back.
                If cmo_countPrceFrom.SelectedIndex = -1 Or cmo_priceCountRule.SelectedIndex = -1 Or txt_priceCountFrom.TextLength = 0 Then
                    MessageBox.Show("Не все параметры для расчета стоимости товара указаны.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If

                'сплешскрин
                With frm
                    If showSplash Then
                        Dim splashThread As New Threading.Thread(AddressOf wait.ShowSplashScreen)
                        splashThread.IsBackground = True
                        splashThread.Start()
                    End If
                    SQL.SQLbegin()
                    Dim i As Integer = 1
                    For Each line As DataGridViewRow In .dg_goodsList.Rows
                        wait.UdpateStatusText("Изменение цены товаров: " & i & "/" & .dg_goodsList.Rows.Count) : i += 1
                        Dim goodId As Integer = line.Cells(.cGoodId.Index).Value

                        'делаем запрос, узнаем, что будем высчитывать
                        Dim m_sql As String = "SELECT" & _
                        " g.price as price," & _
                        " agwip.in_price as in_price," & _
                        " g.priceC as priceC" & _
                        " FROM goods as g, active_goods_with_lastInPrice as agwip WHERE g.id=agwip.id and g.id=" & goodId
                        ' Joins the good with active_goods_with_lastInPrice to get its last
                        ' purchase price. If the join returns no row, Rows(0) throws and the Catch
                        ' rolls back every price already changed in this run.
                        Dim q As DataRow = SQL.SQLSelect(m_sql).Tables(0).Rows(0)
                        'берем цены
                        Dim rPrice As Decimal = q("price")
                        Dim rInPrice As Decimal = q("in_price")
                        Dim rCPrice As Decimal = q("priceC")

                        'создаем переменные
                        Dim m_resultPrice As Decimal = Nothing
                        ' m_num is parsed from the text again for every row; the KeyPress filter
                        ' limits what can be typed into it.
                        Dim m_num As Decimal = CDec(Me.txt_priceCountFrom.Text)

                        'узнаем, с чего считаем
                        Select Case cmo_countPrceFrom.SelectedIndex
                            Case 0 'из текущей розничной цены
                                m_resultPrice = rPrice

                            Case 1 'из последней цены закупки
                                m_resultPrice = rInPrice

                            Case 2 'из цены в валюте
                                m_resultPrice = rCPrice

                        End Select

                        'высчитываем, как изменим
                        Select Case cmo_priceCountRule.SelectedIndex
                            Case 0 'прибавляем к прошлой
                                m_resultPrice = m_resultPrice + m_num

                            Case 1 'умножаем от старой стоимости
                                m_resultPrice = m_resultPrice * m_num

                        End Select

                        'округляем
                        If chk_roundPrice.Checked Then m_resultPrice = RoundSumm(m_resultPrice, roundCoef)

                        'изменяем
                        SQLInsertUpdate("UPDATE goods SET price=" & Funcs.SummSQL(m_resultPrice) & " WHERE id=" & goodId, True)
                    Next

                End With
                SQL.SQlcommit()
                wait.CloseSplashScreen()
                Return True
            End If

            Return False
        Catch ex As Exception
            wait.CloseSplashScreen()
            SQL.SQLrollback()
            frm_errorMsg.error("Ошибка при групповом изменении стоимости товаров", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Works the same way as changePrice, but writes to one of the columns price1 to price5. A
    ''' missing extra-price selection is rejected before any mode is examined.
    ''' </summary>
    Private Function changeExtPrice() As Boolean
        Try
            'флаг отображения сплешскрина
            Dim showSplash As Boolean = frm.dg_goodsList.Rows.Count > 10

            'проверяем
            If cmo_extPriceToChange.SelectedIndex = -1 Then
                MessageBox.Show("Не выбрана доп. цена для редактирования!", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            'определяем округление
            Dim roundCoef As Decimal = 0
            If chk_roundExtPrice.Checked Then roundCoef = num_roundExtPriceCoef.Value

            'находим id обновляемой доп. цены
            Dim extPriceNumber As Integer = cmo_extPriceToChange.SelectedIndex + 1

            'устанавливаем напрямую
            If r_setExtPriceSum.Checked Then
                ' Fixed mode writes the same amount into the chosen extra-price column for every
                ' good.
                If txt_extPriceSum.TextLength = 0 Or Not IsNumeric(Me.txt_extPriceSum.Text) Then
                    MessageBox.Show("Не указана стоимость, которая будет присвоена товарам.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If

                'сплешскрин
                If showSplash Then
                    Dim splashThread As New Threading.Thread(AddressOf wait.ShowSplashScreen)
                    splashThread.IsBackground = True
                    splashThread.Start()
                End If

                SQL.SQLbegin()
                Dim i As Integer = 1
                With frm

                    For Each line As DataGridViewRow In .dg_goodsList.Rows
                        wait.UdpateStatusText("Изменение цены товаров: " & i & "/" & .dg_goodsList.Rows.Count) : i += 1
                        'обновляем
                        Dim goodId As Integer = line.Cells(.cGoodId.Index).Value
                        SQLInsertUpdate("UPDATE goods SET price" & extPriceNumber & "=" & Funcs.SummSQL(txt_extPriceSum.Text) & " WHERE id=" & goodId, True)
                    Next
                End With
                SQL.SQlcommit()
                wait.CloseSplashScreen()
                Return True
            End If

            'высчитываем
            If r_countExtPriceFrom.Checked Then
                ' Same parameter check as for the retail price. The number is parsed by CDec
                ' inside the loop, so unparsable text causes a rollback.
                If cmo_countExtPriceFrom.SelectedIndex = -1 Or cmo_countExtPriceRule.SelectedIndex = -1 Or txt_extPriceCountFrom.TextLength = 0 Then
                    MessageBox.Show("Не все параметры указаны для расчета доп. цены товара.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If

                'сплешскрин
                With frm
                    If showSplash Then
                        Dim splashThread As New Threading.Thread(AddressOf wait.ShowSplashScreen)
                        splashThread.IsBackground = True
                        splashThread.Start()
                    End If
                    SQL.SQLbegin()
                    Dim i As Integer = 1
                    For Each line As DataGridViewRow In .dg_goodsList.Rows
                        'сплешскрин
                        wait.UdpateStatusText("Изменение цены товаров: " & i & "/" & .dg_goodsList.Rows.Count) : i += 1

                        Dim goodId As Integer = line.Cells(.cGoodId.Index).Value

                        'делаем запрос, узнаем, что будем высчитывать
                        Dim m_sql As String = "SELECT" & _
                        " g.price as price," & _
                        " agwip.in_price as in_price," & _
                        " g.priceC as priceC," & _
                        " g.price" & CStr(extPriceNumber) & _
                        " FROM goods as g, active_goods_with_lastInPrice as agwip WHERE g.id=agwip.id and g.id=" & goodId
                        Dim q As DataRow = SQL.SQLSelect(m_sql).Tables(0).Rows(0)
                        'берем цены
                        Dim rPrice As Decimal = q("price")
                        Dim rInPrice As Decimal = q("in_price")
                        Dim rCPrice As Decimal = q("priceC")
                        ' The key must name the same extra-price column that the SELECT added, so
                        ' both use extPriceNumber.
                        Dim rExtPrice As Decimal = q("price" & CStr(extPriceNumber))

                        'создаем переменные
                        Dim m_resultPrice As Decimal = Nothing
                        Dim m_num As Decimal = CDec(Me.txt_extPriceCountFrom.Text)

                        'узнаем, с чего считаем
                        Select Case cmo_countExtPriceFrom.SelectedIndex
                            Case 0 'из текущей розничной цены
                                m_resultPrice = rPrice

                            Case 1 'из текущей ДОП цены
                                m_resultPrice = rExtPrice

                            Case 2 'из последней цены закупки
                                m_resultPrice = rInPrice

                            Case 3 'из цены в валюте
                                m_resultPrice = rCPrice

                        End Select

                        'высчитываем, как изменим
                        Select Case cmo_countExtPriceRule.SelectedIndex
                            Case 0 'прибавляем к прошлой
                                m_resultPrice = m_resultPrice + m_num

                            Case 1 'умножаем от старой стоимости
                                m_resultPrice = m_resultPrice * m_num

                        End Select

                        'округляем
                        If chk_roundExtPrice.Checked Then m_resultPrice = RoundSumm(m_resultPrice, roundCoef)

                        'изменяем
                        SQLInsertUpdate("UPDATE goods SET price" & extPriceNumber & "=" & Funcs.SummSQL(m_resultPrice) & " WHERE id=" & goodId, True)
                    Next
                End With
                ' One commit covers all rows; any failure before it rolls back this extra-price
                ' change as a whole.
                SQL.SQlcommit()
                wait.CloseSplashScreen()
                Return True
            End If

            ' Reached only when neither radio button is checked.
            Return False
        Catch ex As Exception
            wait.CloseSplashScreen()
            SQL.SQLrollback()
            frm_errorMsg.error("Ошибка при групповом изменении стоимости товаров", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Leaves doAction False, so _show reports that nothing was applied.
    ''' </summary>
    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        doAction = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the whole save in order: input checks, confirmation, the checks that paint rows, and
    ''' then the actions. doAction becomes True only if every step passes.
    ''' </summary>
    Private Sub cmd_save_Click(sender As Object, e As EventArgs) Handles cmd_save.Click
        ' Reset at the start so that any early exit leaves the result False.
        doAction = False

        'проверяем
        If chk_changeExtPrice.Checked And chk_changePrice.Checked Then
            MessageBox.Show("Недоступно одновременное групповое редактирование розничной и дополнительной цены.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'спрашиваем уверенность
        If MessageBox.Show("Уверены, что хотите внести изменения для " & frm.dg_goodsList.RowCount & " товаров?" & vbCrLf & vbCrLf & "Это действие нельзя будет отменить!", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        'проверяем совпадение типа
        If chk_changeGroup.Checked Then
            If Not checkGroupTypes() Then
                Exit Sub
            End If
        End If

        'проверяем совпадение цен
        If chk_changeExtPrice.Checked Or chk_changePrice.Checked Then
            If Not checkGroupPrice() Then
                Exit Sub
            End If
        End If

        'выполняем
        If chk_changeGroup.Checked Then
            If Not changeGroup() Then
                Exit Sub
            End If
        End If
        If Me.chk_setRandomBarcode.Checked Then
            If Not setRandomBarcode() Then
                Exit Sub
            End If
        End If
        If chk_changePrice.Checked Then
            If Not changePrice() Then Exit Sub
        End If
        If Me.chk_changeExtPrice.Checked Then
            If Not changeExtPrice() Then Exit Sub
        End If
        If Me.chk_setMinimumStock.Checked Then
            If Not changeMinStock() Then Exit Sub
        End If

        'завершение
        doAction = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' The category link is usable only while a category change is requested.
    ''' </summary>
    Private Sub chk_changeGroup_CheckedChanged(sender As Object, e As EventArgs) Handles chk_changeGroup.CheckedChanged
        lbl_selectGroup.Enabled = chk_changeGroup.Checked
    End Sub

    ''' <summary>
    ''' hasLockedGoods becomes True as soon as one good belongs to a group of type certificates. Its
    ''' cost cell is painted red. Every other row is painted white, which clears marks from an
    ''' earlier check.
    ''' </summary>
    Private Function checkGroupPrice() As Boolean
        Try
            'есть ли товары, цену которых менять нельзя
            Dim hasLockedGoods As Boolean = False

            'получаем список групп
            Dim groups As List(Of tellavel.db.goodsAndCategories.groups.group) = (tellavel.db.goodsAndCategories.groups.getGroupsList).ToList

            'проверяем строки формы
            For Each line As DataGridViewRow In frm.dg_goodsList.Rows
                'узнаем группу этого товара
                Dim goodId As Integer = line.Cells(frm.cGoodId.Index).Value
                Dim goodGroupId As Integer = SQL.SQLSelect("SELECT group_id FROM goods WHERE id=" & goodId).Tables(0).Rows(0).Item(0)

                'находим его тип
                Dim goodType As tellavel.db.goodsAndCategories.goodsTypes = (From g As tellavel.db.goodsAndCategories.groups.group In groups Where g.id = goodGroupId Select g.goodsType).First


                If goodType = tellavel.db.goodsAndCategories.goodsTypes.certificates Then
                    hasLockedGoods = True
                    line.Cells(frm.cGoodCost.Index).Style.BackColor = Color.Red
                Else
                    line.Cells(frm.cGoodCost.Index).Style.BackColor = Color.White
                End If

            Next


            ' The message appears once after all rows have been painted, so every locked row is
            ' marked at the same time.
            If hasLockedGoods Then
                MessageBox.Show("Для некоторых товаров цена не может быть изменена. Такие товары отмечены красным цветом.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            'все проверки прошли
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка проверки групп", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Allows a category change only when every listed good has the same goods type as the target
    ''' category. Goods of a different type get their category cell painted red, and matching ones
    ''' are painted white.
    ''' </summary>
    Private Function checkGroupTypes() As Boolean
        Try
            'есть ли товары, категорию которых менять нельзя
            Dim hasLockedGoods As Boolean = False

            'узнаем, из какого типа берется выбранная группа
            Dim groups As List(Of tellavel.db.goodsAndCategories.groups.group) = (tellavel.db.goodsAndCategories.groups.getGroupsList).ToList

            ' If no group in the list has selectedGroupId, for example while it is still -1, First
            ' throws and the Catch returns False after showing an error.
            Dim selectedGroupType As tellavel.db.goodsAndCategories.goodsTypes = (From g As tellavel.db.goodsAndCategories.groups.group In groups Where g.id = selectedGroupId Select g.goodsType).First

            'проверяем строки формы
            For Each line As DataGridViewRow In frm.dg_goodsList.Rows
                'узнаем группу этого товара
                Dim goodId As Integer = line.Cells(frm.cGoodId.Index).Value
                Dim goodGroupId As Integer = SQL.SQLSelect("SELECT group_id FROM goods WHERE id=" & goodId).Tables(0).Rows(0).Item(0)

                'находим его тип
                Dim goodType As tellavel.db.goodsAndCategories.goodsTypes = (From g As tellavel.db.goodsAndCategories.groups.group In groups Where g.id = goodGroupId Select g.goodsType).First

                ' For example, moving to a certificates category marks every good whose group is
                ' of any other type.
                If goodType <> selectedGroupType Then
                    line.Cells(frm.cGoodCategory.Index).Style.BackColor = Color.Red
                    hasLockedGoods = True
                Else
                    line.Cells(frm.cGoodCategory.Index).Style.BackColor = Color.White
                End If
            Next

            ' A single mismatching row blocks the change for all rows.
            If hasLockedGoods Then
                MessageBox.Show("Для некоторых товаров нельзя изменить категорию, т.к. данные товары имеют тип, отличный от выбранной категории. Такие товары отмечены красным. ", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            'все проверки прошли
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка проверки типов категорий", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens the category picker. Cancelling it keeps the previous selectedGroupId and label text.
    ''' </summary>
    Private Sub lbl_selectGroup_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_selectGroup.LinkClicked
        frm_CategorySelect.ShowDialog()

        'если выбор был отменен, выходим
        If frm_CategorySelect.Canceled Then Exit Sub

        'записываем номер выбранной категории
        selectedGroupId = frm_CategorySelect.SelectCategoryId
        ' A returned id of -1 resets the label to its prompt text, and changeGroup will then
        ' refuse to run.
        If selectedGroupId = -1 Then
            lbl_selectGroup.Text = "Выбрать"
        Else
            ' The label shows the chosen category's name so the user can see what the goods will
            ' be moved to.
            lbl_selectGroup.Text = goodGroupName(selectedGroupId)
        End If
    End Sub

    Private Sub chk_changePrice_CheckedChanged(sender As Object, e As EventArgs) Handles chk_changePrice.CheckedChanged
        ' The price options are usable only while a retail price change is requested.
        panel_changePrice.Enabled = chk_changePrice.Checked
    End Sub

    Private Sub r_setPriceSumm_CheckedChanged(sender As Object, e As EventArgs) Handles r_setPriceSumm.CheckedChanged
        ' The fixed amount box follows its radio button, so only the active mode's input can be
        ' edited.
        txt_priceSumm.Enabled = r_setPriceSumm.Checked
    End Sub

    Private Sub r_countPriceFrom_CheckedChanged(sender As Object, e As EventArgs) Handles r_countPriceFrom.CheckedChanged
        ' The calculation panel follows its radio button in the same way.
        panel_priceCountFrom.Enabled = r_countPriceFrom.Checked
    End Sub

    Private Sub chk_roundPrice_CheckedChanged(sender As Object, e As EventArgs) Handles chk_roundPrice.CheckedChanged
        ' The coefficient can be edited only while rounding is on; changePrice reads it only in
        ' that case.
        num_priceRoundCoef.Enabled = chk_roundPrice.Checked
    End Sub

    ''' <summary>
    ''' One handler filters keystrokes for all five numeric boxes. e.Handled takes the result of
    ''' CheckValues.numericInTextbox, so a True result drops the keystroke.
    ''' </summary>
    Private Sub txt_priceSumm_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_priceCountFrom.KeyPress, txt_extPriceCountFrom.KeyPress, txt_minStock.KeyPress, txt_extPriceSum.KeyPress, txt_priceSumm.KeyPress
        e.Handled = CheckValues.numericInTextbox(sender, e, 7, False, 2)
    End Sub

    Private Sub chk_changeExtPrice_CheckedChanged(sender As Object, e As EventArgs) Handles chk_changeExtPrice.CheckedChanged
        ' The extra-price options are usable only while an extra-price change is requested.
        panel_changeExtPrice.Enabled = Me.chk_changeExtPrice.Checked
    End Sub


    Private Sub r_setExtPriceSum_CheckedChanged(sender As Object, e As EventArgs) Handles r_setExtPriceSum.CheckedChanged
        ' The fixed extra amount box follows its radio button.
        Me.txt_extPriceSum.Enabled = r_setExtPriceSum.Checked
    End Sub

    Private Sub r_countExtPriceFrom_CheckedChanged(sender As Object, e As EventArgs) Handles r_countExtPriceFrom.CheckedChanged
        ' The extra-price calculation panel follows its radio button.
        panel_extPriceCountFrom.Enabled = r_countExtPriceFrom.Checked
    End Sub

    Private Sub chk_roundExtPrice_CheckedChanged(sender As Object, e As EventArgs) Handles chk_roundExtPrice.CheckedChanged
        ' The coefficient can be edited only while extra-price rounding is on.
        num_roundExtPriceCoef.Enabled = chk_roundExtPrice.Checked
    End Sub

    Private Sub chk_setMinimumStock_CheckedChanged(sender As Object, e As EventArgs) Handles chk_setMinimumStock.CheckedChanged
        ' The minimum stock input is usable only while that change is requested.
        panel_minStock.Enabled = chk_setMinimumStock.Checked
    End Sub
End Class
End Namespace
