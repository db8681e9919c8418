' A modal picker for the payment method. Each button handler stores a method in pay_metod and
' closes the form. _getPayMethod shows the dialog and returns that value once it closes. Cancel
' and Escape set -1.
Namespace RenviZo
Public Class frm_WalletSelect
    ''' <summary>
    ''' Starts at -1, so closing the window without choosing also returns -1.
    ''' </summary>
    Dim pay_metod As Integer = -1

    Private Sub payNal() Handles cmd_nal.Click
        pay_metod = entity.paymentMerhods.cash
        Me.Close()
    End Sub

    Private Sub payCard() Handles cmd_card.Click
        pay_metod = entity.paymentMerhods.card
        Me.Close()
    End Sub

    Private Sub payNonNal() Handles cmd_non_nal.Click
        pay_metod = entity.paymentMerhods.nonCash
        Me.Close()
    End Sub

    Private Sub frm_WalletSelect_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor

        translateForm(Me, Nothing)
    End Sub

    Private Sub cancelPay() Handles cmd_cancel.Click
        pay_metod = -1
        Me.Close()
    End Sub

    Public Function _getPayMethod() As Integer
        ' ShowDialog blocks until a handler calls Me.Close, so the next line sees the stored
        ' choice.
        Me.ShowDialog()

        Return pay_metod
    End Function

    Private Sub frm_WalletSelect_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Digit keys pick a method only while Ctrl is held, and Escape cancels only when Ctrl is
        ' not held.
        If e.Control = True Then
            Select Case e.KeyValue
                ' Ctrl+Enter also picks cash.
                Case Keys.D1, Keys.NumPad1, Keys.Enter
                    payNal()
                Case Keys.D2, Keys.NumPad2
                    payCard()
                Case Keys.D3, Keys.NumPad3
                    payNonNal()
            End Select
        Else
            Select Case e.KeyValue
                Case Keys.Escape
                    cancelPay()
            End Select
        End If
    End Sub
End Class
End Namespace
