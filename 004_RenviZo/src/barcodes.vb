Namespace RenviZo
''' <summary>
''' Штрих-коды GTIN (EAN-8, UPC-A, EAN-13, ITF-14): проверка, контрольная цифра, генерация.
''' </summary>
Public Module barcodes

    Private ReadOnly rnd As New Random
    Private ReadOnly rndLock As New Object

    ''' <summary>
    ''' True, если строка - штрих-код из 8, 12, 13 или 14 цифр с верной контрольной цифрой
    ''' </summary>
    Public Function isCorrectBarcode(barcode As String) As Boolean
        If IsNothing(barcode) Then Return False
        Dim b As String = barcode.Trim
        If b.Length <> 8 AndAlso b.Length <> 12 AndAlso b.Length <> 13 AndAlso b.Length <> 14 Then Return False
        If Not b.All(Function(c) c >= "0"c AndAlso c <= "9"c) Then Return False
        Return checkDigit(b.Substring(0, b.Length - 1)) = b.Substring(b.Length - 1)
    End Function

    ''' <summary>
    ''' Контрольная цифра, которую нужно дописать к 12 цифрам, чтобы получился EAN-13
    ''' </summary>
    Public Function controlSumEAN13(barcode As String) As String
        Return checkDigit(barcode.Trim)
    End Function

    ''' <summary>
    ''' Случайный EAN-13: префикс, случайные цифры и контрольная цифра. Код не совпадает ни с одним
    ''' штрих-кодом товаров (forGoods = True) или дисконтных карт покупателей (forGoods = False).
    ''' </summary>
    ''' <param name="prefix">Начало кода; пустой - префикс генератора из настроек сканера</param>
    ''' <param name="takenCodes">Коды, которые тоже нельзя выдавать (Nothing - нет таких)</param>
    Public Function randomShtrihCode(prefix As String, forGoods As Boolean, takenCodes As IEnumerable(Of String)) As String
        If String.IsNullOrEmpty(prefix) Then prefix = Main.randomBarcodePrefix
        If String.IsNullOrEmpty(prefix) Then prefix = CyvaZa.devices.barcodeScaner.randomGeneratorPrefix
        prefix = prefix.Trim
        If prefix.Length > 12 OrElse Not prefix.All(Function(c) c >= "0"c AndAlso c <= "9"c) Then
            Throw New ArgumentException("Префикс штрих-кода должен состоять не более чем из 12 цифр: " & prefix)
        End If

        ' Only 13-character codes can collide with a generated EAN-13, so only those are loaded.
        Dim used As New HashSet(Of String)(StringComparer.Ordinal)
        Dim dt As DataTable = SQL.SQLSelect(If(forGoods,
                                                "SELECT barcode FROM goods WHERE length(barcode)=13",
                                                "SELECT card_barcode FROM clients WHERE length(card_barcode)=13")).Tables(0)
        For Each row As DataRow In dt.Rows
            used.Add(row(0).ToString.Trim)
        Next
        If Not IsNothing(takenCodes) Then
            For Each code As String In takenCodes
                If Not IsNothing(code) Then used.Add(code.Trim)
            Next
        End If

        For attempt As Integer = 1 To 1000
            Dim body As New System.Text.StringBuilder(prefix)
            SyncLock rndLock
                While body.Length < 12
                    body.Append(rnd.Next(0, 10))
                End While
            End SyncLock
            Dim code As String = body.ToString & checkDigit(body.ToString)
            If Not used.Contains(code) Then Return code
        Next
        Throw New InvalidOperationException("Не удалось подобрать свободный штрих-код с префиксом " & prefix)
    End Function

    ''' <summary>
    ''' Контрольная цифра GS1: справа налево веса 3, 1, 3, 1...
    ''' </summary>
    Private Function checkDigit(body As String) As String
        If body.Length = 0 OrElse Not body.All(Function(c) c >= "0"c AndAlso c <= "9"c) Then
            Throw New FormatException("Штрих-код должен состоять только из цифр: " & body)
        End If
        Dim sum As Integer = 0
        For i As Integer = 0 To body.Length - 1
            Dim digit As Integer = AscW(body(body.Length - 1 - i)) - AscW("0"c)
            sum += If(i Mod 2 = 0, digit * 3, digit)
        Next
        Return ((10 - sum Mod 10) Mod 10).ToString
    End Function

End Module
End Namespace
