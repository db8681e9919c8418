' A WinForms cabinet that shows one employee's salary balance and a breakdown for a chosen month.
' On load it picks the user and point, either through a selection dialog in home work mode or
' through authentication, then reads the start month and opening balance from the point's
' start.ini. It runs salaryMonthCalc once per month from the start month to now, and that method
' adds each month's net into totalSalary. Each calculation also overwrites the monthly labels,
' which picking a date in the calendar recalculates. userId is held one lower than the database
' user id, so every query adds 1 back.
Namespace RenviZo
Public Class UserCabinet
    Dim userId As Integer
    Dim pointId As String
    Dim totalSalary As Double

    Private Sub UserCabinet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'Для ЗП направляем на точку задания настроек удаленным сотрудникам
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                lbl_setup.Visible = True
                ' In home mode the cabinet belongs to whichever user the dialog returns, and the
                ' point comes from the one selected in Main.
                frm_selectUser.ShowDialog()
                userId = frm_selectUser.userId
                pointId = Main.selectedPoint.id
            Else
                Auth_user.doAuth(0, "unknown")
                If Not Auth_user.authSuccess Then
                    Exit Sub
                End If
                ' The auth id is shifted down by one so it matches the "userN" ini sections; the
                ' queries and userAlias add 1 back.
                userId = Auth_user.authUserId - 1
                lbl_setup.Visible = False
                pointId = KEY.getTellavelID("key.tellavel")
            End If
            ' The splash runs on its own background thread so it can show while the rest of the
            ' load runs on the UI thread; it is closed after the Try block, even when an error
            ' occurs.
            Dim waitThread As New Threading.Thread(AddressOf wait.ShowSplashScreen)
            waitThread.IsBackground = True
            waitThread.Start()
            wait.UdpateStatusText("Подсчет заработной платы")
            lbl_userName.Text = Collections.userAlias(userId + 1)
            'Рассчет стартового остатка
            Dim dateString As String = INIs.GetINIsetup("user" & userId, "start", CyvaZa.remoteControl.dataPath & "\salary\" & pointId & "\start.ini", False)
            ' Putting "1." in front turns the stored month and year into the first day of that
            ' month, parsed day-first by CDate.
            Dim dateStart As DateTime = CDate("1." & dateString)
            calendarWorkDays.MinDate = dateStart
            calendarWorkDays.MaxDate = Now.Date
            Dim dt As DataTable = SQL.SQLSelect("SELECT SUM(summ)  FROM OutMoney_log WHERE (date_time>" & Funcs.dateSQL(dateStart) & ") and (date_time<" & Funcs.dateSQL(Now) & ") and (cat_id=5) and (for_user=" & (userId + 1) & ") and is_deleted=0").Tables(0)
            Dim sum As Single = 0.0
            If IsDBNull(dt.Rows(0).Item(0)) Then
                sum = 0.0
            Else
                sum = CInt(dt.Rows(0).Item(0))
            End If
            totalSalary = 0.0
            Dim balance As Double = 0.0
            Dim intCounter As Integer
            ' Months are counted by calendar month from the start month to the current month.
            ' From 1.01 to 15.03 that gives months 0..2, so Jan, Feb and Mar.
            For intCounter = 0 To (Now.Year - dateStart.Year) * 12 + Now.Month - dateStart.Month
                ' DoEvents keeps the form responsive during the per-month queries, since each
                ' month makes one database query per day.
                Application.DoEvents()
                salaryMonthCalc(dateStart.AddMonths(intCounter).Month, dateStart.AddMonths(intCounter).Year, userId)
            Next
            ' The balance shown is the opening balance plus the sum of the monthly nets gathered
            ' by the loop above.
            Dim startBalance As Single = INIs.GetINIsetup("user" & userId, "balance", CyvaZa.remoteControl.dataPath & "\salary\" & pointId & "\start.ini", False)
            lbl_balance.Text = (startBalance + totalSalary).ToString("N2")
            ' This runs after lbl_balance is set, so the monthly labels end on the current month.
            salaryMonthCalc(Now.Month, Now.Year, userId)
        Catch ex As Exception
            Dim errorText As String = "Ошибка при загрузке кабинета пользователя"
            frm_errorMsg.error(errorText, ex, True)
        End Try
        wait.CloseSplashScreen()
    End Sub

    Private Sub salaryMonthCalc(ByVal nMonth As Integer, ByVal nYear As Integer, ByVal userId As Integer)
        Try
            Dim dateStart As DateTime = CDate("1." & nMonth & "." & nYear & " 0:00:00")
            ' Both boundaries are compared strictly in the queries, so records stamped exactly at
            ' 0:00:00 on day 1 or at 23:59:59 on the last day are left out.
            Dim dateEnd As DateTime = CDate(DateTime.DaysInMonth(nYear, nMonth) & "." & nMonth & "." & nYear & " 23:59:59")
            Dim dt As DataTable = SQL.SQLSelect("SELECT SUM(summ)  FROM OutMoney_log WHERE (date_time>" & Funcs.dateSQL(dateStart) & ") and (date_time<" & Funcs.dateSQL(dateEnd) & ") and (cat_id=5) and (for_user=" & (userId + 1) & ") and is_deleted=0 ").Tables(0)
            Dim sum As Single = 0.0
            If IsDBNull(dt.Rows(0).Item(0)) Then
                sum = 0.0
            Else
                sum = dt.Rows(0).Item(0)
            End If
            lbl_salaryOut.Text = sum.ToString("0.00")
            Dim workDaysCount As Integer = 0
            Dim i As Integer
            Dim workDays(31) As Date
            ' For a 31-day month the span is 30 days 23:59:59, about 30.9999, which CInt rounds to
            ' 31, so i runs 0..30 and covers every day.
            For i = 0 To CInt((dateEnd - dateStart).TotalDays) - 1
                Dim dt2 As Date = dateStart.AddDays(i)
                Dim sqlString As String = "SELECT *  FROM InOut_log WHERE (date_time>" & Funcs.dateSQL(CDate(dt2.Date & " 0:00:00")) & ") and (date_time<" & Funcs.dateSQL(CDate(dt2.Date & " 23:59:59")) & ") and (status=1) and (user_id=" & userId + 1 & ")  "
                dt = SQL.SQLSelect(sqlString).Tables(0)
                ' A day counts as worked if InOut_log has at least one status=1 record for the
                ' user on that date.
                If dt.Rows.Count = 0 Then
                Else
                    workDaysCount = workDaysCount + 1
                    ' Slot i is day i+1; unfilled slots keep the default Date value.
                    workDays(i) = dateStart.AddDays(i)
                    calendarWorkDays.BoldedDates = workDays
                End If
            Next
            lbl_workDays.Text = workDaysCount.ToString()

            Dim scheduleFile As String = CyvaZa.remoteControl.dataPath & "\salary\" & pointId & "\" & nMonth & "." & nYear & ".ini"
            PublicSub.Nlogger.Debug(CyvaZa.remoteControl.dataPath & "\salary\" & pointId & "\" & nMonth & "." & nYear & ".ini")
            Dim rate As Single = INIs.GetINIsetup("user" & userId, "rate", scheduleFile, False)
            Dim int_rate As Single = INIs.GetINIsetup("user" & userId, "int_rate", scheduleFile, False)
            Dim tax As Single = INIs.GetINIsetup("user" & userId, "tax", scheduleFile, False)
            Dim bonus As Single = INIs.GetINIsetup("user" & userId, "bonus", scheduleFile, False)
            Dim schedule As String = INIs.GetINIsetup("user" & userId, "schedule", scheduleFile, False)
            ' The schedule is read as two single digits at positions 1 and 3: working days, then
            ' days off.
            Dim day_first As Single = Mid(schedule, 1, 1)
            Dim day_sec As Single = Mid(schedule, 3, 1)
            ' Example: a 30-day month with a 2-and-2 schedule gives 30/(2+2)*2 = 15 planned days;
            ' with rate 30000 and 12 days worked, moneyIn = 30000/15*12 = 24000.
            Dim daysInOneMonth As Single = DateTime.DaysInMonth(nYear, nMonth) / (day_first + day_sec) * day_first
            Dim moneyIn As Double = rate / daysInOneMonth * workDaysCount
            ' The month's net, earned minus tax plus bonus minus payouts, is added to the
            ' form-level total on every call.
            totalSalary = totalSalary + (moneyIn - tax + bonus - sum)
            lbl_salatyIn.Text = moneyIn.ToString("0.00")
            lbl_bonus.Text = bonus.ToString("0.00")
            lbl_tax.Text = tax.ToString("0.00")
            lbl_totalSalary.Text = (moneyIn - tax + bonus).ToString("0.00")

            lbl_monthBalance.Text = (moneyIn - tax + bonus - sum).ToString("0.00")
        Catch ex As Exception
            Dim errorText As String = "Ошибка при рассчете ЗП за месяц"
            frm_errorMsg.error(errorText, ex, True)
        End Try
    End Sub

    Private Sub calendarWorkDays_DateChanged(sender As Object, e As DateRangeEventArgs) Handles calendarWorkDays.DateChanged
        Try
            ' Only the month and year of the selection start are used.
            salaryMonthCalc(calendarWorkDays.SelectionStart.Month, calendarWorkDays.SelectionStart.Year, userId)
        Catch ex As Exception
            Dim errorText As String = "Ошибка при изменении дня в календаре"
            frm_errorMsg.error(errorText, ex, True)
        End Try
    End Sub

    Private Sub lbl_setup_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_setup.LinkClicked
        ' The setup form gets the zero-based userId, the same one used for the ini sections.
        frm_SalarySetup.userID = userId
        frm_SalarySetup.ShowDialog()
    End Sub

End Class
End Namespace
