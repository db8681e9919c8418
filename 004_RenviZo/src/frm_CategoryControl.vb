Namespace RenviZo
''' <summary>
''' Дерево категорий товаров: добавление и изменение через карточку frm_CategoryCard, удаление -
''' пометка is_deleted. Каждое действие проверяет права сотрудника (goodsCategories_add/edit/delete).
''' </summary>
Public Class frm_CategoryControl

    ''' <summary>
    ''' Runs once when the form opens, before the tree is first shown.
    ''' </summary>
    Private Sub frm_CategoryControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BackColor = CyvaZa.design.backColor
        locate.translateForm(Me)
        formsDesign.setButtonStyle(Nothing, Nothing, {cmd_add, cmd_edit, cmd_delete})

        ' Hiding the buttons is not enough by itself: a double click still reaches editCategory,
        ' which checks readOnlyMode again.
        If Main.readOnlyMode Then
            cmd_add.Visible = False
            cmd_edit.Visible = False
            cmd_delete.Visible = False
        End If

        ' -1 builds the tree with no node selected.
        loadCategories(-1)
    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree without checkboxes (Nothing). If selectId is no longer in the tree,
    ''' findNode returns Nothing and no node ends up selected.
    ''' </summary>
    Private Sub loadCategories(selectId As Integer)
        Try
            frm_CategorySelect.fillTree(tree_categories, Nothing)
            If selectId <> -1 Then tree_categories.SelectedNode = frm_CategorySelect.findNode(tree_categories.Nodes, selectId)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки категорий товаров", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Номер выбранной категории или -1 (с сообщением), если ничего не выбрано.
    ''' </summary>
    Private Function selectedCategoryId() As Integer
        If tree_categories.SelectedNode Is Nothing Then
            MessageBox.Show(getMsg(stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End If
        ' Tag is the category id stored by fillTree.
        Return CInt(tree_categories.SelectedNode.Tag)
    End Function

    Private Sub cmd_add_Click(sender As Object, e As EventArgs) Handles cmd_add.Click
        ' Access is checked before the card opens. A cancelled check opens nothing.
        If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.goodsCategories_add, -1, False) = defs.authUserId_cancel Then Exit Sub
        Using card As New frm_CategoryCard
            Dim newId As Integer = card._show(-1)
            ' Reloads only after a local save. In home mode _show returns -1, so the tree stays as
            ' it was.
            If newId > 0 Then loadCategories(newId)
        End Using
    End Sub

    ''' <summary>
    ''' Serves both the Edit button and a double click on a node.
    ''' </summary>
    Private Sub editCategory() Handles cmd_edit.Click
        If Main.readOnlyMode Then Exit Sub
        Dim id As Integer = selectedCategoryId()
        If id = -1 Then Exit Sub
        If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.goodsCategories_edit, -1, False) = defs.authUserId_cancel Then Exit Sub
        Using card As New frm_CategoryCard
            If card._show(id) > 0 Then loadCategories(id)
        End Using
    End Sub

    Private Sub tree_categories_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tree_categories.NodeMouseDoubleClick
        ' Selects the clicked node first, because selectedCategoryId reads SelectedNode, not the
        ' click.
        tree_categories.SelectedNode = e.Node
        editCategory()
    End Sub

    Private Sub cmd_delete_Click(sender As Object, e As EventArgs) Handles cmd_delete.Click
        Try
            Dim id As Integer = selectedCategoryId()
            If id = -1 Then Exit Sub

            ' Deletion is refused in home mode, before the access check is asked for.
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                MessageBox.Show("Выполнение данного действия недопустимо в режиме Дом\Офис", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.goodsCategories_delete, -1, False) = defs.authUserId_cancel Then Exit Sub

            ' Категория, в которой остались товары или подкатегории, не удаляется: иначе они остались бы
            ' в удаленной категории.
            Dim pId As New System.Data.SQLite.SQLiteParameter("@id", id)
            ' The first column counts live goods in the category, the second its live
            ' subcategories. id<>@id leaves out a category whose parent is itself; fillTree also
            ' places such a category at the root.
            Dim used As DataTable = SQL.SQLSelectWithParams("SELECT (SELECT COUNT(id) FROM goods WHERE is_deleted=0 and group_id=@id), " &
                                                            "(SELECT COUNT(id) FROM goodsCategories WHERE is_deleted=0 and id_parent=@id and id<>@id)", pId).Tables(0)
            If CInt(used.Rows(0)(0)) > 0 Or CInt(used.Rows(0)(1)) > 0 Then
                MessageBox.Show("В категории """ & tree_categories.SelectedNode.Text & """ есть товары (" & used.Rows(0)(0).ToString & ") или подкатегории (" & used.Rows(0)(1).ToString & "). " &
                                "Перенесите их в другую категорию, затем удалите категорию.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If MessageBox.Show("Удалить категорию """ & tree_categories.SelectedNode.Text & """?", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub

            ' A soft delete: the row stays, and fillTree drops it because it filters out deleted
            ' groups.
            SQL.SQLInsertUpdateWithParams("UPDATE goodsCategories SET is_deleted=1 WHERE id=@id", New System.Data.SQLite.SQLiteParameter("@id", id))
            Nlogger.Debug("Удалена категория товаров " & id)
            ' Reloads with no selection, since the deleted node is gone.
            loadCategories(-1)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка удаления категории товаров", ex, True)
        End Try
    End Sub

    Private Sub frm_CategoryControl_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

End Class
End Namespace
