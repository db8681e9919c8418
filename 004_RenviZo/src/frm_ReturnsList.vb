' A Windows Forms list of sale returns. generateReturns queries returns for a working-day date
' window, fills dg_returns in one batch and updates the count and total labels. The Load handler
' applies the form design, translation and button styles. The info button finds the sale behind
' the selected return and opens its sale card. Errors from both actions are passed to
' frm_errorMsg.error.
Namespace RenviZo
Public Class frm_ReturnsList

    Public Sub generateReturns(ByVal startDateReturns As Date, ByVal endDateReturns As Date)
        Try
            'генерирует найденные возвраты

            Dim newStartWortTime As Date = CyvaZa.main.startWortTime

            ' The window is shifted by the working-day start time, so early-morning records count
            ' toward the previous day. For example, with a start time of 08:30 and dates 5 May to
            ' 7 May, the window runs from 5 May 08:30 up to 8 May 08:30.
            Dim startRetDate As Date = startDateReturns.Date.AddHours(newStartWortTime.Hour).AddMinutes(newStartWortTime.Minute)
            ' The end bound is exclusive (the query uses > sr.date_time), so the last day's 08:30
            ' belongs to the next window.
            Dim endRetDate As Date = endDateReturns.Date.AddDays(1).AddHours(newStartWortTime.Hour).AddMinutes(newStartWortTime.Minute)

            ' The inner join with sale_return_items leaves out returns that have no non-deleted
            ' items. Each group gives the item-row count and the TOTAL of item quantities.
            Dim dt As DataTable = SQLSelect("SELECT sr.id, sr.date_time, COUNT(sri.id), TOTAL(sri.count), sr.summ, sr.comment, sr.user_id" & _
                                            " FROM " & _
                                            "sale_returns as sr, sale_return_items as sri " & _
                                            "WHERE " & _
                                            "sr.is_deleted=0 and sri.is_deleted=0 and sri.return_id=sr.id and sr.date_time >= " & _
                                            dateSQL(startRetDate) & " and " & dateSQL(endRetDate) & " > sr.date_time " & _
                                            " GROUP by sr.id ORDER by sr.id " & If(design.descOrderSotr, "DESC", "")).Tables(0)

            Dim returnsSumm As Double = 0
            ' With zero rows the array is empty, so the grid is simply cleared and the labels show
            ' 0.
            Dim newRows(dt.Rows.Count - 1) As DataGridViewRow
            For i As Integer = 0 To dt.Rows.Count - 1

                Dim ReturnId As Integer = dt.Rows(i)(0)
                Dim date_time As Date = dt.Rows(i)(1)
                Dim itemsCount As Integer = dt.Rows(i)(2)
                Dim count As Decimal = dt.Rows(i)(3)
                Dim summ As Decimal = dt.Rows(i)(4)
                Dim comment As String = dt.Rows(i)(5).ToString
                Dim user_id As Integer = dt.Rows(i)(6)

                newRows(i) = New DataGridViewRow
                newRows(i).CreateCells(dg_returns, ReturnId, date_time, itemsCount, count, summ, comment, userAlias(user_id).ToString)
                returnsSumm += summ

            Next

            With dg_returns

                ' Row autosizing is switched off while the rows are replaced in one AddRange call,
                ' then restored.
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                .Rows.Clear()
                .Rows.AddRange(newRows)
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
            End With

            lbl_returnsCount.Text = dt.Rows.Count.ToString()
            lbl_returnsSumm.Text = returnsSumm.ToString("F2")

        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка загрузки списка возвращенных товаров", ex, True)
        End Try
    End Sub

    Private Sub frm_ReturnsList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.BackColor = design.backColor '---назначаем дизайн

        translateForm(Me, lbl_returnsCount, lbl_returnsSumm)

        setButtonStyle(Nothing, Nothing, {cmd_delete, cmd_info}, Nothing)

    End Sub

    Private Sub cmd_info_Click(sender As Object, e As EventArgs) Handles cmd_info.Click
        Try

            ' Exactly one row must be selected; zero or several rows show a warning.
            If Not dg_returns.SelectedRows.Count = 1 Then

                MessageBox.Show(getMsg(stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim RI As Integer = dg_returns.SelectedRows(0).Cells(cReturnId.Index).Value
            ' Only the first matching row is read. If no sale is found, Rows(0) throws and the
            ' catch below reports it.
            Dim saleID As Integer = SQLSelect("SELECT s.id " & _
                                              "FROM sales as s, sale_items as si, sale_return_items as sri, sale_returns as sr WHERE " & _
                                              "sri.return_id=sr.id and si.sale_id=s.id and sri.sale_item_id=si.id and sr.id=" & RI).Tables(0).Rows(0)(0)

            frm_saleCard._show(saleID)

        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка просмотра карточки продажи для возврата", ex, True)
        End Try
    End Sub

    Private Sub cmd_delete_Click(sender As Object, e As EventArgs) Handles cmd_delete.Click

    End Sub

End Class
End Namespace
