' Edits the receipt printer's payment-method settings. On load, five numeric controls are filled
' from the shared CyvaZa.devices.receiptPrinter.kkmPayMethod object. On save, their values are
' written back to that same object and the form closes. Closing without saving leaves the object
' unchanged.
Namespace RenviZo
Public Class frm_kkmPayMethodConfig


    ''' <summary>
    ''' Сохранить
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmd_save_Click(sender As Object, e As EventArgs) Handles cmd_save.Click
        Try
            CyvaZa.devices.receiptPrinter.kkmPayMethod.cash = num_nal.Value
            CyvaZa.devices.receiptPrinter.kkmPayMethod.card = num_card.Value
            CyvaZa.devices.receiptPrinter.kkmPayMethod.nonCash = num_nonNal.Value
            CyvaZa.devices.receiptPrinter.kkmPayMethod.credit = num_credit.Value

            CyvaZa.devices.receiptPrinter.kkmPayMethod.prepayment = num_avans.Value

            ' The form closes only after all five assignments succeed. If one throws, the error is
            ' shown, the form stays open, and the fields assigned before it keep their new values.
            Me.Close()


        Catch ex As Exception
            frm_errorMsg.error("Ошибка сохранения настроек", ex, True)
        End Try
    End Sub


    Private Sub frm_kkmPayMethodConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            locate.translateForm(Me)
            formsDesign.setButtonStyle(cmd_save)
            Me.BackColor = CyvaZa.design.backColor

            ' The form is translated and styled before the values are read. If reading fails, the
            ' error is reported and the form still opens.
            num_nal.Value = CyvaZa.devices.receiptPrinter.kkmPayMethod.cash
            num_card.Value = CyvaZa.devices.receiptPrinter.kkmPayMethod.card
            num_nonNal.Value = CyvaZa.devices.receiptPrinter.kkmPayMethod.nonCash
            num_credit.Value = CyvaZa.devices.receiptPrinter.kkmPayMethod.credit

            num_avans.Value = CyvaZa.devices.receiptPrinter.kkmPayMethod.prepayment

        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки формы", ex, True)
        End Try
    End Sub

End Class
End Namespace
