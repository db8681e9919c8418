' Writes and reads JSON delta documents under remoteControl.dataPath\Delta_v5\<point id>. A
' deltaDocument holds a uid, a creation time and a list of typed actions, and save serializes it
' to a timestamped .json file. checkDeltas reads the folder's files in name order, deserializes
' each one and hands it to parseDelta. parseDelta records the uid in delta_documents, applies
' client actions through client.save, and marks the record done when all of them succeed. Each
' file is deleted when it loads and renamed with an _error_ suffix when it fails.
#Region " Imports "

Imports Newtonsoft.Json
Imports RenviZo.tellavel.db.clientsAndGroups

#End Region

Namespace RenviZo
Public Class tellavelHome_json


    ''' <summary>
    ''' The public constructor gives a new document a fresh lowercase Guid and the current time. The
    ''' private constructor is used when loading, so the uid and date come from the file.
    ''' </summary>
    Class deltaDocument

        Sub New()
            _uid = Guid.NewGuid().ToString.ToLower
            _date = Now
            actions = New List(Of action)
        End Sub

        ''' <summary>
        ''' JsonConstructor makes Json.NET pass the stored uid and date into this constructor; uid
        ''' and date have no setters, so the public constructor would otherwise leave a fresh uid
        ''' and parseDelta's duplicate check would never match.
        ''' </summary>
        <JsonConstructor>
        Private Sub New(ByVal uid As String, ByVal [date] As DateTime)
            _uid = uid
            _date = [date]
            actions = New List(Of action)
        End Sub

        Enum actionTypes As Integer
            clientAddOrEdit = 0
        End Enum

        ''' <summary>
        ''' After loading, data holds a Json.NET token instead of a typed object; parseDelta turns
        ''' it back into text with ToString and deserializes it again as the type named by type.
        ''' </summary>
        Class action
            Public Property type As actionTypes
            Public Property data As Object
        End Class

        Private _uid As String
        Public ReadOnly Property uid() As String
            Get
                Return _uid
            End Get
        End Property

        Private _date As DateTime
        Public ReadOnly Property [date]() As DateTime
            Get
                Return _date
            End Get
        End Property

        Private _actions As List(Of action)
        Public Property actions() As List(Of action)
            Get
                Return _actions
            End Get
            Set(ByVal value As List(Of action))
                _actions = value
            End Set
        End Property

        ''' <summary>
        ''' Saves to Delta_v5\&lt;Main.selectedPoint.id&gt; under a name such as
        ''' yyyy-MM-dd_HH-mm-ss_&lt;uid&gt;.json. The timestamp prefix keeps checkDeltas' name
        ''' ordering in creation order. It returns False only when the folder cannot be ensured;
        ''' write errors are not caught here and reach the caller.
        ''' </summary>
        Public Function save() As Boolean
            Dim pointId As String = Main.selectedPoint.id
            Dim dir_temp = remoteControl.dataPath & "\Delta_v5\" & pointId
            If Not Funcs.fileSystem.exitsOrCreateDirectory(dir_temp) Then
                Nlogger.Error("Не удалось создать папку для delta-файлов")
                Return False
            End If
            Dim fileName As String = Now.ToString("yyyy-MM-dd_HH-mm-ss") & "_" & uid & ".json"
            Dim jsonText = JsonConvert.SerializeObject(Me, Formatting.Indented)
            IO.File.WriteAllText(dir_temp & "\" & fileName, jsonText)
            Return True
        End Function

    End Class

    ''' <summary>
    ''' Returns True when the folder does not exist and also after processing, including when
    ''' individual files failed; it returns False only when an exception escapes the loop.
    ''' </summary>
    Public Shared Function checkDeltas() As Boolean
        'Проверяем на наличие изменений из Дом/Офиса и заносим их в базу
        Try
            Dim folder As String = KEY.getTellavelID("key.tellavel")
            Dim dir_temp = remoteControl.dataPath & "\Delta_v5\" & folder
            If Not IO.Directory.Exists(dir_temp) Then Return True
            Dim directory As New IO.DirectoryInfo(dir_temp)
            Dim i_changes As Integer = 0
            For Each delta As IO.FileSystemInfo In directory.GetFileSystemInfos("*.json", IO.SearchOption.TopDirectoryOnly).OrderBy(Function(f) f.Name).ToList
                ' The EndsWith check skips any entry whose name does not end in .json, so files
                ' already renamed with the _error_ suffix are never picked up again.
                If Not delta.FullName.EndsWith(".json") Then Continue For
                ' Forms are blocked for each file and only unblocked after the loop or in the
                ' outer Catch.
                Main.blockForms(False)
                Dim result As Boolean = True
                Try
                    Dim jsonText As String = IO.File.ReadAllText(delta.FullName)
                    Dim deltaDoc = JsonConvert.DeserializeObject(Of deltaDocument)(jsonText)
                    result = parseDelta(deltaDoc)
                Catch ex As Exception
                    Nlogger.Error(ex)
                    result = False
                End Try
                ' A loaded file is deleted and counted. A failed one is renamed and triggers its
                ' own notification. An exception from Delete or Move ends the loop through the
                ' outer Catch.
                If result = True Then
                    Nlogger.Debug("Дельта-файл загружен, удаляю")
                    IO.File.Delete(delta.FullName)
                    i_changes += 1
                Else
                    'Дельта-файл не был загружен. Оставляем его для ручной обработки пользователем
                    IO.File.Move(delta.FullName, delta.FullName & "_error_" & Now.ToString("yyyy_MM_dd-HH_mm_ss"))
                    showNotification("Не удалось загрузить изменения", "Изменения, сделанные из Дом\Офиса, не были загружены в базу из-за возникшей ошибки.", 10, False)
                    Nlogger.Debug("Дельта-файл не был загружен, проверяю следующий")
                End If
            Next
            Main.blockForms(True)
            ' add_zip and the success notification run only when at least one file was applied.
            If i_changes > 0 Then
                Main.add_zip(True, False)
                showNotification("TELLAVEL.Market - изменения загружены", "Изменения из Дом\Офиса успешно внесены в базу данных.", 10, False)
                Nlogger.Debug("Изменения из дельта-файлов успешно загружены в базу данных")
            End If
            Return True
        Catch ex As Exception
            Nlogger.Error(ex)
            Main.blockForms(True)
            showNotification("Не удалось загрузить изменения", "Изменения, сделанные из Дом\Офиса, не были загружены в базу из-за возникшей ошибки.", 10, False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' A uid already present in delta_documents returns False whatever its status. The row is
    ''' inserted with status 0 before any action runs, so if an action fails the status stays 0 and
    ''' the same uid is refused on later attempts. Every action is tried even after one fails.
    ''' Unknown action types are skipped without changing the result.
    ''' </summary>
    Private Shared Function parseDelta(ByVal dd As deltaDocument) As Boolean
        'разборка дельта-файла
        Nlogger.Debug("Начинаю разбор дельта-файла")
        Try

            Dim tmp_result As Boolean = True

            'ищем в БД
            Dim uid As String = dd.uid
            ' Single quotes are doubled so the uid stays inside its SQL string literal in all
            ' three statements.
            Dim uidSql As String = Replace(uid, "'", "''")
            Dim dt As DataTable = SQLSelect("SELECT id, status FROM delta_documents WHERE uid='" & uidSql & "'").Tables(0)
            If dt.Rows.Count > 0 Then
                Dim tmp_docStatus = dt.Rows(0).Item("status")
                Nlogger.Debug("Дельта-документ с uid " & uid & " уже зафиксирован в базе со статусом: " & tmp_docStatus.ToString)
                Return False
            End If

            'вносим запись в базу
            SQLInsertUpdate("INSERT INTO delta_documents (uid, date_time, status) VALUES ('" & uidSql & "', " & dateSQL(Now) & ", 0)", True)

            'начинаем обрабатывать документ
            For Each deltaAction In dd.actions
                Select Case deltaAction.type
                    Case deltaDocument.actionTypes.clientAddOrEdit
                        Dim cl As client = JsonConvert.DeserializeObject(Of client)(deltaAction.data.ToString())
                        If Not cl.save() Then tmp_result = False
                    Case Else
                        'больше ничего не умеем, пока что
                End Select
            Next

            'отмечаем документ как обработанный
            If tmp_result Then
                SQLInsertUpdate("UPDATE delta_documents SET status=1 WHERE uid='" & uidSql & "'", True)
            End If
            Debug.WriteLine("uid: " & uid & ", result: " & tmp_result)

            Return tmp_result
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка при разборе delta-файла")
            ZidiumHelper.sendError(ex, "ошибка разбора дельта файла")
            Return False
        End Try
    End Function

End Class
End Namespace
