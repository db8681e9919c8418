' Lets the user pick one modification of a given good from a grid and returns it, or Nothing on
' cancel or failure. _show stores the good id, fills the grid through loadMods and opens the form
' modally. OK, Enter or a double-click copy the selected row into selectedMod and close the form,
' and _show then returns that value. Typing only records the time of the keystroke, and the timer
' reloads the grid once typing has paused.
Namespace RenviZo
Public Class frm_selecModificators
    Public Class good_modificator
        Public id As Integer
        Public name As String
    End Class

    Dim selectedMod As good_modificator
    Dim goodId As Integer

    Private WithEvents searchTimer As New Timer With {.Interval = 100}
    ''' <summary>
    ''' A time a year ahead makes the elapsed time in search negative, so no reload happens until a
    ''' keystroke or a clear sets it to Now.
    ''' </summary>
    Private lastKeyPressTime As Date = Now.AddYears(1) ' чтобы изначально в принципе не срабатывал таймер 

    ''' <summary>
    ''' Debounce check, run every 100 ms: with a delay of 300, typing at t=0 and then pausing gives
    ''' one reload at about t=400. The time is then pushed ahead again, so later ticks do nothing.
    ''' </summary>
    Private Sub search() Handles searchTimer.Tick
        If (Now - lastKeyPressTime).TotalMilliseconds > CyvaZa.main.searchDelay Then
            '-- отменяем таймер, чтобы больше не перезапускал метод, пока мы сами не запустим его снова 
            lastKeyPressTime = Now.AddYears(1)
            loadMods()
            Debug.WriteLine("timer")
        End If
    End Sub

    Public Function _show(goodId As Integer) As good_modificator
        Try
            Me.goodId = goodId

            ' If the first load fails, the dialog is never shown.
            If loadMods() = True Then
                selectedMod = Nothing

                ' An unknown good id gives no rows, so Rows(0) throws, and the Catch below returns
                ' Nothing.
                lbl_name.Text = SQL.SQLSelect("SELECT name FROM goods WHERE id=" & goodId).Tables(0).Rows(0).Item(0).ToString
                dg_modifications.Select()

                ' ShowDialog blocks until the form closes, and stopping the timer afterwards keeps
                ' ticks from reloading a closed form.
                searchTimer.Start()
                ShowDialog()
                searchTimer.Stop()

                ' Closing the window any other way leaves selectedMod as Nothing, so the result is
                ' Nothing.
                If dg_modifications.SelectedRows.Count = 1 And Not IsNothing(selectedMod) Then Return selectedMod

                Return Nothing
            Else
                Return Nothing
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки модификаций для выбора", ex, True)
            Return Nothing
        End Try
    End Function

    Private Function loadMods() As Boolean
        Try
            Dim filterSql As String
            Dim modsTable As DataTable

            ' Clearing first makes each reload replace the rows instead of appending to them.
            dg_modifications.Rows.Clear()
            ' An empty box adds no filter; otherwise the lowercased text is matched anywhere
            ' inside LOWER(name).
            filterSql = If(txt_searchQuery.TextLength > 0, " and LOWER(name) like '%" & TextSQL(txt_searchQuery.Text.ToLower) & "%'", "")
            modsTable = SQL.SQLSelect("SELECT id, name, stock FROM goods_modifications WHERE is_deleted=0 and good_id=" & goodId & filterSql & " ORDER by name").Tables(0)

            If modsTable.Rows.Count > 0 Then
                For Each row As DataRow In modsTable.Rows
                    Dim modId As Integer = row("id")
                    Dim modName As String = row("name").ToString
                    Dim stock As Decimal = row("stock")

                    dg_modifications.Rows.Add(modId, modName, stock)
                Next
            Else
                ' The warning appears only when the unfiltered list is empty; a search with no
                ' matches just leaves the grid empty.
                If txt_searchQuery.TextLength = 0 Then
                    MessageBox.Show("У выбранного товара не найдено модификаций!",
                                            "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If

            ' Returns True even with zero rows, so _show still opens the dialog.
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке списка модификаций", ex, True)
            Return False
        End Try
    End Function

    Private Sub cmdOkClick() Handles cmd_ok.Click
        If dg_modifications.SelectedRows.Count = 1 Then
            ' Id and name are read through the cModId and cModName column indexes, which must
            ' match the order used in Rows.Add.
            selectedMod = New good_modificator With {.id = CInt(dg_modifications.SelectedRows(0).Cells(cModId.Index).Value),
                                                 .name = dg_modifications.SelectedRows(0).Cells(cModName.Index).Value.ToString
                                                }
            Close()
        Else
            MessageBox.Show("Необходимо выбрать одну модификацию из списка",
                                            "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            selectedMod = Nothing
        End If
    End Sub

    Private Sub cmdCancelClick() Handles cmd_cancel.Click
        selectedMod = Nothing
        Close()
    End Sub


    Private Sub frm_selecModificators_Load(sender As Object, e As EventArgs) Handles Me.Load
        locate.translateForm(Me, lbl_name)
        formsDesign.setButtonStyle(cmd_ok, cmd_cancel, Nothing, Nothing)

        txt_searchQuery.Clear()
        txt_searchQuery.Select()
        searchTimer.Start()

        'делаем шрифт таблиц таким же как в программе
        dg_modifications.Font = New Font("Microsoft Sans Serif", design.fontSize)

        BackColor = design.backColor
    End Sub

    ''' <summary>
    ''' Up and Down move the grid selection while focus stays in the search box; Handled stops the
    ''' default key action.
    ''' </summary>
    Private Sub frm_selecModificators_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                cmdOkClick()
            Case Keys.Escape
                cmdCancelClick()
            Case Keys.Up
                selectRowInDG(dg_modifications, e, True)
                e.Handled = True
            Case Keys.Down
                selectRowInDG(dg_modifications, e, False)
                e.Handled = True
        End Select
    End Sub

    Private Sub dg_modifications_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_modifications.CellDoubleClick
        cmdOkClick()
    End Sub

    Private Sub cmd_clearSearch_Click(sender As Object, e As EventArgs) Handles cmd_clearSearch.Click
        txt_searchQuery.Clear()
        ' Setting the time makes the timer reload the full, unfiltered list after the delay.
        lastKeyPressTime = Now
        txt_searchQuery.Select()
    End Sub

    Private Sub txt_searchQuery_TextChanged(sender As Object, e As EventArgs) Handles txt_searchQuery.TextChanged
        lastKeyPressTime = Now
    End Sub


End Class
End Namespace
