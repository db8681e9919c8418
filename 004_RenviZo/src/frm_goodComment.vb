Namespace RenviZo
''' <summary>
''' Ввод комментария к товару или 2D штрих-кода марки. Возвращает введенный текст, при отмене -
''' прежний комментарий.
''' </summary>
Public Class frm_goodComment
    Private oldValue As String = String.Empty
    Private _needEnglish As Boolean
    Private _required As Boolean
    Private _selectOld As Boolean
    Private result As String = String.Empty

    ''' <summary>
    ''' selectOld выделяет прежний текст, чтобы новый ввод (сканер) заменил его; maxLength - предел
    ''' длины (-1 - без предела); needEnglish - код вводится латиницей: символы русской раскладки
    ''' заменяются символами тех же клавиш английской; required - пустое значение не принимается.
    ''' </summary>
    Public Function _show(oldComment As String, goodName As String, selectOld As Boolean, maxLength As Integer,
                          needEnglish As Boolean, required As Boolean) As String
        Try
            oldValue = If(oldComment, String.Empty)
            result = oldValue
            _needEnglish = needEnglish
            _required = required
            _selectOld = selectOld
            lbl_name.Text = goodName
            txt_comment.MaxLength = If(maxLength > 0, maxLength, 32767)
            txt_comment.Text = oldValue
            lbl_hint.Visible = needEnglish
            cmd_keyboard.Visible = CyvaZa.cafe.isTouchScreen
            Me.ShowDialog()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка ввода комментария к товару", ex, True)
        End Try
        Return result
    End Function

    Private Sub cmdOkPress() Handles cmd_ok.Click
        Dim value As String = txt_comment.Text.Trim
        If _required And value.Length = 0 Then
            showTip("Неверное значение", "Необходимо ввести значение", txt_comment, ToolTipIcon.Warning, False, TipPosition.bottom)
            Exit Sub
        End If
        result = value
        Me.Close()
    End Sub

    Private Sub cmd_cancel_Click() Handles cmd_cancel.Click
        result = oldValue
        Me.Close()
    End Sub

    Private Sub txt_comment_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_comment.KeyPress
        If Not _needEnglish Then Exit Sub
        e.KeyChar = reTranslit.ConvertRuToEnByKBL(e.KeyChar)(0)
    End Sub

    Private Sub cmd_keyboard_Click(sender As Object, e As EventArgs) Handles cmd_keyboard.Click
        Dim kb As New keyboard
        Dim text As String = kb.TextFromKeyboard(lbl_name.Text, txt_comment.Text)
        If Not kb.isCancel Then txt_comment.Text = text
    End Sub

    Private Sub frm_goodComment_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is on; a scanner ends the code with Enter, which confirms instead of starting a
        ' new line.
        Select Case e.KeyCode
            Case Keys.Enter : e.SuppressKeyPress = True : cmdOkPress()
            Case Keys.Escape : cmd_cancel_Click()
        End Select
    End Sub

    Private Sub frm_goodComment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        translateForm(Me, lbl_name, txt_comment)
        setButtonStyle(cmd_ok, cmd_cancel, New Button() {cmd_keyboard}, Nothing)
    End Sub

    Private Sub frm_goodComment_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        txt_comment.Select()
        If _selectOld Then txt_comment.SelectAll() Else txt_comment.SelectionStart = txt_comment.TextLength
    End Sub

End Class
End Namespace
