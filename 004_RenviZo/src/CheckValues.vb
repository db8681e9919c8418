Namespace RenviZo
''' <summary>
''' Фильтры ввода для KeyPress текстовых полей. Функции возвращают True, если нажатую клавишу
''' нужно отбросить (результат присваивается e.Handled).
''' </summary>
Public Module CheckValues

    ''' <summary>
    ''' Ввод числа: цифры, один десятичный разделитель и, если разрешено, минус в начале.
    ''' Точка и запятая заменяются разделителем текущей культуры.
    ''' </summary>
    ''' <param name="maxLen">Наибольшее число цифр в целой части</param>
    ''' <param name="allowNegative">Разрешить ввод отрицательного числа</param>
    ''' <param name="digits">Наибольшее число знаков после разделителя (0 - только целые)</param>
    Public Function numericInTextbox(sender As Object, e As KeyPressEventArgs, maxLen As Integer, Optional allowNegative As Boolean = False, Optional digits As Integer = 2) As Boolean
        ' Backspace and the Ctrl shortcuts (copy, paste, cut, select all) always pass.
        If Char.IsControl(e.KeyChar) Then Return False

        Dim separator As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Dim keyText As String = e.KeyChar.ToString
        If keyText = "." OrElse keyText = "," Then
            If digits <= 0 Then Return True
            keyText = separator
        ElseIf keyText = "-" Then
            If Not allowNegative Then Return True
        ElseIf Not Char.IsDigit(e.KeyChar) Then
            Return True
        End If

        Dim box As TextBoxBase = TryCast(sender, TextBoxBase)
        If IsNothing(box) Then Return False

        ' The text as it would be after the key replaces the current selection.
        Dim selStart As Integer = box.SelectionStart
        Dim newText As String = box.Text.Remove(selStart, box.SelectionLength).Insert(selStart, keyText)

        If keyText = "-" Then
            If selStart <> 0 OrElse newText.IndexOf("-"c, 1) <> -1 Then Return True
        End If
        Dim unsigned As String = If(newText.StartsWith("-"), newText.Substring(1), newText)
        Dim sepPos As Integer = unsigned.IndexOf(separator, StringComparison.Ordinal)
        If sepPos <> -1 AndAlso unsigned.IndexOf(separator, sepPos + separator.Length, StringComparison.Ordinal) <> -1 Then Return True
        Dim intPart As String = If(sepPos = -1, unsigned, unsigned.Substring(0, sepPos))
        Dim fracPart As String = If(sepPos = -1, String.Empty, unsigned.Substring(sepPos + separator.Length))
        If intPart.Length > maxLen OrElse fracPart.Length > digits Then Return True

        If keyText <> e.KeyChar.ToString Then e.KeyChar = keyText(0)
        Return False
    End Function

    ''' <summary>
    ''' Ввод текста: служебные клавиши проходят всегда, остальные - пока длина текста не больше
    ''' maxLen (0 - без ограничения).
    ''' </summary>
    Public Function txt_text(sender As Object, e As KeyPressEventArgs, maxLen As Integer) As Boolean
        If Char.IsControl(e.KeyChar) Then Return False
        If maxLen <= 0 Then Return False
        Dim box As TextBoxBase = TryCast(sender, TextBoxBase)
        If IsNothing(box) Then Return False
        Return box.TextLength - box.SelectionLength + 1 > maxLen
    End Function

End Module
End Namespace
