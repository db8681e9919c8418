Namespace RenviZo
''' <summary>
''' Reports the program's errors, events and life signs to the monitoring service. The service
''' can't be reached from this build, so every report is written to the log (Nlogger) in the form
''' it would be sent, and nothing leaves the machine. The setting CyvaZa.ext.zidium switches the
''' reports off. No member throws: they are called from Catch blocks.
''' </summary>
Public Module ZidiumHelper

    ''' <summary>
    ''' False when the setting is off. A setting that can't be read yet (during the start) counts
    ''' as on, like a missing key.
    ''' </summary>
    Private Function isOn() As Boolean
        Try
            Return CyvaZa.ext.zidium
        Catch ex As Exception
            Return True
        End Try
    End Function

    Public Sub sendError(ByVal ex As Exception, ByVal msg As String)
        Try
            If Not isOn() Then Return
            PublicSub.Nlogger.Info("Мониторинг (не отправлено): ошибка """ & msg & """: " &
                                   If(IsNothing(ex), "-", ex.GetType().FullName & ": " & ex.Message))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' key groups repeats of the same event. The last argument is passed on by the callers with the
    ''' event; its meaning isn't told by the code, so it is only recorded.
    ''' </summary>
    Public Sub sendEvent(ByVal msg As String, ByVal key As String, ByVal importance As Zidium.Api.EventImportance, ByVal flag As Boolean)
        Try
            If Not isOn() Then Return
            PublicSub.Nlogger.Info("Мониторинг (не отправлено): событие """ & key & """, важность " & importance.ToString() & ", признак " & flag & ": " & msg)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Sent once the start has finished: the program is alive.
    ''' </summary>
    Public Sub sendHeartbeat()
        Try
            If Not isOn() Then Return
            PublicSub.Nlogger.Info("Мониторинг (не отправлено): программа работает")
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Sent when the main window closes.
    ''' </summary>
    Public Sub sendAppExit()
        Try
            If Not isOn() Then Return
            PublicSub.Nlogger.Info("Мониторинг (не отправлено): завершение работы программы")
        Catch
        End Try
    End Sub

End Module
End Namespace
