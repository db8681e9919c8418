' Lists users by their shortened client names and records which entry was picked when OK is
' clicked.
Namespace RenviZo
Public Class frm_selectUser
    Public userId As Integer

    Private Sub frm_selectUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmo_users.Items.Clear()

        Dim dt_users As DataTable = SQL.SQLSelect("SELECT c.name FROM clients as c, users as u WHERE u.client_id=c.id").Tables(0)
        For Each row As DataRow In dt_users.Rows
            cmo_users.Items.Add(Funcs.short_name(row.Item(0).ToString))
        Next
    End Sub

    Private Sub cmd_ok_Click(sender As Object, e As EventArgs) Handles cmd_ok.Click
        ' The list index is zero-based and follows query row order, not a database id; it is -1 if
        ' nothing was selected.
        userId = cmo_users.SelectedIndex
        PublicSub.Nlogger.Debug("user id: " & userId)
        Me.Close()
    End Sub
End Class
End Namespace
