' Loads and saves one user's salary settings (rate, tax, bonus, schedule) as keys in an INI
' section named after userID. There is one INI file for each selected point and month. getValues
' runs on form load and whenever the month changes, so the text boxes always show the chosen
' month. userID must be set before the form loads.
Namespace RenviZo
Public Class frm_SalarySetup
    Public userID As Integer

    Private Sub getValues()


        Dim point_id As String = Main.selectedPoint.id
        ' The "M.yyyy" format has no leading zero on the month. cmd_save_Click builds the path the
        ' same way, and it must stay identical or reloads will miss the saved values.
        Dim ini As String = CyvaZa.remoteControl.dataPath & "\salary\" & point_id & "\" & calendar_month.Value.ToString("M.yyyy") & ".ini"

        txt_rate.Text = INIs.GetINIsetup("user" & userID, "rate", ini, False)
        txt_tax.Text = INIs.GetINIsetup("user" & userID, "tax", ini, False)
        txt_bonus.Text = INIs.GetINIsetup("user" & userID, "bonus", ini, False)
        txt_shcedule.Text = INIs.GetINIsetup("user" & userID, "schedule", ini, False)
    End Sub

    Private Sub calendar_month_ValueChanged(sender As Object, e As EventArgs) Handles calendar_month.ValueChanged
        getValues()
    End Sub

    Private Sub frm_SalarySetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        getValues()
    End Sub


    Private Sub cmd_save_Click(sender As Object, e As EventArgs) Handles cmd_save.Click

      
        Dim point_id As String = Main.selectedPoint.id
        Dim ini As String = CyvaZa.remoteControl.dataPath & "\salary\" & point_id & "\" & calendar_month.Value.ToString("M.yyyy") & ".ini"

        INIs.SetINIsetup("user" & userID, "rate", txt_rate.Text, ini, False)
        INIs.SetINIsetup("user" & userID, "tax", txt_tax.Text, ini, False)
        INIs.SetINIsetup("user" & userID, "bonus", txt_bonus.Text, ini, False)
        INIs.SetINIsetup("user" & userID, "schedule", txt_shcedule.Text, ini, False)
        ' int_rate is not shown on this form, so every save resets it to "0".
        INIs.SetINIsetup("user" & userID, "int_rate", "0", ini, False)
        MsgBox("Настройки для " & calendar_month.Value.ToString("MMMM.yyyy") & " сохранены.")
    End Sub
End Class
End Namespace
