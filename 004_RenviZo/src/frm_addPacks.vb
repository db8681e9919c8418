' Validates the package name, price and commission, then stores the three values under one new
' section in packs.xml through CyvaZa.setSetup and closes the form.
Namespace RenviZo
Public Class frm_addPacks

    Private Sub cmd_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_ok.Click
        Try

            ' Names under five characters are rejected: "Basic" (5) passes, "Pro" (3) shows the
            ' message and nothing is saved.
            If txt_name.TextLength < 5 Then
                MsgBox("Название пакета должно содержать не менее 5 символов")
                Exit Sub
            End If

            ' Price and commission must be numeric; they are saved as typed text.
            If (txt_comis.TextLength < 1 Or txt_summ.TextLength < 1 OrElse Not IsNumeric(txt_comis.Text) OrElse Not IsNumeric(txt_summ.Text)) Then
                MsgBox("Неверно указана сумма или комиссия")
                Exit Sub
            End If

            ' A fresh GUID gives every package its own "pack-<guid>" section, so two packages with
            ' the same name never overwrite each other.
            Dim newid As String = Guid.NewGuid().ToString()

            CyvaZa.setSetup("pack-" & newid, "name", txt_name.Text, "packs.xml", True)
            CyvaZa.setSetup("pack-" & newid, "summ", txt_summ.Text, "packs.xml", True)
            CyvaZa.setSetup("pack-" & newid, "comis", txt_comis.Text, "packs.xml", True)

            ' The form closes only after all three writes succeed; if any write throws, it stays
            ' open and the error message appears.
            Me.Close()
        Catch ex As Exception
            MsgBox("В программе возникла ошибка, сообщите, пожалуйста, об этом разработчику. Текст ошибки : " & ex.Message)
        End Try
    End Sub
End Class
End Namespace
