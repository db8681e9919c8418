' Loads every sale return together with its returned line items from two tables in one batched
' query, then groups the items under their parent return in memory. Item rows are first turned
' into one flat list. Each return row then gets an itemsList that filters that shared list by
' return id. The grouping is a deferred LINQ query, so it is evaluated again against the same list
' each time a return's items are enumerated.
Namespace RenviZo.tellavel.db.SalesAndReturns
    Class Returns
        Class item
            Property id As Integer
            Property returnId As Integer
            Property saleItemId As Integer
            Property quantity As Decimal
            Property isDeleted As Boolean = False
        End Class
        Class [return]
            Property id As Integer
            Property summ As Decimal
            Property dateTime As Date
            Property userId As Integer
            Property comment As String
            Property isDeleted As Boolean = False
            Property sectionId As Integer
            Property itemsList As IEnumerable(Of item)
        End Class
        Public Shared Function getList() As IEnumerable(Of [return])
            Dim lst As New List(Of [return])
            Dim itms As New List(Of item)
            ' Both statements are sent in one call, so Tables(0) holds the returns and Tables(1)
            ' holds the items, in statement order. Column values are assigned by implicit
            ' conversion, so a null in a non-string column makes the whole load fail.
            Dim d As DataSet = SQL.SQLSelect("SELECT id, summ, date_time, user_id, comment, is_deleted, section_id FROM sale_returns;" &
                                     "SELECT id, return_id, sale_item_id, count, is_deleted FROM sale_return_items")
            Dim t As DataTable = d.Tables(0)
            Dim itTable As DataTable = d.Tables(1)
            Dim td As DataRow
            Dim itd As DataRow
            For Each itd In itTable.Rows
                Dim i As New item
                With i
                    .id = itd("id")
                    ' Only a stored value of 1 counts as deleted; 0 or any other number reads as
                    ' not deleted.
                    .isDeleted = (CInt(itd("is_deleted")) = 1)
                    .quantity = itd("count")
                    .returnId = itd("return_id")
                    .saleItemId = itd("sale_item_id")
                End With
                itms.Add(i)
            Next
            For Each td In t.Rows
                Dim h As New [return]
                With h
                    ' itId is declared inside the loop body, so each return's query captures its
                    ' own id rather than the id of the last row.
                    Dim itId As Integer = td("id")
                    .comment = td("comment").ToString
                    .dateTime = td("date_time")
                    .id = itId
                    .isDeleted = (CInt(td("is_deleted")) = 1)
                    .sectionId = td("section_id")
                    .summ = td("summ")
                    .userId = td("user_id")
                    ' Item rows whose return_id matches no return row are loaded but never
                    ' reachable from the result.
                    .itemsList = From itm As item In itms Where itm.returnId = itId
                End With
                lst.Add(h)
            Next


            Return lst
        End Function

    End Class
End Namespace
