Imports System.IO

''' <summary>
''' A fresh data folder with a new database, as the start makes it (Creat_db.CreateDataBases),
''' for the tests that run a job against the database.
''' </summary>
Public Module TestData

    Public Function UseFreshDatabase() As String
        If Not IsNothing(Main.mainBaseConnection) Then Main.mainBaseConnection.Close()
        Main.mainBaseConnection = Nothing
        Dim dataPath = Path.Combine(Path.GetTempPath(), "market-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dataPath)
        Funcs.Paths.AppDataPath = dataPath
        CreateFolders.CreateWorkFolders()
        PublicSub.activateConfigForNlog()
        Assert.True(Creat_db.CreateDataBases())
        Return dataPath
    End Function

End Module
