Namespace RenviZo
Public Class frm_selectPeriod

    Dim _result As Boolean = False

    ''' <summary>
    ''' Показывает форму выбора периода
    ''' </summary>
    ''' <param name="dateFrom">начало периода; после "Готово" в нем выбранная дата</param>
    ''' <param name="dateTo">конец периода; после "Готово" в нем выбранная дата</param>
    ''' <returns>True, если период выбран кнопкой "Готово"</returns>
    ''' <remarks>Closing the window any other way leaves both dates as they were passed.</remarks>
    Public Function _show(ByRef dateFrom As Date, ByRef dateTo As Date) As Boolean
        _result = False

        Me.dt_from.Value = dateFrom
        Me.dt_to.Value = dateTo

        locate.translateForm(Me)
        formsDesign.setButtonStyle(cmd_ok)
        Me.BackColor = CyvaZa.design.backColor
        Me.ShowDialog()

        If _result Then
            dateFrom = Me.dt_from.Value
            dateTo = Me.dt_to.Value
        End If
        Return _result
    End Function

    Private Sub cmd_ok_Click(sender As Object, e As EventArgs) Handles cmd_ok.Click
        ' A start after the end is refused, so the caller always gets a period in order.
        If dt_from.Value.Date > dt_to.Value.Date Then
            MessageBox.Show("Дата начала периода не может быть позже даты окончания.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        _result = True
        Me.Close()
    End Sub

End Class
End Namespace
