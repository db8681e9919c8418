' Help popup that closes itself after a countdown shown on its button; closing it with the tick
' box set asks for confirmation before turning help display off.
Namespace RenviZo
Public Class frm_helpMsg

    Dim _timeOstalos As Integer

    Private Sub cmd_close_Click(sender As Object, e As EventArgs) Handles cmd_close.Click

        If chk_hideHelp.Checked = True Then 'если пользователь отметил "не показывать"
            Dim st = MsgBox("Вы уверены, что хотите отключить показ подсказок?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Внимание!")
            If st = vbYes Then
                CyvaZa.design.showHelp = False
            Else
                ' Declining the confirmation clears the box, so help stays enabled.
                chk_hideHelp.Checked = False
            End If
        Else

        End If

        Me.Close()
    End Sub

    Private Sub frm_helpMsg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        locate.translateForm(Me, Nothing) 'перевод
        _timeOstalos = 20 'задаем время показа
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick


        ' The check runs before the decrement: from 20 the button shows 19 down to 0, and the 21st
        ' tick closes the form.
        If _timeOstalos < 1 Then 'если время вышло
            Me.Close()
        End If

        _timeOstalos -= 1

        cmd_close.Text = "Ок (" & _timeOstalos & ")"


    End Sub
End Class
End Namespace
