' Modal dialog for adding or editing one payment row in a waybill payments grid that the caller
' passes in. _show stores the grid and the mode, fills the method list and, when editing, copies
' the selected row into the fields before showing the form. cmd_ok validates the input, then
' either appends a row (newPayment) or overwrites the selected row (savePayment), and closes the
' form only if that succeeds. The grid is the shared state, and nothing is returned, so the caller
' reads the result from the grid itself.
Namespace RenviZo
Public Class frm_waybillPayment
    Dim _newPayment As Boolean = True
    Dim _dg_payments As DataGridView = Nothing

    Private Sub frm_waybillPayment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        locate.translateForm(Me, Nothing)
        formsDesign.setButtonStyle(cmd_ok, cmd_cancel, Nothing, Nothing)
        Me.BackColor = CyvaZa.design.backColor
    End Sub

    ''' <param name="dg_paymnet">таблица с проведенными платежами</param>
    ''' <param name="newPay">состояние - новый платеж</param>
    Public Sub _show(ByVal dg_paymnet As DataGridView, ByVal newPay As Boolean)
        Try
            ' In home mode the form is never shown, so the grid stays untouched.
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                MessageBox.Show("Действие недоступно в режиме Дом\Офис.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            _newPayment = newPay
            _dg_payments = dg_paymnet

            txt_paySumm.Clear()
            txt_comment.Clear()
            cmo_method.Items.Clear()
            ' The item order matters, because the selected index is what gets stored in the method
            ' cell's Tag and later used to restore the selection.
            cmo_method.Items.AddRange(New Object() {locate.getStr(locate.strs.наличные), locate.getStr(locate.strs.безналичныйРасчет), "Из кассы"})

            If Not newPay Then
                'редактируем существующий платеж
                If _dg_payments.SelectedRows.Count <> 1 Then
                    MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' The sum is shown with two decimals and culture group separators, so 1500 is
                ' displayed as 1,500.00 under an English culture.
                txt_paySumm.Text = CDec(_dg_payments.SelectedRows(0).Cells(frm_waybillCard.cPaymentSumm.Index).Value).ToString("N2")
                ' The method is restored from the index kept in the Tag, not from the displayed
                ' cell text.
                cmo_method.SelectedIndex = CInt(_dg_payments.SelectedRows(0).Cells(frm_waybillCard.cPaymentMethod.Index).Tag)
                txt_comment.Text = _dg_payments.SelectedRows(0).Cells(frm_waybillCard.cPaymentComment.Index).Value.ToString
            Else
                'вводим новый платеж
            End If

            Me.ShowDialog()

        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки формы платежа по накладной", ex, True)
        End Try
    End Sub

    Private Function savePayment() As Boolean
        Try
            ' This writes back to whichever row is selected now, which is expected to be the row
            ' that was loaded in _show.
            With _dg_payments.SelectedRows.Item(0)
                .Cells(frm_waybillCard.cPaymentSumm.Index).Value = CDec(txt_paySumm.Text)
                .Cells(frm_waybillCard.cPaymentMethod.Index).Value = cmo_method.Text
                ' The Tag keeps the index so that a later edit can reselect the same method.
                .Cells(frm_waybillCard.cPaymentMethod.Index).Tag = cmo_method.SelectedIndex
                .Cells(frm_waybillCard.cPaymentComment.Index).Value = txt_comment.Text
            End With

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при сохранении платежа по накладной", ex, True)
            Return False
        End Try
    End Function

    Private Function newPayment() As Boolean
        Try
            ' The values are given in column order, so this depends on the grid's column layout.
            ' The cells below are addressed by fixed positions 3 and 5, not by the frm_waybillCard
            ' column indexes that savePayment uses.
            _dg_payments.Rows.Add(-1, Now, CDec(txt_paySumm.Text), cmo_method.Text, txt_comment.Text, "---")
            _dg_payments.Rows(_dg_payments.RowCount - 1).Cells(3).Tag = cmo_method.SelectedIndex
            _dg_payments.Rows(_dg_payments.RowCount - 1).Cells(5).Tag = -1
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при создании нового платежа по накладной", ex, True)
            Return False
        End Try
    End Function

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub

    Private Sub cmd_ok_Click(sender As Object, e As EventArgs) Handles cmd_ok.Click
        ' The checks run in order: empty sum, then no method, then numeric format. Any failure
        ' leaves the form open for correction.
        If txt_paySumm.Text.Length = 0 Then
            MessageBox.Show("Не указана сумма платежа.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If cmo_method.SelectedIndex = -1 Then
            MessageBox.Show("Не выбран способ оплаты для платежа.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'проверяем числовые поля
        If Not Funcs.checkNumericFields(New TextBox() {txt_paySumm}, False) Then Exit Sub

        Dim ok As Boolean = False
        ' The mode set in _show decides whether to append or overwrite. If that fails, the error
        ' has already been reported and the form stays open.
        If _newPayment Then ok = newPayment() Else ok = savePayment()
        If ok Then Me.Close()
    End Sub


    Private Sub txt_paySumm_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_paySumm.KeyPress
        ' Setting Handled to the helper's result suppresses the keystroke whenever the helper
        ' returns True.
        e.Handled = CheckValues.numericInTextbox(sender, e, 7, False, 2)
    End Sub
End Class
End Namespace
