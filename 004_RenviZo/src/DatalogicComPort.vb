' Reads a weight from a scale over a serial port. The port number and speed come from
' CyvaZa.devices.scales.port, with 7 data bits, even parity and one stop bit. The method sends an
' ASCII "W" request and collects up to 19 reply bytes. It then turns the trimmed text into a
' Decimal through the shared ToDecimal helper, which yields 0 for any text it cannot parse.
Imports System.IO.Ports


Namespace RenviZo
Public Class DatalogicComPort

    Public Function GetWeight() As Decimal
        Using sPort As New SerialPort
            sPort.PortName = "COM" & CyvaZa.devices.scales.port.number
            sPort.BaudRate = CyvaZa.devices.scales.port.speed
            sPort.ReadTimeout = 3000
            sPort.Parity = Parity.Even
            sPort.DataBits = 7
            sPort.StopBits = StopBits.One
            PublicSub.Nlogger.Debug(String.Format("com port: {0}, {1} \ {2}", sPort.PortName, sPort.BaudRate, sPort.ReadTimeout))
            sPort.Open()

            'ПОЛУЧИТЬ вес 

            Dim write As Byte() = System.Text.Encoding.ASCII.GetBytes("W")
            sPort.Write(write, 0, write.Length)
            ' The 300 ms pause gives the scale time to answer before the first Read.
            Threading.Thread.Sleep(300)

            Dim readBuff As Byte() = New Byte(20) {}
            ' Reads at most 19 bytes into the 21-byte buffer and throws after 3000 ms with no
            ' data. Later parts of the reply are collected while more bytes keep arriving.
            Dim total As Integer = sPort.Read(readBuff, 0, 19)
            Do While total < 19
                Threading.Thread.Sleep(300)
                ' An empty receive buffer ends the loop, so a short reply is accepted as received
                ' instead of waiting for all 19 bytes.
                If sPort.BytesToRead = 0 Then Exit Do
                total += sPort.Read(readBuff, total, 19 - total)
            Loop

            Dim as1 As String = BitConverter.ToString(readBuff)
            PublicSub.Nlogger.Debug("as1: " & as1)

            ' Only the bytes actually received are decoded, so the unused zero bytes of the buffer
            ' never reach the parser.
            Dim st As String = System.Text.Encoding.ASCII.GetString(readBuff, 0, total).Trim()
            PublicSub.Nlogger.Debug("st:" & st)
            sPort.Close()

            Return ToDecimal(st)
        End Using
    End Function

    Public Shared Function ToDecimal(str As String) As Decimal
        ' Both "." and "," become the culture's separator. Spaces go next, then one leading
        ' non-digit: with "." as separator, "W 1,250" becomes "W1.250", then "1.250", then 1.25.
        str = {".", ","}.Aggregate(str, Function(current, s) current.Replace(s, Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator))
        str = str.Replace(" ", String.Empty)
        Dim regex = New Text.RegularExpressions.Regex("^\D")
        str = regex.Replace(str, String.Empty)
        Dim dec As Decimal
        Return CDec(If(Decimal.TryParse(str, dec), dec, 0))
    End Function
End Class
End Namespace
