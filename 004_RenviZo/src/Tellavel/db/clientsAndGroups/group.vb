' Client groups with their price column, discount, credit limit and bonus flag, stored in
' clients_groups. save inserts when id is -1 and updates otherwise. getGroupsList builds groups
' from rows with optional filters, and getGroupById picks one of them.
Namespace RenviZo.tellavel.db.clientsAndGroups


Public Class group
    Public Property id As Integer = -1
    Public Property name As String
    Public Property priceColumn As Integer
    Public Property nonUseBonus As Boolean
    Public Property discount As Decimal
    Public Property maxCreditSumm As Decimal = -1
    Public Property isDeleted As Boolean = False

    ''' <summary>
    ''' An id of -1 marks a group not yet in the table. After the insert, the id is set to the
    ''' highest id present, so later saves become updates.
    ''' </summary>
    Public Function save() As Boolean
        If id = -1 Then
            SQLInsertUpdate("INSERT INTO clients_groups (name, priceColumn, discount, maxCreditSum, nonUseBonus, is_deleted) VALUES (" &
                        "'" & TextSQL(name) & "', " &
                        priceColumn & ", " &
                        SummSQL(discount) & ", " &
                        SummSQL(maxCreditSumm) & ", " &
                        If(nonUseBonus, 1, 0) & ", " &
                         If(isDeleted, 1, 0) & ")", True)
            'Получаем Ид только что созданного
            Dim tempTable As DataTable = SQLSelect("SELECT id FROM clients_groups ORDER BY id DESC LIMIT 1").Tables(0)
            _id = tempTable.Rows(0)(0)
            Return True
        Else
            SQLInsertUpdate("UPDATE clients_groups SET " &
                        "name='" & TextSQL(name) & "', " &
                        "priceColumn=" & priceColumn & ", " &
                        "discount=" & SummSQL(discount) & ", " &
                        "maxCreditSum=" & SummSQL(maxCreditSumm) & ", " &
                        "nonUseBonus=" & If(nonUseBonus, 1, 0) & ", " &
                        "is_deleted=" & If(isDeleted, 1, 0) &
                        " WHERE id=" & id, True)
            Return True
        End If
    End Function

    ''' <summary>
    ''' True when two active groups share all pricing settings, ignoring name and id. For example,
    ''' two groups with priceColumn 2, discount 5 and equal other fields match, but if either one is
    ''' deleted the result is False.
    ''' </summary>
    Public Function isAnalog(g As group) As Boolean
        Return priceColumn = g.priceColumn And
               nonUseBonus = g.nonUseBonus And
               discount = g.discount And
               maxCreditSumm = g.maxCreditSumm And
               isDeleted = False And g.isDeleted = False
    End Function

    Public Shared Function getGroupById(ByVal id As Integer) As group
        ' First throws when no group has that id.
        Return getGroupsList(False, id).First
    End Function

    Public Shared Function getGroupsList(Optional ByVal onlyActive As Boolean = False, Optional ByVal id As Integer = -1) As IEnumerable(Of group)
        ' WHERE 1=1 lets each optional filter start with "and". An id of -1 means no id filter,
        ' and onlyActive drops rows with is_deleted=1.
        Dim tempTable As DataTable = SQLSelect("SELECT id, name, priceColumn, nonUseBonus, discount, maxCreditSum, is_deleted FROM clients_groups " &
                                               "WHERE 1=1" &
                                                If(onlyActive, " and is_deleted=0", "") &
                                                If(Not id = -1, " and id=" & id, "")).Tables(0)
        Dim resList As New List(Of group)
        For Each tempRow As DataRow In tempTable.Rows
            resList.Add(New group With {
                .id = tempRow("id"),
                .name = tempRow("name").ToString,
                .priceColumn = tempRow("priceColumn"),
                .nonUseBonus = CInt(tempRow("nonUseBonus")) = 1,
                .discount = tempRow("discount"),
                .isDeleted = CInt(tempRow("is_deleted")) = 1,
                .maxCreditSumm = tempRow("maxCreditSum")
                })
        Next
        Return resList
    End Function

End Class
End Namespace
