Namespace RenviZo
''' <summary>
''' All access to the main database goes through Main.mainBaseConnection and the one shared
''' Main.mainBaseCommandStr. Every call sets the command text in full under sqlLock, so calls from
''' worker threads never mix their text on the shared command. A failed statement is logged and
''' reported as Nothing (SQLSelect) or False (SQLInsertUpdate); no dialog is shown here, the
''' callers decide what the user sees.
''' </summary>
Public Module SQL

    Private ReadOnly sqlLock As New Object

    ''' <summary>
    ''' Opens a database file with the archive password, the way Creat_db creates it. The second
    ''' argument is handed to the SQLiteConnection constructor (parseViaFramework). The connection
    ''' comes back open, because callers call CreateCommand and ChangePassword at once. A failure
    ''' to open is thrown to the caller.
    ''' </summary>
    Public Function ConnectSQL(ByVal path As String, ByVal parseViaFramework As Boolean) As System.Data.SQLite.SQLiteConnection
        PublicSub.Nlogger.Debug("Подключение к базе данных: " & path)
        Dim con As New System.Data.SQLite.SQLiteConnection("Data Source='" & path & "';Password='" & KEY.key_ArchPass & "';", parseViaFramework)
        con.Open()
        Return con
    End Function

    ''' <summary>
    ''' Runs a query and returns every result set, one table per SELECT, in a new DataSet. In client
    ''' mode the workstation has no database of its own, so the query goes to the server (its
    ''' sqlSelect command) and only the first result set comes back. Nothing means the query failed
    ''' or the server did not answer.
    ''' </summary>
    Public Function SQLSelect(ByVal sql As String) As DataSet
        If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
            Dim serverDt As DataTable = TellavelClient.getDtFromServer(sql)
            If IsNothing(serverDt) Then Return Nothing
            Dim serverDs As New DataSet
            serverDs.Tables.Add(serverDt)
            Return serverDs
        End If

        Try
            SyncLock sqlLock
                setCommand(sql)
                Dim ds As New DataSet
                Using adapter As New System.Data.SQLite.SQLiteDataAdapter(Main.mainBaseCommandStr)
                    adapter.Fill(ds)
                End Using
                Return ds
            End SyncLock
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка выполнения запроса к базе данных: " & sql)
            ZidiumHelper.sendError(ex, "Ошибка выполнения запроса к базе данных")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs one or more statements that return no rows. True when all of them ran, False after
    ''' logging the failure. doAddToSyncroQueue marks changes that belong to the shared data (only
    ''' the local EGAIS cache passes False). The code has no queue that takes raw SQL: the
    ''' exchange queues (tellavelHome delta files) carry whole documents, so the flag is only
    ''' written to the trace log.
    ''' </summary>
    Public Function SQLInsertUpdate(ByVal sql As String, Optional ByVal doAddToSyncroQueue As Boolean = True) As Boolean
        Try
            SyncLock sqlLock
                setCommand(sql)
                Main.mainBaseCommandStr.ExecuteNonQuery()
            End SyncLock
            PublicSub.Nlogger.Trace("SQL выполнен (синхронизация: " & doAddToSyncroQueue & "): " & sql)
            Return True
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка записи в базу данных: " & sql)
            ZidiumHelper.sendError(ex, "Ошибка записи в базу данных")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The same as SQLInsertUpdate for new SQL that takes its values as parameters (@name).
    ''' </summary>
    Public Function SQLInsertUpdateWithParams(ByVal sql As String, ByVal ParamArray parameters() As System.Data.SQLite.SQLiteParameter) As Boolean
        Try
            SyncLock sqlLock
                setCommand(sql)
                Main.mainBaseCommandStr.Parameters.AddRange(parameters)
                Try
                    Main.mainBaseCommandStr.ExecuteNonQuery()
                Finally
                    Main.mainBaseCommandStr.Parameters.Clear()
                End Try
            End SyncLock
            Return True
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка записи в базу данных: " & sql)
            ZidiumHelper.sendError(ex, "Ошибка записи в базу данных")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The same as SQLSelect for new SQL that takes its values as parameters (@name). It reads the
    ''' database of this machine, as SQLInsertUpdate writes it. Nothing means the query failed.
    ''' </summary>
    Public Function SQLSelectWithParams(ByVal sql As String, ByVal ParamArray parameters() As System.Data.SQLite.SQLiteParameter) As DataSet
        Try
            SyncLock sqlLock
                setCommand(sql)
                Main.mainBaseCommandStr.Parameters.AddRange(parameters)
                Try
                    Dim ds As New DataSet
                    Using adapter As New System.Data.SQLite.SQLiteDataAdapter(Main.mainBaseCommandStr)
                        adapter.Fill(ds)
                    End Using
                    Return ds
                Finally
                    Main.mainBaseCommandStr.Parameters.Clear()
                End Try
            End SyncLock
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка выполнения запроса к базе данных: " & sql)
            ZidiumHelper.sendError(ex, "Ошибка выполнения запроса к базе данных")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Opens a transaction on the shared connection. Every statement from any thread runs inside it
    ''' until SQLcommit or SQLrollback.
    ''' </summary>
    Public Sub SQLbegin()
        SQLInsertUpdate("BEGIN TRANSACTION;", False)
    End Sub

    Public Sub SQLcommit()
        SQLInsertUpdate("COMMIT TRANSACTION;", False)
    End Sub

    ''' <summary>
    ''' Undoes everything since SQLbegin. Without an open transaction SQLite refuses, and that is
    ''' only logged.
    ''' </summary>
    Public Sub SQLrollback()
        SQLInsertUpdate("ROLLBACK TRANSACTION;", False)
    End Sub

    ''' <summary>
    ''' Sets the shared command's text in full. The command is made again when the connection was
    ''' replaced (SalePoint and the database repair open a new one), so it never points at a closed
    ''' connection. Must be called under sqlLock.
    ''' </summary>
    Private Sub setCommand(ByVal sql As String)
        If IsNothing(Main.mainBaseCommandStr) OrElse Main.mainBaseCommandStr.Connection IsNot Main.mainBaseConnection Then
            Main.mainBaseCommandStr = Main.mainBaseConnection.CreateCommand
        End If
        Main.mainBaseCommandStr.Parameters.Clear()
        Main.mainBaseCommandStr.CommandText = sql
    End Sub

End Module
End Namespace
