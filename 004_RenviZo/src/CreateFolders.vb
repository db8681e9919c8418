Namespace RenviZo
Public Module CreateFolders

    ''' <summary>
    ''' Рабочие папки в папке данных, в которые программа пишет, не создавая их сама
    ''' </summary>
    Private ReadOnly workFolders As String() = {"configs", "log", "temp", "cache\me\configs", "MailOrders",
                                                "egais\to_send", "send", "update", "Goods\images", "Lang"}

    ''' <summary>
    ''' Создает папку данных и рабочие папки в ней, если их нет. Папку, которую создать не удалось,
    ''' пропускает (ошибка пишется в лог).
    ''' </summary>
    Public Sub CreateWorkFolders()
        Funcs.fileSystem.exitsOrCreateDirectory(Funcs.Paths.AppDataPath)
        For Each folder As String In workFolders
            Funcs.fileSystem.exitsOrCreateDirectory(Funcs.Paths.AppDataPath & "\" & folder)
        Next
    End Sub

End Module
End Namespace
