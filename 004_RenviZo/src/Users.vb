' Lists active employees in a grid, opens a user card to add or edit one, and marks selected
' employees as dismissed or deleted. Loading builds every grid row from one join of users and
' clients, then puts them into the grid in one step. The buttons and the grid double-click lead to
' user_add, user_edit and kick_user. kick_user writes its updates in one transaction, then calls
' Users_Load so the grid matches the database.
Imports RenviZo

Namespace RenviZo
Public Class Users

    ''' <summary>
    ''' Applies colour, translation and button styling before the first data load.
    ''' </summary>
    Private Sub Users_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, Nothing)
        formsDesign.setButtonStyle(Nothing, Nothing, {cmd_add, cmd_delete, cmd_edit}, Nothing)
        Users_Load()

    End Sub

    ''' <summary>
    ''' Failures in the query or in converting values are reported through the error form instead of
    ''' being thrown.
    ''' </summary>
    Public Sub Users_Load()
        Try
            Dim dtUsers As DataTable = SQL.SQLSelect("select u.id, c.name, u.date_in, u.date_out, u.is_kicked, u.rules from users as  u, clients as c WHERE u.client_id = c.id and u.is_deleted=0 ORDER BY u.id ").Tables(0)
            ' The array is sized from the row count, so each DataRow fills the grid row at index
            ' i.
            Dim rows(dtUsers.Rows.Count - 1) As DataGridViewRow
            Dim i As Integer = 0
            For Each row As DataRow In dtUsers.Rows
                Dim id As Integer = row(0)
                Dim name As String = row(1).ToString()
                Dim date_in As Date = row(2)
                Dim date_out As Date = row(3)
                ' Only a value equal to 1 counts as dismissed.
                Dim is_kicked As Boolean = row(4) = 1
                Dim rules As Integer = row(5)

                Dim rules_str As String = String.Empty
                ' A rules value that matches none of the four cases leaves the access column
                ' empty.
                Select Case rules
                    Case User_access.seller
                        rules_str = locate.getStr(locate.strs.продавец)
                    Case User_access.manager
                        rules_str = locate.getStr(locate.strs.менеджер)
                    Case User_access.admin
                        rules_str = locate.getStr(locate.strs.администратор)
                    Case User_access.all
                        rules_str = locate.getStr(locate.strs.суперадминистратор)
                End Select

                rows(i) = New DataGridViewRow
                ' Cell values follow the grid's column order, and the dismissal date appears only
                ' for dismissed users.
                rows(i).CreateCells(dg_users, id, name, date_in, If(is_kicked, date_out, String.Empty), rules_str)
                i += 1
            Next
            With dg_users
                .Rows.Clear()
                ' Autosizing is switched off during AddRange so rows are not resized one by one,
                ' then set back to displayed cells.
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                .Rows.AddRange(rows)
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
            End With
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке сотрудников", ex, True)
        End Try
    End Sub

    Public Sub user_add()
        With frm_userCard
            ' -1 is passed to the card in place of an existing user id.
            ._userId = -1
            .ShowDialog()
        End With
    End Sub

    Public Sub user_edit()
        ' Editing needs exactly one selected row; zero or several rows show a warning and stop.
        If dg_users.SelectedRows.Count <> 1 Then
            MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim id As Integer = dg_users.SelectedRows(0).Cells(0).Value
        With frm_userCard
            ._userId = id
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' With andDelete the users also get is_deleted=1, and Users_Load then leaves them out because
    ''' it filters on is_deleted=0.
    ''' </summary>
    Public Sub kick_user(Optional andDelete As Boolean = False)
        Try
            Dim cnt As Integer = dg_users.SelectedRows.Count
            If cnt = 0 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьХотяБыОднуЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim sqlSelect As String = String.Empty
            ' Builds a condition that excludes every selected id; for example, ids 3 and 7 give
            ' "id<>3 and id<>7".
            For Each r As DataGridViewRow In dg_users.SelectedRows
                If sqlSelect.Length > 0 Then
                    sqlSelect &= " and "
                End If
                sqlSelect &= "  id<>" & CInt(r.Cells(0).Value).ToString
            Next

            ' Counts active, undeleted users with rules=100 outside the selection; a count of zero
            ' stops the action with the warning about no super administrator remaining.
            Dim dt As DataTable = SQL.SQLSelect("SELECT COUNT(id) FROM users WHERE is_deleted=0 and is_kicked=0 and rules=100 and " & sqlSelect & "").Tables(0)

            Dim cnt_super As Integer = dt.Rows(0)(0)
            If cnt_super = 0 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.приВыполненииДанногоДействияНеОстанетсяСуперАдминистратора), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The question names the employee when one row is selected and gives the count
            ' otherwise.
            Dim r0 As DialogResult = MessageBox.Show("Вы действительно хотите" & If(andDelete, " удалить и ", "") & " уволить " & If(cnt = 1, " сотрудника " & dg_users.SelectedRows(0).Cells(1).Value.ToString, cnt & " сотрудников") & "?", "Внимание!", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If r0 = Windows.Forms.DialogResult.Yes Then
                ' All updates share one transaction, committed after every selected row is
                ' written; date_out is set to today's date.
                SQL.SQLbegin()
                For Each r As DataGridViewRow In dg_users.SelectedRows
                    Dim id As Integer = r.Cells(0).Value
                    SQL.SQLInsertUpdate("UPDATE users SET date_out= " & dateSQL(Now.Date) & ", is_kicked = 1 " & If(andDelete, ",is_deleted=1 ", "") & " WHERE id='" & id & "'", True)
                Next
                SQL.SQlcommit()
                ' Reloads the grid so dismissed users show their date and deleted ones disappear.
                Users_Load()
            End If

        Catch ex As Exception
            Dim mess As String = "Ошибка при увольнении пользователя"
            frm_errorMsg.error(mess, ex, True)
        End Try
    End Sub


    Private Sub users_list_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        user_edit()
    End Sub

    Private Sub cmd_add_Click_1(sender As Object, e As EventArgs) Handles cmd_add.Click
        user_add()
    End Sub


    Private Sub cmd_edit_Click(sender As Object, e As EventArgs) Handles cmd_edit.Click
        user_edit()
    End Sub

    Private Sub cmd_kick_Click(sender As Object, e As EventArgs)
        kick_user()
    End Sub

    Private Sub cmd_delete_Click(sender As Object, e As EventArgs) Handles cmd_delete.Click
        kick_user(True)
    End Sub

    Private Sub dg_users_DoubleClick(sender As Object, e As EventArgs) Handles dg_users.DoubleClick
        user_edit()
    End Sub

End Class
End Namespace
