' Drives a scale through the native pos_ad_dll.dll library. Each public operation calls connect,
' which checks that the DLL is in the application folder and opens the configured port. It then
' makes one native call and closes the port with disconnect. The read, tare and clear-tare calls
' write ANSI text into a 20-byte unmanaged buffer held in strW, read back with
' Marshal.PtrToStringAnsi. getWeight parses that text into a weight and stores part of it in the
' shared Tare field; the other operations log the native result code.
Imports System.Runtime.InteropServices

Namespace RenviZo
Public Class WintecScalePOS
#Region "  WindowsAPI"
    Private Declare Function openPort Lib "pos_ad_dll.dll" Alias "OpenADCom_stdcall" (ByVal port As UInt32, ByVal speed As UInt32) As Boolean
    Private Declare Function closePort Lib "pos_ad_dll.dll" Alias "CloseADCom_stdcall" () As Boolean

    ''' <summary>
    ''' Without an Alias this binds to the export named read_standard_stdcall itself.
    ''' </summary>
    Private Declare Function read_standard_stdcall Lib "pos_ad_dll.dll" (ByVal buf As IntPtr) As Integer

    'int send_tare(unsigned char *buf)
    Private Declare Function send_tare Lib "pos_ad_dll.dll" Alias "send_tare_stdcall" _
    (ByVal buf As IntPtr) As Integer

    'int clea_tare(unsigned char *buf)
    Private Declare Function clea_tare Lib "pos_ad_dll.dll" Alias "clear_tare_stdcall" _
    (ByVal buf As IntPtr) As Integer

    'int send_zero()
    Private Declare Function send_zero Lib "pos_ad_dll.dll" Alias "send_zero_stdcall" _
        () As Integer

#End Region

    ''' <summary>
    ''' Holds the six characters at index 10 of the last stable reply read by getWeight; being
    ''' Shared, it is one value for every instance.
    ''' </summary>
    Public Shared Tare As String
    ''' <summary>
    ''' Points to the unmanaged buffer that the most recent native tare, clear-tare or read call
    ''' filled.
    ''' </summary>
    Public strW As IntPtr

    Public Function SendTare() As Boolean
        Try
            connect()

            strW = IntPtr.Zero
            ' The native call writes its reply text into these 20 bytes, which PtrToStringAnsi
            ' then reads up to the first zero byte.
            strW = Marshal.AllocHGlobal(20)
            Dim res As Integer = send_tare(strW)
            Dim str As String = Marshal.PtrToStringAnsi(strW)
            PublicSub.Nlogger.Debug(String.Format("send_tare. result: {0}; answer: {1}", res, str))

            disconnect()
            ' True means only that no exception occurred; the native result code res is logged but
            ' does not decide the return value.
            SendTare = True
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка установки тары")
            SendTare = False
        End Try
    End Function

    Public Function ClearTare() As Boolean
        Try
            connect()
            strW = IntPtr.Zero

            strW = Marshal.AllocHGlobal(20)
            Dim res As Integer = clea_tare(strW)
            Dim str As String = Marshal.PtrToStringAnsi(strW)
            PublicSub.Nlogger.Debug(String.Format("clear_tare. result: {0}; answer: {1}", res, str))

            disconnect()
            ClearTare = True

        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка очистки тары")
            ClearTare = False
        End Try
    End Function

    Public Function SetZero() As Boolean
        Try
            connect()
            ' Zeroing takes no reply buffer, so only the native result code is logged.
            Dim res As Integer = send_zero()
            PublicSub.Nlogger.Debug(String.Format("send_zero. result: {0};", res))

            disconnect()
            SetZero = True

        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка установки zero")
            SetZero = False
        End Try
    End Function

    Private Function connect() As Boolean
        Try
            ' The library file is checked before any native call, so a missing DLL gives a message
            ' and False instead of a load exception on the first call.
            If IO.File.Exists(Funcs.Paths.AppPath & "/pos_ad_dll.dll") = False Then
                MessageBox.Show("Файл драйвера не найден. " & vbNewLine & vbNewLine &
                                "Необходимо скопировать файл pos_ad_dll.dll в папку с программой. ", "TELLAVEL.Market",
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                PublicSub.Nlogger.Error("Не найдена библиотека pos_ad_dll.dll для весов")
                Return False
            End If

            PublicSub.Nlogger.Debug("Файл драйвера присутствует")
            PublicSub.Nlogger.Debug(String.Format("подключаемся к порту: {0}; speed: {1}", CyvaZa.devices.scales.port.number, CyvaZa.devices.scales.port.speed))
            ' The port number and speed settings are passed unchanged to the native open call,
            ' whose Boolean result becomes connect's result.
            Dim openres As Boolean = openPort(CyvaZa.devices.scales.port.number, CyvaZa.devices.scales.port.speed)
            PublicSub.Nlogger.Debug("Открытие порта:  " & openres)
            Return openres

        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка подключения к весам")
            Return False
        End Try
    End Function

    Public Function getWeight() As Decimal
        Try
            If connect() = False Then
                PublicSub.Nlogger.Error("Не удалось подключиться к весам")
                ' A failed connect becomes an exception that the Catch below logs and rethrows,
                ' while the Finally still calls disconnect.
                Throw New Exception("")
            End If
            PublicSub.Nlogger.Debug("Подключение к весам выполнено")

            Dim chars As New List(Of Char)
            For i As Integer = 0 To 20
                chars.Add(Convert.ToChar(0))
            Next


            strW = IntPtr.Zero
            strW = Marshal.AllocHGlobal(20)

            ' Waits 100 ms after opening the port before asking the library for a reading.
            Threading.Thread.Sleep(100)
            Dim readResult As Integer = read_standard_stdcall(strW)
            PublicSub.Nlogger.Debug("Начинаю получать вес от весов")

            Dim str As String = Marshal.PtrToStringAnsi(strW)
            PublicSub.Nlogger.Debug("Ответ весов: buf: " & readResult & "; str: " & str)

            'Если ВЕС - нестабильный
            If str.Substring(0, 1) = "0" Then
                PublicSub.Nlogger.Debug("Нестабильный вес")
                Throw New Exception("Нестабильный вес")
            End If
            PublicSub.Nlogger.Debug("Вес стабилен")

            ' Characters 1 to 7 hold the weight, with "." turned into "," for CDec: " 01.250"
            ' becomes "01,250", which is 1.25 under a comma-decimal culture.
            Dim weightStr As String = str.Substring(1, 7)
            weightStr = weightStr.Replace(".", ",")
            weightStr = Trim(weightStr)
            ' Tare is set only after the stability check passes, so an unstable reading leaves the
            ' previous value in place.
            Tare = str.Substring(10, 6)
            Return CDec(weightStr)

        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Не удалось получить вес от весов")
            Throw
        Finally
            ' The Finally closes the port on every path, including the failed-connect and
            ' unstable-weight exceptions.
            disconnect()
        End Try

    End Function

    Private Function disconnect() As Boolean
        Try
            ' Returns the native close result; an exception from the call is logged and reported
            ' as False.
            Return closePort()
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка отключения от весов")
            Return False
        End Try

    End Function

End Class
End Namespace
