Namespace RenviZo
''' <summary>
''' Карточка модификации товара (название и остаток) для состава товара с модификациями. В базу
''' ничего не пишет: значения возвращаются в переданный объект, карточка товара сохраняет их сама.
''' </summary>
Public Class frm_modificationCard

    Public Class modification
        Public name As String = ""
        Public stock As Decimal = 0
    End Class

    Private result As Boolean = False

    ''' <summary>
    ''' Показывает m; после "Готово" записывает введенные название и остаток в m и возвращает True.
    ''' При отмене m не меняется.
    ''' </summary>
    Public Function _show(m As modification) As Boolean
        result = False
        txt_name.Text = m.name
        txt_stock.Text = m.stock.ToString("0.####")
        ShowDialog()
        If result Then
            m.name = txt_name.Text.Trim
            m.stock = CDec(txt_stock.Text)
        End If
        Return result
    End Function

    Private Sub frm_modificationCard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BackColor = CyvaZa.design.backColor
        locate.translateForm(Me)
        formsDesign.setButtonStyle(cmd_ok, cmd_cancel)
        txt_name.Select()
    End Sub

    Private Sub cmd_ok_Click(sender As Object, e As EventArgs) Handles cmd_ok.Click
        If txt_name.Text.Trim.Length = 0 Then
            showTip("Не указано название", "Введите название модификации", txt_name, ToolTipIcon.Error, False, TipPosition.bottom)
            txt_name.Select()
            Exit Sub
        End If
        If Not checkNumericFields(New TextBox() {txt_stock}, True) Then
            txt_stock.Select()
            Exit Sub
        End If
        result = True
        Close()
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        result = False
        Close()
    End Sub

    Private Sub txt_stock_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_stock.KeyPress
        e.Handled = CheckValues.numericInTextbox(sender, e, 9, False, 4)
    End Sub

    Private Sub frm_modificationCard_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape : cmd_cancel.PerformClick()
            Case Keys.Enter : cmd_ok.PerformClick()
        End Select
    End Sub

End Class
End Namespace
