' A modal dialog for editing a decimal amount: _show loads the caller's value, blocks on
' ShowDialog, and writes the confirmed amount back through the ByRef argument only when OK
' succeeded.
Namespace RenviZo
Public Class frm_moneyInsert
    Private oldSumm As Decimal = 0
    Private newSumm As Decimal = 0
    Private succes As Boolean
    Public Function _show(ByRef _oldSumm As Decimal) As Boolean
        Me.Enabled = True
        oldSumm = _oldSumm
        ' F2 shows two decimals, so an amount of 5 appears as 5.00.
        txt_InSumm.Text = oldSumm.ToString("F2")
        txt_InSumm.Select()
        txt_InSumm.SelectAll()
        Me.ShowDialog()
        ' succes is set False in Load and True only in cmdOkPress, so cancelling leaves the
        ' caller's value as it was.
        If succes Then _oldSumm = newSumm
        Return succes
    End Function

    Private Sub cmdOkPress() Handles cmd_ok.Click
        ' If validation fails, nothing is set and the dialog stays open.
        If checkNumericFields(New TextBox() {Me.txt_InSumm}, True) = True Then
            newSumm = CType(txt_InSumm.Text, Decimal)
            succes = True
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub txt_InSumm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_InSumm.KeyPress
        ' Setting Handled to True discards the typed key.
        e.Handled = numericInTextbox(sender, e, 12, False, 2)
    End Sub

    Private Sub cmd_cancel_Click() Handles cmd_cancel.Click
        newSumm = oldSumm
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter and Escape reuse the same handlers as the buttons.
    ''' </summary>
    Private Sub frm_moneyInsert_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdOkPress()
        End If
        If e.KeyCode = Keys.Escape Then
            cmd_cancel_Click()
        End If
    End Sub
    Private Sub frm_moneyInsert_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = design.backColor
        translateForm(Me, Nothing)
        setButtonStyle(cmd_ok, cmd_cancel, Nothing, Nothing)
        succes = False
    End Sub

End Class
End Namespace
