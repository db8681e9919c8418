' Shows the cash withdrawal log for a period, with filters for category, section and user, plus a
' record count and a total. Load fills the filter combos, each with an "all" entry at index 0.
' Every filter change calls out_list_generate, which rebuilds the SQL filter and refills the grid.
' Adding opens a dialog and then refreshes the list. Deleting marks the selected records as
' deleted in one transaction and adds their total back to the cash box.
Namespace RenviZo
Public Class frm_OutMoneyLog

    ''' <summary>
    ''' Resets the grid and labels first, so a failed query leaves an empty list with zero totals
    ''' rather than stale rows.
    ''' </summary>
    Sub out_list_generate()
        Try
            dg_moneyOut.Rows.Clear()
            lbl_out_count.Text = "0"
            lbl_out_summ.Text = (0).ToString("F2")


            Dim startWortTime As Date = CyvaZa.main.startWortTime

            ' The period is shifted to the working-day start. With a start of 08:30 and both
            ' pickers on the same day, it runs from 08:30 that day to 08:30 the next; the start is
            ' included and the end excluded.
            Dim start_date As Date = date_1.Value.Date.AddHours(startWortTime.Hour).AddMinutes(startWortTime.Minute)
            Dim end_date As Date = date_2.Value.Date.AddDays(1).AddHours(startWortTime.Hour).AddMinutes(startWortTime.Minute)

            ' The range is half-open: records exactly at end_date belong to the next period.
            Dim fltr_query As String = " (o.date_time>=" & dateSQL(start_date) & ") and (o.date_time<" & dateSQL(end_date) & ")"

            ' Index 0 is the "all" entry, so combo index N maps to row N-1 of the same id-ordered
            ' query used in Load. For example, index 3 gives the third non-deleted category id.
            ' The WHERE clause and ordering must stay identical in both places.
            Dim idx As Integer = cmo_cat.SelectedIndex - 1
            If cmo_cat.SelectedIndex > 0 Then
                Dim cat_id As Integer = SQLSelect("SELECT id FROM outMoney_categories WHERE is_deleted=0 ORDER by id").Tables(0).Rows(idx)(0)
                fltr_query += " and (o.cat_id = " & cat_id & ") "
            End If

            ' The section filter applies only in server network state, which matches when Load
            ' makes cmo_sections visible.
            If CyvaZa.netWork.state = CyvaZa.netWorkState.server And cmo_sections.SelectedIndex > 0 Then fltr_query += " and o.section_id=" + CStr(frm_sections.getSectionIdFromCmo(cmo_sections)) + " "

            If cmo_user.SelectedIndex > 0 Then
                ' As with categories, index minus one selects from the active-user list, so its
                ' order must match activeUsers() as added in Load.
                fltr_query += " and (o.for_user = " & id_from_active_user(cmo_user.SelectedIndex - 1) & ") "
            End If

            ' Joins the log to its category by cat_id and skips soft-deleted records. The sort is
            ' newest first only when the design flag is set.
            Dim sQ As String = "SELECT o.id, o.date_time, o.summ, o.for_user, oc.name, o.comment, o.user_id " & _
                               " FROM OutMoney_log as o, outmoney_categories as oc WHERE " & fltr_query & _
                               " and o.cat_id=oc.id and o.is_deleted=0 ORDER by o.date_time " & If(CyvaZa.design.descOrderSotr, "DESC", "")

            Dim q As DataTable = SQLSelect(sQ).Tables(0)

            Dim summ As Decimal = 0
            ' With zero result rows this becomes an empty array, so AddRange adds nothing and the
            ' labels read 0.
            Dim rows(q.Rows.Count - 1) As DataGridViewRow
            For i As Integer = 0 To q.Rows.Count - 1
                rows(i) = New DataGridViewRow

                Dim out_id As Integer = q.Rows(i)(0)
                Dim out_date As Date = q.Rows(i)(1)
                Dim out_summ As Decimal = q.Rows(i)(2)
                Dim out_cat As String = q.Rows(i)(4).ToString
                Dim cComment As String = q.Rows(i)(5).ToString
                Dim out_user As Integer = q.Rows(i)(3)
                Dim user_did As Integer = q.Rows(i)(6)

                ' Values must follow the grid column order: id, date, sum, category, comment, then
                ' the for_user and user_id columns, both passed through userAlias.
                rows(i).CreateCells(dg_moneyOut, _
                                    out_id, _
                                    out_date, _
                                    out_summ, _
                                    out_cat, cComment, _
                                    userAlias(out_user), userAlias(user_did) _
                                    )

                summ += q.Rows(i)(2)
            Next

            dg_moneyOut.Rows.AddRange(rows)
            ' The total uses N2 with group separators, while the reset above uses F2.
            lbl_out_summ.Text = summ.ToString("N2")
            lbl_out_count.Text = q.Rows.Count.ToString

        Catch ex As Exception
            Dim msg As String = "Ошибка при загрузке списка снятий"
            frm_errorMsg.error(msg, ex, True)
        End Try
    End Sub

    Sub frm_OutMoneyLog_Load() Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        translateForm(Me, lbl_out_count, lbl_out_summ)
        setButtonStyle(Nothing, Nothing, New Button() {cmd_add, cmd_delete, cmd_edit}, Nothing)

        cmo_sections.Visible = (CyvaZa.netWork.state = CyvaZa.netWorkState.server)
        frm_sections.loadSections(cmo_sections)

        Try
            With cmo_cat
                .Items.Clear()
                .Items.Add(getStr(strs.всеКатегории))
                Dim q As DataTable = SQLSelect("SELECT name FROM outMoney_categories WHERE is_deleted=0 ORDER by id").Tables(0)
                For Each Row As DataRow In q.Rows
                    .Items.Add(Row(0).ToString)
                Next
                ' Setting SelectedIndex fires SelectedIndexChanged, which is handled below, so the
                ' list is first generated during Load.
                .SelectedIndex = 0
            End With


            With cmo_user
                .Items.Clear()
                .Items.Add(getStr(strs.всеПользователи))
                .Items.AddRange(activeUsers())
                .SelectedIndex = 0
            End With

            ' Read-only mode hides add, edit and delete, so none of those buttons can be used.
            If Main.readOnlyMode Then
                cmd_add.Visible = False
                cmd_edit.Visible = False
                cmd_delete.Visible = False
            End If

        Catch ex As Exception
            Dim msg As String = "Ошибка при загрузке формы"
            frm_errorMsg.error(msg, ex, True)
        End Try
    End Sub

    Private Sub cmd_add_Click(sender As Object, e As EventArgs) Handles cmd_add.Click
        ' The list is regenerated after the dialog closes, whatever its result.
        out_money.ShowDialog()
        out_list_generate()
    End Sub

    Private Sub cmd_delete_Click(sender As Object, e As EventArgs) Handles cmd_delete.Click
        Try
            Dim c As Integer = dg_moneyOut.SelectedRows.Count
            If c = 0 Then
                MessageBox.Show("Необходимо выбрать хотя бы одну запись!", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim summ As Decimal = 0
            ' The selected sums are totalled before confirmation so the prompt can show how much
            ' cash returns to the box.
            For Each row As DataGridViewRow In dg_moneyOut.SelectedRows
                summ += row.Cells(cOutSumm.Index).Value
            Next

            Dim res As DialogResult = MessageBox.Show("Вы уверены, что хотите удалить " & c & " записей?" & vbCrLf & vbCrLf & _
                                                      "Сумма наличных в текущей кассе будет увеличена на " + summ.ToString("N2"), _
                                                      "TELLAVEL.Market", _
                                                      MessageBoxButtons.YesNo, _
                                                       MessageBoxIcon.Question _
                                                     )

            If res = DialogResult.No Then Exit Sub

            ' Records are soft-deleted by setting is_deleted, which the list query filters out. An
            ' exception before SQlcommit jumps to the error handler.
            SQLbegin()
            For Each row As DataGridViewRow In dg_moneyOut.SelectedRows
                Dim id As Integer = row.Cells(cOutId.Index).Value
                SQLInsertUpdate("UPDATE outmoney_log SET is_deleted=1 WHERE id=" & id, True)
            Next
            SQlcommit()

            ' The cash balance at index -1 changes only after the commit succeeds, so a failed
            ' delete leaves it untouched.
            CyvaZa.main.moneyInBox(-1) = CyvaZa.main.moneyInBox(-1) + summ
            out_list_generate()

        Catch ex As Exception
            Dim msg As String = "Ошибка при удалении снятий"
            frm_errorMsg.error(msg, ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves every filter. Date pickers refresh on CloseUp, when the calendar
    ''' drop-down closes.
    ''' </summary>
    Private Sub cmo_cat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmo_cat.SelectedIndexChanged, _
                                                                                       cmo_user.SelectedIndexChanged, _
                                                                                       date_1.CloseUp, date_2.CloseUp, _
                                                                                       cmo_sections.SelectedIndexChanged

        out_list_generate()

    End Sub

    Private Sub СохранитьВExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СохранитьВExcelToolStripMenuItem.Click
        ' Exports the grid as currently shown, that is, only the rows that pass the active
        ' filters.
        exportData.dataGridViewToFile(dg_moneyOut)
    End Sub
End Class
End Namespace
