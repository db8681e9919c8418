Namespace RenviZo
''' <summary>
''' Список действующих групп покупателей (clients_groups). Добавление и изменение - через карточку
''' frm_clietnsGroupCard, удаление - пометка is_deleted. Изменения требуют права clientGroups_edit.
''' </summary>
Public Class frm_clientsGroups

    Private Sub frm_clientsGroups_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BackColor = CyvaZa.design.backColor
        locate.translateForm(Me)
        formsDesign.setButtonStyle(Nothing, Nothing, {cmd_add, cmd_edit, cmd_delete})
        dg_groups.Font = New Font("Microsoft Sans Serif", design.fontSize)

        ' Hiding the buttons blocks only their clicks. A double-click on a row still reaches
        ' editGroup, which checks readOnlyMode itself.
        If Main.readOnlyMode Then
            cmd_add.Visible = False
            cmd_edit.Visible = False
            cmd_delete.Visible = False
        End If

        ' -1 is passed when no particular row is to be selected after loading.
        loadGroups(-1)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch, sorted by name. It selects the row whose id equals selectId,
    ''' so callers pass the id of a group just saved.
    ''' </summary>
    Private Sub loadGroups(selectId As Integer)
        Try
            ' The array index is the group's priceColumn: 0 is the main retail price and 1 to 5
            ' are PriceName(1) to PriceName(5), so a priceColumn of 3 shows PriceName(3).
            Dim priceNames() As String = {locate.getStr(locate.strs.основнаяРозничнаяЦена),
                                          CyvaZa.goodsProperty.PriceName(1), CyvaZa.goodsProperty.PriceName(2), CyvaZa.goodsProperty.PriceName(3),
                                          CyvaZa.goodsProperty.PriceName(4), CyvaZa.goodsProperty.PriceName(5)}
            dg_groups.Rows.Clear()
            For Each g In tellavel.db.clientsAndGroups.group.getGroupsList(True, -1).OrderBy(Function(x) x.name)
                ' A priceColumn outside 0 to 5, such as 6 or -1, shows an empty cell. A
                ' maxCreditSumm of -1 also shows empty; any other value is shown with two decimals
                ' in the current culture's number format.
                Dim i As Integer = dg_groups.Rows.Add(g.id, g.name, g.discount,
                                                      If(g.priceColumn >= 0 And g.priceColumn < priceNames.Length, priceNames(g.priceColumn), ""),
                                                      If(g.maxCreditSumm = -1, "", g.maxCreditSumm.ToString("N2")))
                If g.id = selectId Then dg_groups.Rows(i).Selected = True
            Next
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки групп покупателей", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Any result of the rights check other than authUserId_cancel counts as permission to change
    ''' groups.
    ''' </summary>
    Private Function allowEdit() As Boolean
        Return frm_usersRules.doWithLevelAccess(frm_usersRules.actions.clientGroups_edit, -1, False) <> defs.authUserId_cancel
    End Function

    Private Sub cmd_add_Click(sender As Object, e As EventArgs) Handles cmd_add.Click
        If Not allowEdit() Then Exit Sub
        ' A new group starts with an empty name, price column 0 and no discount. Its id is read
        ' only after the card returns, and that is the id loadGroups selects.
        Dim g As New tellavel.db.clientsAndGroups.group With {.name = "", .priceColumn = 0, .discount = 0}
        Using card As New frm_clietnsGroupCard
            If card._show(g) Then loadGroups(g.id)
        End Using
    End Sub

    ''' <summary>
    ''' Serves both the edit button and a row double-click. The group is read again from the
    ''' database by the hidden id column, so the card edits stored values rather than the grid's
    ''' text.
    ''' </summary>
    Private Sub editGroup() Handles cmd_edit.Click
        If Main.readOnlyMode Then Exit Sub
        If dg_groups.SelectedRows.Count <> 1 Then
            MessageBox.Show(getMsg(stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Not allowEdit() Then Exit Sub
        Try
            Dim g = tellavel.db.clientsAndGroups.group.getGroupById(CInt(dg_groups.SelectedRows(0).Cells(cId.Index).Value))
            Using card As New frm_clietnsGroupCard
                If card._show(g) Then loadGroups(g.id)
            End Using
        Catch ex As Exception
            frm_errorMsg.error("Ошибка изменения группы покупателей", ex, True)
        End Try
    End Sub

    Private Sub dg_groups_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_groups.CellDoubleClick
        ' RowIndex -1 is the header row, so double-clicking a header edits nothing.
        If e.RowIndex >= 0 Then editGroup()
    End Sub

    ''' <summary>
    ''' Uses the same order of checks as editGroup: exactly one selected row, then rights. Only then
    ''' does it ask for confirmation.
    ''' </summary>
    Private Sub cmd_delete_Click(sender As Object, e As EventArgs) Handles cmd_delete.Click
        Try
            If dg_groups.SelectedRows.Count <> 1 Then
                MessageBox.Show(getMsg(stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If Not allowEdit() Then Exit Sub

            Dim g = tellavel.db.clientsAndGroups.group.getGroupById(CInt(dg_groups.SelectedRows(0).Cells(cId.Index).Value))
            ' Any answer other than Yes leaves the group unchanged.
            If MessageBox.Show("Удалить группу покупателей """ & g.name & """?", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub

            ' The group is only marked as deleted and saved, not removed, and the grid is then
            ' reloaded with nothing in particular selected.
            g.isDeleted = True
            g.save()
            loadGroups(-1)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка удаления группы покупателей", ex, True)
        End Try
    End Sub

    Private Sub frm_clientsGroups_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

End Class
End Namespace
