' Declares an empty class. Nothing in it uses the imported Thread members.
Imports System.Threading.Thread

Namespace RenviZo
Public Class timeOut

End Class
End Namespace
