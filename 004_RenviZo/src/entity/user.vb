Namespace RenviZo.entity
''' <summary>
''' Сотрудник, как его отдает tellavel_users.getList; сервер локальной сети передает список в JSON
''' (TellavelClient.getUsersList), поэтому имена свойств - это имена полей JSON.
''' </summary>
Public Class user
    Public Property id As Integer
    ''' <summary>
    ''' Имя из карточки клиента сотрудника.
    ''' </summary>
    Public Property name As String = String.Empty
    Public Property [alias] As String = String.Empty
    ''' <summary>
    ''' Пин-код (users.pass).
    ''' </summary>
    Public Property password As String = String.Empty
    ''' <summary>
    ''' TELLAVEL.ID компьютера, на котором сотрудник выполнил вход.
    ''' </summary>
    Public Property tellavel_id As String = String.Empty
    ''' <summary>
    ''' Уровень прав (users.rules): 10, 20, 30 или 100.
    ''' </summary>
    Public Property accessLevel As Integer
    ''' <summary>
    ''' 1 - выполнил вход, 0 - нет.
    ''' </summary>
    Public Property status As Integer
    Public Property isKicked As Boolean
    Public Property isDelete As Boolean
End Class
End Namespace
