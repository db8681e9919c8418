' Edits the sale percentage a given user earns for one goods category, kept as a
' salary_groupsConfig row. The constructor records the category and user, styles the form and,
' unless the category id is -1, fills the button caption and percent from the database. Choosing
' another category through the selector replaces the single stored id and reloads the same way.
' Saving looks up the user's non-deleted row for that category, updates it or adds a new one, and
' commits through the one context that every method shares.
Namespace RenviZo
Public Class frm_salaryGroupConfig

    ''' <summary>
    ''' One context lives as long as the form, so a row found or added in save is tracked by the
    ''' same context that SaveChanges commits.
    ''' </summary>
    Dim db = New tellavel_marketEntities
    ''' <summary>
    ''' Holds exactly one category id, because every method reads First and would fail on an empty
    ''' list; -1 means no category is chosen.
    ''' </summary>
    Dim selectedGroups As New List(Of Integer)
    Dim userId As Integer

    Public Sub New(groupId As Integer, userId As Integer)

        ' Этот вызов является обязательным для конструктора.
        InitializeComponent()

        selectedGroups.Clear()
        selectedGroups.Add(groupId)
        Me.userId = userId

        ' Добавьте все инициализированные элементы после вызова InitializeComponent().

        'Корректируем язык
        translateForm(Me, Nothing)

        'Настраиваем внешний вид тут
        formsDesign.setButtonStyle(cmd_save, cmd_cancel, New Button() {cmd_group}, Nothing) 'Применяем наш стиль для всех кнопок

        Me.BackColor = design.backColor 'Применение стиля для формы

        If Not groupId = -1 Then
            loadGroupInfo()
        End If

    End Sub

    Private Function loadGroupInfo() As Boolean
        Try

            Dim groupId As Integer = selectedGroups.First

            ' A -1 id leaves the caption and percent as they are and still reports success.
            If groupId = -1 Then Return True

            cmd_group.Text = db.GoodsCategories.Where(Function(g) g.Id = groupId).First.Name.ToString

            ' Only rows with is_deleted 0 count; if several match, the first one's percent is
            ' shown, and with none the field resets to 0.
            Dim salariesGroup = db.salary_groupsConfig.Where(Function(gc) gc.user_id = userId And gc.group_id = groupId And CInt(gc.is_deleted) = 0).ToList
            If salariesGroup.Count > 0 Then
                num_percent.Value = salariesGroup.First.salePercent
            Else
                num_percent.Value = 0.0
            End If

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки информации о категории", ex, True)
            Return False
        End Try

    End Function

    Private Sub cmd_group_Click(sender As Object, e As EventArgs) Handles cmd_group.Click

        frm_CategorySelect.ShowDialog()
        ' Cancelling or getting -1 back keeps the previous category and percent untouched.
        If frm_CategorySelect.Canceled Or frm_CategorySelect.SelectCategoryId = -1 Then Exit Sub

        Dim groupId As Integer = frm_CategorySelect.SelectCategoryId

        Dim goodType As Integer = SQL.SQLSelect("SELECT gc.goods_type FROM goodsCategories as gc WHERE gc.id=" & groupId).Tables(0).Rows(0)(0)

        selectedGroups.Clear()
        selectedGroups.Add(groupId)
        cmd_group.Text = goodGroupName(groupId)
        loadGroupInfo()

    End Sub

    Private Sub cmd_save_Click(sender As Object, e As EventArgs) Handles cmd_save.Click
        Try

            Dim groupId As Integer = selectedGroups.First

            If groupId = -1 Then
                MessageBox.Show("Должна быть выбрана категория", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            Dim salaryConfig = db.salary_groupsConfig.Where(Function(gc) gc.user_id = userId And gc.group_id = groupId And CInt(gc.is_deleted) = 0).ToList
            Dim currentConfig

            ' An empty result means a new row, which must also be added to the set below; an
            ' existing row is only changed in place.
            If salaryConfig.Count = 0 Then
                currentConfig = New salary_groupsConfig
            Else
                currentConfig = salaryConfig.First
            End If

            currentConfig.GoodsCategory = db.GoodsCategories.Where(Function(cat) cat.Id = groupId).First
            currentConfig.user_id = userId
            currentConfig.salePercent = num_percent.Value
            ' Clearing the flag keeps the saved row visible to the is_deleted = 0 filters used by
            ' both loading and saving.
            currentConfig.is_deleted = 0

            If salaryConfig.Count = 0 Then db.salary_groupsConfig.Add(currentConfig)

            db.SaveChanges()

            ' The form closes only after SaveChanges succeeds; on an exception it stays open with
            ' the error shown.
            Me.Close()

        Catch ex As Exception
            frm_errorMsg.error("Ошибка сохранения настроек категории", ex, True)
        End Try
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub
End Class
End Namespace
