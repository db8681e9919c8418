Namespace RenviZo.SplashScreenThreaded

    ' Класс, реализующий заставку.
    Public NotInheritable Class SplashScreen

        ' Приватный конструктор, предотвращающий 
        ' создание объекта этого класса
        Private Sub New()
        End Sub

        ' Закрытое поле класса заставки
        Private Shared sf As wait = Nothing
        Private Shared closedBeforeShow As Date = Date.MinValue
        Private Shared ReadOnly lk As New Object

        ' Открытый метод (интерфейс) класса заставки, использующийся
        ' для запуска заставки.
        Public Shared Sub ShowSplashScreen()

            ' Под Mono окна второго потока небезопасны (X11 и GDI+ рисуют из двух потоков сразу): заставка не показывается
            If Environment.OSVersion.Platform = PlatformID.Unix Then Return
            ' Проверка, не запущена ли заставка
            Dim w As wait = Nothing
            SyncLock lk
                If sf Is Nothing AndAlso Now - closedBeforeShow > TimeSpan.FromSeconds(2) Then
                    ' Создаем заставку и запускаем ее
                    sf = New wait() : w = sf
                End If
                closedBeforeShow = Date.MinValue
            End SyncLock
            ' Only the first call creates a wait; later calls do nothing until
            ' CloseSplashScreen clears sf, so all callers share one screen. While sf is
            ' Nothing, status updates are dropped without error, so callers need not check
            ' whether the screen is showing. A close that came just before this thread ran
            ' (the caller started the thread and closed at once) is kept, so the screen is not shown.
            If w IsNot Nothing Then w.showWindow()

        End Sub

        ' Открытый метод (интерфейс) класса заставки, предназначенный
        ' для остановки заставки.
        Public Shared Sub CloseSplashScreen()

            ' Проверка, запущена ли заставка
            SyncLock lk
            If sf IsNot Nothing Then

                ' Вызываем метод заставки, предназначенный для скрытия заставки 
                sf.closeWindow()

                ' Очищаем поле нашего класса заставки,
                ' для того, чтобы была возможность
                ' ее опять запустить
                sf = Nothing
            Else
                closedBeforeShow = Now
            End If
            End SyncLock
        End Sub

        ' Открытый метод (интерфейс) класса заставки, предназначенный
        ' для изменения текста статуса.
        Public Shared Sub UdpateStatusText(ByVal Text As String)

            ' Проверка, запущена ли заставка
            If sf IsNot Nothing Then
                ' Обращаемся к методу, предназначенному
                ' для изменения текста статуса
                sf.setStatusText(Text)
            End If
        End Sub

        ' Открытый метод (интерфейс) класса заставки, предназначенный
        ' для изменения текста статуса с указанием типа иконки.
        Public Shared Sub UdpateStatusTextWithStatus(ByVal Text As String, ByVal tom As TypeOfMessage)

            ' Проверка, запущена ли заставка
            If sf IsNot Nothing Then
                ' Обращаемся к методу, предназначенному
                ' для изменения текста статуса с указанием
                ' типа иконки
                sf.setStatusTextWithStatus(Text, tom)
            End If
        End Sub
    End Class

End Namespace
