Namespace RenviZo.myControls.comboBox

''' <summary>
''' Пункт выпадающего списка: ValueMember = "Key", DisplayMember = "Display"
''' </summary>
Public Class SelectionItem
    Public Property Key As String
    Public Property Display As String

    Public Sub New(value As String, text As String)
        Key = value
        Display = text
    End Sub

    Public Overrides Function ToString() As String
        Return Display
    End Function
End Class

End Namespace
