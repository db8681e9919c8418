' Implements a modal client picker: getClientId shows the form and returns the chosen client id,
' or -1 when nothing is chosen. Typing stamps downTime, and Timer1, ticking every 100 ms, runs
' searchClient once no text change has happened for longer than CyvaZa.main.searchDelay, then
' parks downTime a year ahead so each burst of typing gives one search. searchClient filters the
' full local client list through getClientsLIst and fills the list view. When nothing is found, it
' offers a single import from another point through searchClientOnOtherPoint and repeats the
' search. The chosen id comes from the first list column, or from the client card when a client is
' added.
Imports RenviZo.tellavel.db.clientsAndGroups

Namespace RenviZo
Public Class frm_clentsSearch
    ''' <summary>
    ''' -1 means no client chosen; Load and cancel reset it, and getClientId returns it after the
    ''' dialog closes.
    ''' </summary>
    Public clientId As Integer = -1

    ''' <summary>
    ''' Loads every client, then appends the matches of each enabled field in turn, so one client
    ''' can be added several times before Distinct. An empty or blank query skips all filters and
    ''' returns the whole list. On any error the user sees a message and gets an empty list.
    ''' </summary>
    Public Function getClientsLIst(ByVal searchQuery As String, ByVal inCard As Boolean, ByVal inName As Boolean, ByVal inPhone As Boolean, ByVal inExt As Boolean, ByVal inEmail As Boolean) As List(Of tellavel.db.clientsAndGroups.client)
        Try
            Dim c = client.getClientsList(True, -1)

            Dim l As New List(Of client)

            ' The query is lowercased and trimmed, and each field is lowercased before comparing.
            ' For example, " Ann " becomes "ann" and matches the name "Joanna".
            Dim q = Trim(searchQuery.ToLower)
            If q.Length > 0 Then
                If inName Then
                    l.AddRange(From cc In c
                               Where cc.name.ToLower.Contains(q))
                End If
                If inPhone Then
                    l.AddRange(From cc In c
                               Where cc.phone.ToLower.Contains(q))
                End If
                If inCard Then
                    l.AddRange(From cc In c
                               Where cc.card.ToLower.Contains(q))
                End If
                If inEmail Then
                    l.AddRange(From cc In c
                               Where cc.email.ToLower.Contains(q))
                End If
                If inExt Then
                    ' Extra fields match a whole value, not a substring as the other fields do.
                    l.AddRange(From cc In c
                               Where cc.extFields.Values.Any(Function(v) v IsNot Nothing AndAlso v.ToLower = q))
                End If
            Else
                l = c.ToList
            End If

            ' A client matching both name and phone was added twice from the same source list;
            ' Distinct collapses those repeats.
            Dim dl = l.Distinct.ToList

            ' The list view's sorter is cleared in searchClient, so this name order is what the
            ' user sees.
            Return dl.OrderBy(Function(r) r.name).ToList
        Catch ex As Exception
            frm_errorMsg.error("Ошибка поиска клиентов", ex, False)
            Return New List(Of client)
        End Try
    End Function

    Private Sub searchClient()
        Dim tmr As Stopwatch
        Dim imported As Boolean = False
        Try
            ' The loop runs a second pass only after a successful import; the imported flag stops
            ' it from importing again.
            Do While True
                tmr = New Stopwatch
                tmr.Start()
                ' This check comes before BeginUpdate, so the early exit leaves the list view's
                ' update state balanced.
                If Not chk_inCard.Checked And Not chk_inName.Checked And Not chk_inPhone.Checked And Not chk_inExtField.Checked And Not chk_email.Checked Then
                    MessageBox.Show("Хотя бы один параметр для поиска должен быть выбран", "TELLAVEL.Market",
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    Exit Sub
                End If


                Dim l = getClientsLIst(txt_search.Text, chk_inCard.Checked, chk_inName.Checked, chk_inPhone.Checked,
                                       chk_inExtField.Checked, chk_email.Checked)

                clientsList.BeginUpdate()
                clientsList.Items.Clear()
                ' Removing the sorter keeps the name order produced by getClientsLIst.
                clientsList.ListViewItemSorter = Nothing

                Dim item As New List(Of ListViewItem)
                For Each c In l
                    Dim li As New ListViewItem
                    ' The id goes in the first column as text because cmd_ok_Click parses it back
                    ' with CInt.
                    li.Text = c.id.ToString
                    li.SubItems.Add(c.name)
                    li.SubItems.Add(c.phone)
                    item.Add(li)

                Next
                clientsList.Items.AddRange(item.ToArray)
                'Двигаемся к поиску по другим точкам
                If clientsList.Items.Count = 0 AndAlso Not imported Then
                    PublicSub.Nlogger.Debug("В списке нет результатов, переходим к поиску в других точках")
                    Dim cId = searchClientOnOtherPoint(txt_search.Text)
                    If cId <> -1 Then
                        ' This EndUpdate balances the BeginUpdate of the current pass before the
                        ' loop starts the next pass, which calls BeginUpdate again.
                        clientsList.EndUpdate()
                        imported = True
                        Continue Do
                    End If
                End If
                Exit Do
            Loop

            clientsList.EndUpdate()
            tmr.Stop()
            ' The stopwatch is recreated on each pass, so this time covers only the last pass.
            Console.WriteLine("clients load: " & (tmr.ElapsedMilliseconds / 1000))
        Catch ex As Exception
            Dim mn As String = "Ошибка при поиске покупателя"
            frm_errorMsg.error(mn, ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the id of the newly saved local client, or -1 when sync is off, the query is
    ''' rejected, nothing is found, the user declines, or an error occurs.
    ''' </summary>
    Public Function searchClientOnOtherPoint(ByVal barcode As String) As Integer
        Try
            If CyvaZa.clients.syncClients = False Then
                PublicSub.Nlogger.Debug("Синхронизация контактов отключена")
                Return -1
            End If
            ' Only numeric text of at least 4 characters is looked up, so "123" and "12a45" return
            ' -1, while "12345" is queried.
            If Not IsNumeric(barcode) Or barcode.Length < 4 Then
                PublicSub.Nlogger.Debug("Запрос не цифровой или короче 3 цифр")
                Return -1
            End If
            PublicSub.Nlogger.Debug("Начинаю поиск клиентов в другой точке")
            Dim cInfo = client.getClientFromOtherPoint(barcode)
            If cInfo.client.id <> -1 Then
                Dim msg = "В другой торговой точке был найден покупатель с дисконтной картой " & cInfo.client.card & ":" & vbCrLf & vbCrLf &
                          "Имя: " & cInfo.client.name & vbCrLf &
                          "Телефон: " & cInfo.client.phone & vbCrLf & vbCrLf &
                          "Добавить покупателя в базу данных?"


                Dim m = MessageBox.Show(msg, "TELLAVEL.Market - новый покупатель", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If m <> Windows.Forms.DialogResult.Yes Then
                    Return -1
                End If
                Dim gl = group.getGroupsList(True, -1)
                ' A local group counted as an analog by isAnalog is reused instead of creating a
                ' duplicate group.
                Dim ci = gl.Where(Function(g) g.isAnalog(cInfo.group))
                Dim gId As Integer
                ' With no analog, the remote group is saved as a new record by resetting its id to
                ' -1, and the id it holds after save is used.
                If ci.Count = 0 Then
                    Dim g = cInfo.group
                    g.id = -1
                    g.save()
                    gId = g.id
                Else
                    gId = ci.First.id
                End If

                ' Resetting the id makes save store the remote client as a new local record,
                ' linked to the mapped local group.
                cInfo.client.id = -1
                cInfo.client.groupId = gId
                cInfo.client.save()
                ' The card opens on the saved client so the user can review it before searchClient
                ' runs again.
                frm_ClientCard.clientId = cInfo.client.id
                frm_ClientCard.ShowDialog()

                Return cInfo.client.id
            Else
                Return -1
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка поиска клиента в другой точке", ex, False)
            Return -1
        End Try
    End Function


    ''' <summary>
    ''' Time of the last text change; a date a year ahead marks that no search is pending.
    ''' </summary>
    Dim downTime As Date

    Private Sub txt_search_TextChanged(sender As Object, e As EventArgs) Handles txt_search.TextChanged
        downTime = Now


    End Sub

    ''' <summary>
    ''' Blocks until the form closes, then returns whatever clientId the buttons left.
    ''' </summary>
    Public Function getClientId() As Integer
        ShowDialog()
        Return clientId
    End Function


    ''' <summary>
    ''' Also bound to double-click and called for Enter. The form stays open unless exactly one row
    ''' is selected.
    ''' </summary>
    Private Sub cmd_ok_Click() Handles cmd_ok.Click, clientsList.MouseDoubleClick
        If clientsList.SelectedItems.Count = 1 Then
            clientId = CInt(clientsList.SelectedItems(0).Text)
        Else
            MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Text,
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Me.Close()
    End Sub


    Private Sub frm_searchClient_NEW_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Keys pressed within searchDelay milliseconds after the last text change are ignored, so
        ' Enter cannot confirm a list the pending search is about to replace.
        If (Now - downTime).TotalMilliseconds <= CyvaZa.main.searchDelay And (Now - downTime).TotalMilliseconds >= 0 Then
            Exit Sub
        End If

        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.Enter
                cmd_ok_Click()
            ' Up jumps from the search box to the last row and Down to the first row.
            Case Keys.Up
                If txt_search.Focused Then
                    clientsList.Focus()
                    If clientsList.Items.Count > 0 Then
                        clientsList.Items(clientsList.Items.Count - 1).Selected = True
                    End If

                End If
            Case Keys.Down
                If txt_search.Focused Then
                    clientsList.Focus()
                    If clientsList.Items.Count > 0 Then
                        clientsList.Items(0).Selected = True
                    End If

                End If
        End Select
    End Sub


    Private Sub frm_searchClient_NEW_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.BackColor = CyvaZa.design.backColor

        locate.translateForm(Me, Nothing)

        setButtonStyle(cmd_ok, cmd_cancel, New Button() {cmd_add}, Nothing)
        Try
            clientId = -1

            txt_search.Clear()
            chk_inCard.Checked = True
            chk_inName.Checked = True
            chk_inPhone.Checked = True
            clientsList.Items.Clear()

            ' Parking downTime a year ahead keeps the timer from firing until the user types.
            downTime = Now.AddYears(1)
            Timer1.Interval = 100
            Timer1.Start()

            ' The search box is empty at this point, so this first pass lists all clients.
            searchClient()
            txt_search.Focus()

            ' On a touch screen, the on-screen keyboard opens at once. Cancelling it leaves the
            ' full list in place.
            If Sens_main.Visible = True And CyvaZa.cafe.isTouchScreen Then
                Dim k As New keyboard
                Dim search = k.TextFromKeyboard("Поиск покупателя", "", 0)
                If k.isCancel Then Exit Sub
                txt_search.Text = search
                searchClient()
            End If
        Catch ex As Exception
            Dim mn As String = "Ошибка при загрузке формы"
            frm_errorMsg.error(mn, ex, True)
        End Try

    End Sub

    Private Sub frm_searchClient_NEW_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txt_search.Focus()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If (Now - downTime).TotalMilliseconds > CyvaZa.main.searchDelay Then
            ' Re-parking downTime makes each pause in typing trigger one search, not one per tick.
            downTime = Now.AddYears(1)
            searchClient()
        End If

    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        clientId = -1

        Me.Close()
    End Sub

    ''' <summary>
    ''' The client card is prefilled with the search text, and the card's resulting clientId becomes
    ''' this dialog's result.
    ''' </summary>
    Private Sub cmd_add_Click(sender As Object, e As EventArgs) Handles cmd_add.Click
        With frm_ClientCard
            .clientId = -1
            .newClientInfo = txt_search.Text
            .ShowDialog()
            clientId = .clientId
        End With

        Me.Close()
    End Sub

    Private Sub frm_clentsSearch_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Each activation registers the search box as Main's current barcode field.
        Main.curBarcodeField = txt_search
    End Sub

    ''' <summary>
    ''' The edited text goes into txt_search, whose TextChanged event starts the delayed search.
    ''' </summary>
    Private Sub txt_search_MouseUp(sender As Object, e As MouseEventArgs) Handles txt_search.MouseUp
        If Sens_main.Visible = True And CyvaZa.cafe.isTouchScreen Then
            Dim k As New keyboard
            Dim search = k.TextFromKeyboard("Поиск покупателя", txt_search.Text, 0)
            If k.isCancel Then Exit Sub
            txt_search.Text = search
        End If
    End Sub
End Class
End Namespace
