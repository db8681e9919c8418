' Pairs a payment amount with the method used to pay it.
Namespace RenviZo.entity
Public Class payment
    Public summ As Decimal
    Public method As paymentMerhods
End Class
End Namespace
