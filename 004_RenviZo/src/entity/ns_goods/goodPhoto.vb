' Two goods data holders: a modification with id, name and stock, and a photo pairing a path with
' an image.
Imports System.Drawing.Image
Namespace RenviZo.entity.ns_goods
Public Class goodModification

    ''' <summary>
    ''' -1 is the starting id for a new modification.
    ''' </summary>
    Public id As Integer = -1
    Public name As String = String.Empty
    Public stock As Decimal = 0
    Public isDelete As Boolean = False

End Class

Public Class goodPhoto

    Public path As String = String.Empty
    ''' <summary>
    ''' A 1x1 bitmap, so a new photo never has Nothing as its image.
    ''' </summary>
    Public image As Image = New Bitmap(1, 1)

End Class
End Namespace
