' Shows the company's non-deleted users in a grid and starts the add, edit, kick and delete
' actions for them. On form load the code applies the colour, translation and button styles, then
' calls the parameterless Users_Load, which rebuilds the grid from the database. Column 0 of each
' grid row holds the user id and column 1 holds the alias. user_edit and kick_user read these
' columns back from the selected rows. After it commits its updates, kick_user calls Users_Load
' again, so the grid reflects the new state.
Namespace RenviZo
Public Class frm_users

    ''' <summary>
    ''' Styling is applied before the grid is filled, so the first data load happens after the
    ''' form's appearance is set.
    ''' </summary>
    Private Sub Users_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, Nothing)
        formsDesign.setButtonStyle(Nothing, Nothing, {Me.cmd_add, Me.cmd_delete, Me.cmd_edit}, Nothing)

        Users_Load()
    End Sub
    ''' <summary>
    ''' Clears the grid and refills it with one row per user that is not marked deleted. The user's
    ''' rules value is mapped to a localized role label, and a value matched by no Case leaves the
    ''' role column empty.
    ''' </summary>
    Public Sub Users_Load()
        Try

            dg_users.Rows.Clear()

            Dim users = From u In tellavel.db.Users.GetUsersList(False) Where Not u.isDeleted
            Dim clients = tellavel.db.clientsAndGroups.client.getClientsList(False, -1)
            For Each userSelected In users
                Dim UserView As String = String.Empty

                Select Case userSelected.rules

                    Case User_access.seller
                        UserView = locate.getStr(locate.strs.продавец)
                    Case User_access.manager
                        UserView = locate.getStr(locate.strs.менеджер)
                    Case User_access.admin
                        UserView = locate.getStr(locate.strs.администратор)
                    Case User_access.all
                        UserView = locate.getStr(locate.strs.суперадминистратор)

                End Select

                ' Links each user to its client by clientId. The client list is fetched once
                ' before the loop rather than once per user.
                Dim client = clients.Where(Function(c) c.id = userSelected.clientId).FirstOrDefault
                ' A user whose clientId matches no client gets no row, so that user cannot be
                ' selected here for editing or kicking.
                If IsNothing(client) Then

                Else
                    ' The argument order must match the grid's column layout. The dismissal date
                    ' appears only for kicked users, and a still-employed user gets an empty cell
                    ' instead.
                    dg_users.Rows.Add(userSelected.id, _
                                  userSelected.alias, _
                                  client.name, _
                                  userSelected.dateIn, _
                                  If(userSelected.isKicked, userSelected.dateOut.ToShortDateString, String.Empty), _
                                  UserView)

                End If
            Next


        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке сотрудников", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Passes -1 as the id, whereas user_edit passes the real id of the selected row.
    ''' </summary>
    Public Sub user_add()

        With frm_userCard
            ._userId = -1
            .ShowDialog()

        End With
    End Sub
    Public Sub user_edit()
        ' Exactly one selected row is required, so selecting none or several rows shows a warning
        ' and opens no card.
        If dg_users.SelectedRows.Count = 1 Then
            Dim row = dg_users.SelectedRows(0)
            Dim id = CInt(row.Cells(0).Value)
            With frm_userCard
                ._userId = id
                .ShowDialog()
            End With

        Else
            MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись), _
                            "TELLAVEL.Market - " & Me.Text, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Dismisses every selected user in one transaction. When andDelete is true it also marks them
    ''' deleted, which removes them from the grid on the next reload.
    ''' </summary>
    Public Sub kick_user(Optional ByVal andDelete As Boolean = False)

        Try
            Dim row_CNT As Integer
            row_CNT = Me.dg_users.SelectedRows.Count

            Dim msgText As String
            Dim user_id As Integer
            If row_CNT = 0 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьХотяБыОднуЗапись), _
                                "TELLAVEL.Market - " & Me.Text, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
                Exit Sub
            End If


            'проверка на то что пользователь не последний супер админ 
            Dim whereCLS As String = String.Empty
            ' Builds a clause that excludes every selected id. For example, ids 3 and 7 give "
            ' id<>3 and   id<>7", so the count covers only users outside the selection.
            For Each selRow As DataGridViewRow In Me.dg_users.SelectedRows
                If whereCLS.Length > 0 Then whereCLS &= " and "
                whereCLS &= "  id<>" & CInt(selRow.Cells(0).Value).ToString
            Next

            Dim s_admin_tbl = SQL.SQLSelect("SELECT COUNT(id) FROM users WHERE is_deleted=0 and is_kicked=0 and rules=100 and " & whereCLS & "").Tables(0)
            Dim user_count As Integer = CInt(s_admin_tbl.Rows(0).Item(0))
            ' A count of zero stops the action before any confirmation or update is made.
            If user_count = 0 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.приВыполненииДанногоДействияНеОстанетсяСуперАдминистратора), _
                                "TELLAVEL.Market - " & Me.Text, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            msgText = "Вы действительно хотите"
            If andDelete Then
                msgText &= " удалить и "
            End If

            ' With one selected row the message names that user's alias from cell 1. With three
            ' rows it reads "3 сотрудников" instead.
            msgText &= " уволить " & If(row_CNT = 1, " сотрудника " & Me.dg_users.SelectedRows(0).Cells(1).Value.ToString, row_CNT & " сотрудников") & "?"

            Dim msg = MessageBox.Show(msgText, _
                                      "Внимание!", _
                                      MessageBoxButtons.YesNo, _
                                      MessageBoxIcon.Question)
            If msg = Windows.Forms.DialogResult.Yes Then
                ' All updates are made between begin and commit. Each one sets date_out to today
                ' and is_kicked to 1, and sets is_deleted only when andDelete is true.
                SQL.SQLbegin()
                For Each SelRow As DataGridViewRow In Me.dg_users.SelectedRows
                    user_id = CInt(SelRow.Cells(0).Value)
                    SQL.SQLInsertUpdate("UPDATE users SET date_out= " & Funcs.dateSQL(Now.Date) & ", is_kicked = 1 " & If(andDelete, ",is_deleted=1 ", "") & " WHERE id='" & user_id & "'", True)
                Next
                SQL.SQlcommit()
                ' Kicked users stay in the list with their dismissal date shown, while deleted
                ' ones disappear.
                Users_Load()
            End If
        Catch ex As Exception
            Dim errMsg = "Ошибка при увольнении пользователя"
            frm_errorMsg.error(errMsg, ex, True)
        End Try

    End Sub

    Private Sub users_list_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        user_edit()

    End Sub



    Private Sub cmd_add_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_add.Click
        user_add()

    End Sub

    Private Sub cmd_edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_edit.Click
        user_edit()

    End Sub

    ''' <summary>
    ''' This handler calls kick_user with andDelete false, so it only dismisses users. Unlike
    ''' cmd_delete_Click, it has no Handles clause here.
    ''' </summary>
    Private Sub cmd_kick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        kick_user(False)

    End Sub

    Private Sub cmd_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_delete.Click
        kick_user(True)

    End Sub

    Private Sub dg_users_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dg_users.DoubleClick
        user_edit()

    End Sub
End Class
End Namespace
