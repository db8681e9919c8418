' Lets the user pick one goods row from a list of candidates and applies a count to the matching
' row in the frm_revision grid. On load it either picks the first row and closes at once, or beeps
' and waits for a choice. Double-click, Enter and the OK button all go through Selecting_good.
' That method needs exactly one selected row, updates the revision grid through
' setCountForSelectedGood, and then closes the form.
Namespace RenviZo
Public Class revision_choice

    Private Sub revision_choice_Load(sender As Object, e As EventArgs) Handles Me.Load

        setButtonStyle(cmd_ok, cmd_cancel, Nothing, Nothing)
        Me.BackColor = design.backColor

        setButtonStyle(cmd_ok, cmd_cancel, Nothing, Nothing)

        setFormSize(Me, dg_goodsList, Nothing, "")

        translateForm(Me, Nothing)

        Try
            ' The choice is skipped when there is only one candidate or frm_revision's option is
            ' checked. In that case the first row is applied. With an empty grid, Rows.Item(0)
            ' throws, and the Catch below reports the error.
            If dg_goodsList.Rows.Count = 1 Or frm_revision.chk_nonAskWhenDublucate.Checked Then
                Me.Close()
                dg_goodsList.Rows.Item(0).Selected = True
                setCountForSelectedGood()
            Else
                Beep()
                'выбираем первую запись в таблице выбора, чтобы в дальнейшем можно было сразу пользоваться клавиатурой
                dg_goodsList.Rows.Item(0).Selected = True
            End If
            dg_goodsList.Select()
            dg_goodsList.Focus()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при активации формы выбора", ex, True)
        End Try

    End Sub

    Private Sub setCountForSelectedGood()
        Try
            ' CInt throws if either cell is empty or not numeric. The Catch then reports the error
            ' and the revision grid is left unchanged.
            Dim i_id = CInt(dg_goodsList.SelectedRows.Item(0).Cells(cId.Index).Value)
            Dim i_modId = CInt(dg_goodsList.SelectedRows.Item(0).Cells(cModId.Index).Value)

            'Если выбран товара с кодом, который уже отсканирован, то увеличиваем его количество на +1
            Dim selectedGoodName As String = dg_goodsList.SelectedRows.Item(0).Cells(cGoodName.Index).Value.ToString
            With frm_revision
                ' The selection is cleared first so that, after the loop, only the matched row
                ' stays selected in the revision grid.
                .dg_goodsList.ClearSelection()
                .dg_goodsList.CurrentCell = Nothing
                For Each row As DataGridViewRow In .dg_goodsList.Rows
                    ' A row matches only if both the id and the modification id are equal. Exit
                    ' For means only the first match is updated.
                    If CInt(row.Cells(.cId.Index).Value) = i_id And CInt(row.Cells(.cModId.Index).Value) = i_modId Then
                        row.Selected = True
                        ' With the option checked, count._setCount is used to set the count.
                        ' Otherwise column 10 is simply incremented: for example, a value of 2
                        ' becomes 3 and the notification reads "=3 (+1)".
                        If .chk_getCountAfterScan.Checked = True Then
                            count._setCount(.dg_goodsList, 3, 10, -1, 13, -1, "", "", False, "", False, -1, False, True)
                            If Not frm_revision.chk_notificationsOff.Checked Then showNotification("TELLAVEL.Market - инвентаризация", "Количество установлено =" & row.Cells(10).FormattedValue.ToString & "  для товара " & selectedGoodName, 5, False)
                        Else
                            Dim CUR_CELL_QUANT As Decimal = CDec(row.Cells(10).Value)
                            row.Cells(10).Value = CUR_CELL_QUANT + 1
                            If Not frm_revision.chk_notificationsOff.Checked Then showNotification("TELLAVEL.Market - инвентаризация", "Количество установлено =" & CUR_CELL_QUANT + 1 & " (+1) для товара " & selectedGoodName, 5, False)
                        End If
                        ' Column 14 gets the current time. Sorting by it in descending order below
                        ' puts this row first, and scrolling to index 0 brings it into view.
                        row.Cells(14).Value = Now
                        Exit For
                    End If
                Next
                .dg_goodsList.Sort(.dg_goodsList.Columns(14), System.ComponentModel.ListSortDirection.Descending)
                .dg_goodsList.FirstDisplayedScrollingRowIndex = 0
            End With
        Catch ex As Exception
            frm_errorMsg.error("Ошибка установки кол-ва для выбранного товара", ex, True)
        End Try
    End Sub

    Private Sub dg_goodsList_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_goodsList.CellDoubleClick
        ' A double-click on a header gives RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        Selecting_good()
    End Sub

    Public Sub Selecting_good()
        Try
            If dg_goodsList.SelectedRows.Count <> 1 Then
                MessageBox.Show("Должен быть выбран 1 товар!", "TELLAVEL.Market - инвентаризация", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            setCountForSelectedGood()

            Me.Close()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при выборе товара", ex, True)
        End Try
    End Sub

    Private Sub revision_choice_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            Selecting_good()
        End If
    End Sub

    Private Sub cmd_ok_Click(sender As Object, e As EventArgs) Handles cmd_ok.Click
        Selecting_good()
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        ' Cancelling closes the form without changing any count, but only after the user confirms.
        Dim uout = MessageBox.Show("Действительно хотите закрыть окно, не выбирая товар?", "Внимание!", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If uout = Windows.Forms.DialogResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub revision_choice_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The size and layout are saved on every close, including the automatic close during load.
        saveFormSize(Me, dg_goodsList, Nothing, "")
    End Sub

    Private Sub dg_goodsList_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dg_goodsList.ColumnHeaderMouseClick
        myDesign.DGViews.createDGCollumnsMenu(sender, e, Me.dg_goodsList, Me, {cGoodCategory}, "")
    End Sub
End Class
End Namespace
