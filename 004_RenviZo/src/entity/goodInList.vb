' Holds one row of a goods list: quantity, a discount with its value and how it was set, a comment
' and a deletion flag. goodsListPrice only provides a price-type enum.
Namespace RenviZo.entity
Public Class goodInList
    Public quantity As Decimal = 0
    Public discount As New goodsListDiscount
    Public comment As String = String.Empty
    Public isDeleted As Boolean = False

    Public Class goodsListDiscount
        Public value As Decimal = 0
        Public type As discountTypes = discountTypes.unknown

        Public Enum discountTypes
            ''' <summary>
            ''' First member, so a new discount starts with this type.
            ''' </summary>
            unknown
            automatic
            manual
        End Enum
    End Class

    Public Class goodsListPrice
        Public Enum priceTypes
            unknown
            retail
            income
        End Enum
    End Class
End Class
End Namespace
