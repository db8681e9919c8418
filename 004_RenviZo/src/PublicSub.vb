Namespace RenviZo
Public Module PublicSub

    ''' <summary>
    ''' The one logger of the program. It exists before activateConfigForNlog runs; until then NLog
    ''' has no targets and drops the messages.
    ''' </summary>
    Public Nlogger As NLog.Logger = NLog.LogManager.GetLogger("Market")

    ''' <summary>
    ''' Writes the log into the data folder, one folder per day under "log" (Main.Clear_work_directory
    ''' deletes those folders after 30 days). Must run after setAppDataPath, since the path is taken
    ''' once, here.
    ''' </summary>
    Public Sub activateConfigForNlog()
        Dim config As New NLog.Config.LoggingConfiguration()
        Dim logFile As New NLog.Targets.FileTarget("logfile") With {
            .FileName = IO.Path.Combine(Funcs.Paths.AppDataPath, "log", "${shortdate}", "market.log"),
            .Layout = "${longdate} ${level:uppercase=true} [${threadid}] ${message}${onexception:${newline}${exception:format=tostring}}",
            .Encoding = System.Text.Encoding.UTF8
        }
        config.AddRule(NLog.LogLevel.Debug, NLog.LogLevel.Fatal, logFile)
        NLog.LogManager.Configuration = config
    End Sub

    ''' <summary>
    ''' Records a user's log-on (True) or log-off (False) made at the workstation tellavelId: the
    ''' user's status and workstation in Users, and a row in InOut_log. userId -1 stands for the
    ''' program itself starting or stopping and only gets the InOut_log row. A network client has
    ''' no database, so it hands the change to the server, which calls this again with the
    ''' client's id.
    ''' </summary>
    Public Sub logon_write(ByVal userId As Integer, ByVal logon As Boolean, ByVal tellavelId As String)
        Try
            If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                TellavelClient.sendChangeUserStatusToServer(userId, logon)
                Return
            End If

            Dim status As Integer = If(logon, 1, 0)
            If userId <> -1 Then
                SQL.SQLInsertUpdateWithParams("UPDATE users SET status=@status, tellavel_id=@tellavelId WHERE id=@id",
                                              New System.Data.SQLite.SQLiteParameter("@status", status),
                                              New System.Data.SQLite.SQLiteParameter("@tellavelId", tellavelId),
                                              New System.Data.SQLite.SQLiteParameter("@id", userId))
            End If
            ' The time is stored as text in the layout of Funcs.dateSQL, which the journal filters on.
            SQL.SQLInsertUpdateWithParams("INSERT INTO InOut_log (date_time, user_id, status, tellavel_id) VALUES (@dateTime, @userId, @status, @tellavelId)",
                                          New System.Data.SQLite.SQLiteParameter("@dateTime", Now.ToString("yyyy-MM-dd HH:mm:ss")),
                                          New System.Data.SQLite.SQLiteParameter("@userId", userId),
                                          New System.Data.SQLite.SQLiteParameter("@status", status),
                                          New System.Data.SQLite.SQLiteParameter("@tellavelId", tellavelId))
        Catch ex As Exception
            frm_errorMsg.error("Ошибка записи входа/выхода пользователя", ex, False)
        End Try
    End Sub

End Module
End Namespace
