Namespace RenviZo
''' <summary>
''' Загрузка драйверов весов. Драйвер создаётся один раз и хранится в Main.atolScale. Весы CAS,
''' Wintec и Datalogic работают через свои классы (порт или библиотека) при каждом взвешивании и
''' драйвера не требуют.
''' </summary>
Public Module scales

    ''' <summary>
    ''' Подключает драйвер весов, выбранных в настройках. Вызывается при загрузке главного окна.
    ''' </summary>
    Public Sub initializeScale()
        Select Case CyvaZa.devices.scales.type
            Case CyvaZa.devices.scales.types.atol
                If loadAtolDriver() Then
                    Try
                        Main.atolScale.DeviceEnabled = True
                    Catch ex As Exception
                        PublicSub.Nlogger.Error(ex, "Не удалось включить весы АТОЛ")
                    End Try
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Creates the ATOL scale driver (AddIn.Scale45) once. 429 is the error of a driver that is not
    ''' installed; only that case shows a dialog.
    ''' </summary>
    Public Function loadAtolDriver() As Boolean
        Try
            If IsNothing(Main.atolScale) Then
                PublicSub.Nlogger.Debug("Подключаем драйвер весов АТОЛ")
                Main.atolScale = CreateObject("AddIn.Scale45")
            End If
            Return True
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка подключения драйвера весов АТОЛ")
            If Err.Number = 429 Then
                MessageBox.Show("Не удалось подключиться к весам АТОЛ, т.к. драйвер не найден. Необходимо установить драйвер и перезапустить программу.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ZidiumHelper.sendError(ex, "Ошибка подключения драйвера весов АТОЛ")
            End If
            Return False
        End Try
    End Function

End Module

''' <summary>
''' Весы с печатью этикеток. Драйвер Штрих-М хранится в Main.devices.shtrihMlabelScale.
''' </summary>
Public NotInheritable Class labelScales

    ''' <summary>
    ''' Creates the Shtrih-M label scale driver (AddIn.DrvLP) once.
    ''' </summary>
    Public Shared Function loadShtrihDriver() As Boolean
        Try
            If IsNothing(Main.devices.shtrihMlabelScale) Then
                PublicSub.Nlogger.Debug("Подключаем драйвер весов с печатью этикеток Штрих-М")
                Main.devices.shtrihMlabelScale = CreateObject("AddIn.DrvLP")
            End If
            Return True
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка подключения драйвера весов Штрих-М")
            If Err.Number = 429 Then
                MessageBox.Show("Не удалось подключиться к весам Штрих-М, т.к. драйвер не найден. Необходимо установить драйвер и перезапустить программу.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ZidiumHelper.sendError(ex, "Ошибка подключения драйвера весов Штрих-М")
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads the driver of the label scale chosen in the settings and connects to it. False when no
    ''' label scale is chosen, the driver is missing or the scale does not answer.
    ''' </summary>
    Public Shared Function initializeScale() As Boolean
        Select Case CyvaZa.devices.labelScales.type
            Case CyvaZa.devices.labelScales.types.shtrihM
                If Not loadShtrihDriver() Then Return False
                Try
                    If Main.devices.shtrihMlabelScale.Connect() <> 0 Then
                        PublicSub.Nlogger.Error("Ошибка подключения к весам Штрих-М: " & Main.devices.shtrihMlabelScale.ResultCodeDescription.ToString)
                        Return False
                    End If
                    Return True
                Catch ex As Exception
                    PublicSub.Nlogger.Error(ex, "Ошибка подключения к весам Штрих-М")
                    Return False
                End Try
        End Select
        Return False
    End Function

End Class
End Namespace
