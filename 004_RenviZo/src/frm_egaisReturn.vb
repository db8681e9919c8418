' Checks a typed waybill (TTN) number, finds the matching EGAIS waybill and hands its goods to the
' goods-list form for a return. The OK handler validates the input, then filters the list from
' egais.getEgaisWaybills_new by registration id. No match asks egais.loadOldWaybill to request the
' waybill again, one match needs the user's confirmation, and more than one is refused. After
' confirmation it sets up a frm_goodsListForActions in egaisReturn mode, fills its grid with the
' waybill's goods and closes this dialog.
Namespace RenviZo
Public Class frm_egaisReturn

    Private Sub cmd_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_ok.Click

        Try
            ' Numbers under five characters are rejected before any lookup: "1234" shows the tip,
            ' puts focus back in the box and returns.
            If txt_ttnNumber.TextLength < 5 Then
                'Подсказка
                showTip("Неверный номер", "Номер накладной не может быть таким коротким!", txt_ttnNumber, ToolTipIcon.Error, False, TipPosition.bottom)
                'Выделяем тескст в поле
                txt_ttnNumber.Select()
                'Выходим
                Exit Sub
            End If
            'Проверяем чтоб были только циферки
            If Not txt_ttnNumber.Text.All(Function(c) c >= "0"c AndAlso c <= "9"c) Then
                'Подсказка
                showTip("Неверный номер", "Номер накладной должен содержать только цифры!", txt_ttnNumber, ToolTipIcon.Error, False, TipPosition.bottom)
                'Выделяем тескст в поле
                txt_ttnNumber.Select()
                'Выходим
                Exit Sub
            End If

            ' By this point the text is at least five characters, all ASCII digits. So "TTN-" &
            ' ttnNumber gives the exact regId to compare, e.g. "12345" becomes "TTN-12345".
            Dim ttnNumber As String = txt_ttnNumber.Text

            'Получаем список накладных, по которым есть остатки
            Dim tmpWList = egais.getEgaisWaybills_new()

            'Ищем в этом списке искомую накладную и сразу обрезаем то, что не нужно
            Dim gCWquery = From w As entity.egais.waybill In tmpWList
                          Where w.form2.regId = "TTN-" & ttnNumber

            ' gCWquery is a deferred LINQ query, so Count and each First below filter tmpWList
            ' again instead of reusing a stored match.
            Select Case gCWquery.Count
                Case 0
                    ' If nothing matches, the waybill is requested again. The Boolean result picks
                    ' either the "retry in 10 minutes" notice or the not-found warning, and the
                    ' dialog stays open in both cases.
                    If egais.loadOldWaybill(ttnNumber) Then
                        MessageBox.Show("Отправлен запрос на повторную загрузку накладной из ЕГАИС, т.к. в базе УТМ указанная накладная не была найдена." & _
                                                              vbNewLine & vbNewLine & _
                                                              " Повторите попытку возврата через 10 минут. ", "TELLAVEL.Market - ЕГАИС", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("Не найден накладная с таким номером. ", "TELLAVEL.Market - ЕАГИС", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                    Exit Sub
                Case 1
                    ' With exactly one match, the user confirms by date, number and shipper name.
                    ' Any answer other than Yes exits without opening the goods form.
                    Dim msg As String = "Найдена накладная от " & gCWquery.First.Date & " №" & gCWquery.First.number & vbNewLine & _
                    "Поставщик: " & gCWquery.First.shipper.name & vbNewLine & vbNewLine & _
                    "Продолжить?"
                    If MessageBox.Show(msg, "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                        Exit Sub
                    End If
                ' Two or more waybills with the same regId are treated as an error, and none of
                ' them is chosen.
                Case Else
                    MessageBox.Show("Слишком много результатов по запросу. Обратитесь в службу поддержки.", "TELLAVEL.Market - ЕАГИС", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
            End Select


            Dim tmpW = gCWquery.First
            'Формируем список товаров
            Dim tmpGoods = tmpW.goods

            ' Columns are hidden and the TTN number is set before _show is called, so the goods
            ' form already has them when it opens in egaisReturn mode. Rows are added only after
            ' _show returns.
            Dim frmGoods As New frm_goodsListForActions()
            'Скрываем не нужные здесь колонки
            For Each cl In ({frmGoods.cGoodBarcode, frmGoods.cGoodCost, frmGoods.cGoodCategory})
                cl.Visible = False
            Next
            'Задаем ТТН
            frmGoods._egaisTtnRegId = ttnNumber
            frmGoods._show(frm_goodsListForActions.actionsWithGoods.egaisReturn, -1)
            'Заполняем таблицу
            Dim dg = frmGoods.dg_goodsList
            frmGoods.cIdFromAction.Visible = True
            For Each w In tmpGoods
                ''Заполняем новую строку в таблице с наименованиями товаров
                Dim newRow As New DataGridViewRow
                ' CreateCells fills cells in column order: -1, identity, name in the sixth cell,
                ' then 0, quantity and 1 in the last three. Any change to the grid's column layout
                ' must be matched in this list.
                newRow.CreateCells(frmGoods.dg_goodsList, _
                                    -1, _
                                    w.identity, _
                                    "", _
                                    "", _
                                    w.name, _
                                    "", _
                                    "", _
                                    "", _
                                    "", _
                                    "", _
                                    0, _
                                    w.quantity, _
                                    1)
                ' The cGoodCount cell shows one decimal place, so 12.34 displays as 12.3.
                newRow.Cells(frmGoods.cGoodCount.Index).Style.Format = "N1"
                dg.Rows.Add(newRow)
            Next
            dg = Nothing
            Me.Close()



        Catch ex As Exception
            'Кидаем в лог
            frm_errorMsg.error("Ошибка возврата через ЕГАИС", ex, True)
        End Try


    End Sub

    ''' <summary>
    ''' Applies the shared background colour and button style when the dialog loads.
    ''' </summary>
    Private Sub frm_egaisReturn_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Загружаем дизайн!
        Me.BackColor = CyvaZa.design.backColor
        formsDesign.setButtonStyle(cmd_ok, Nothing, Nothing, Nothing)
    End Sub
End Class
End Namespace
