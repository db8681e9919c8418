Namespace RenviZo
''' <summary>
''' Чтение и запись INI-файлов ([раздел], ключ=значение) без Windows API, чтобы работало и под Mono.
''' Имена разделов и ключей сравниваются без учета регистра. Файл без BOM читается в кодировке
''' системы по умолчанию (ANSI в Windows), в ней же и пишется.
''' </summary>
Public Module INIs

    Private ReadOnly iniLock As New Object

    ''' <summary>
    ''' Значение ключа key из раздела razd. CyvaZa.errValue ("ERROR"), если нет файла, раздела,
    ''' ключа или файл не прочитан.
    ''' </summary>
    ''' <param name="inAppDataPath">True - file задан относительно папки данных программы, False - полный путь</param>
    Public Function GetINIsetup(razd As String, key As String, file As String, Optional inAppDataPath As Boolean = True) As String
        Try
            Dim path As String = iniPath(file, inAppDataPath)
            If Not IO.File.Exists(path) Then Return CyvaZa.errValue

            Dim lines As List(Of String)
            SyncLock iniLock
                lines = readLines(path)
            End SyncLock

            Dim inSection As Boolean = False
            For Each line As String In lines
                Dim sectionName As String = getSectionName(line)
                If sectionName IsNot Nothing Then
                    inSection = String.Equals(sectionName, razd.Trim, StringComparison.OrdinalIgnoreCase)
                    Continue For
                End If
                If Not inSection Then Continue For
                Dim keyValue As KeyValuePair(Of String, String)
                If getKeyValue(line, keyValue) AndAlso String.Equals(keyValue.Key, key.Trim, StringComparison.OrdinalIgnoreCase) Then
                    Return keyValue.Value
                End If
            Next
            Return CyvaZa.errValue
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка чтения INI файла: " & file & " [" & razd & "] " & key)
            Return CyvaZa.errValue
        End Try
    End Function

    ''' <summary>
    ''' Записывает value в ключ key раздела razd. Создает папку, файл, раздел и ключ, если их нет;
    ''' остальные строки файла остаются как были. False - запись не удалась.
    ''' </summary>
    Public Function SetINIsetup(razd As String, key As String, value As String, file As String, Optional inAppDataPath As Boolean = True) As Boolean
        Try
            Dim path As String = iniPath(file, inAppDataPath)
            SyncLock iniLock
                ' The folder is cut at the last separator of either kind, since the callers build
                ' paths with backslashes also where the program runs under Mono.
                Dim cut As Integer = Math.Max(path.LastIndexOf("\"c), path.LastIndexOf("/"c))
                If cut > 0 AndAlso Not IO.Directory.Exists(path.Substring(0, cut)) Then IO.Directory.CreateDirectory(path.Substring(0, cut))

                Dim lines As List(Of String) = If(IO.File.Exists(path), readLines(path), New List(Of String))
                Dim newLine As String = key.Trim & "=" & If(value, String.Empty)

                Dim sectionStart As Integer = -1
                Dim lastInSection As Integer = -1
                Dim keyLine As Integer = -1
                For i As Integer = 0 To lines.Count - 1
                    Dim sectionName As String = getSectionName(lines(i))
                    If sectionName IsNot Nothing Then
                        If sectionStart <> -1 Then Exit For
                        If String.Equals(sectionName, razd.Trim, StringComparison.OrdinalIgnoreCase) Then
                            sectionStart = i
                            lastInSection = i
                        End If
                        Continue For
                    End If
                    If sectionStart = -1 Then Continue For
                    If lines(i).Trim.Length > 0 Then lastInSection = i
                    Dim keyValue As KeyValuePair(Of String, String)
                    If getKeyValue(lines(i), keyValue) AndAlso String.Equals(keyValue.Key, key.Trim, StringComparison.OrdinalIgnoreCase) Then
                        keyLine = i
                        Exit For
                    End If
                Next

                If keyLine <> -1 Then
                    lines(keyLine) = newLine
                ElseIf sectionStart <> -1 Then
                    lines.Insert(lastInSection + 1, newLine)
                Else
                    lines.Add("[" & razd.Trim & "]")
                    lines.Add(newLine)
                End If

                IO.File.WriteAllLines(path, lines, System.Text.Encoding.Default)
            End SyncLock
            Return True
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка записи в INI файл: " & file & " [" & razd & "] " & key)
            Return False
        End Try
    End Function

    Private Function iniPath(file As String, inAppDataPath As Boolean) As String
        Return If(inAppDataPath, Funcs.Paths.AppDataPath & "\" & file, file)
    End Function

    Private Function readLines(path As String) As List(Of String)
        Dim lines As New List(Of String)
        Using reader As New IO.StreamReader(path, System.Text.Encoding.Default, True)
            Do
                Dim line As String = reader.ReadLine()
                If line Is Nothing Then Exit Do
                lines.Add(line)
            Loop
        End Using
        Return lines
    End Function

    ''' <summary>
    ''' Имя раздела, если строка - заголовок "[раздел]", иначе Nothing
    ''' </summary>
    Private Function getSectionName(line As String) As String
        Dim t As String = line.Trim
        If t.StartsWith("[") AndAlso t.EndsWith("]") Then Return t.Substring(1, t.Length - 2).Trim
        Return Nothing
    End Function

    ''' <summary>
    ''' Разбирает "ключ=значение". Комментарии (; и #) и строки без "=" пропускаются. Кавычки
    ''' вокруг значения снимаются.
    ''' </summary>
    Private Function getKeyValue(line As String, ByRef result As KeyValuePair(Of String, String)) As Boolean
        Dim t As String = line.Trim
        If t.Length = 0 OrElse t.StartsWith(";") OrElse t.StartsWith("#") Then Return False
        Dim eq As Integer = t.IndexOf("="c)
        If eq <= 0 Then Return False
        Dim value As String = t.Substring(eq + 1).Trim
        If value.Length >= 2 AndAlso ((value.StartsWith("""") AndAlso value.EndsWith("""")) OrElse (value.StartsWith("'") AndAlso value.EndsWith("'"))) Then
            value = value.Substring(1, value.Length - 2)
        End If
        result = New KeyValuePair(Of String, String)(t.Substring(0, eq).Trim, value)
        Return True
    End Function

End Module
End Namespace
