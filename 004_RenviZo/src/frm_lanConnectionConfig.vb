' Dialog for editing a network address. _show fills the text box with the current value, shows the
' form modally, and returns either the edited text or the original value. _result turns True only
' through the save button, so closing the form any other way returns the original.
Namespace RenviZo
Public Class frm_lanConnectionConfig


    Dim _result As Boolean = False
    Dim _oldValue As String

    ''' <summary>
    ''' Сохраняет и закрывает форму
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmd_save_Click(sender As Object, e As EventArgs) Handles cmd_save.Click
        _result = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Показывает форму
    ''' </summary>
    ''' <param name="value"></param>
    ''' <remarks></remarks>
    Public Function _show(value As String) As String
        _oldValue = value

        Me.txt_netWorkAddress.Text = value

        locate.translateForm(Me)
        formsDesign.setButtonStyle(cmd_save)
        Me.BackColor = CyvaZa.design.backColor
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ShowDialog()
        ' ShowDialog blocks until the form closes, so _result is final by this point.
        If _result Then
            Return Me.txt_netWorkAddress.Text()
        Else
            Return _oldValue
        End If
    End Function


End Class
End Namespace
