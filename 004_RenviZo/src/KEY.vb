Namespace RenviZo
''' <summary>
''' TELLAVEL.ID этого компьютера и лицензионный ключ. Файлы ключей (key.tellavel, key.tmp ...) лежат
''' в Funcs.Paths.AppDataPath и хранят зашифрованный cryptKEY текст
''' "ID:&lt;id&gt;USER:&lt;имя&gt;EMAIL:&lt;почта&gt;DATE:&lt;dd.MM.yyyy&gt;HASH:&lt;md5 предшествующего текста&gt;"
''' (frm_licenseNatification.GenerateDemoLicence). Без действующего ключа для этого компьютера
''' key_User, key_userEmail и key_INN возвращают пустую строку, а key_DateEnd - давно прошедшую дату.
''' </summary>
Module KEY

    Private ReadOnly keyCipher As Byte() = Crypto.deriveKey("RenviZo.KEY.licence", "RenviZo.key.tellavel")

    ''' <summary>
    ''' Пароль базы данных и архивов обмена между точками; он одинаков на всех компьютерах, иначе
    ''' точка не откроет архив другой точки (SalePoint), и не зависит от ключа, иначе база не
    ''' откроется после смены ключа. Тот же пароль, что у архивов для мобильного приложения (Main.Uploads).
    ''' </summary>
    Private Const archPass As String = "ARCHIVE_PASSWORD"

    ''' <summary>
    ''' Дата окончания "нет ключа". Не Date.MinValue: вызывающий код вычитает из даты 40 дней.
    ''' </summary>
    Private ReadOnly noKeyDate As Date = New Date(2000, 1, 1)

    ''' <summary>
    ''' Случайная добавка к аппаратному идентификатору, которую пишет setIdToRandom.
    ''' </summary>
    Private Const idSaltFile As String = "tellavel.id"

    Private ReadOnly keyFormat As New System.Text.RegularExpressions.Regex(
        "^ID:(?<id>.*?)USER:(?<user>.*?)EMAIL:(?<email>.*?)(?:INN:(?<inn>\d*))?DATE:(?<date>\d{2}\.\d{2}\.\d{4})HASH:(?<hash>[0-9a-fA-F]{32})$",
        System.Text.RegularExpressions.RegexOptions.Singleline)

    Private idLock As New Object
    Private cachedId As String = Nothing
    Private cachedIdPath As String = Nothing

    Private Class keyInfo
        Public id As String
        Public user As String
        Public email As String
        Public inn As String
        Public dateEnd As Date
    End Class

