' On load, the form is translated, the logo is cleared in the demonstration build and the version
' line is built; the two link labels open site pages through Funcs.gotoSite.
Namespace RenviZo
Public NotInheritable Class About

    Private Sub AboutBox1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        locate.translateForm(Me, New Object() {Me.LabelVersion, Me.lbl_copyright})

        Try

            If Main.demonstrationVersion Then
                LogoPictureBox.Image = Nothing
            End If

            Dim betaVer As String = If(CyvaZa.main.updateBetaChanel = True, " BETA", "")
            ' The date in parentheses is the last write time of Market.exe in the application
            ' folder, cut to its date part; any exception here goes to the error form instead.
            LabelVersion.Text = "Версия " & Funcs.tellavelVersion() & betaVer & vbCrLf &
                                "(" & My.Computer.FileSystem.GetFileInfo(Funcs.Paths.AppPath & "\Market.exe").LastWriteTime.Date & ")"

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке формы", ex, True)
        End Try

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Funcs.gotoSite("", "frm_about.lbl_gotoSite", True, True)
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles lbl_copyright.Click
        Funcs.gotoSite("copyright", "frm_about.lbl_copyright", True, True)
    End Sub
End Class
End Namespace
