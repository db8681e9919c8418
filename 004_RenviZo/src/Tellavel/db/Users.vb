' Reads rows of the users table into user objects, optionally only those not deleted and not
' kicked. Each user finds its client by matching clientId against the full client list. If loading
' fails, the error is shown through frm_errorMsg, and the rows added before the failure are still
' returned.
Namespace RenviZo.tellavel.db
    Friend Structure Users
        Class user
            Property id As Integer
            Property [alias] As String = String.Empty
            Property clientId As Integer
            Property dateIn As Date
            Property dateOut As Date
            Property password As String
            Property rules As Integer
            Property isOnline As Boolean
            Property isKicked As Boolean
            Property isDeleted As Boolean
            Property tellavelId As String

            Public Function getClient() As clientsAndGroups.client
                Dim clList = RenviZo.tellavel.db.clientsAndGroups.client.getClientsList(False, -1)
                ' Fetches the whole client list on every call. First() throws if no client has
                ' this clientId.
                Return (From cl In clList Where cl.id = Me.clientId).First()
            End Function
        End Class

        Public Shared Function GetUsersList(Optional onlyActive As Boolean = False) As List(Of user)
            GetUsersList = New List(Of user)

            Try
                ' With onlyActive set, a WHERE clause drops rows where is_deleted or is_kicked is
                ' nonzero. The status column feeds isOnline.
                For Each row As DataRow In SQL.SQLSelect("SELECT id as id, alias as alias, client_id as client_id, date_in as date_in, date_out as date_out, pass as pass, rules as rules, status as status, is_kicked as is_kicked, is_deleted as is_deleted, tellavel_id as tellavel_id FROM users" & If(onlyActive, " WHERE is_deleted=0 and is_kicked=0", "")).Tables(0).AsEnumerable
                    ' A flag is True only when its integer column equals 1, so 2 reads as False. A
                    ' NULL in a converted column throws and ends the loop in the Catch block.
                    GetUsersList.Add(New user With {
                        .id = CInt(row.Item("id")),
                        .[alias] = row.Item("alias").ToString(),
                        .clientId = CInt(row.Item("client_id")),
                        .dateIn = CDate(row.Item("date_in")),
                        .dateOut = CDate(row.Item("date_out")),
                        .tellavelId = row.Item("tellavel_id").ToString(),
                        .isDeleted = CInt(row.Item("is_deleted")) = 1,
                        .isKicked = CInt(row.Item("is_kicked")) = 1,
                        .isOnline = CInt(row.Item("status")) = 1,
                        .password = row.Item("pass").ToString(),
                        .rules = CInt(row.Item("rules"))
                                  })
                Next
            Catch ex As Exception
                frm_errorMsg.error("Ошибка загрузки списка сотрудников", ex, True)
            End Try
        End Function
    End Structure
End Namespace
