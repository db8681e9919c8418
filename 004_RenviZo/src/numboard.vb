Namespace RenviZo
''' <summary>
''' Экранная цифровая клавиатура. Введенное значение остается в txt_pass после закрытия; при отмене
''' поле пустое, и вызывающий код подставляет свое значение по умолчанию.
''' </summary>
Public Class numboard

    ''' <summary>
    ''' Показывает клавиатуру с заголовком title. isPassword скрывает ввод и запрещает дробную часть
    ''' (пин-код).
    ''' </summary>
    Public Sub ShowBoard(ByVal title As String, ByVal isPassword As Boolean)
        Me.Text = title
        txt_pass.PasswordChar = If(isPassword, "*"c, Nothing)
        cmd_dot.Enabled = Not isPassword
        Me.ShowDialog()
    End Sub

    Private Sub digit_Click(sender As Object, e As EventArgs) Handles cmd_0.Click, cmd_1.Click, cmd_2.Click, cmd_3.Click, cmd_4.Click, cmd_5.Click, cmd_6.Click, cmd_7.Click, cmd_8.Click, cmd_9.Click
        txt_pass.Text &= DirectCast(sender, Button).Text
        focusTxt()
    End Sub

    Private Sub cmd_dot_Click(sender As Object, e As EventArgs) Handles cmd_dot.Click
        ' Only one separator; an empty field gets a leading zero.
        If txt_pass.Text.Contains(cmd_dot.Text) Then Exit Sub
        If txt_pass.TextLength = 0 Then txt_pass.Text = "0"
        txt_pass.Text &= cmd_dot.Text
        focusTxt()
    End Sub

    Private Sub cmd_back_Click(sender As Object, e As EventArgs) Handles cmd_back.Click
        If txt_pass.TextLength = 0 Then
            cancelBoard()
        Else
            txt_pass.Text = txt_pass.Text.Substring(0, txt_pass.TextLength - 1)
            focusTxt()
        End If
    End Sub

    Private Sub cmd_OK_Click(sender As Object, e As EventArgs) Handles cmd_OK.Click
        Me.Close()
    End Sub

    Private Sub cancelBoard()
        txt_pass.Clear()
        Me.Close()
    End Sub

    Private Sub numboard_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then cancelBoard()
    End Sub

    ''' <summary>
    ''' С клавиатуры принимаются цифры и один разделитель; точка и запятая дают разделитель культуры.
    ''' </summary>
    Private Sub txt_pass_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_pass.KeyPress
        If Char.IsControl(e.KeyChar) Or Char.IsDigit(e.KeyChar) Then Exit Sub
        e.Handled = True
        If (e.KeyChar = "."c Or e.KeyChar = ","c) And cmd_dot.Enabled Then cmd_dot_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' As on the keyboard form, the back key shows a cross while the field is empty, because it then
    ''' cancels.
    ''' </summary>
    Private Sub txt_pass_TextChanged(sender As Object, e As EventArgs) Handles txt_pass.TextChanged
        cmd_back.BackgroundImage = If(txt_pass.TextLength = 0, My.Resources.ic_close_black_48dp, My.Resources.ic_chevron_left_black_48dp)
    End Sub

    Private Sub focusTxt()
        txt_pass.Focus()
        txt_pass.SelectionStart = txt_pass.TextLength
        txt_pass.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' The form is a shared default instance that is only hidden on close, so each showing starts
    ''' with an empty field.
    ''' </summary>
    Private Sub numboard_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            txt_pass.Clear()
            focusTxt()
        End If
    End Sub

    Private Sub numboard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.BackColor = CyvaZa.design.backColor
            ' translateForm rewrites Me.Text, so the caller's title is kept.
            Dim thisTitle = Me.Text
            formsDesign.setButtonStyle(cmd_OK, Nothing, New Button() {cmd_0, cmd_1, cmd_2, cmd_3, cmd_4, cmd_5, cmd_6, cmd_7, cmd_8, cmd_9, cmd_dot, cmd_back}, Nothing)
            locate.translateForm(Me, Nothing)
            Me.Text = thisTitle
            cmd_dot.Text = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки формы экранной цифровой клавиатуры", ex, True)
        End Try
    End Sub

End Class
End Namespace
