' Declares an empty form class in the RenviZo namespace.
Namespace RenviZo
Public Class frm_waybillAddFromOtherPoint

End Class
End Namespace
