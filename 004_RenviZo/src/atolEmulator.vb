' Declares an empty class with no members in the RenviZo namespace.
Namespace RenviZo
Public Class atolEmulator

End Class
End Namespace
