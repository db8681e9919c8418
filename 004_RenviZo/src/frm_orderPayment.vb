Namespace RenviZo
Public Class frm_orderPayment
    ''' <summary>
    ''' Chooses what OK does: True appends a new row to the payments grid, False overwrites the
    ''' currently selected row.
    ''' </summary>
    Dim _newPayment As Boolean = True
    Dim _dg_payments As DataGridView = Nothing
    ''' <summary>
    ''' Column indices into the payments grid for the sum, method and comment cells. `_show` sets
    ''' them, and both save paths write through them.
    ''' </summary>
    Dim _cSumInd As Integer = 0
    Dim _cMethodInd As Integer = 0
    Dim _cCommInd As Integer = 0

#Region "--- Закрытие формы --------------------------------------------------"
    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub
#End Region

#Region "--- Показать форму --------------------------------------------------"
    Private Sub frm_orderPayment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        locate.translateForm(Me, Nothing)
        formsDesign.setButtonStyle(cmd_ok, cmd_cancel, Nothing, Nothing)

        Me.BackColor = CyvaZa.design.backColor
    End Sub

    ''' <summary>
    ''' Entry point instead of Show. It stores the grid and column indices, refills the controls,
    ''' then opens the form modally. In home work mode it only warns and returns, so the dialog
    ''' never opens.
    ''' </summary>
    Public Overloads Sub _show(dg_paymnet As DataGridView, newPay As Boolean, payMethods() As String, cSumInd As Integer, cMethodInd As Integer, cCommInd As Integer)
        If CyvaZa.main.workMode = CyvaZa.workModes.home Then
            MessageBox.Show("Действие недоступно в режиме Дом\Офис.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        _newPayment = newPay
        _dg_payments = dg_paymnet
        _cSumInd = cSumInd
        _cMethodInd = cMethodInd
        _cCommInd = cCommInd

        txt_paySumm.Clear()
        txt_comment.Clear()
        cmo_method.Items.Clear()
        ' The list is rebuilt on every call. The method Tag stored in grid cells is an index into
        ' this list, so payMethods must keep the same order between calls.
        cmo_method.Items.AddRange(payMethods)

        If Not newPay Then
            ' Editing needs exactly one selected row. With zero or several selected rows the
            ' warning is shown and the dialog is not opened at all.
            If Not _dg_payments.SelectedRows.Count = 1 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The sum is shown with two decimals via "N2". `savePayment` later parses this text
            ' back with CDec.
            txt_paySumm.Text = CDec(_dg_payments.SelectedRows(0).Cells(cSumInd).Value).ToString("N2")
            ' The method is restored from the cell's Tag index, not matched by its text.
            cmo_method.SelectedIndex = CInt(_dg_payments.SelectedRows(0).Cells(cMethodInd).Tag)
            txt_comment.Text = _dg_payments.SelectedRows(0).Cells(cCommInd).Value.ToString
        Else

        End If

        Me.ShowDialog()
    End Sub
#End Region

#Region "--- Контроль ввода --------------------------------------------------"
    Private Sub txt_paySumm_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_paySumm.KeyPress
        e.Handled = CheckValues.numericInTextbox(sender, e, 7, False, 2)
    End Sub
#End Region

    ''' <summary>
    ''' Writes the edited values back into the same selected row and columns that `_show` read. Any
    ''' conversion error is reported and returns False, which keeps the form open.
    ''' </summary>
    Private Function savePayment() As Boolean
        Try
            Dim row = _dg_payments.SelectedRows(0)
            row.Cells(_cSumInd).Value = CDec(txt_paySumm.Text)
            row.Cells(_cMethodInd).Value = cmo_method.Text
            ' Keeping the index in Tag lets the next edit reselect the method.
            row.Cells(_cMethodInd).Tag = cmo_method.SelectedIndex
            row.Cells(_cCommInd).Value = txt_comment.Text

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при сохранении платежа по накладной", ex, True)
            Return False
        End Try
    End Function

    Private Function newPayment() As Boolean
        Try
            ' Values are positional, so their order must match the grid's column order. A new row
            ' gets -1 in the first column, the current time, and "---" in the sixth column.
            _dg_payments.Rows.Add(-1, Now, CDec(txt_paySumm.Text), cmo_method.Text, txt_comment.Text, "---")

            ' The row just added is the last one, so RowCount - 1 addresses it.
            _dg_payments.Rows(_dg_payments.RowCount - 1).Cells(_cMethodInd).Tag = cmo_method.SelectedIndex

            _dg_payments.Rows(_dg_payments.RowCount - 1).Cells(5).Tag = -1 ' id платежа - при создании количество платежей в таблице лог равно  -1


            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при создании нового платежа по накладной", ex, True)
            Return False
        End Try

    End Function

    Private Sub cmd_ok_Click(sender As Object, e As EventArgs) Handles cmd_ok.Click
        ' Only emptiness is checked here. Text that CDec cannot parse fails inside
        ' `newPayment`/`savePayment`, and the form stays open.
        If txt_paySumm.Text.Length = 0 Then
            txt_paySumm.Select()
            Funcs.showTip("Не указана сумму", "Необходимо указать сумму платежа.", txt_paySumm, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom)
            Exit Sub
        End If

        If cmo_method.SelectedIndex = -1 Then
            MessageBox.Show("Не выбран способ оплаты для платежа.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim res As Boolean = False
        If _newPayment Then
            res = newPayment()
        Else
            res = savePayment()
        End If

        ' The form closes only after a successful write to the grid.
        If res Then
            Me.Close()
        End If

    End Sub

End Class
End Namespace
