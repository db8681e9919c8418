Imports System.IO
Imports System.IO.Compression

''' <summary>
''' The check at start for an update waiting in the updater's folder, and the backup of the data
''' folder. The updater's folder is under CommonApplicationData, which Mono fixes at /usr/share:
''' the tests write there and remove what they wrote.
''' </summary>
<Collection("database")>
Public Class UpdateTests

    ''' <summary>
    ''' The folder is shared by the whole machine, so checkUpdate puts back what was there before
    ''' instead of clearing it.
    ''' </summary>
    Private Shared ReadOnly updatesFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "AppUpdater_9b6e7ae5", "release")

    ''' <summary>update_at_start with info.json (Nothing: none) naming version and the MD5 of update.zip
    ''' (Nothing: its real MD5); the folder's earlier files come back afterwards.</summary>
    Private Shared Function checkUpdate(version As String, Optional md5 As String = Nothing, Optional withInfo As Boolean = True) As Boolean
        TestData.UseFreshDatabase()
        Dim names = {"info.json", "update.zip"}
        ' Each file's bytes, or Nothing where it did not exist, in the order of names, so the
        ' Finally block can restore each one or delete it.
        Dim saved = names.Select(Function(n) If(File.Exists(Path.Combine(updatesFolder, n)), File.ReadAllBytes(Path.Combine(updatesFolder, n)), Nothing)).ToArray()
        Directory.CreateDirectory(updatesFolder)
        Try
            Dim zip = Path.Combine(updatesFolder, "update.zip")
            ' When md5 is Nothing it is computed from these bytes, so the checksum in info.json
            ' matches the file.
            File.WriteAllBytes(zip, {1, 2, 3})
            If md5 Is Nothing Then
                Using hasher = Security.Cryptography.MD5.Create()
                    ' Hex of the hash with dashes removed and lower-cased: "0A-1B" becomes "0a1b",
                    ' and an MD5 gives 32 characters.
                    md5 = BitConverter.ToString(hasher.ComputeHash(File.ReadAllBytes(zip))).Replace("-", "").ToLowerInvariant()
                End Using
            End If
            If withInfo Then
                File.WriteAllText(Path.Combine(updatesFolder, "info.json"), "{""Version"": """ & version & """, ""MD5"": """ & md5 & """}")
            ElseIf File.Exists(Path.Combine(updatesFolder, "info.json")) Then
                File.Delete(Path.Combine(updatesFolder, "info.json"))
            End If
            ' update_at_start needs Funcs.Paths.AppPath, which needs an entry assembly, so it runs
            ' in a domain of its own and its result comes back as an Object.
            Return CBool(TestData.InOwnDomain(AddressOf updateAtStartHere))
        Finally
            For i = 0 To names.Length - 1
                Dim p = Path.Combine(updatesFolder, names(i))
                If saved(i) Is Nothing Then File.Delete(p) Else File.WriteAllBytes(p, saved(i))
            Next
            ' Folders are removed only when empty, the release folder first and then its parent,
            ' so files that were there before stay.
            If Not Directory.EnumerateFileSystemEntries(updatesFolder).Any() Then Directory.Delete(updatesFolder)
            If Not Directory.EnumerateFileSystemEntries(Path.GetDirectoryName(updatesFolder)).Any() Then Directory.Delete(Path.GetDirectoryName(updatesFolder))
        End Try
    End Function

    ''' <summary>update_at_start compares with Market.exe in Funcs.Paths.AppPath, the entry assembly's folder.</summary>
    Private Shared Sub updateAtStartHere()
        ' The new domain has its own shared fields, so the data path that UseFreshDatabase set in
        ' the calling domain is handed over as domain data.
        Funcs.Paths.AppDataPath = CStr(AppDomain.CurrentDomain.GetData("dataPath"))
        AppDomain.CurrentDomain.SetData("result", BackupUpdate.update_at_start())
    End Sub

    <Fact>
    Public Sub NewerVersionWithMatchingMd5IsAnUpdate()
        Assert.True(checkUpdate("99.0.0.0"))
    End Sub

    <Fact>
    Public Sub OlderVersionWrongMd5OrNoInfoIsNoUpdate()
        ' Each call is a separate check with its own restored folder: an older version, a checksum
        ' that does not match and a missing info.json must each give False.
        Assert.False(checkUpdate("1.0.0.0"))
        Assert.False(checkUpdate("99.0.0.0", md5:="00000000000000000000000000000000"))
        Assert.False(checkUpdate("99.0.0.0", withInfo:=False))
    End Sub

    <Fact>
    Public Sub BackupZipsDataFolderWhenOn()
        Dim dataPath = TestData.UseFreshDatabase()
        Dim backups = Path.Combine(Path.GetTempPath(), "market-backup-" & Guid.NewGuid().ToString("N"))
        CyvaZa.backUp.path = backups
        CyvaZa.backUp.create = True
        BackupUpdate.Backup()

        ' Exactly one zip must match the pattern, and inside it Main.db sits under a folder named
        ' after the data folder.
        Dim zip = Assert.Single(Directory.GetFiles(backups, "*_tellavelBackup.zip"))
        Using archive = ZipFile.OpenRead(zip)
            Assert.Contains(archive.Entries, Function(en) en.FullName = Path.GetFileName(dataPath) & "/Main.db")
        End Using
    End Sub

    <Fact>
    Public Sub NoBackupWhenOff()
        TestData.UseFreshDatabase()
        Dim backups = Path.Combine(Path.GetTempPath(), "market-backup-" & Guid.NewGuid().ToString("N"))
        CyvaZa.backUp.path = backups
        CyvaZa.backUp.create = False
        BackupUpdate.Backup()
        ' Passes whether Backup made no folder at all or only an empty one.
        Assert.False(Directory.Exists(backups) AndAlso Directory.GetFiles(backups).Any())
    End Sub

End Class
