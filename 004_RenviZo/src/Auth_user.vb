Namespace RenviZo
''' <summary>
''' Авторизация сотрудника для действия: пин-код вводится в окне GlobalPass и сверяется с пин-кодами
''' действующих сотрудников (tellavel_users.getList, как в окне входа LogOn). Результат остается в
''' authSuccess и authUserId до следующего вызова doAuth.
''' </summary>
Public NotInheritable Class Auth_user

    Public Shared authSuccess As Boolean = False

    ''' <summary>
    ''' Номер сотрудника, который ввел пин-код; defs.authUserId_cancel, если авторизация не пройдена.
    ''' </summary>
    Public Shared authUserId As Integer = defs.authUserId_cancel

    ''' <summary>
    ''' Запрашивает пин-код сотрудника, у которого уровень прав не ниже level (User_access).
    ''' actionName - название действия для окна ввода; "unknown" - действие не указано.
    ''' </summary>
    Public Shared Sub doAuth(Optional level As Integer = 0, Optional actionName As String = "unknown")
        authSuccess = False
        authUserId = defs.authUserId_cancel
        Try
            PublicSub.Nlogger.Debug("Запрос авторизации, уровень " & level & ", действие: " & actionName)

            Dim users As List(Of entity.user) = entity.tellavel_users.getList()
            If IsNothing(users) Then
                MessageBox.Show("Не удалось получить список сотрудников. Возможно, нет связи с сервером.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            GlobalPass.txt_pass.Clear()
            GlobalPass.lbl_user.Text = If(String.IsNullOrEmpty(actionName) OrElse actionName = "unknown", "Авторизация", actionName)
            GlobalPass.ShowDialog()
            Dim pin As String = GlobalPass.txt_pass.Text
            ' Окно закрыли, не введя пин-код
            If pin.Length = 0 Then Exit Sub

            Dim userId As Integer = userIdByPin(users, pin, level)
            If userId = defs.authUserId_cancel Then
                ' Пин-код верный, но прав у этого сотрудника недостаточно
                Dim known As Boolean = userIdByPin(users, pin, Integer.MinValue) <> defs.authUserId_cancel
                MessageBox.Show(locate.getMsg(If(known, locate.stringsForMsgs.действиеНеВыполненоУВасНедостаточноПрав, locate.stringsForMsgs.действиеНеВыполненоВыВвелиНеверныйПароль)),
                                "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                PublicSub.Nlogger.Debug("Авторизация не пройдена")
                Exit Sub
            End If

            authUserId = userId
            authSuccess = True
            PublicSub.Nlogger.Debug("Авторизовался сотрудник " & authUserId)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка авторизации сотрудника", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Номер первого действующего (не удаленного и не уволенного) сотрудника с этим пин-кодом и уровнем
    ''' прав не ниже level; defs.authUserId_cancel, если такого нет.
    ''' </summary>
    Public Shared Function userIdByPin(users As IEnumerable(Of entity.user), pin As String, level As Integer) As Integer
        If String.IsNullOrEmpty(pin) Then Return defs.authUserId_cancel
        Dim found = users.Where(Function(u) Not u.isDelete AndAlso Not u.isKicked AndAlso u.password = pin AndAlso u.accessLevel >= level).OrderBy(Function(u) u.id).FirstOrDefault()
        Return If(IsNothing(found), defs.authUserId_cancel, found.id)
    End Function

End Class
End Namespace
