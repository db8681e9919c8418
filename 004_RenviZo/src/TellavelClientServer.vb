' Converts networkData objects to and from byte arrays. dataToByte serializes to JSON with
' Newtonsoft.Json, encodes it as UTF-8 and GZip-compresses it, and byteToData reverses those
' steps. Compress and Decompress log failures through Nlogger and return their input unchanged.
' The two top-level methods log errors and return Nothing instead of throwing.
Imports Newtonsoft.Json

Namespace RenviZo
Public Class TellavelClientServer

    Public Shared Function dataToByte(dt As networkData) As Byte()
        Try
            Dim data As String = JsonConvert.SerializeObject(dt)
            Return Compress(System.Text.Encoding.UTF8.GetBytes(data))
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка сериализации данных (данные в массив байт)")
            ' Callers must check for Nothing, because no bytes are produced when serialization
            ' fails.
            Return Nothing
        End Try
    End Function

    Public Shared Function byteToData(binary As Byte()) As networkData
        Try
            ' If binary is not valid GZip, Decompress returns it unchanged, so plain UTF-8 JSON
            ' still deserializes.
            binary = Decompress(binary)
            Dim buff As String = System.Text.Encoding.UTF8.GetString(binary)
            Return JsonConvert.DeserializeObject(Of networkData)(buff)
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка десериализации данных (массив байт в данные). ")
            ' On failure this returns Nothing, so callers can detect the failure with a null check.
            Return Nothing
        End Try
    End Function

    Public Shared Function Compress(bytes As Byte()) As Byte()
        Try
            Dim mstream As New System.IO.MemoryStream()
            Dim gstream As New System.IO.Compression.GZipStream(mstream, System.IO.Compression.CompressionMode.Compress)
            gstream.Write(bytes, 0, bytes.Length)

            ' Closing the GZipStream flushes the final block and footer, so ToArray must come
            ' after it. A closed MemoryStream still allows ToArray.
            gstream.Close()
            Return mstream.ToArray
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка сжатия массива байт")
            Return bytes
        End Try
    End Function

    Public Shared Function Decompress(bytes As Byte()) As Byte()
        Try
            Dim nStream As New System.IO.MemoryStream()

            Dim gstream As New System.IO.Compression.GZipStream(New System.IO.MemoryStream(bytes), System.IO.Compression.CompressionMode.Decompress)
            Dim buffer As Byte() = New Byte(63) {}
            Dim [end] As Int32
            While True
                ' Read returns 0 only at the end of the stream, which ends the loop.
                [end] = gstream.Read(buffer, 0, buffer.Length)
                If [end] > 0 Then
                    ReDim Preserve buffer(0 To [end])
                    nStream.Write(buffer, 0, [end])
                Else
                    Exit While
                End If
            End While

            gstream.Close()
            Return nStream.ToArray()

        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка распаковки массива байт")
            Return bytes
        End Try
    End Function

End Class
End Namespace
