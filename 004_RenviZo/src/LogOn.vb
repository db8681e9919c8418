Imports RenviZo.entity

Namespace RenviZo
Public Class LogOn
    ''' <summary>
    ''' When True, the cancel button is shown and LogOn_Load may finish the login step on its own if
    ''' the only listed user is already online.
    ''' </summary>
    Public canClose As Boolean

    ''' <summary>
    ''' Ctrl+Enter always finishes through start(). Plain Enter on a selected online row also
    ''' finishes. Any other Enter goes to select_user, which does nothing when no single row is
    ''' selected.
    ''' </summary>
    Private Sub ListView1_KeyDown(sender As Object, e As KeyEventArgs) Handles user_list.KeyDown
        If e.KeyCode = Keys.Enter Then
            If e.Control Then
                start()
                Exit Sub
            End If

            If user_list.SelectedItems.Count = 1 Then
                ' SubItems(2) is the status column that LogOn_Load fills with "Online" or
                ' "Offline".
                If user_list.SelectedItems.Item(0).SubItems(2).Text = "Online" Then
                    start()
                Else
                    select_user()
                End If
            Else
                select_user()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Toggles the login state of the one selected user. An offline user (status 0) must pass the
    ''' GlobalPass password dialog before logon_write records a login under this PC's id. An online
    ''' user is logged out only if they logged in on this PC or the network is off. Afterwards the
    ''' list is rebuilt and the same row index is selected again.
    ''' </summary>
    Public Sub select_user() Handles user_list.MouseDoubleClick
        Try
            If user_list.SelectedItems.Count = 1 Then
                Dim idx As Integer = user_list.SelectedIndices.Item(0)
                ' The id column holds user.id.ToString, so assigning its text to an Integer
                ' converts it back. A failed conversion lands in the Catch.
                Dim user_id As Integer = user_list.SelectedItems.Item(0).Text
                Dim user_name As String = user_list.SelectedItems.Item(0).SubItems(1).Text

                Dim selected_user As user
                ' First() throws when no user in the list has this id; the Catch reports it.
                selected_user = (From user In tellavel_users.getList() Where user.id = user_id Select user).First()

                If selected_user.status = 0 Then

                    GlobalPass.txt_pass.Clear()
                    GlobalPass.lbl_user.Text = user_name
                    GlobalPass.ShowDialog()
                    ' An empty password counts as a cancelled dialog: no message and no reload.
                    If GlobalPass.txt_pass.Text.Length = 0 Then
                        Exit Sub
                    End If
                    If GlobalPass.txt_pass.Text = selected_user.password Then
                        logon_write(user_id, True, KEY.getTellavelID("key.tellavel"))
                    Else
                        MessageBox.Show(locate.getMsg(locate.stringsForMsgs.неверныйПарольПользователя), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If


                Else
                    ' PC ids are compared ignoring case. With the network off, logout is allowed
                    ' whatever PC the login came from.
                    If selected_user.tellavel_id.ToLower = KEY.getTellavelID("key.tellavel").ToLower Or CyvaZa.netWork.state = CyvaZa.netWorkState.off Then
                        logon_write(user_id, False, KEY.getTellavelID("key.tellavel"))
                    Else
                        MessageBox.Show(locate.getMsg(locate.stringsForMsgs.данныйПользовательВыполнилВходНаДругомПК), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    End If
                End If
                ' Reloading clears the list and preselects row 0. The loop then clears every
                ' selection and reselects idx. This is the same user only while the rebuilt list
                ' keeps the same id order and length.
                LogOn_Load()
                For Each u In user_list.Items
                    u.selected = False
                Next
                user_list.Items.Item(idx).Selected = True
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при входе пользователя", ex, True)
        End Try

    End Sub
    Public Sub start() Handles cmd_enter.Click
        Try
            ' Finishing needs at least one user with status=1 for this PC in the database, not
            ' just in the on-screen list. Single quotes in the PC id are doubled for the SQL
            ' literal, e.g. ab'c becomes 'ab''c'.
            Dim ds As DataSet = SQLSelect("SELECT * FROM users WHERE status=1 and tellavel_id='" & KEY.getTellavelID("key.tellavel").Replace("'", "''") & "'")
            If IsNothing(ds) Then
                Nlogger.Error("Не удалось загрузить список сотрудников, т.к. получены пустые данные")
                Exit Sub
            End If

            If (ds.Tables(0).Rows.Count = 0) Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.хотяБыОДинПользовательДолженВойти), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The header text comes from the list rows marked Online, giving e.g. "Ann; Bob; "
            ' with a trailing separator.
            Main.lbl_users.Text = ""
            For i As Integer = 0 To (user_list.Items.Count - 1)
                If user_list.Items(i).SubItems(2).Text = "Online" Then
                    Main.lbl_users.Text += user_list.Items(i).SubItems(1).Text & "; "
                End If
            Next


            If Sens_main.Visible Then
                Sens_main.lbl_users.Text = Main.lbl_users.Text
            End If

            ' Close raises FormClosing, and LogOn_FormClosing runs its database check again when
            ' the reason is UserClosing.
            Me.Close()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при входе пользователей", ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' While no user of this PC is logged in, or the query returns Nothing, a close with reason
    ''' UserClosing is cancelled. Other close reasons skip the check entirely.
    ''' </summary>
    Private Sub LogOn_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If e.CloseReason = CloseReason.UserClosing Then
                Dim ds As DataSet = SQLSelect("SELECT * FROM users WHERE status=1 and tellavel_id='" & KEY.getTellavelID("key.tellavel").Replace("'", "''") & "'")
                If IsNothing(ds) Then
                    Nlogger.Error("Не удалось закрыть форму, т.к. ds=nothing")
                    e.Cancel = True
                    Exit Sub
                End If

                If (ds.Tables(0).Rows.Count = 0) Then
                    MessageBox.Show(locate.getMsg(locate.stringsForMsgs.хотяБыОДинПользовательДолженВойти), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка закрытия формы входа", ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' The form is maximized only when the background file exists. Errors here are passed to
    ''' frm_errorMsg.error with False instead of True.
    ''' </summary>
    Private Sub setBackImage()
        Try

            Dim bckPath As String = Funcs.Paths.AppDataPath & "\login_background.jpg"
            If System.IO.File.Exists(bckPath) Then
                Me.WindowState = FormWindowState.Maximized
                Me.BackgroundImage = Image.FromFile(bckPath)
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка установки фонового изображения для формы входа", ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Also called directly by select_user, so styling, the background image and Activate run again
    ''' on each reload. The While loop repeats only through Continue While after frm_users is shown.
    ''' Every other path reaches Exit While, so the list is normally built once.
    ''' </summary>
    Private Sub LogOn_Load() Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, Nothing)
        formsDesign.setButtonStyle(cmd_enter, cmd_cancel, New Button() {cmd_login}, Nothing)
        setBackImage()
        Activate()

        While True
            Try
                ' cmd_cancel visibility follows canClose each time the list is rebuilt.
                cmd_cancel.Visible = canClose
                user_list.Items.Clear()


                Dim tellavel_users_list As List(Of user)
                tellavel_users_list = tellavel_users.getList()
                ' A Nothing list is reported and loading stops only in client mode. In other modes
                ' it reaches the query below, and the resulting exception goes to the Catch.
                If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                    If IsNothing(tellavel_users_list) Then
                        MessageBox.Show("Не удалось получить список сотрудников. Возможно, нет связи с сервером.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
                ' Deleted and kicked users are excluded, and rows are ordered by id. The row index
                ' of a user therefore stays stable across reloads while the set of users is
                ' unchanged.
                Dim validUsers As IOrderedEnumerable(Of user) = From u As user In tellavel_users_list Where Not u.isDelete And Not u.isKicked Order By u.id

                If validUsers.Count = 0 Then
                    Dim answer As DialogResult = MessageBox.Show("В базе данных не найдены учетные записи сотрудников. " & vbNewLine & vbNewLine & "Перейти к созданию сотрудника?", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                    ' After the users dialog closes, the loop starts over and re-reads the user
                    ' list.
                    If answer = Windows.Forms.DialogResult.Yes Then
                        frm_users.ShowDialog()
                        Continue While
                    Else
                        MessageBox.Show("Вы отказались от создания сотрудников, программа будет закрыта. ", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Main.exit_app(False, False)
                    End If
                End If

                Dim onlineUsers As Integer = 0
                For Each user As user In validUsers
                    Dim item As ListViewItem = user_list.Items.Add(user.id.ToString)
                    item.SubItems.Add(user.[alias])
                    ' Status 0 means Offline (red); any other status counts as Online (green) and
                    ' is counted.
                    If user.status = 0 Then
                        item.SubItems.Add("Offline")
                        item.ForeColor = Color.Red
                    Else
                        item.SubItems.Add("Online")
                        item.ForeColor = Color.Green
                        onlineUsers += 1
                    End If
                Next
                ' The first row is preselected, so a bare Enter or the login button has a target.
                user_list.Items.Item(0).Selected = True
                user_list.Select()
                changeButtonText()
                ' The Ctrl+Enter hint appears only when two or more users are online, e.g. 2
                ' online gives the tip, 1 does not.
                If onlineUsers > 1 Then
                    showTip("Нажмите 'Готово' (Ctrl+Enter)", "Нажмите, если все сотрудники выполнили вход.", Me.cmd_enter, ToolTipIcon.Info, True, Funcs.TipPosition.right)
                End If

                ' The login step completes without user action when canClose is set, the list has
                ' exactly one user, that user is online, and the mode is not client.
                If canClose And onlineUsers = 1 And user_list.Items.Count = 1 And CyvaZa.netWork.state <> CyvaZa.netWorkState.client Then
                    start()
                End If

            Catch ex As Exception
                frm_errorMsg.error("Ошибка при загрузке пользователей", ex, True)
            End Try
            Exit While
        End While

    End Sub
    ''' <summary>
    ''' Logs out each user with status=1, limited to this PC's id unless onAllPCs is True. Each
    ''' logout is written with this PC's id. Returns False when the query gives Nothing or an
    ''' exception occurs, True otherwise, including when nobody was online.
    ''' </summary>
    Public Shared Function exitAllUsers(Optional ByVal onAllPCs As Boolean = False) As Boolean
        Try
            Dim q As String = "SELECT id as id FROM users WHERE status=1"
            If Not onAllPCs Then
                q &= " and tellavel_id='" & KEY.getTellavelID("key.tellavel").Replace("'", "''") & "'"
            End If
            Dim ds As DataSet = SQLSelect(q)
            If IsNothing(ds) Then
                Nlogger.Error("Ошибка фиксации выхода всех пользователей, т.к. запрос вернул nothing")
                Return False
            End If
            For Each dr As DataRow In ds.Tables(0).Rows
                Dim userID As Integer = dr("id")
                logon_write(userID, False, KEY.getTellavelID("key.tellavel"))

            Next
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка фиксации выхода всех пользователей", ex, True)
            Return False
        End Try
    End Function

    Private Sub user_list_MouseUp(sender As Object, e As MouseEventArgs) Handles user_list.MouseUp
        Try
            ' In cafe mode on a touch screen, a mouse-up alone runs select_user, so a single tap
            ' toggles the login just as a double-click does.
            If CyvaZa.main.workMode = CyvaZa.workModes.cafe And CyvaZa.cafe.isTouchScreen Then
                select_user()
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при выборе пользователя", ex, True)
        End Try

    End Sub

    Private Sub cmd_login_Click(sender As Object, e As EventArgs) Handles cmd_login.Click
        ' With no selection and exactly one row, that row is selected automatically so the click
        ' still proceeds.
        If user_list.SelectedItems.Count = 0 And user_list.Items.Count = 1 Then
            user_list.Items(0).Selected = True
            user_list.Select()
        End If
        If user_list.SelectedItems.Count <> 1 Then
            MessageBox.Show("Необходимо выбрать пользователя для входа.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        select_user()
    End Sub

    ''' <summary>
    ''' The button label names the action for the selected row: logout for an online user, login for
    ''' an offline one. With no single selection the label is left unchanged.
    ''' </summary>
    Private Sub changeButtonText() Handles user_list.MouseClick, user_list.SelectedIndexChanged
        Try
            If user_list.SelectedItems.Count = 1 Then
                If user_list.SelectedItems.Item(0).SubItems(2).Text.ToLower = "online" Then
                    Me.cmd_login.Text = locate.getStr(locate.strs.выйти)
                Else
                    Me.cmd_login.Text = locate.getStr(locate.strs.войти)
                End If
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при выборе пользователя", ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Cancelling leaves the whole application through Main.exit_app rather than just closing this
    ''' form.
    ''' </summary>
    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Main.exit_app(False, False)
    End Sub

    Private Sub LogOn_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        showTip("Выберите сотрудника", "Выберите сотрудника и нажмите 'Войти'", Me.user_list, ToolTipIcon.Info, True, Funcs.TipPosition.center)
    End Sub

    Private Sub user_list_Click(sender As Object, e As EventArgs) Handles user_list.Click

    End Sub
End Class
End Namespace
