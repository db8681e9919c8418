' Declares the frm_helpMsg class with an empty body.
Namespace RenviZo
Public Class frm_helpMsg

End Class
End Namespace
