' Writes lines of text to a customer display, picking one of three back ends by the configured
' display type: a Shtrih-M COM driver, an ATOL COM driver, or raw ESC/POS bytes over a serial
' port. The two COM back ends create their driver object once through the load functions, keep it
' in Main.devices, and hold Main.lockObj while they initialise, clear and write, so calls cannot
' interleave on one device. The ESC/POS back end opens a new port on each call and closes it
' afterwards. Errors are logged and returned as False, not thrown.
Namespace RenviZo
Public Class displays

    ''' <summary>
    ''' Creates the COM object only once and caches it in Main.devices.shtrihMdisplay. A failed attempt
    ''' caches nothing, so the next call tries again.
    ''' </summary>
    Public Shared Function loadShtrihM() As Boolean
        Try
            If IsNothing(Main.devices.shtrihMdisplay) Then
                Nlogger.Debug("Подключаем драйвер дисплея  Штрих-М")
                Main.devices.shtrihMdisplay = CreateObject("DrvDspl.v1_2")
            Else
                Nlogger.Debug("Драйвер дисплея ШТРИХ-М  уже был подключен")
            End If
            Return True
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка подключения драйвера дисплея Штрих-М")
            ' In a Catch block VB also fills Err, so the code can tell this case apart: a 429 is
            ' shown to the user as a missing driver, and any other failure goes to ZidiumHelper.
            If Err.Number = 429 Then
                MessageBox.Show("Не удалось подключиться к дисплею ШТРИХ-М, т.к. драйвер не найден. Необходимо установить драйвер и перезапустить программу.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ZidiumHelper.sendError(ex, "Ошибка подключения драйвера дисплея Штрих-М")
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same caching as loadShtrihM, for the ATOL driver: the object is created once, and a failed
    ''' attempt leaves the field empty so the next call tries again.
    ''' </summary>
    Public Shared Function loadAtol() As Boolean
        Try
            If IsNothing(Main.devices.atolDisplay) Then
                Nlogger.Debug("Подключаем драйвер дисплея ATOL")
                Main.devices.atolDisplay = CreateObject("AddIn.Line45")
            Else
                Nlogger.Debug("Драйвер дисплея ATOL  уже был подключен")
            End If
            Return True
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка подключения драйвера дисплея ATOL")
            If Err.Number = 429 Then
                MessageBox.Show("Не удалось подключиться к дисплею ATOL, т.к. драйвер не найден. Необходимо установить драйвер и перезапустить программу.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ZidiumHelper.sendError(ex, "Ошибка подключения драйвера дисплея ATOL")
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' An unrecognised display type matches no case, so nothing is sent. The Boolean results of the
    ''' back ends are discarded here.
    ''' </summary>
    Shared Sub sendText(ByVal ParamArray strArray As String())
        Select Case CyvaZa.devices.display.type
            Case CyvaZa.devices.display.types.escPos
                sendToEscPos(strArray)
            Case CyvaZa.devices.display.types.shtrihM
                sendToShtrih(strArray)
            Case CyvaZa.devices.display.types.atol
                sendToAtol(strArray)
        End Select
    End Sub

    Private Shared Function sendToAtol(ByVal strArray As String()) As Boolean
        Try
            SyncLock Main.lockObj
                ' The driver is loaded inside the lock, so creating it and using it happen as one
                ' step; Return False inside SyncLock still releases the lock.
                If Not loadAtol() Then Return False
                With Main.devices.atolDisplay
                    Nlogger.Debug("Инициализация дисплея ATOL")
                    .DeviceEnabled = True
                    .CreateWindow(0, 0, 2, 20, 2, 20)
                    Nlogger.Debug("Очистка дисплея ATOL")
                    .Clear()
                    Dim str As String = String.Empty
                    ' Each line gets a CRLF, the last one included: {"A","B"} becomes "A" CRLF "B"
                    ' CRLF.
                    For Each s In strArray
                        str = str & s & vbCrLf
                    Next
                    Nlogger.Debug("Вывод текста")
                    ' The driver's reply is only logged. A reply that is not an exception still
                    ' leads to True.
                    Dim resp = .DisplayText(str, 0)
                    Nlogger.Debug("Ответ отправки текста на дисплей АТОЛ: " & resp)
                End With
            End SyncLock
            Return True
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка вывода текста на дисплей ATOL")
            ZidiumHelper.sendError(ex, "Ошибка вывода текста на дисплей ATOL")
            Return False
        End Try
    End Function

    Private Shared Function sendToShtrih(ByVal strArray As String()) As Boolean
        Try
            SyncLock Main.lockObj
                ' As in sendToAtol, a load failure returns False and the lock is released.
                If Not loadShtrihM() Then Return False
                With Main.devices.shtrihMdisplay
                    Nlogger.Debug("Инициализация дисплея Штрих-М")
                    .InitialDispl()
                    Nlogger.Debug("Очистка дисплея Штрих-М")
                    .ClearDispl()
                    Dim str As String = String.Empty
                    For Each s In strArray
                        str = str & s & vbCrLf
                    Next
                    Nlogger.Debug("Вывод текста")
                    .EnterStr(0, str)
                End With
            End SyncLock
            Return True
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка вывода текста на дисплей Штрих-М")
            ZidiumHelper.sendError(ex, "Ошибка вывода текста на дисплей Штрих-М")
            Return False
        End Try
    End Function

    Private Shared Function sendToEscPos(ByVal strArray As String()) As Boolean
        Nlogger.Debug("Оправляю данные на дисплей")
        Dim port As New IO.Ports.SerialPort
        ' Only the existence of this file is checked, not its content, to choose the per-character
        ' path below.
        Dim usingFonts As Boolean = IO.File.Exists(Paths.AppDataPath & "\configs\displayCodePage.xml")
        With port
            Nlogger.Debug("Подключаюсь к порту")
            ' The configured port number becomes the port name, so 3 gives "COM3".
            .PortName = "COM" & CyvaZa.devices.display.port.number
            .BaudRate = CyvaZa.devices.display.port.speed
            ' Code page 866 is a single-byte Cyrillic encoding, so each character of Russian text
            ' goes out as one byte.
            .Encoding = System.Text.Encoding.GetEncoding(866)
            Try
                Nlogger.Debug("Открывю порт")
                ' The port object was just created, so this guard only opens it.
                If Not .IsOpen Then .Open()
                Nlogger.Debug("Начинаю запись данных для настройки")
                ' The setup, reset and clear sequences are sent on every call, because the port is
                ' opened anew each time.
                .Write(Chr(27) & "=" & Chr(2) & Chr(27) & "t" & Chr(6) & Chr(27) & "R" & Chr(0))
                .Write(Chr(27) & "@")
                .Write(Chr(12))
                For Each s In strArray
                    ' Keeps at most the first 20 characters: a 25-character line loses its last 5,
                    ' and shorter lines are unchanged.
                    s = Mid(s, 1, 20)
                    Debug.WriteLine("ДИСПЛЕЙ:      " & s)
                    If usingFonts Then
                        For Each c As Char In s
                            Dim code As String = ""
                            port.Write(Chr(Convert.ToInt32(code, 16)))
                        Next
                    Else
                        .Write(s)
                    End If
                    ' Each line ends with LF and then CR.
                    .Write(vbLf & vbCr)
                Next
                Nlogger.Debug("Закрываю порт")
                If .IsOpen Then .Close()
                Return True
            Catch ex As Exception
                Nlogger.Error(ex, "Ошибка отправки текста на ESC\POS дисплей")
                ' Closing on failure lets the next call open the same port again.
                If .IsOpen Then .Close()
                Return False
            End Try
        End With
    End Function

End Class
End Namespace
