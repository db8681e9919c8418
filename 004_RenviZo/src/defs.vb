Namespace RenviZo
''' <summary>
''' Результаты frm_usersRules.doWithLevelAccess, которые не являются номером сотрудника.
''' </summary>
Public NotInheritable Class defs
    ''' <summary>
    ''' Действие разрешено без авторизации (режим ДОМ/ОФИС или в базе нет сотрудников). Не
    ''' отрицательное, т.к. отрицательный результат означает отказ.
    ''' </summary>
    Public Const authUserId_allOk As Integer = 0
    ''' <summary>
    ''' Доступ не получен или авторизация отменена.
    ''' </summary>
    Public Const authUserId_cancel As Integer = -1
End Class

''' <summary>
''' Уровни прав сотрудника (users.rules), как их сохраняет frm_userCard.
''' </summary>
Public Enum User_access
    seller = 10
    manager = 20
    admin = 30
    ''' <summary>
    ''' Все права (суперадминистратор).
    ''' </summary>
    all = 100
End Enum

''' <summary>
''' Результат frm_usersRules.doWithLevelAccess вместо номера сотрудника.
''' </summary>
Public Enum accsessMode
    denied = defs.authUserId_cancel
    allOk = defs.authUserId_allOk
End Enum
End Namespace
