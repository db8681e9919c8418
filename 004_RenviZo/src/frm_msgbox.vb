' A custom modal message box: _show sets the title, text, up to three buttons and an icon, then
' blocks in ShowDialog until a click handler records a DialogResult in _result and closes the
' form. Each click handler chooses its result from the button layout stored in _buttns, so _show
' must set _buttns before the form is shown. If the form closes without a button click, _result
' keeps the None value set just before ShowDialog, and _show returns DialogResult.None.
Namespace RenviZo

Public Class frm_msgbox
    Private _result As DialogResult
    Private _buttns As MessageBoxButtons
    Public Function _show(ByVal messge As String, ByVal title As String,
                          ByVal buttns As MessageBoxButtons, ByVal icon As MessageBoxIcon,
                          Optional cmd1Text As String = "", Optional cmd2Text As String = "", Optional cmd3Text As String = "") As DialogResult
        Me.Text = title
        lbl_message.Text = messge
        _buttns = buttns
        ' Each layout fills buttons from the left: cmd_1 is always visible and unused buttons are
        ' hidden. A MessageBoxButtons value not listed here leaves the buttons as they were, and
        ' the click handlers then leave _result at None.
        Select Case buttns
            Case MessageBoxButtons.OK
                cmd_1.Visible = True
                cmd_1.Text = "OK"
                cmd_2.Visible = False
                cmd_3.Visible = False
                formsDesign.setButtonStyle(cmd_1, Nothing, Nothing, Nothing)
            Case MessageBoxButtons.OKCancel
                cmd_1.Visible = True
                cmd_1.Text = "OK"
                cmd_2.Visible = True
                cmd_2.Text = "Отмена"
                cmd_3.Visible = False
                formsDesign.setButtonStyle(cmd_1, cmd_2, Nothing, Nothing)
            Case MessageBoxButtons.AbortRetryIgnore
                cmd_1.Visible = True
                cmd_1.Text = "Прервать"
                cmd_2.Visible = True
                cmd_2.Text = "Повторить"
                cmd_3.Visible = True
                cmd_3.Text = "Пропустить"
                formsDesign.setButtonStyle(Nothing, Nothing, {cmd_1, cmd_2, cmd_3}, Nothing)
            Case MessageBoxButtons.YesNoCancel
                cmd_1.Visible = True
                cmd_1.Text = "Да"
                cmd_2.Visible = True
                cmd_2.Text = "Нет"
                cmd_3.Visible = True
                cmd_3.Text = "Отмена"
                formsDesign.setButtonStyle(cmd_1, cmd_2, {cmd_3}, Nothing)
            Case MessageBoxButtons.YesNo
                cmd_1.Visible = True
                cmd_1.Text = "Да"
                cmd_2.Visible = True
                cmd_2.Text = "Нет"
                cmd_3.Visible = False
                formsDesign.setButtonStyle(cmd_1, cmd_2, Nothing, Nothing)
            Case MessageBoxButtons.RetryCancel
                cmd_1.Visible = True
                cmd_1.Text = "Повторить"
                cmd_2.Visible = True
                cmd_2.Text = "Отмена"
                cmd_3.Visible = False
                formsDesign.setButtonStyle(Nothing, Nothing, {cmd_1, cmd_2}, Nothing)
        End Select
        ' Error also covers Hand and Stop, Warning covers Exclamation, and Information covers
        ' Asterisk, since these enum names share values. Any other icon, such as None, gets the
        ' generic outline image.
        Select Case icon
            Case MessageBoxIcon.Error
                picture1.Image = My.Resources.Resources.msg_error
            Case MessageBoxIcon.Warning
                picture1.Image = My.Resources.Resources.msg_warning
            Case MessageBoxIcon.Information
                picture1.Image = My.Resources.Resources.msg_info
            Case MessageBoxIcon.Question
                picture1.Image = My.Resources.Resources.msg_question
            Case Else
                picture1.Image = My.Resources.Resources.ic_info_outline_black_48dp
        End Select

        ' Custom captions are applied after the layout step and replace a default only when
        ' non-empty. The returned value still follows the layout: with YesNo and cmd1Text "Save",
        ' the buttons read "Save" and "Нет", and clicking the first one returns Yes.
        If cmd1Text.Length > 0 Then cmd_1.Text = cmd1Text
        If cmd2Text.Length > 0 Then cmd_2.Text = cmd2Text
        If cmd3Text.Length > 0 Then cmd_3.Text = cmd3Text

        ' The returned answer is taken from _result, set by the button clicked on this form.
        _result = DialogResult.None
        ' ShowDialog blocks until a click handler calls Close, so _result holds the user's choice
        ' when it is read on the next line.
        Me.ShowDialog()
        _show = _result

    End Function

    ''' <summary>
    ''' cmd_1 always carries the first choice of the layout, so its result depends only on _buttns.
    ''' </summary>
    Private Sub cmd_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_1.Click
        Select Case _buttns
            Case MessageBoxButtons.OK
                _result = DialogResult.OK
            Case MessageBoxButtons.OKCancel
                _result = DialogResult.OK
            Case MessageBoxButtons.AbortRetryIgnore
                _result = DialogResult.Abort
            Case MessageBoxButtons.YesNoCancel
                _result = DialogResult.Yes
            Case MessageBoxButtons.YesNo
                _result = DialogResult.Yes
            Case MessageBoxButtons.RetryCancel
                _result = DialogResult.Retry
        End Select
        Me.Close()
    End Sub

    ''' <summary>
    ''' The OK layout hides cmd_2 and has no case here, so _result would stay None for it.
    ''' </summary>
    Private Sub cmd_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_2.Click
        Select Case _buttns
            Case MessageBoxButtons.OKCancel
                _result = DialogResult.Cancel
            Case MessageBoxButtons.AbortRetryIgnore
                _result = DialogResult.Retry
            Case MessageBoxButtons.YesNoCancel
                _result = DialogResult.No
            Case MessageBoxButtons.YesNo
                _result = DialogResult.No
            Case MessageBoxButtons.RetryCancel
                _result = DialogResult.Cancel
        End Select
        Me.Close()
    End Sub

    ''' <summary>
    ''' cmd_3 is visible only in the AbortRetryIgnore and YesNoCancel layouts, so only those two
    ''' have a case here.
    ''' </summary>
    Private Sub cmd_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_3.Click
        Select Case _buttns
            Case MessageBoxButtons.AbortRetryIgnore
                _result = DialogResult.Ignore
            Case MessageBoxButtons.YesNoCancel
                _result = DialogResult.Cancel
        End Select
        Me.Close()
    End Sub

    Private Sub cmd_3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_3.GotFocus, cmd_2.GotFocus, cmd_3.GotFocus
    End Sub
    
End Class
End Namespace
