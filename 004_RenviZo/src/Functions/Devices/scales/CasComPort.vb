' Reads a weight from a scale over a serial port with a request/reply exchange. GetWeight only
' delegates to GetWeight_withRequest, which opens the configured port, sends 0x05 and inspects the
' first reply byte. If that byte is 0x06, it sends 0x11 and collects a second reply into the same
' 16-byte buffer; otherwise the first reply is parsed directly. The weight is cut from a fixed
' slice of the reply text, and any error is logged and rethrown.
Namespace RenviZo.Functions.Devices.scales
Public Class CasComPort

    Public Function GetWeight() As Decimal

        Return GetWeight_withRequest()
    End Function

    Public Function GetWeight_withRequest() As Decimal

        Using sPort As New IO.Ports.SerialPort
            Try
                sPort.PortName = "COM" & CyvaZa.devices.scales.port.number
                sPort.BaudRate = CyvaZa.devices.scales.port.speed
                sPort.ReadTimeout = 3000
                PublicSub.Nlogger.Debug(String.Format("com port: {0}, {1} \ {2}", sPort.PortName, sPort.BaudRate,
                                                      sPort.ReadTimeout))

                sPort.Open()
                PublicSub.Nlogger.Debug("send 0x05")

                Dim aWrite As Byte() = New Byte(0) {&H5}
                Dim aREAD As Byte() = New Byte(15) {}

                sPort.Write(aWrite, 0, 1)
                Threading.Thread.Sleep(300)
                ' Reads at most 15 bytes, so the last buffer byte stays zero; with no data for
                ' 3000 ms this throws a TimeoutException, which the Catch logs and rethrows.
                Dim iBytes As Integer = sPort.Read(aREAD, 0, aREAD.Length - 1)

                Dim as1 As String = ""
                For Each d As Byte In aREAD
                    as1 &= Hex(d) & "-"
                    d = Convert.ToByte("0x00", 16)
                Next
                PublicSub.Nlogger.Debug("bytes from port: " & as1)


                'ПЕРВЫЙ BYTE определяет ПРОТОКОЛ... 06 - ЭТО НОВЫЙ СТАНДАРТ
                If aREAD(0) = &H6 Then
                    PublicSub.Nlogger.Debug("Получент 0x06 байт. Новый протокол")

                    Dim aWrite2 As Byte() = New Byte(0) {&H11}

                    sPort.Write(aWrite2, 0, 1)

                    Threading.Thread.Sleep(300)
                    ' The buffer is cleared so that bytes of the first reply cannot mix into the
                    ' second.
                    Array.Clear(aREAD, 0, aREAD.Length)
                    Dim iRead As Integer = sPort.Read(aREAD, 0, aREAD.Length - 1)
                    ' Later parts of the reply are collected while bytes keep arriving, stopping
                    ' early once the receive buffer is empty after a 300 ms pause.
                    Do While iRead < aREAD.Length - 1
                        Threading.Thread.Sleep(300)
                        If sPort.BytesToRead = 0 Then Exit Do
                        iRead += sPort.Read(aREAD, iRead, aREAD.Length - 1 - iRead)
                    Loop
                End If

                as1 = ""
                For Each d As Byte In aREAD
                    as1 &= Hex(d) & "-"
                Next

                Dim st As String = System.Text.Encoding.ASCII.GetString(aREAD)
                PublicSub.Nlogger.Debug("st:" & st)
                ' The "." becomes the culture's separator and the "kg" unit is dropped before
                ' trimming, so the numeric slice can be parsed by CDec.
                st = Replace(st, ".", System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
                st = Replace(st, "kg", String.Empty)
                st = st.Trim()

                Dim number As Decimal = 0
                ' Takes the six characters starting at index 4 of the trimmed text; text shorter
                ' than 10 characters throws here and goes to the Catch.
                st = st.Substring(4, 6)
                st = Trim(st)
                ' A slice that is not numeric yields a weight of 0 rather than an error.
                If IsNumeric(st) Then
                    number = CDec(st)
                End If

                sPort.Close()
                Return number

            Catch ex As Exception
                PublicSub.Nlogger.Error(ex, "Ошибка получения веса из com-порта")
                ' The bare Throw rethrows the original exception with its stack after logging, so
                ' callers still see the failure.
                Throw
            End Try
        End Using
    End Function
End Class
End Namespace
