' Declares the public frm_salary class in the RenviZo namespace, with no members here.
Namespace RenviZo
Public Class frm_salary
End Class
End Namespace
