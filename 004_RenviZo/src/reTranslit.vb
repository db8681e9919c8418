Namespace RenviZo
Public Module reTranslit

    Private ReadOnly ruKeys As String = "ёйцукенгшщзхъфывапролджэячсмитьбю.ЁЙЦУКЕНГШЩЗХЪФЫВАПРОЛДЖЭЯЧСМИТЬБЮ,""№;:?/"
    Private ReadOnly enKeys As String = "`qwertyuiop[]asdfghjkl;'zxcvbnm,./~QWERTYUIOP{}ASDFGHJKL:""ZXCVBNM<>?@#$^&|"

    ''' <summary>
    ''' Текст, набранный в русской раскладке, заменяется тем, что дали бы те же клавиши в
    ''' английской (ЙЦУКЕН -> QWERTY): "ж" -> ";", "," -> "?", "йцук" -> "qwer". Прочие символы
    ''' остаются как есть.
    ''' </summary>
    Public Function ConvertRuToEnByKBL(text As String) As String
        If String.IsNullOrEmpty(text) Then Return text
        Dim result As New System.Text.StringBuilder(text.Length)
        For Each c As Char In text
            Dim i As Integer = ruKeys.IndexOf(c)
            result.Append(If(i = -1, c, enKeys(i)))
        Next
        Return result.ToString
    End Function

End Module
End Namespace
