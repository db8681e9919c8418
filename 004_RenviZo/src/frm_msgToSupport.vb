Namespace RenviZo
Public Class frm_msgToSupport
    Public Sub _show(Optional ByVal errorMsg As String = "", Optional ByVal subject As String = "")
        ' Passing Nothing for errorMsg would throw here, so callers must pass a string; an empty
        ' one hides both the error label and the error box.
        Dim lblErr_Visible As Boolean = (errorMsg.Length > 0)
        lbl_error.Visible = lblErr_Visible
        txt_error.Visible = lblErr_Visible
        txt_error.Text = errorMsg

        ' The stored email is lower-cased before the Like test, so the match is case-insensitive;
        ' addresses matching the pattern leave name and email blank for the user to fill in.
        If Not (KEY.key_userEmail("key.tellavel").ToLower Like "*@vendor.example") Then
            txt_name.Text = KEY.key_User("key.tellavel")
            txt_email.Text = KEY.key_userEmail("key.tellavel")
        End If

        txt_subject.Text = subject
        ' The message box is cleared on each call so text from an earlier showing does not carry
        ' over.
        txt_message.Clear()

        ' Modal, so this call returns only after the form closes.
        Me.ShowDialog()
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub

    Private Sub cmd_ok_Click(sender As Object, e As EventArgs) Handles cmd_ok.Click
        If Not (txt_email.Text Like "*@*.*") Then
            MessageBox.Show("Неверно указан адрес электронной почты. Пожалуйста, укажите корректный адрес электронной почты, чтобы мы смогли связаться с Вами для ответа.", "",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The checks run in order (email, name, subject) and stop at the first failure, so only
        ' one warning appears at a time.
        If txt_name.TextLength < 3 Then
            MessageBox.Show("Имя слишком короткое, укажите, пожалуйста, Ваше имя и фамилию полностью.", "",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txt_subject.TextLength < 3 Then
            Funcs.showTip("Неверное значение", "Слишком короткая тема сообщения. Введите, пожалуйста, не менее 3 символов", txt_subject, ToolTipIcon.Error, False, Funcs.TipPosition.bottom)
            Exit Sub
        End If

        ' The dialog closes only when sending succeeds; on failure it stays open with the input
        ' intact so the user can retry.
        If sendToOmnidesk(txt_subject.Text, txt_error.Text, txt_message.Text, txt_name.Text, txt_email.Text, True) Then Me.Close()
    End Sub

    Public Function sendToOmnidesk(ByVal msgSubject As String, ByVal errMsg As String, ByVal userMsg As String,
                                   ByVal userName As String, ByVal userEmail As String, Optional ByVal withInformation As Boolean = True) As Boolean
        Try
            Dim fromMail As String = "support@helpdesk.example"
            Dim msgBody As String

            ' The body is HTML with #user:, #email: and #message_start#/#message_end# markers;
            ' line breaks in the user text and error text become <br>.
            msgBody = "#user:" & userName &
                "<br>" & "#email:" & userEmail &
                "<br>" & "#message_start#<br>" & "TELLAVEL.ID: " + KEY.getTellavelID("key.tellavel") + "<br>" & "<b>Сообщение:</b>" & "<br>" & Replace(userMsg, vbNewLine, "<br>") & "<br>" &
                "<hr>" &
                If(0 < errMsg.Length, "<b>Текст ошибки:</b><br>" & Replace(errMsg, vbNewLine, "<br>") & "<br>", "") & "#message_end#"

            E_mail.sendMail_viaSMTP(fromMail, msgSubject, msgBody, "")

            ' When withInformation is False nothing is shown and the caller learns the outcome
            ' only from the return value.
            If withInformation Then MessageBox.Show("Благодарим Вас за обращение в службу поддержки TELLAVEL.Market." & vbNewLine & vbNewLine &
                                                    "Специалист поддержки свяжется с Вами в ближайшее время по указанной электронной почте " + userEmail, "Обращение в службу поддержки зафиксировано!",
                                                    MessageBoxButtons.OK,
                                                    MessageBoxIcon.Information)
            Return True
        Catch ex As Exception
            ' Any exception while building or sending ends here; the object supplies the fallback
            ' contact address shown to the user.
            Dim pi As New Funcs.ParnterInfo
            If withInformation Then MessageBox.Show("Не удалось отправить сообщение в службу поддержки. Попробуйте сделать это позднее или обратитесь в техническую поддержку TELLAVEL.Market по электронной почте " + pi.email, "TELLAVEL.Market - ошибка фиксации обращения ",
                                                    MessageBoxButtons.OK,
                                                    MessageBoxIcon.Stop)
            frm_errorMsg.error("Ошибка отправки сообщения в тех. поддержку", ex, False)
            Return False
        End Try
    End Function

    Private Sub frm_msgToSupport_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Runs before the form first appears, translating its text and applying the shared
        ' background color.
        locate.translateForm(Me, Nothing)
        Me.BackColor = CyvaZa.design.backColor
    End Sub
End Class
End Namespace