#Region "TELLAVEL.ID"

    ''' <summary>
    ''' TELLAVEL.ID этого компьютера: MD5 (32 заглавные шестнадцатеричные цифры) от getPCinformation и
    ''' случайной добавки setIdToRandom. ID принадлежит компьютеру, а не ключу: все ключи этого
    ''' компьютера (file) несут один и тот же ID.
    ''' </summary>
    Public Function getTellavelID(Optional file As String = "key.tellavel") As String
        SyncLock idLock
            ' Добавка лежит в папке с данными, поэтому ID пересчитывается, когда эта папка сменилась.
            Dim saltPath As String = Funcs.Paths.AppDataPath & "\" & idSaltFile
            If IsNothing(cachedId) OrElse cachedIdPath <> saltPath Then
                Dim salt As String = If(IO.File.Exists(saltPath), IO.File.ReadAllText(saltPath).Trim(), String.Empty)
                cachedId = clsComputerInfo.getMD5Hash(getPCinformation() & salt).ToUpper()
                cachedIdPath = saltPath
            End If
            Return cachedId
        End SyncLock
    End Function

    ''' <summary>
    ''' Перегенерирует TELLAVEL.ID на случайный (frm_LicenceInfo, Ctrl+Shift+F5). Ключи, выданные на
    ''' прежний ID, после этого не подходят.
    ''' </summary>
    Public Sub setIdToRandom()
        SyncLock idLock
            IO.File.WriteAllText(Funcs.Paths.AppDataPath & "\" & idSaltFile, Guid.NewGuid().ToString("N"))
            cachedId = Nothing
        End SyncLock
        PublicSub.Nlogger.Debug("TELLAVEL.ID перегенерирован: " & getTellavelID())
    End Sub

    ''' <summary>
    ''' Аппаратная конфигурация: процессор, система (BIOS и материнская плата) и MAC-адрес. Берется из
    ''' WMI; где WMI нет (Mono), из /proc/cpuinfo, /etc/machine-id и сетевых адаптеров.
    ''' </summary>
    Public Function getPCinformation() As String
        Dim ci As New clsComputerInfo
        Dim cpu As String = wmiValue(Function() ci.cpuId())
        If cpu.Length = 0 Then cpu = linuxValue("/proc/cpuinfo", "model name", "Hardware", "CPU part")
        Dim board As String = wmiValue(Function() ci.biosId() & ci.baseId())
        If board.Length = 0 Then board = linuxValue("/etc/machine-id")
        If board.Length = 0 Then board = linuxValue("/var/lib/dbus/machine-id")
        Dim mac As String = wmiValue(Function() ci.macId())
        If mac.Length = 0 Then mac = firstMac()
        Return "CPU: " & cpu & "; Система: " & board & "; MAC: " & mac
    End Function

    Private Function wmiValue(read As Func(Of String)) As String
        Try
            Return If(read(), String.Empty).Trim()
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Без префиксов - первая строка файла; с префиксами - значение после ':' в первой строке,
    ''' которая начинается с одного из них (в порядке префиксов).
    ''' </summary>
    Private Function linuxValue(path As String, ParamArray prefixes As String()) As String
        Try
            If Not IO.File.Exists(path) Then Return String.Empty
            Dim lines As String() = IO.File.ReadAllLines(path)
            If prefixes.Length = 0 Then Return If(lines.Length > 0, lines(0).Trim(), String.Empty)
            For Each prefix In prefixes
                For Each line In lines
                    If line.StartsWith(prefix) AndAlso line.Contains(":") Then Return line.Substring(line.IndexOf(":") + 1).Trim()
                Next
            Next
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Не удалось прочитать " & path)
        End Try
        Return String.Empty
    End Function

    Private Function firstMac() As String
        Try
            For Each nic In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces().OrderBy(Function(n) n.Name)
                If nic.NetworkInterfaceType = System.Net.NetworkInformation.NetworkInterfaceType.Loopback Then Continue For
                Dim address As String = nic.GetPhysicalAddress().ToString()
                If address.Length > 0 AndAlso address.Trim("0"c).Length > 0 Then Return address
            Next
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Не удалось получить MAC-адрес")
        End Try
        Return String.Empty
    End Function

#End Region

#Region "Ключ"

    Public Function cryptKEY(s As String) As String
        Return Crypto.aesEncrypt(s, keyCipher)
    End Function

    ''' <summary>
    ''' Пустая строка, если текст не является ключом, зашифрованным cryptKEY.
    ''' </summary>
    Public Function DeCryptKEY(s As String) As String
        Return Crypto.aesDecrypt(s, keyCipher)
    End Function

    ''' <summary>
    ''' Поля файла ключа, если он расшифровывается в текст формата ключа с верным HASH; иначе Nothing.
    ''' Совпадение ID с этим компьютером здесь не проверяется.
    ''' </summary>
    Private Function readKey(file As String) As keyInfo
        Try
            Dim path As String = Funcs.Paths.AppDataPath & "\" & file
            If Not IO.File.Exists(path) Then Return Nothing
            Dim text As String = DeCryptKEY(IO.File.ReadAllText(path))
            If Not text.ToLower.StartsWith("id:") Then Return Nothing
            Dim m = keyFormat.Match(text)
            If Not m.Success Then Return Nothing
            Dim signed As String = text.Substring(0, m.Groups("hash").Index - "HASH:".Length)
            If Not String.Equals(clsComputerInfo.getMD5Hash(signed), m.Groups("hash").Value, StringComparison.OrdinalIgnoreCase) Then Return Nothing
            Dim dateEnd As Date
            If Not Date.TryParseExact(m.Groups("date").Value, "dd.MM.yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dateEnd) Then Return Nothing
            Return New keyInfo With {.id = m.Groups("id").Value, .user = m.Groups("user").Value, .email = m.Groups("email").Value,
                                     .inn = m.Groups("inn").Value, .dateEnd = dateEnd}
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка чтения файла ключа " & file)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Ключ, выданный на TELLAVEL.ID этого компьютера, или Nothing.
    ''' </summary>
    Private Function validKey(file As String) As keyInfo
        Dim k As keyInfo = readKey(file)
        If IsNothing(k) OrElse Not String.Equals(k.id, getTellavelID(file), StringComparison.OrdinalIgnoreCase) Then Return Nothing
        Return k
    End Function

    ''' <summary>
    ''' TELLAVEL.ID, на который выдан ключ (и для чужого компьютера тоже); пустая строка, если файл
    ''' не является ключом.
    ''' </summary>
    Public Function key_GBSID(Optional file As String = "key.tellavel") As String
        Dim k As keyInfo = readKey(file)
        Return If(IsNothing(k), String.Empty, k.id)
    End Function

    Public Function key_User(Optional file As String = "key.tellavel") As String
        Dim k As keyInfo = validKey(file)
        Return If(IsNothing(k), String.Empty, k.user)
    End Function

    Public Function key_userEmail(Optional file As String = "key.tellavel") As String
        Dim k As keyInfo = validKey(file)
        Return If(IsNothing(k), String.Empty, k.email)
    End Function

    ''' <summary>
    ''' ИНН владельца, если ключ его содержит (поле INN: перед DATE:); иначе пустая строка.
    ''' </summary>
    Public Function key_INN(Optional file As String = "key.tellavel") As String
        Dim k As keyInfo = validKey(file)
        Return If(IsNothing(k), String.Empty, k.inn)
    End Function

    ''' <summary>
    ''' Дата окончания лицензии (00:00 этого дня); без действующего ключа - 01.01.2000.
    ''' </summary>
    Public Function key_DateEnd(Optional file As String = "key.tellavel") As Date
        Dim k As keyInfo = validKey(file)
        Return If(IsNothing(k), noKeyDate, k.dateEnd)
    End Function

    Public Function key_ArchPass() As String
        Return archPass
    End Function

    ''' <summary>
    ''' С 12.2018 ключи лежат в папке с данными: файлы ключей из папки с программой переносятся туда,
    ''' если там их еще нет.
    ''' </summary>
    Public Sub moveKeyTo_12_2018()
        Try
            If Not IO.Directory.Exists(Funcs.Paths.AppDataPath) Then Exit Sub
            For Each name In {"key.tellavel", "key.annular"}
                Dim oldPath As String = Funcs.Paths.AppPath & "\" & name
                Dim newPath As String = Funcs.Paths.AppDataPath & "\" & name
                If IO.File.Exists(oldPath) AndAlso Not IO.File.Exists(newPath) Then
                    IO.File.Move(oldPath, newPath)
                    PublicSub.Nlogger.Debug("Файл " & name & " перенесен в папку с данными")
                End If
            Next
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка переноса файлов ключа в папку с данными")
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Проверка лицензии при запуске и каждые 12 часов (Main.Uploads). Пробует загрузить ключ с сервера;
    ''' без действующего ключа открывает окно лицензии (оно выдает пробный период или, если ключа
    ''' так и нет, включает режим только чтения). Если и после окна ключ не действует, программа
    ''' работает в режиме только чтения.
    ''' </summary>
    Public Sub check_key()
        Try
            Main.LastLicenseCheckTime = Now
            PublicSub.Nlogger.Debug("Проверка лицензии")

            frm_licenseNatification.downLoadLicences()

            If key_DateEnd("key.tellavel") < Now Then
                PublicSub.Nlogger.Debug("Действующий ключ не найден")
                frm_licenseNatification.ShowDialog()
                If key_DateEnd("key.tellavel") < Now Then
                    PublicSub.Nlogger.Debug("Режим только чтения")
                    Main.readOnlyMode = True
                End If
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка проверки лицензии", ex, True)
        End Try
    End Sub

    <System.Runtime.InteropServices.DllImport("libc", SetLastError:=True)>
    Private Function statx(dirfd As Integer, pathname As String, flags As Integer, mask As UInteger, buf As Byte()) As Integer
    End Function

    ''' <summary>
    ''' Время создания папки. Под Mono DirectoryInfo.CreationTime - меньшее из времен изменения папки,
    ''' и каждый новый файл в ней сдвигает его на сейчас; поэтому в Linux берется и настоящее время
    ''' создания (statx, stx_btime), и из двух - более раннее.
    ''' </summary>
    Public Function folderCreationTime(path As String) As Date
        Dim created As Date = New IO.DirectoryInfo(path).CreationTime
        If Environment.OSVersion.Platform <> PlatformID.Unix Then Return created
        Try
            Dim buf(255) As Byte
            Const AT_FDCWD As Integer = -100, STATX_BTIME As UInteger = &H800UI
            If statx(AT_FDCWD, path.Replace("\", "/"), 0, STATX_BTIME, buf) = 0 AndAlso (BitConverter.ToUInt32(buf, 0) And STATX_BTIME) <> 0 Then
                Dim born As Date = DateTimeOffset.FromUnixTimeSeconds(BitConverter.ToInt64(buf, 80)).LocalDateTime
                If born < created Then created = born
            End If
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Не удалось прочитать время создания папки " & path)
        End Try
        Return created
    End Function

End Module
End Namespace
