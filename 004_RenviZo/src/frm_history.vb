' Shows the stored action history in a grid, filtered by a date range and an action type. On load,
' the form fills the type combo with an "all" entry plus one entry per action type enum value,
' sets the date pickers to the default period and loads the grid once. Closing either date picker
' or the combo rebuilds a filter from the controls and reloads. loadHistory reads every action,
' sorts it newest first, applies the filter, resolves user aliases and refills the grid.
Namespace RenviZo
Public Class frm_history
#Region "variables"
    Private Class historyFilter
        ''' <summary>
        ''' The default start is actionHistoryPeriod days back. loadHistory compares only the .Date
        ''' parts, so the time of day never excludes an entry.
        ''' </summary>
        Public Property startDate As Date = Now.AddDays(-CyvaZa.users.actionHistoryPeriod)
        Public Property endDate As Date = Now
        Public Property actionType As String = "all"
    End Class
#End Region
#Region "controls"

    Private Sub frm_history_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        locate.translateForm(Me, Nothing)
        Me.BackColor = CyvaZa.design.backColor
        'заполнение полей выбора
        Dim actionTypes As New List(Of myControls.comboBox.SelectionItem)
        actionTypes.Add(New myControls.comboBox.SelectionItem("all", "Все действия"))
        For Each item As tellavel.db.actionsHystory.action.actionsTypes In [Enum].GetValues(GetType(tellavel.db.actionsHystory.action.actionsTypes))
            ' The key is the enum's numeric value as text, for example "3". That key is what
            ' filtering later passes as the action type.
            actionTypes.Add(New myControls.comboBox.SelectionItem(CInt(item).ToString, tellavel.db.actionsHystory.action.actionTypeToString(item)))
        Next
        cmo_actionType.DataSource = actionTypes
        cmo_actionType.DisplayMember = "Display"
        cmo_actionType.ValueMember = "Key"

        'дефолтный период - период в настройках
        date_start.Value = Now.AddDays(-CyvaZa.users.actionHistoryPeriod)
        ' Today at midnight still includes all of today, because the filter compares whole dates.
        date_end.Value = Now.Date
        cSection.Visible = False
        Dim filter As New historyFilter

        loadHistory(filter)
    End Sub
#End Region
#Region "actions"
    Private Sub СохранитьКакToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СохранитьКакToolStripMenuItem.Click
        exportData.dataGridViewToFile(dg_history)
    End Sub

    Private Function loadHistory(filter As historyFilter) As Boolean
        Dim items = tellavel.db.actionsHystory.action.getActionsList

        'сортировка от новых записей к старым
        Dim list = items.OrderByDescending(Function(o) o.id).ToList

        'фильтр по периоду
        list = list.Where(Function(y) y.dateTime.Date >= filter.startDate.Date And y.dateTime.Date <= filter.endDate.Date).ToList
        'фильтр по типу лога
        If filter.actionType <> "all" Then
            list = list.Where(Function(y) y.actionType = filter.actionType).ToList
        End If

        'пользователи
        Dim users = tellavel.db.Users.GetUsersList(False).ToList

        users.Add(New tellavel.db.Users.user With {.id = -1, .alias = "TELLAVEL.Market"})
        users.Add(New tellavel.db.Users.user With {.id = -2, .alias = "Не определен"})

        ' The rows are cleared first so that each reload replaces the grid instead of appending to
        ' it.
        dg_history.Rows.Clear()
        For Each obj In list

            ' First throws if no user has this id. Ids -1 and -2 are added above for that reason.
            Dim userAlias = users.Where(Function(u) u.id = obj.userId).First.alias

            Dim subjectType = tellavel.db.actionsHystory.action.subjectTypeToString(obj.subjectType)
            Dim actionType = tellavel.db.actionsHystory.action.actionTypeToString(obj.actionType)

            dg_history.Rows.Add(obj.id, obj.dateTime, userAlias, subjectType, obj.subjectId, actionType, obj.sectionId, obj.comment)

        Next

        Return True
    End Function

    ''' <summary>
    ''' The grid reloads only when a picker or the combo closes, not on every value change.
    ''' </summary>
    Private Sub filtering() Handles date_start.CloseUp, date_end.CloseUp, cmo_actionType.DropDownClosed
        Dim filter As New historyFilter With {.actionType = cmo_actionType.SelectedValue.ToString, .startDate = date_start.Value, .endDate = date_end.Value}
        loadHistory(filter)
    End Sub
#End Region
End Class
End Namespace
