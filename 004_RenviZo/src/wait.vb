Namespace RenviZo
''' <summary>
''' Окно ожидания. Вызовы wait.ShowSplashScreen и т.д. без экземпляра передаются в
''' SplashScreenThreaded.SplashScreen, который держит одно окно и вызывает методы экземпляра ниже.
''' Окно работает в потоке, запустившем ShowSplashScreen; остальные методы вызываются из других
''' потоков, поэтому до создания окна текст и закрытие запоминаются и применяются при загрузке.
''' </summary>
Public Class wait

    Public Shared Sub ShowSplashScreen()
        SplashScreenThreaded.SplashScreen.ShowSplashScreen()
    End Sub

    Public Shared Sub CloseSplashScreen()
        SplashScreenThreaded.SplashScreen.CloseSplashScreen()
    End Sub

    Public Shared Sub UdpateStatusText(ByVal Text As String)
        SplashScreenThreaded.SplashScreen.UdpateStatusText(Text)
    End Sub

    Private ReadOnly stateLock As New Object
    Private closeRequested As Boolean = False
    Private pendingText As String = Nothing
    Private pendingIcon As Image = Nothing

    ''' <summary>
    ''' Показывает окно и держит поток, пока окно не закроют.
    ''' </summary>
    Public Sub showWindow()
        Try
            Application.Run(Me) ' не ShowDialog: под Mono модальное окно в другом потоке не дает закрыть формы основного потока
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка отображения окна ожидания")
        Finally
            Me.Dispose()
        End Try
    End Sub

    Public Sub closeWindow()
        SyncLock stateLock
            closeRequested = True
            If Me.IsHandleCreated Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End SyncLock
    End Sub

    Public Sub setStatusText(ByVal Text As String)
        setStatus(Text, Nothing)
    End Sub

    Public Sub setStatusTextWithStatus(ByVal Text As String, ByVal tom As SplashScreenThreaded.TypeOfMessage)
        Select Case tom
            Case SplashScreenThreaded.TypeOfMessage.Success : setStatus(Text, My.Resources.checkmark1)
            Case SplashScreenThreaded.TypeOfMessage.Warning : setStatus(Text, My.Resources.msg_warning)
            Case Else : setStatus(Text, My.Resources.msg_error)
        End Select
    End Sub

    Private Sub setStatus(ByVal Text As String, ByVal icon As Image)
        SyncLock stateLock
            pendingText = Text
            If Not IsNothing(icon) Then pendingIcon = icon
            If Me.IsHandleCreated Then Me.BeginInvoke(New MethodInvoker(AddressOf applyState))
        End SyncLock
    End Sub

    ''' <summary>
    ''' Выполняется в потоке окна: переносит запомненный текст и значок на форму.
    ''' </summary>
    Private Sub applyState()
        SyncLock stateLock
            If Not IsNothing(pendingText) Then Label1.Text = pendingText
            If Not IsNothing(pendingIcon) Then PictureBox1.Image = pendingIcon
        End SyncLock
    End Sub

    Private Sub wait_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        applyState()
    End Sub

    Private Sub wait_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        SyncLock stateLock
            If closeRequested Then Me.Close()
        End SyncLock
    End Sub

End Class
End Namespace
