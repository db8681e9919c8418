' Form load applies the general form translation, then sets the payment-method list's second and
' third column headers to localized captions.
Namespace RenviZo
Public Class frm_payMethodsSumms

    Private Sub frm_payMethodsSumms_Load(sender As Object, e As EventArgs) Handles Me.Load
        translateForm(Me, Nothing)
        translateMe()
    End Sub

    Private Sub translateMe()
        list_payMethods.Columns(1).Text = getStr(strs.способОплаты)
        list_payMethods.Columns(2).Text = getStr(strs.сумма)
    End Sub


End Class
End Namespace
