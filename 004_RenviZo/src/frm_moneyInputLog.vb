' Shows a log of cash deposits for a chosen period and lets the user add, soft-delete and export
' them. generateTableOfInputMoney is the single refresh path. The load handler, the date pickers,
' the section combo, and the add and delete actions all call it. Each call rebuilds the grid and
' the count and total labels from the database. A section filter applies only when the network
' state is server. Deleting marks rows is_deleted and lowers the in-memory cash balance by the
' deleted total.
Namespace RenviZo
Public Class frm_moneyInputLog
    Private Sub frm_moneyInputLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor

        translateForm(Me, Nothing)
        setButtonStyle(Nothing, Nothing, {cmd_add, cmd_delete, cmd_edit}, Nothing)

        ' The labels start at zero, so they still show a value if the first table load fails
        ' inside its own error handler.
        lbl_inputCount.Text = "0"
        lbl_totalSumm.Text = 0.ToString("N2")

        ' This runs before loadSections fills cmo_section, and the section filter only applies
        ' when SelectedIndex is above 0.
        generateTableOfInputMoney()

        'чекбокс виден только на сервере, секции, инфо б/м одинакоывое, поэтому фильтр доступен, только на тт
        cmo_section.Visible = (CyvaZa.netWork.state = CyvaZa.netWorkState.server)
        group_filter.Visible = cmo_section.Visible
        frm_sections.loadSections(cmo_section)


        ' Read-only mode hides all three editing buttons, so only viewing and export remain.
        If Main.readOnlyMode Then
            'редактирование только для виндового клиента
            cmd_add.Visible = False
            cmd_edit.Visible = False
            cmd_delete.Visible = False
        End If
    End Sub

    Public Sub generateTableOfInputMoney()
        Try
            ' Clearing first makes each call replace the grid contents instead of appending to
            ' them.
            dg_inputMoney.Rows.Clear()

            'стартовое время
            Dim s As DateTime = CyvaZa.main.startWortTime

            Dim d1, d2 As DateTime
            ' The period starts at the work-day start time on date_1 and ends at the same time on
            ' the day after date_2. For example, with a start time of 08:30 and dates 1st to 3rd,
            ' it runs from 1st 08:30 to 4th 08:30, the start included and the end excluded.
            d1 = date_1.Value.Date.AddHours(s.Hour).AddMinutes(s.Minute)
            d2 = date_2.Value.Date.AddDays(1).AddHours(s.Hour).AddMinutes(s.Minute)

            Dim str_filter As String = ""

            str_filter &= " (im.date_time>=" & dateSQL(d1) & ") and (im.date_time<" & dateSQL(d2) & ")"

            If str_filter.Length > 0 Then
                str_filter &= " and "
            End If
            str_filter &= " im.is_deleted=0 "

            If CyvaZa.netWork.state = CyvaZa.netWorkState.server Then
                ' Index 0 and an empty selection (-1) both skip the section condition, so all
                ' sections are listed.
                If cmo_section.SelectedIndex > 0 Then
                    str_filter &= " and im.section_id=" & frm_sections.getSectionIdFromCmo(cmo_section) & " "
                End If
            End If

            ' The join is written in the WHERE clause, so only log rows whose user_id matches a
            ' users row are returned. The users row supplies the alias shown as the user name.
            Dim query As String = "SELECT im.id, im.date_time, im.summ, im.comment, u.alias " & _
                " FROM InputMoney_log as im, users as u" & _
                " WHERE " & str_filter & " and u.id=im.user_id " & _
                " ORDER by im.id " & If(CyvaZa.design.descOrderSotr, "DESC", "")

            Dim data As DataTable = SQLSelect(query).Tables(0)
            Nlogger.Debug(data.Rows.Count)

            ' The array is sized from the row count. With zero rows the upper bound is -1, which
            ' gives an empty array, so AddRange adds nothing.
            Dim dg_rows(data.Rows.Count - 1) As DataGridViewRow

            Dim summ As Double = 0

            Dim i As Integer = 0

            For Each row As DataRow In data.Rows
                ' Values are converted implicitly, so a NULL id, date_time or summ throws. Rows
                ' are added only after the loop, so the Catch reports the error with the grid left
                ' empty.
                Dim id As Integer = row(0)
                Dim date_time As Date = row(1)
                Dim summItem As Double = row(2)
                Dim comment As String = row(3).ToString
                Dim userName As String = row(4).ToString

                dg_rows(i) = New DataGridViewRow
                dg_rows(i).CreateCells(dg_inputMoney, id, date_time, summItem, comment, userName)

                summ += summItem

                i += 1
            Next


            dg_inputMoney.Rows.AddRange(dg_rows)

            lbl_inputCount.Text = dg_inputMoney.Rows.Count.ToString
            lbl_totalSumm.Text = summ.ToString("N2")
        Catch ex As Exception
            Dim msg As String = "Ошибка при загрузке списка внесений"
            frm_errorMsg.error(msg, ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves both date pickers' CloseUp and the section combo's change, so any filter
    ''' edit reloads the table.
    ''' </summary>
    Private Sub date_1_CloseUp(sender As Object, e As EventArgs) Handles date_1.CloseUp, date_2.CloseUp, cmo_section.SelectedIndexChanged
        generateTableOfInputMoney()
    End Sub

    Private Sub cmd_add_Click(sender As Object, e As EventArgs) Handles cmd_add.Click
        ' ShowDialog blocks until the entry form closes, so the refresh afterwards picks up any
        ' deposit it saved.
        frm_moneyInput.ShowDialog()
        generateTableOfInputMoney()
    End Sub

    Private Sub cmd_delete_Click(sender As Object, e As EventArgs) Handles cmd_delete.Click
        Try
            Dim count_row_selected As Integer = dg_inputMoney.SelectedRows.Count

            If count_row_selected = 0 Then
                MsgBox("Необходимо выбрать хотя бы одну запись")
                Exit Sub
            End If

            'узнаем сумму
            Dim s As Decimal = 0

            For Each r As DataGridViewRow In dg_inputMoney.SelectedRows
                s += CDec(r.Cells(2).Value)
            Next


            Dim mb As MsgBoxResult = MsgBox("Вы действительно хотите удалить " & count_row_selected & " записей?" & vbCrLf & vbCrLf & "После удаления сумма в кассе будет уменьшена на " & s, MsgBoxStyle.YesNo)
            If mb = MsgBoxResult.Yes Then
                ' If any update throws, the commit and the balance change are skipped and the
                ' error is reported.
                SQLbegin()
                For Each r As DataGridViewRow In dg_inputMoney.SelectedRows
                    Dim idDeleted As String = r.Cells(0).Value.ToString
                    SQLInsertUpdate("UPDATE inputmoney_log SET is_deleted=1 WHERE id=" & idDeleted, True)
                Next
                SQlcommit()

                ' The balance drops only after the commit, by the total shown in the prompt. For
                ' example, deleting rows of 100 and 50.25 lowers moneyInBox(-1) by 150.25.
                CyvaZa.main.moneyInBox(-1) = CyvaZa.main.moneyInBox(-1) - s

                generateTableOfInputMoney()
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка удаления записи о снятии", ex, True)
        End Try
    End Sub

    Private Sub СохранитьВExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СохранитьВExcelToolStripMenuItem.Click
        ' Exports the grid as currently filtered.
        exportData.dataGridViewToFile(dg_inputMoney)
    End Sub
End Class
End Namespace
