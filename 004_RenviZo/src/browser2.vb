Namespace RenviZo
#Disable Warning BC42105 ' У функции нет значения не всех путей кода
''' <summary>
''' Form with no own logic; its designer-created browser fills the window.
''' </summary>
Public Class browser2

End Class
#Enable Warning BC42105 ' У функции нет значения не всех путей кода
End Namespace
