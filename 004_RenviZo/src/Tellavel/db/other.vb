' Reads every supplier row from the database into supplier objects. getSupplieersList runs one
' SELECT, takes the first table of the result, and maps each row to a supplier, turning the
' numeric is_deleted column into a Boolean.
Namespace RenviZo.tellavel.db
Friend Structure other
    Structure suppliers
        Shared Function getSupplieersList() As IEnumerable(Of supplier)

            Dim sList As New List(Of supplier)
            ' The query has no filter, so rows flagged as deleted are returned too, with isDeleted
            ' set to True.
            Dim sDT = SQL.SQLSelect("SELECT id as id, full_name as full_name, short_name as short_name, information as information, is_deleted as is_deleted FROM suppliers").Tables(0)
            For Each row As DataRow In sDT.Rows

                ' is_deleted counts as deleted only when it converts to exactly 1; for example, 0
                ' or 2 both give False.
                sList.Add(New supplier With {
                          .id = row("id"),
                          .fullName = row("full_name").ToString,
                          .shortName = row("short_name").ToString,
                          .information = row("information").ToString,
                          .isDeleted = CInt(row("is_deleted")) = 1})
            Next

            Return sList
        End Function

        Class supplier
            Public Property id As Integer
            Public Property fullName As String
            Public Property shortName As String
            Public Property information As String
            ''' <summary>
            ''' Defaults to False, so a supplier built in code counts as active until the flag is
            ''' set.
            ''' </summary>
            Public Property isDeleted As Boolean = False
            Public Function save() As Boolean


                Return False
            End Function
        End Class
    End Structure
End Structure
End Namespace
