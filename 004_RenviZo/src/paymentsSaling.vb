Namespace RenviZo
    ''' <summary>
    ''' Ручной запуск передачи платежей (Ctrl+Shift+F11, команда "start" в Main.Activation).
    ''' Код программы не называет ни платежи для передачи, ни получателя, поэтому start() только
    ''' записывает запуск в журнал.
    ''' </summary>
    Public Class paymentsSaling

        Public Sub start()
            PublicSub.Nlogger.Debug("Ручной запуск передачи платежей: получатель не задан, передавать нечего")
        End Sub

    End Class
End Namespace
