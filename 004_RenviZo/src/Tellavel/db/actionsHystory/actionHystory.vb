' Action history row as read back, adding the row id and time.
Namespace RenviZo.tellavel.db.actionsHystory
Public Class actionHystory : Inherits action

    Public Property id As Integer
    Public Property dateTime As Date = Now


End Class
End Namespace
