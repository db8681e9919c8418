' Builds the user list. A workstation in network client state asks the server for it; otherwise it
' comes from the local database, with users joined to clients for the display name.
' getListForClient turns that list into JSON for client requests.
Imports Newtonsoft.Json

Namespace RenviZo.entity
Public Class tellavel_users

    Public Shared Function getList() As List(Of user)
        If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
            Return TellavelClient.getUsersList()
        End If
        ' The comma join with a WHERE clause is an inner join, so a user with no matching client
        ' row is left out of the list.
        Dim dataset = SQL.SQLSelect("SELECT u.id as id, c.name as name, u.alias as alias, u.rules as rules, u.pass as pass, u.is_deleted as is_deleted, u.is_kicked as is_kicked, u.status as status, u.tellavel_id as tellavel_id FROM users as u, clients as c WHERE u.client_id=c.id")
        Dim list As New List(Of user)
        For Each row As DataRow In dataset.Tables(0).Rows
            ' is_kicked and is_deleted are stored as integers, and only the value 1 is read as
            ' True.
            Dim user As New user With {
            .id = row("id"),
            .name = row("name").ToString,
            .alias = row("alias").ToString,
            .accessLevel = row("rules"),
            .password = row("pass").ToString,
            .isKicked = CInt(row("is_kicked")) = 1,
            .isDelete = CInt(row("is_deleted")) = 1,
            .status = row("status"),
            .tellavel_id = row("tellavel_id").ToString
            }
            list.Add(user)
        Next
        Return list
    End Function

    Public Shared Function getListForClient() As String
        Try
            ' Any failure while loading or serializing gives an empty string, so callers cannot
            ' tell an error apart from having no data.
            Return JsonConvert.SerializeObject(getList())
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

End Class
End Namespace
