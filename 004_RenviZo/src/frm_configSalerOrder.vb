Namespace RenviZo
''' <summary>
''' Which blocks the cashier's report (frm_salerReport) shows. Each box is one flag of
''' cyvaza2.salerOrder; the report itself is switched on in the settings (cyvaza2.salerOrder.enable).
''' </summary>
Public Class frm_configSalerOrder

    ''' <summary>
    ''' Only styling is done here, because Load runs once per form instance. The flag values are
    ''' filled in VisibleChanged instead.
    ''' </summary>
    Private Sub frm_configSalerOrder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, Nothing)
        formsDesign.setButtonStyle(cmd_save, cmd_cancel, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The flags are read on every showing, so a closed-without-saving window shows the stored
    ''' values again next time.
    ''' </summary>
    Private Sub frm_configSalerOrder_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged also fires when the form is hidden or closed, and the boxes are not
        ' re-read then.
        If Not Me.Visible Then Exit Sub
        ' If reading a flag fails, loading stops there: the boxes above it show stored values, and
        ' the rest keep whatever they showed before.
        Try
            chk_showPaymentSumm.Checked = cyvaza2.salerOrder.showPaymentSumm
            chk_showPaymentsWithMethods.Checked = cyvaza2.salerOrder.showPaymentsWithMethods
            chk_showReturns.Checked = cyvaza2.salerOrder.showReturns
            chk_showOuts.Checked = cyvaza2.salerOrder.showOuts
            chk_showInputs.Checked = cyvaza2.salerOrder.showInputs
            chk_showSummInBox.Checked = cyvaza2.salerOrder.showSummInBox
            chk_showBalance.Checked = cyvaza2.salerOrder.showBalance
            chk_showCalendar.Checked = cyvaza2.salerOrder.showCalendar
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки настроек отчета продавца", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Writes all eight flags in the same order they are read. The form closes only after every
    ''' write succeeds; an error leaves the flags written before it already changed.
    ''' </summary>
    Private Sub cmd_save_Click(sender As Object, e As EventArgs) Handles cmd_save.Click
        Try
            cyvaza2.salerOrder.showPaymentSumm = chk_showPaymentSumm.Checked
            cyvaza2.salerOrder.showPaymentsWithMethods = chk_showPaymentsWithMethods.Checked
            cyvaza2.salerOrder.showReturns = chk_showReturns.Checked
            cyvaza2.salerOrder.showOuts = chk_showOuts.Checked
            cyvaza2.salerOrder.showInputs = chk_showInputs.Checked
            cyvaza2.salerOrder.showSummInBox = chk_showSummInBox.Checked
            cyvaza2.salerOrder.showBalance = chk_showBalance.Checked
            cyvaza2.salerOrder.showCalendar = chk_showCalendar.Checked
            PublicSub.Nlogger.Debug("Сохранены настройки отчета продавца")
            Me.Close()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка сохранения настроек отчета продавца", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Cancel writes nothing back to cyvaza2.salerOrder.
    ''' </summary>
    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub

End Class
End Namespace
