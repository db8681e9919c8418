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

    ''' <summary>
    ''' Funcs.Paths.AppPath is the entry assembly's folder, and the test runner has no entry assembly.
    ''' So callback runs in a domain of its own whose entry assembly is a do-nothing program emitted
    ''' beside Market.exe, as Market.exe is when it runs; the domain's "dataPath" is this one's data
    ''' folder, and its "result" is returned.
    ''' </summary>
    Public Function InOwnDomain(callback As CrossAppDomainDelegate) As Object
        Dim folder = Path.GetDirectoryName(GetType(TestData).Assembly.Location)
        Dim name = "entry-" & Guid.NewGuid().ToString("N")
        Dim builder = AppDomain.CurrentDomain.DefineDynamicAssembly(New Reflection.AssemblyName(name), Reflection.Emit.AssemblyBuilderAccess.Save, folder)
        Dim entryType = builder.DefineDynamicModule(name, name & ".exe").DefineType("Entry")
        Dim entry = entryType.DefineMethod("Main", Reflection.MethodAttributes.Public Or Reflection.MethodAttributes.Static)
        entry.GetILGenerator().Emit(Reflection.Emit.OpCodes.Ret)
        entryType.CreateType()
        builder.SetEntryPoint(entry)
        builder.Save(name & ".exe")
        Dim domain = AppDomain.CreateDomain(name, Nothing, New AppDomainSetup With {.ApplicationBase = folder})
        Try
            domain.ExecuteAssembly(Path.Combine(folder, name & ".exe"))
            domain.SetData("dataPath", Funcs.Paths.AppDataPath)
            domain.DoCallBack(callback)
            Return domain.GetData("result")
        Finally
            AppDomain.Unload(domain)
            File.Delete(Path.Combine(folder, name & ".exe"))
        End Try
    End Function

End Module
