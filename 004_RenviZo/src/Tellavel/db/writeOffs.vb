' Loads every write-off with its goods lines from two tables in one batched query, in the same way
' as the returns loader. Item rows become a flat list first. Each write-off header then receives a
' query over that list, filtered by its id. The grouping stays deferred until itemsList is
' enumerated.
Namespace RenviZo.tellavel.db
    Structure writeOffs
        ''' <summary>
        ''' A structure must declare at least one instance member, and this field supplies it;
        ''' otherwise the type only hosts a shared function and nested classes.
        ''' </summary>
        Private unused As Byte

        Public Shared Function GetList() As IEnumerable(Of writeOff)
            Dim d As DataSet = SQL.SQLSelect("SELECT id, date_time, user_id, comment, is_deleted FROM write_offs;" _
                                             & "SELECT id, write_off_id, good_id, count, is_deleted, mod_id FROM write_offs_items;")
            Dim its As New List(Of item)
            Dim r As DataRow
            For Each r In d.Tables(1).AsEnumerable()
                Dim i As New item
                With i
                    .id = r("id")
                    .goodId = r("good_id")
                    .goodModId = r("mod_id")
                    .isDeleted = (CInt(r("is_deleted")) = 1)
                    .quantity = r("count")
                    .writeOffId = r("write_off_id")
                End With
                its.Add(i)
            Next

            Dim res As New List(Of writeOff)
            For Each r In d.Tables(0).AsEnumerable()
                Dim id As Integer = r("id")
                Dim wo As New writeOff
                With wo
                    .id = id
                    .comment = r("comment").ToString
                    .dateTime = r("date_time")
                    .isDeleted = (CInt(r("is_deleted")) = 1)
                    .userId = r("user_id")
                    ' AsParallel runs the filter under PLINQ, so a write-off's items may be
                    ' enumerated in a different order from the table rows.
                    .itemsList = (From itm In its.AsParallel Where itm.writeOffId = id)
                End With
                res.Add(wo)

            Next
            Return res.AsEnumerable
        End Function

        Class item
            Property id As Integer
            Property writeOffId As Integer
            Property goodId As Integer
            ''' <summary>
            ''' -1 applies only to items built outside GetList, which always overwrites it from
            ''' mod_id.
            ''' </summary>
            Property goodModId As Integer = -1
            Property quantity As Decimal
            Property isDeleted As Boolean = False
        End Class
        Class writeOff
            Property id As Integer
            Property dateTime As Date
            Property userId As Integer
            Property comment As String
            Property isDeleted As Boolean = False
            ''' <summary>
            ''' Starts as an empty sequence, so a write-off created outside GetList can be
            ''' enumerated without a null check.
            ''' </summary>
            Property itemsList As IEnumerable(Of item) = New List(Of item)().AsEnumerable
        End Class

    End Structure
End Namespace
