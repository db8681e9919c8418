Namespace RenviZo
Public Class tellavel_clients

    ''' <summary>
    ''' Номер действующего покупателя, у которого дисконтная карта с таким штрих-кодом;
    ''' -2, если такой карты нет.
    ''' </summary>
    Public Shared Function getClientIdFromBarcode(barcode As String) As Integer
        If String.IsNullOrEmpty(barcode) OrElse barcode.Trim.Length = 0 Then Return -2
        Dim card As String = barcode.Trim
        Dim found = tellavel.db.clientsAndGroups.client.getClientsList(True).
                        FirstOrDefault(Function(c) Not IsNothing(c.card) AndAlso String.Equals(c.card.Trim, card, StringComparison.OrdinalIgnoreCase))
        Return If(IsNothing(found), -2, found.id)
    End Function

End Class
End Namespace
