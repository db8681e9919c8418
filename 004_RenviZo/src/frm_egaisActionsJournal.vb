' Shows a grid of non-deleted actions from the egaisActionsJournal table, with the state of each
' action's reply from the UTM. loadInfo reads the journal rows and fetches the UTM "/opt/out"
' listing once. It parses that listing as XML and matches each row to its url nodes by replyId,
' which gives one status text per row. Clicking a status cell fetches the listing again and shows
' the status for that one row in a message box. The form closes on open if loadInfo reports
' failure.
Imports RenviZo.egais
Imports System.Xml

Namespace RenviZo
Public Class frm_egaisActionsJournal

    ''' <summary>
    ''' The Boolean result is ignored here, so after a failure the grid stays empty and the form
    ''' stays open.
    ''' </summary>
    Private Sub cmd_update_Click(sender As Object, e As EventArgs) Handles cmd_update.Click
        loadInfo()
    End Sub

    Private Sub frm_egaisActionsJournal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' False means there were no rows, the UTM did not answer, or an exception was caught; in
        ' every case the form is closed at once.
        If Not loadInfo() Then Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True only when every journal row has been added to the grid; each failure path shows
    ''' its own message first.
    ''' </summary>
    Private Function loadInfo() As Boolean
        Try
            ' Clearing first means a later early return leaves an empty grid rather than stale
            ' rows.
            dg_actions.Rows.Clear()
            Dim dt As DataTable = SQLSelect("SELECT id, date_time, action, replyId FROM egaisActionsJournal WHERE " +
                                            "is_deleted=0").Tables(0)
            If dt.Rows.Count = 0 Then
                MessageBox.Show("В журнале нет действий, доступных для просмотра.", "TELLAVEL.Market - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            ' utmUrl is only written to the log; the request itself goes through getCmd with a
            ' relative path.
            Dim utmUrl As String = CyvaZa.main.egais.utmUrl
            Nlogger.Debug("Начинаю загрузку документов из ЕГАИС")
            Nlogger.Debug("Путь к УТМ: " + utmUrl)
            ' One listing serves every row in the loop below, so each row's status reflects the
            ' same snapshot.
            Dim answer = getCmd("/opt/out", False)
            Nlogger.Debug("Ответ GET от УТМ: " + answer.answer)

            If Not answer.result Then
                MessageBox.Show("Произошла ошибка при попытке загрузить данные из УТМ, " +
                                "возможно, УТМ не запущен.", "", MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                Nlogger.Error("Произошла ошибка при попытке загрузить данные из УТМ.")
                Return False
            End If

            '   Здесь создаю документ, затем вставляю в него полученный xml
            Dim xml = New XmlDocument() With {
                .XmlResolver = Nothing,
                .InnerXml = answer.answer
                }
            Nlogger.Debug("Ответ присвоен документу")
            For Each dr As DataRow In dt.Rows
                Dim id As Integer = dr.Item("id")
                Dim actionTime As Date = dr.Item("date_time")
                ' The stored value is converted straight to the enum; any value other than the two
                ' handled cases leaves actionName empty.
                Dim action As egaisActions = dr.Item("action")
                ' ToString turns a database null into an empty string, so the XPath below then
                ' looks for an empty replyId attribute.
                Dim replyId As String = dr.Item("replyId").ToString()
                Dim actionName As String = String.Empty

                Select Case action
                    Case egais.egaisActions.requestStockInReg1
                        actionName = "Запрос остаток по регистру 1 (Склад)"
                    Case egais.egaisActions.requestStockInReg2
                        actionName = "Запрос остаток по регистру 2 (Торговый зал)"
                End Select

                Dim actionStatus As String = String.Empty

                ' replyId is placed inside single quotes in the XPath, so the lookup is an exact
                ' match on the attribute text.
                Dim nodes As XmlNodeList = xml.SelectNodes("/A/url[@replyId='" + replyId + "']")
                ' Zero nodes, one node and several nodes give three different status forms; only
                ' the single-node case looks at the address.
                If nodes.Count = 0 Then
                    ' если нет результатов
                    Nlogger.Debug("Результатов для действия нет")
                    actionStatus += "Результатов нет"
                ElseIf nodes.Count = 1 Then
                    For Each n As XmlNode In nodes
                        Dim ticketAdress As String = n.InnerText
                        Nlogger.Debug("Запрашиваю тикет по адресу: " + ticketAdress)

                        Debug.WriteLine("ticket adress: " + ticketAdress)

                        ' The order of these checks matters. "replyrest" also matches shop-stock
                        ' addresses (ReplyRestsShop_v2), so "replyrest*shop" must be tested before it. The ticket test
                        ' comes first and wins over both.
                        If ticketAdress.ToLower() Like "*ticket*" Then
                            ' The leading vbCrLf stays in the grid cell; the click handler trims
                            ' it before display.
                            actionStatus += vbCrLf + "Получен тикет"
                        ElseIf ticketAdress.ToLower() Like "*replyrest*shop*" Then
                            actionStatus += vbCrLf + "Получены остатки по магазину"
                        ElseIf ticketAdress.ToLower() Like "*replyrest*" Then
                            actionStatus += vbCrLf + "Получены остатки по складу"
                        Else
                            actionStatus += vbCrLf + "Получен неизвестный документ"
                        End If
                    Next
                Else
                    Nlogger.Debug("Для действия обнаружено " + nodes.Count.ToString + " результатов")
                    actionStatus += "Получено результатов: " + nodes.Count.ToString
                End If

                dg_actions.Rows.Add(id, actionTime, actionName, replyId, actionStatus)

            Next

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке журнала действий ЕГАИС", ex, True)
            Return False
        End Try

    End Function

    Private Sub dg_actions_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_actions.CellContentClick

    End Sub

    Private Sub dg_actions_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dg_actions.CellMouseClick
        Try
            ' RowIndex is -1 for the header row, so header clicks and clicks on other columns are
            ' ignored.
            If e.ColumnIndex = Me.cActionStatus.Index AndAlso e.RowIndex >= 0 Then
                Dim replyId As String = dg_actions.Rows(e.RowIndex).Cells(cActionReplyId.Index).Value.ToString

                ' The listing is fetched again rather than reused, so the message can differ from
                ' what the grid showed if the UTM state changed.
                Dim answer = getCmd("/opt/out", False)
                Nlogger.Debug("Ответ GET от УТМ: " + answer.answer)

                If Not answer.result Then
                    MessageBox.Show("Произошла ошибка при попытке загрузить данные из УТМ, " +
                                    "возможно, УТМ не запущен.", "", MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)
                    Nlogger.Error("Произошла ошибка при попытке загрузить данные из УТМ.")
                    Exit Sub
                End If

                '   Здесь создаю документ, затем вставляю в него полученный xml
                Dim xml = New XmlDocument() With {
                    .XmlResolver = Nothing,
                    .InnerXml = answer.answer
                    }
                Nlogger.Debug("Ответ присвоен документу")

                Dim nodes As XmlNodeList = xml.SelectNodes("/A/url[@replyId='" + replyId + "']")
                Dim actionStatus As String = String.Empty
                ' Only the single-node case builds a status; with zero or several nodes the
                ' message box below shows empty text.
                If nodes.Count = 1 Then
                    For Each n As XmlNode In nodes
                        Dim ticketAdress As String = n.InnerText
                        Nlogger.Debug("Запрашиваю тикет по адресу: " + ticketAdress)

                        Debug.WriteLine("ticket adress: " + ticketAdress)

                        If ticketAdress.ToLower() Like "*ticket*" Then
                            actionStatus += vbCrLf + "Получен тикет"
                        ElseIf ticketAdress.ToLower() Like "*replyrest*shop*" Then
                            actionStatus += vbCrLf + "Получены остатки по магазину"
                        ElseIf ticketAdress.ToLower() Like "*replyrest*" Then
                            actionStatus += vbCrLf + "Получены остатки по складу"
                        Else
                            actionStatus += vbCrLf + "Получен неизвестный документ"
                        End If
                    Next
                End If
                ' Trim removes the vbCrLf that each status line starts with.
                MessageBox.Show(actionStatus.Trim(), "TELLAVEL.Market", MessageBoxButtons.OK,
                                MessageBoxIcon.Information)

            End If

        Catch ex As Exception
            frm_errorMsg.error("Ошибка", ex, True)
        End Try
    End Sub

End Class
End Namespace
