' A form that lists one user's active salary category settings in a grid and lets the user add,
' edit or flag them as deleted. The constructor stores the user id, styles the form and fills the
' grid through loadUserGroups. Each button handler then either opens frm_salaryGroupConfig as a
' modal dialog or flags rows as deleted, and afterwards reloads the grid from the shared context
' db. Grid column 0 holds the category id that edit and delete read back.
Namespace RenviZo
Public Class frm_salaryGroupsList

    Private userId As Integer
    ''' <summary>
    ''' One context lives as long as the form; delete changes the entities it tracks and saves
    ''' through it.
    ''' </summary>
    Private db = New tellavel_marketEntities

    Public Sub New(userId As Integer)

        ' Этот вызов является обязательным для конструктора.
        InitializeComponent()
        ' Добавьте все инициализирующие действия после вызова InitializeComponent().
        Me.userId = userId
        locate.translateForm(Me, Nothing)
        formsDesign.setButtonStyle(Nothing, Nothing, {cmd_add, cmd_delete, cmd_edit}, Nothing)
        BackColor = CyvaZa.design.backColor
        ' A load failure only shows a message, and the form still opens with whatever rows were
        ' added before the error.
        If Not loadUserGroups() Then
            MessageBox.Show("Не удалось загрузить список категорий для пользователя. " & vbNewLine & vbNewLine &
                            "Обратитесь в службу технической поддержки. ", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Function loadUserGroups() As Boolean

        Try
            ' Keeps rows for this user only, and only those whose is_deleted value is not 1.
            Dim _list = db.salary_groupsConfig.Where(Function(s) Not CInt(s.is_deleted) = 1 And s.user_id = userId)
            dg_list.Rows.Clear()
            For Each salParams In _list
                ' Columns are filled in the order group id, category name, percent; the handlers
                ' read the id back from cell 0.
                dg_list.Rows.Add(salParams.group_id, salParams.GoodsCategory.Name, salParams.salePercent)
            Next

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки списка категорий", ex, True)
            Return False
        End Try

    End Function

    Private Sub cmd_add_Click(sender As Object, e As EventArgs) Handles cmd_add.Click
        ' -1 is passed in place of a group id for a new entry; the list reloads after the dialog
        ' closes, whatever its result.
        Dim frm = New frm_salaryGroupConfig(-1, userId)
        frm.ShowDialog()
        loadUserGroups()
    End Sub

    Private Sub cmd_edit_Click(sender As Object, e As EventArgs) Handles cmd_edit.Click
        ' Exactly one selected row is required, so selecting none or several both show the
        ' message.
        If Not dg_list.SelectedRows.Count = 1 Then
            MessageBox.Show("Для редактирования необходимо выбрать хотя бы одну категорию.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim id As Integer = dg_list.SelectedRows(0).Cells(0).Value
        Dim frm = New frm_salaryGroupConfig(id, userId)
        frm.ShowDialog()
        loadUserGroups()
    End Sub

    Private Sub cmd_delete_Click(sender As Object, e As EventArgs) Handles cmd_delete.Click
        If dg_list.SelectedRows.Count = 0 Then
            MessageBox.Show("Необходимо выбрать хотя бы одну категорию для удаления", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim q = MessageBox.Show("Удалить выбранные категории?", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If q = Windows.Forms.DialogResult.Yes Then
            For Each row As DataGridViewRow In dg_list.SelectedRows
                Dim id As Integer = CInt(row.Cells(0).Value)
                ' Deletion only sets the flag, so the row stays in the table. It matches the
                ' listed row: this employee's active row for the category.
                db.salary_groupsConfig.Where(Function(g) g.group_id = id And g.user_id = userId And CInt(g.is_deleted) = 0).First.is_deleted = 1
            Next
            ' All the flags set in the loop are written by this one SaveChanges call, and the grid
            ' is reloaded afterwards.
            db.SaveChanges()
            loadUserGroups()
        Else

        End If
    End Sub
End Class
End Namespace
