Namespace RenviZo
''' <summary>
''' Шифрование строк настроек (пароли платежных сервисов в mobilePaySetup.xml, отметка демо-лицензии
''' в реестре). Шифр AES-256-CBC; ключ получается из парольной фразы через PBKDF2, для каждого
''' значения берется новый случайный IV. Результат - Base64 от IV и шифротекста.
''' </summary>
Module Crypto

    Private ReadOnly infoKey As Byte() = deriveKey("RenviZo.Crypto.CryptInfo", "RenviZo.settings")

    Public Function CryptInfo(s As String) As String
        Return aesEncrypt(s, infoKey)
    End Function

    ''' <summary>
    ''' Пустая строка для всего, что не было зашифровано CryptInfo (в том числе для errValue
    ''' отсутствующей настройки).
    ''' </summary>
    Public Function DeCryptInfo(s As String) As String
        Return aesDecrypt(s, infoKey)
    End Function

    ''' <summary>
    ''' 256-битный ключ из парольной фразы и соли (PBKDF2, 10000 итераций).
    ''' </summary>
    Friend Function deriveKey(pass As String, salt As String) As Byte()
        Using kdf As New System.Security.Cryptography.Rfc2898DeriveBytes(pass, System.Text.Encoding.UTF8.GetBytes(salt), 10000)
            Return kdf.GetBytes(32)
        End Using
    End Function

    Friend Function aesEncrypt(text As String, key As Byte()) As String
        Dim plain As Byte() = System.Text.Encoding.UTF8.GetBytes(If(text, String.Empty))
        Using cipher As System.Security.Cryptography.Aes = System.Security.Cryptography.Aes.Create()
            cipher.Key = key
            cipher.GenerateIV()
            Using enc = cipher.CreateEncryptor()
                Dim crypted As Byte() = enc.TransformFinalBlock(plain, 0, plain.Length)
                Return Convert.ToBase64String(cipher.IV.Concat(crypted).ToArray())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Текст, который не является Base64 от IV и шифротекста под этим ключом, дает пустую строку.
    ''' </summary>
    Friend Function aesDecrypt(text As String, key As Byte()) As String
        Try
            If String.IsNullOrWhiteSpace(text) Then Return String.Empty
            Dim data As Byte() = Convert.FromBase64String(text.Trim())
            ' IV (16 байт) и хотя бы один блок шифротекста
            If data.Length < 32 OrElse data.Length Mod 16 <> 0 Then Return String.Empty
            Using cipher As System.Security.Cryptography.Aes = System.Security.Cryptography.Aes.Create()
                cipher.Key = key
                cipher.IV = data.Take(16).ToArray()
                Using dec = cipher.CreateDecryptor()
                    Return System.Text.Encoding.UTF8.GetString(dec.TransformFinalBlock(data, 16, data.Length - 16))
                End Using
            End Using
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

End Module
End Namespace
