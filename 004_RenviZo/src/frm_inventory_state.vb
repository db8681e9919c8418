' Modal dialog that lets the user either pause or finish an inventory. _show styles and translates
' the form, blocks until the form closes, and returns the button choice.
Namespace RenviZo
Public Class frm_inventory_state
    Dim state As Integer

    ''' <returns>0 - приостановка,1 - завершение инвентаризации</returns>
    Public Function _show() As Integer
        Me.BackColor = CyvaZa.design.backColor
        formsDesign.setButtonStyle(cmd_end, Nothing, New Button() {cmd_pause}, Nothing)

        locate.translateForm(Me, Nothing)

        ' The state is reset before each showing, so closing the window without pressing a button
        ' returns -1 rather than an earlier choice.
        state = -1

        Me.ShowDialog()
        Return state
    End Function

    Private Sub cmd_end_Click(sender As Object, e As EventArgs) Handles cmd_end.Click
        state = 1
        Me.Close()
    End Sub

    Private Sub cmd_pause_Click(sender As Object, e As EventArgs) Handles cmd_pause.Click
        state = 0
        Me.Close()
    End Sub

End Class
End Namespace
