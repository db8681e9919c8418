' Saves four mobile-payment fields into the Main section of mobilePaySetup.xml, passing each text
' through CryptInfo before writing, then closes the form.
Namespace RenviZo
Public Class frm_MobilePaysSetup
    Private Sub cmd_save_Click(sender As System.Object, e As System.EventArgs) Handles cmd_save.Click
        setSetup("Main", "valetNum", CryptInfo(txt_valetNumber.Text), "mobilePaySetup.xml", True)
        setSetup("Main", "login", CryptInfo(txt_login.Text), "mobilePaySetup.xml", True)
        setSetup("Main", "pass", CryptInfo(txt_pass.Text), "mobilePaySetup.xml", True)
        setSetup("Main", "payPass", CryptInfo(txt_payPass.Text), "mobilePaySetup.xml", True)
        Me.Close()
    End Sub
End Class
End Namespace
