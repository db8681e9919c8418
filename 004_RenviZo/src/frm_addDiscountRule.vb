' Modal dialog for editing one discount rule. The caller passes the old threshold sum and
' discount, which are shown in the text boxes; the dialog then blocks until it closes and returns
' a result whose save flag says whether the user confirmed. saveRule checks the input and fills
' that result, and cancel leaves save False.
Namespace RenviZo
Public Class frm_addDiscountRule


    ''' <summary>
    ''' Shared by _show, saveRule and cancel; _show replaces it on every call.
    ''' </summary>
    Dim currenResult As result
    Public ruleId As Integer

    ''' <summary>
    ''' A fresh result is made before ShowDialog, so closing with the window's X returns save =
    ''' False and zero values; oldData is only read, never changed.
    ''' </summary>
    Public Function _show(oldData As result) As result
        currenResult = New result()
        txt_discount.Text = oldData.discount.ToString("N2")
        txt_startSumm.Text = oldData.startSumm.ToString("N2")

        ShowDialog()

        Return currenResult

    End Function

    Public Class result
        Public startSumm As Decimal
        Public discount As Decimal
        Public save As Boolean = False

    End Class

    Private Sub txt_startSumm_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt_startSumm.KeyPress
        e.Handled = CheckValues.numericInTextbox(sender, e, 10, False, 2)
    End Sub

    Private Sub txt_discount_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt_discount.KeyPress
        e.Handled = CheckValues.numericInTextbox(sender, e, 5, False, 2)
    End Sub

    Private Sub saveRule()
        Nlogger.Trace("Нажатие кнопки ОК при добавлении правила дисконта")
        Try

            If txt_startSumm.TextLength = 0 Then
                showTip("Не указана сумма", "Укажите сумму, при которой будет срабатывать скидка", txt_startSumm, ToolTipIcon.Error, False, TipPosition.bottom)
                txt_startSumm.Select()
                Exit Sub
            End If

            If txt_discount.TextLength = 0 Then
                showTip("Не указана скидка", "Укажите размер скидки, которая будет предоставлена покупателю", txt_discount, ToolTipIcon.Error, False, TipPosition.bottom)
                txt_discount.Select()
                Exit Sub
            End If

            ' Only values above 100 are rejected here: "150" stops with the text selected, while
            ' "100" passes.
            If CDec(txt_discount.Text) > 100 Then
                showTip("Слишком большая скидка", "Размер скидки не может превышать 100%", txt_discount, ToolTipIcon.Error, False, TipPosition.bottom)
                txt_discount.Select()
                txt_discount.SelectAll()
                Exit Sub
            End If

            ' Fields are written only after every check passes. If CDec throws on the discount,
            ' the catch runs while save is still False, and the dialog stays open.
            With currenResult
                .discount = CDec(txt_discount.Text)
                .startSumm = CDec(txt_startSumm.Text)

                .save = True
            End With

            Me.Close()

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при сохранении настроек дисконта", ex, True)
        End Try

    End Sub

    Private Sub frm_addDiscountRule_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        translateForm(Me, Nothing)

        Me.BackColor = CyvaZa.design.backColor

        formsDesign.setButtonStyle(cmd_saveSettings, cmd_cancel, Nothing, Nothing)

        txt_startSumm.Select()
    End Sub

    Private Sub cmd_saveSettings_Click(sender As Object, e As EventArgs) Handles cmd_saveSettings.Click
        saveRule()
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        ' Matches the default left by _show, so cancelling still sets save False even after a save
        ' attempt that failed.
        currenResult.save = False
        Me.Close()
    End Sub
End Class
End Namespace
