Namespace RenviZo
''' <summary>
''' Backups of the data folder, and the check at start for an update waiting for the updater
''' (Updater\App.Updater.exe, started by Restarter\App.Restarter.exe).
''' </summary>
Module BackupUpdate

    ' Backup, the timer's security backup (own thread) and the exit backup may meet: one at a time.
    Private ReadOnly backupLock As New Object

    ''' <summary>
    ''' The backup of the BackUp settings: when CyvaZa.backUp.create is on, a zip of the data
    ''' folder in CyvaZa.backUp.path, named "yyyy-MM-dd_HH-mm-ss_tellavelBackup.zip" (the cleanup
    ''' of the work folder deletes those older than CyvaZa.backUp.savePeriod days).
    ''' </summary>
    Public Sub Backup()
        Try
            If Not CyvaZa.backUp.create Then
                Nlogger.Debug("Резервное копирование отключено в настройках")
                Exit Sub
            End If
            Dim zipPath = IO.Path.Combine(CyvaZa.backUp.path, Now.ToString("yyyy-MM-dd_HH-mm-ss") & "_tellavelBackup.zip")
            If zipDataFolder(zipPath) Then Nlogger.Debug("Резервная копия создана: " & zipPath)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка создания резервной копии", ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The security backup, made whatever the settings say: at start before anything touches the
    ''' data, and every hour from the main timer. One copy, "securityBackup.zip" in
    ''' CyvaZa.backUp.path, replaced each time.
    ''' </summary>
    Public Sub createSecurityBackup()
        Try
            Dim zipPath = IO.Path.Combine(CyvaZa.backUp.path, "securityBackup.zip")
            If zipDataFolder(zipPath) Then Nlogger.Debug("Страховочная резервная копия создана: " & zipPath)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка создания страховочной резервной копии", ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Zips the data folder into zipPath, the folder itself at the top of the archive (as
    ''' frm_FirstSetup expects when it restores from a backup). False when there is no data yet
    ''' (no Main.db). The archive is written beside zipPath first, so a failed run leaves the last
    ''' good copy in place.
    ''' </summary>
    Private Function zipDataFolder(zipPath As String) As Boolean
        SyncLock backupLock
            Dim dataFolder As New IO.DirectoryInfo(Funcs.Paths.AppDataPath)
            If Not IO.File.Exists(IO.Path.Combine(dataFolder.FullName, "Main.db")) Then
                Nlogger.Debug("В папке с данными нет Main.db, резервная копия не создается")
                Return False
            End If

            ' Committed transactions go from main.db-wal into main.db first (as add_zip does).
            If Main.mainBaseConnection IsNot Nothing Then SQL.SQLInsertUpdate("pragma wal_checkpoint(full);", False)

            Dim backupFolder = IO.Path.GetDirectoryName(IO.Path.GetFullPath(zipPath))
            IO.Directory.CreateDirectory(backupFolder)
            Dim tempZip = zipPath & ".tmp"
            If IO.File.Exists(tempZip) Then IO.File.Delete(tempZip)
            Using archive = IO.Compression.ZipFile.Open(tempZip, IO.Compression.ZipArchiveMode.Create)
                For Each file In dataFolder.GetFiles("*", IO.SearchOption.AllDirectories)
                    ' The backup folder may lie inside the data folder: its archives are not packed again.
                    If (file.DirectoryName & IO.Path.DirectorySeparatorChar).StartsWith(backupFolder & IO.Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) Then Continue For
                    Dim entryName = dataFolder.Name & "/" & file.FullName.Substring(dataFolder.FullName.TrimEnd(IO.Path.DirectorySeparatorChar).Length + 1).Replace("\", "/")
                    Try
                        ' The database and the log stay open in the program: read them shared.
                        Using source As New IO.FileStream(file.FullName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite Or IO.FileShare.Delete)
                            Dim entry = archive.CreateEntry(entryName)
                            entry.LastWriteTime = file.LastWriteTime
                            Using target = entry.Open()
                                source.CopyTo(target)
                            End Using
                        End Using
                    Catch ex As IO.IOException
                        ' A file that went away or cannot be read is left out; the rest is packed.
                        Nlogger.Warn(ex, "Файл не добавлен в резервную копию: " & file.FullName)
                    End Try
                Next
            End Using
            IO.File.Copy(tempZip, zipPath, True)
            IO.File.Delete(tempZip)
            Return True
        End SyncLock
    End Function

    ''' <summary>
    ''' The shape of info.json as the updater reads it (keys in any case; missing keys keep these
    ''' values).
    ''' </summary>
    Private Class UpdateInfo
        Public Property Version As System.Version = New System.Version(1, 0)
        Public Property MD5 As String = String.Empty
    End Class

    ''' <summary>
    ''' True when the updater's folder of the update channel holds an update that the updater
    ''' installs: info.json names a version newer than Market.exe's product version, and
    ''' update.zip has the MD5 written there. It reads what the updater reads, so the restarter is
    ''' started only for an update that gets installed (otherwise each start would restart the
    ''' program again). False when auto-update is off (setting or "noUpdate" file).
    ''' </summary>
    Public Function update_at_start() As Boolean
        Try
            If Not CyvaZa.main.autoUpdate Then
                Nlogger.Debug("Автоматическое обновление отключено")
                Return False
            End If

            ' The argument that SplashScreen1 gives the restarter and the restarter gives the
            ' updater, which lower-cases it and drops "/" to name its folder.
            Dim argument = If(CyvaZa.main.updateBetaChanel, "/beta", "/release")
            Dim updatesFolder = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData),
                                                "AppUpdater_9b6e7ae5", argument.ToLower().Replace("/", ""))
            Dim infoFile = IO.Path.Combine(updatesFolder, "info.json")
            If Not IO.File.Exists(infoFile) Then
                Nlogger.Debug("Обновление не найдено: нет файла " & infoFile)
                Return False
            End If

            Dim info = Newtonsoft.Json.JsonConvert.DeserializeObject(Of UpdateInfo)(IO.File.ReadAllText(infoFile))
            Dim appVersion = New System.Version(FileVersionInfo.GetVersionInfo(IO.Path.Combine(Funcs.Paths.AppPath, "Market.exe")).ProductVersion)
            Nlogger.Debug("Версия программы: " & appVersion.ToString & ", версия обновления: " & info.Version.ToString)
            If Not info.Version > appVersion Then Return False

            Dim updateFile = IO.Path.Combine(updatesFolder, "update.zip")
            If Not IO.File.Exists(updateFile) Then
                Nlogger.Warn("Нет архива обновления " & updateFile)
                Return False
            End If
            ' The updater's rule: lower-case hex, compared as it is.
            Dim md5 As String
            Using hasher = Security.Cryptography.MD5.Create(), stream = IO.File.OpenRead(updateFile)
                md5 = BitConverter.ToString(hasher.ComputeHash(stream)).Replace("-", "").ToLowerInvariant()
            End Using
            If md5 <> info.MD5 Then
                Nlogger.Warn("Контрольная сумма архива обновления не совпадает, обновление пропущено")
                Return False
            End If

            Return True
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка проверки наличия обновления")
            Return False
        End Try
    End Function

End Module
End Namespace
