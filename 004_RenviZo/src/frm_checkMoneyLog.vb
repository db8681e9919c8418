' Shows cash-check log entries for a chosen range of working days, with each entry's expected sum,
' actual sum, their difference and the user's alias. loadChecks turns the two date pickers into a
' time range that starts at the shift opening time. In server mode it can narrow the range to one
' section. It then queries the log and refills the grid in one batch. The load handler and the
' picker and section handlers all call it, and a menu item exports the grid.
Imports RenviZo

Namespace RenviZo
Public Class frm_checkMoneyLog

    Private Sub loadChecks()

        Try

            Dim startWorkTime As Date = CyvaZa.main.startWortTime
            Dim d1, d2 As Date

            d1 = date_1.Value.Date.AddHours(startWorkTime.Hour).AddMinutes(startWorkTime.Minute)
            ' Both bounds use the opening time with seconds dropped, and d2 falls on the day after
            ' date_2. With opening 09:30 over 5–6 Mar this gives 5 Mar 09:30 to 7 Mar 09:30, the
            ' start included and the end excluded.
            d2 = date_2.Value.Date.AddDays(1).AddHours(startWorkTime.Hour).AddMinutes(startWorkTime.Minute)

            Dim sWhere As String
            sWhere = " (date_time>=" & Funcs.dateSQL(d1) & ") and (date_time<" + Funcs.dateSQL(d2) + ")"
            ' Section index 0 adds no section filter, and neither does client mode.
            If CyvaZa.netWork.state = CyvaZa.netWorkState.server And cmo_section.SelectedIndex > 0 Then
                sWhere = sWhere & " and section_id=" & frm_sections.getSectionIdFromCmo(cmo_section)
            End If

            ' The comma join on user_id leaves out log rows that have no matching user.
            Dim ds As DataSet = SQL.SQLSelect("SELECT l.id, l.date_time, l.need_summ, l.real_summ, u.alias FROM NalCheck_log as l, users as u WHERE " & sWhere & " and l.user_id=u.id ORDER by l.id " & If(CyvaZa.design.descOrderSotr, "DESC", ""))
            Dim dt As DataTable = ds.Tables(0)

            dg_moneyOut.Rows.Clear()

            ' With zero rows the bounds are 0 To -1, so the array is empty.
            Dim mRows(0 To dt.Rows.Count - 1) As DataGridViewRow

            Dim i As Integer = 0
            For Each r As DataRow In dt.Rows

                mRows(i) = New DataGridViewRow

                Dim id As Integer = r(0)
                Dim dateTime As Date = r(1)
                Dim needSumm As Decimal = r(2)
                Dim realSumm As Decimal = r(3)
                Dim minusSumm As Decimal
                ' For example, need 1000 and real 950 give -50, so a shortage shows as negative.
                minusSumm = realSumm - needSumm

                Dim userName As String = r(4).ToString

                ' The order of these values must match the order of the grid's columns.
                mRows(i).CreateCells(dg_moneyOut, id, dateTime, needSumm, realSumm, minusSumm, userName)

                i = i + 1
            Next

            dg_moneyOut.Rows.AddRange(mRows)

        Catch ex As Exception
            Dim msg As String
            msg = "Ошибка при загрузке формы"
            frm_errorMsg.error(msg, ex, True)
            Return
        End Try

    End Sub
    Private Sub frm_checkMoneyLog_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, Nothing)
        loadChecks()
        ' The section picker is shown only in server mode, the same case in which loadChecks
        ' applies its value.
        cmo_section.Visible = CyvaZa.netWork.state = CyvaZa.netWorkState.server
        frm_sections.loadSections(cmo_section)
    End Sub
    Private Sub date_1_CloseUp(sender As Object, e As System.EventArgs) Handles date_1.CloseUp, cmo_section.SelectedIndexChanged, date_2.CloseUp
        loadChecks()
    End Sub


    Private Sub СохранитьВExcelToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles СохранитьВExcelToolStripMenuItem.Click
        exportData.dataGridViewToFile(dg_moneyOut)
    End Sub

End Class
End Namespace
