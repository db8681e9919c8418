Namespace RenviZo
''' <summary>
''' Имена групп товаров и сотрудников по их номерам (для журналов, карточек и списков выбора).
''' Неизвестный номер (например -1, "не указан") дает пустую строку.
''' </summary>
Module Collections

    Public Function goodGroupName(id As Integer) As String
        Dim gr = tellavel.db.goodsAndCategories.groups.getGroupsList().FirstOrDefault(Function(g) g.id = id)
        Return If(IsNothing(gr), String.Empty, gr.name)
    End Function

    ''' <summary>
    ''' Псевдоним сотрудника (как в окне входа).
    ''' </summary>
    Public Function userAlias(id As Integer) As String
        Dim u = tellavel.db.Users.GetUsersList().FirstOrDefault(Function(x) x.id = id)
        Return If(IsNothing(u), String.Empty, u.alias)
    End Function

    ''' <summary>
    ''' Имя сотрудника из его карточки клиента; shortName - в виде "Фамилия И. О." (Funcs.short_name,
    ''' если в настройках включены короткие имена).
    ''' </summary>
    Public Function userName(id As Integer, shortName As Boolean) As String
        Try
            Dim u = tellavel.db.Users.GetUsersList().FirstOrDefault(Function(x) x.id = id)
            If IsNothing(u) Then Return String.Empty
            Dim name As String = u.getClient().name
            Return If(shortName, Funcs.short_name(name), name)
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Не удалось получить имя сотрудника " & id)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Псевдонимы действующих (не удаленных и не уволенных) сотрудников по возрастанию номера - в том
    ''' же порядке, в каком Funcs.id_from_active_user переводит позицию в списке в номер.
    ''' </summary>
    Public Function activeUsers() As Object()
        Return tellavel.db.Users.GetUsersList(True).OrderBy(Function(u) u.id).Select(Function(u) CObj(u.alias)).ToArray()
    End Function

End Module
End Namespace
