Namespace RenviZo
''' <summary>
''' POST-запросы multipart/form-data (поля формы и файлы).
''' </summary>
Public Module httpPOST

    ''' <summary>
    ''' Сервисы, которым отправляются данные. Адрес сервиса можно заменить в разделе httpPOST
    ''' файла Local Config.xml: ключ - имя сервиса, значение - схема и хост (например
    ''' http://127.0.0.1:8080); путь и параметры адреса остаются из вызова.
    ''' </summary>
    Public Enum services
        tellavel_online
    End Enum

    Public Class FormUpload

        ''' <summary>
        ''' Файл, отправляемый полем формы
        ''' </summary>
        Public Class FileParameter
            Public Property File As Byte()
            Public Property FileName As String
            Public Property ContentType As String

            Public Sub New(file As Byte(), Optional fileName As String = Nothing, Optional contentType As String = Nothing)
                Me.File = file
                Me.FileName = fileName
                ' With no content type given, the file part is sent as application/octet-stream; a
                ' missing file name is replaced by the field name when the body is built.
                Me.ContentType = If(contentType, "application/octet-stream")
            End Sub
        End Class

        ''' <summary>
        ''' Отправляет поля postParameters (значения FileParameter - как файлы, остальные - как
        ''' текст) и возвращает ответ сервера. Nothing, если запрос не удался (ошибка пишется в лог).
        ''' </summary>
        Public Shared Function MultipartFormDataPost(postUrl As String, userAgent As String, postParameters As Dictionary(Of String, Object), service As services) As Net.HttpWebResponse
            Try
                ' The scheme and host may be replaced from Local Config.xml before the request is
                ' created. A relative postUrl makes the Uri constructor in serviceUrl throw, and
                ' the catch below turns that into Nothing.
                Dim url As String = serviceUrl(postUrl, service)
                ' Each call gets a fresh boundary: ten dashes plus the 32 hex digits of a new Guid
                ' with no hyphens.
                Dim boundary As String = "----------" & Guid.NewGuid.ToString("N")
                ' The whole body is built in memory first, so ContentLength is known before the
                ' request stream is opened.
                Dim formData As Byte() = getMultipartFormData(postParameters, boundary)

                Dim request As Net.HttpWebRequest = CType(Net.WebRequest.Create(url), Net.HttpWebRequest)
                request.Method = "POST"
                request.ContentType = "multipart/form-data; boundary=" & boundary
                request.UserAgent = userAgent
                request.ContentLength = formData.Length
                Using requestStream As IO.Stream = request.GetRequestStream()
                    requestStream.Write(formData, 0, formData.Length)
                End Using
                ' HttpWebRequest throws WebException for error status codes, so those also end in
                ' the catch and return Nothing. The caller owns a returned response and must
                ' dispose it.
                Return CType(request.GetResponse(), Net.HttpWebResponse)
            Catch ex As Exception
                ' The log names the caller's postUrl, not the address after replacement.
                PublicSub.Nlogger.Error(ex, "Ошибка отправки данных на " & postUrl)
                Return Nothing
            End Try
        End Function

        Private Shared Function serviceUrl(postUrl As String, service As services) As String
            Dim baseUrl As String = CyvaZa.getSetup("httpPOST", service.ToString, "Local Config.xml")
            ' A missing setting (errValue) or a blank one leaves postUrl unchanged.
            If baseUrl = CyvaZa.errValue OrElse baseUrl.Trim.Length = 0 Then Return postUrl
            Dim original As New Uri(postUrl)
            ' PathAndQuery always starts with "/", so it replaces any path in the configured base
            ' rather than appending to it. For example, a base ending in /v2 plus a call path
            ' /api/send?a=1 gives /api/send?a=1 on the configured host.
            Return New Uri(New Uri(baseUrl.Trim), original.PathAndQuery).ToString
        End Function

        Private Shared Function getMultipartFormData(postParameters As Dictionary(Of String, Object), boundary As String) As Byte()
            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8
            Using formDataStream As New IO.MemoryStream
                ' A CRLF goes before every part except the first. With the footer's leading CRLF,
                ' each part's content is followed by exactly one CRLF before the next delimiter.
                Dim needsCrLf As Boolean = False
                For Each param As KeyValuePair(Of String, Object) In postParameters
                    If needsCrLf Then formDataStream.Write(encoding.GetBytes(vbCrLf), 0, encoding.GetByteCount(vbCrLf))
                    needsCrLf = True

                    Dim header As String
                    If TypeOf param.Value Is FileParameter Then
                        Dim fileToUpload As FileParameter = CType(param.Value, FileParameter)
                        header = "--" & boundary & vbCrLf &
                                 "Content-Disposition: form-data; name=""" & param.Key & """; filename=""" & If(fileToUpload.FileName, param.Key) & """" & vbCrLf &
                                 "Content-Type: " & fileToUpload.ContentType & vbCrLf & vbCrLf
                        formDataStream.Write(encoding.GetBytes(header), 0, encoding.GetByteCount(header))
                        ' The file bytes are copied as they are, without encoding; a FileParameter
                        ' whose File is Nothing throws here.
                        formDataStream.Write(fileToUpload.File, 0, fileToUpload.File.Length)
                    Else
                        header = "--" & boundary & vbCrLf &
                                 "Content-Disposition: form-data; name=""" & param.Key & """" & vbCrLf & vbCrLf &
                                 Convert.ToString(param.Value, Globalization.CultureInfo.InvariantCulture)
                        formDataStream.Write(encoding.GetBytes(header), 0, encoding.GetByteCount(header))
                    End If
                Next
                ' The closing delimiter is the boundary with a trailing "--".
                Dim footer As String = vbCrLf & "--" & boundary & "--" & vbCrLf
                formDataStream.Write(encoding.GetBytes(footer), 0, encoding.GetByteCount(footer))
                Return formDataStream.ToArray
            End Using
        End Function

    End Class

End Module
End Namespace
