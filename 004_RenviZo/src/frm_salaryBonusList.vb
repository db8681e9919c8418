' Lists one user's bonus rules (sum and percent) from the entity context in a grid, and lets the
' user add, edit or soft-delete them. The constructor stores the user id and fills the grid
' through loadList, which queries the context again and rebuilds the grid rows. Each button
' handler calls loadList after its change so the grid shows the stored rules. Add and edit open
' frm_salaryBonusConfig modally with the user id. Delete marks the selected rules through the same
' shared context and saves them in one call.
Namespace RenviZo
Public Class frm_salaryBonusList

    Private Sub frm_salaryBonusList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, Nothing)
        formsDesign.setButtonStyle(Nothing, Nothing, New Button() {cmd_add, cmd_delete, cmd_edit}, Nothing)
    End Sub

    Sub New(userId As Integer)
        ' Этот вызов является обязательным для конструктора.
        InitializeComponent()

        ' Добавьте все инициализирующие действия после вызова InitializeComponent().
        Me.userId = userId
        ' The db field initializer has already run here, so the query has a context. A failed load
        ' still lets the form open, after this message.
        If (loadList() = False) Then
            MessageBox.Show("Не удалось загрузить список правил", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private db = New tellavel_marketEntities
    Private userId As Integer

    Private Function loadList() As Boolean
        Try
            ' Lists only rules whose is_deleted converts to 0 and that belong to this user. The
            ' query runs when the loop below enumerates it, so database errors surface inside the
            ' Try.
            Dim rows = db.salary_bonusConfig.Where(Function(r) CInt(r.is_deleted) = 0 And r.user_id = userId)
            dg_list.Rows.Clear()
            ' Iterating as Object makes row.id, row.sum and row.percent late-bound, resolved at
            ' run time.
            For Each row In CType(rows, IEnumerable(Of Object))
                Dim dg_row As New DataGridViewRow
                dg_row.CreateCells(dg_list)
                dg_row.Cells(cId.Index).Value = row.id
                dg_row.Cells(cSum.Index).Value = row.sum
                dg_row.Cells(cPercent.Index).Value = row.percent
                dg_list.Rows.Add(dg_row)
            Next
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки правил начисления премиальных", ex, True)
            ' The constructor uses this False to warn the user, while the button handlers ignore
            ' the result.
            Return False
        End Try
        Return True
    End Function

    Private Sub cmd_add_Click(sender As Object, e As EventArgs) Handles cmd_add.Click
        ' Passes -1 in the id position, where edit passes the selected rule's id.
        Dim frm As New frm_salaryBonusConfig(userId, -1)
        frm.ShowDialog()
        loadList()
    End Sub

    Private Sub cmd_edit_Click(sender As Object, e As EventArgs) Handles cmd_edit.Click
        If (dg_list.SelectedRows.Count <> 1) Then
            MessageBox.Show("Для редактирования должна быть выбрана одна запись", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' Reads the id that loadList wrote into the cId column.
            Dim id As Integer = CInt(dg_list.SelectedRows(0).Cells(cId.Index).Value)
            Dim frm As New frm_salaryBonusConfig(userId, id)
            frm.ShowDialog()
            loadList()
        End If
    End Sub

    Private Sub cmd_delete_Click(sender As Object, e As EventArgs) Handles cmd_delete.Click
        If (dg_list.SelectedRows.Count = 0) Then
            MessageBox.Show("Для удаления должна быть выбрана хотя бы одна запись", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If (MessageBox.Show("Удалить выбранные записи?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
                For Each row As DataGridViewRow In dg_list.SelectedRows
                    Dim id = CInt(row.Cells(cId.Index).Value)
                    Dim entry = db.salary_bonusConfig.Where(Function(r) r.id = id).First
                    ' Marks rather than removes, so loadList's filter hides the rule while the
                    ' record stays. SaveChanges below then writes every mark at once.
                    entry.is_deleted = 1
                Next
                db.SaveChanges()
                loadList()
            End If
        End If
    End Sub
End Class
End Namespace
