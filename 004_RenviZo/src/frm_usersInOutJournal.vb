' Shows a journal of program starts and stops and of user logins and logouts for a chosen date
' range. LogShow queries InOut_log between the two pickers' dates and maps each row to a user
' label and a localized action title. It then adds all the grid rows in one AddRange call. Closing
' the calendar of either date picker reloads the journal, and any failure during the query or
' mapping is reported through frm_errorMsg rather than thrown.
Namespace RenviZo
Public Class frm_usersInOutJournal
    Public Sub LogShow()
        Try
            ' The lower bound is midnight of the first day. The query below uses less than the
            ' last second of date_2 plus one second, so date_2 = 5 March includes everything
            ' before 6 March 00:00:00.
            Dim d1 As Date = date_1.Value.Date & " 0:00:00"
            Dim d2 As Date = date_2.Value.Date & " 23:59:59"

            Dim ds As DataSet = SQL.SQLSelect("SELECT id, date_time, user_id, status FROM InOut_log WHERE date_time >=  " + Funcs.dateSQL(d1) + " and date_time <  " + Funcs.dateSQL(d2.AddSeconds(1)) + " ORDER by id " + If(CyvaZa.design.descOrderSotr, "DESC", ""))
            ' The grid is cleared first, so a reload replaces the rows instead of appending to
            ' them.
            dg_inOut.Rows.Clear()

            ' Rows are built outside the grid and added in one call. With no results, the array is
            ' empty (upper bound -1).
            Dim Rws(ds.Tables(0).Rows.Count - 1) As DataGridViewRow
            Dim i As Integer = 0

            Dim sU As String
            Dim actionTitle As String

            Dim sIn = locate.getStr(locate.strs.запускПрограммы)
            Dim sOut = locate.getStr(locate.strs.завершениеРаботы)
            Dim sInUser = locate.getStr(locate.strs.входПользователя)
            Dim sOutUser = locate.getStr(locate.strs.выходПользователя)

            For Each rw As DataRow In ds.Tables(0).Rows
                Rws(i) = New DataGridViewRow

                Dim account_id As Integer = rw(0)
                Dim dateTime As Date = rw(1)
                Dim inOut As Boolean = rw(3)

                ' A user_id of -1 marks the program itself rather than a user, so the status flag
                ' (true means in) picks the start or shutdown title instead of a login or logout
                ' title.
                If CInt(rw(2)) = -1 Then
                    sU = "TELLAVEL.Market"
                    If inOut Then
                        actionTitle = sIn
                    Else
                        actionTitle = sOut
                    End If
                Else
                    sU = Collections.userAlias(CInt(rw(2)))
                    If inOut Then
                        actionTitle = sInUser
                    Else
                        actionTitle = sOutUser
                    End If
                End If
                Rws(i).CreateCells(dg_inOut, account_id, dateTime, sU, actionTitle)

                i = i + 1
            Next
            dg_inOut.Rows.AddRange(Rws)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке журнала выхода\выхода пользователей", ex, True)
        End Try
    End Sub

    Private Sub Users_inout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, Nothing)
    End Sub
    Private Sub date_1_CloseUp(sender As Object, e As EventArgs) Handles date_1.CloseUp, date_2.CloseUp
        LogShow()
    End Sub
End Class
End Namespace
