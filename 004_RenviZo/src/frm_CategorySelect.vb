Namespace RenviZo
''' <summary>
''' Выбор категории товаров из дерева категорий (goodsCategories без удаленных). Через ShowDialog
''' выбирается одна категория: SelectCategoryId (-1 - не выбрана) и Canceled читаются после закрытия.
''' _getGrups отмечает несколько категорий флажками и возвращает их в переданный список.
''' </summary>
Public Class frm_CategorySelect

    Public SelectCategoryId As Integer = -1
    ''' <summary>
    ''' True, пока окно не закрыто кнопкой "Готово".
    ''' </summary>
    Public Canceled As Boolean = True

    Private multiSelect As Boolean = False
    Private ReadOnly checkedIds As New List(Of Integer)

    ''' <summary>
    ''' Показывает дерево с отмеченными категориями из checked. После "Готово" в checked остаются
    ''' выбранные категории, а на кнопке - их количество (пустой список - все категории). При отмене
    ''' список и кнопка не меняются.
    ''' </summary>
    Public Shared Sub _getGrups(btn As Button, checked As List(Of Integer), multi As Boolean)
        Try
            Using f As New frm_CategorySelect
                f.multiSelect = multi
                f.checkedIds.AddRange(checked)
                f.ShowDialog()
                If f.Canceled Then Exit Sub

                checked.Clear()
                If multi Then
                    checked.AddRange(f.checkedIds)
                ElseIf f.SelectCategoryId <> -1 Then
                    checked.Add(f.SelectCategoryId)
                End If
            End Using

            btn.Text = If(checked.Count = 0, locate.getStr(locate.strs.всеКатегории), locate.getStr(locate.strs.категорий) & ": " & checked.Count)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка выбора категорий товаров", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Заполняет дерево действующими категориями по алфавиту, подкатегории - внутри родителя. Tag узла -
    ''' номер категории. Категория, чей родитель удален или не найден, стоит в корне.
    ''' </summary>
    Friend Shared Sub fillTree(tree As TreeView, checkedIds As List(Of Integer))
        Dim groups = tellavel.db.goodsAndCategories.groups.getGroupsList().Where(Function(g) Not g.isDeleted).OrderBy(Function(g) g.name).ToList
        Dim nodes As New Dictionary(Of Integer, TreeNode)
        For Each g In groups
            nodes(g.id) = New TreeNode(g.name) With {.Tag = g.id, .Checked = checkedIds IsNot Nothing AndAlso checkedIds.Contains(g.id)}
        Next

        tree.BeginUpdate()
        tree.Nodes.Clear()
        For Each g In groups
            If g.parentId <> g.id AndAlso nodes.ContainsKey(g.parentId) Then
                nodes(g.parentId).Nodes.Add(nodes(g.id))
            Else
                tree.Nodes.Add(nodes(g.id))
            End If
        Next
        tree.ExpandAll()
        tree.EndUpdate()
    End Sub

    ''' <summary>
    ''' Узел категории с номером id в дереве или Nothing.
    ''' </summary>
    Friend Shared Function findNode(nodes As TreeNodeCollection, id As Integer) As TreeNode
        For Each n As TreeNode In nodes
            If CInt(n.Tag) = id Then Return n
            Dim child As TreeNode = findNode(n.Nodes, id)
            If child IsNot Nothing Then Return child
        Next
        Return Nothing
    End Function

    Private Sub frm_CategorySelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            BackColor = CyvaZa.design.backColor
            locate.translateForm(Me)
            formsDesign.setButtonStyle(cmd_ok, cmd_cancel)

            Canceled = True
            SelectCategoryId = -1
            tree_categories.CheckBoxes = multiSelect
            lbl_uncheckAll.Visible = multiSelect

            fillTree(tree_categories, If(multiSelect, checkedIds, Nothing))
            If Not multiSelect AndAlso checkedIds.Count > 0 Then tree_categories.SelectedNode = findNode(tree_categories.Nodes, checkedIds(0))
            tree_categories.Select()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки списка категорий товаров", ex, True)
        End Try
    End Sub

    Private Sub collectChecked(nodes As TreeNodeCollection)
        For Each n As TreeNode In nodes
            If n.Checked Then checkedIds.Add(CInt(n.Tag))
            collectChecked(n.Nodes)
        Next
    End Sub

    Private Shared Sub setChecked(nodes As TreeNodeCollection, value As Boolean)
        For Each n As TreeNode In nodes
            n.Checked = value
            setChecked(n.Nodes, value)
        Next
    End Sub

    Private Sub tree_categories_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles tree_categories.AfterCheck
        ' Отметка категории отмечает и ее подкатегории; отметки, поставленные здесь, приходят с
        ' Action Unknown и дальше не расходятся.
        If e.Action <> TreeViewAction.Unknown Then setChecked(e.Node.Nodes, e.Node.Checked)
    End Sub

    Private Sub lbl_uncheckAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_uncheckAll.LinkClicked
        setChecked(tree_categories.Nodes, False)
    End Sub

    Private Sub cmd_ok_Click(sender As Object, e As EventArgs) Handles cmd_ok.Click
        If multiSelect Then
            checkedIds.Clear()
            collectChecked(tree_categories.Nodes)
        ElseIf tree_categories.SelectedNode IsNot Nothing Then
            SelectCategoryId = CInt(tree_categories.SelectedNode.Tag)
        End If
        Canceled = False
        Close()
    End Sub

    Private Sub tree_categories_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tree_categories.NodeMouseDoubleClick
        If Not multiSelect Then
            tree_categories.SelectedNode = e.Node
            cmd_ok.PerformClick()
        End If
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Close()
    End Sub

    Private Sub frm_CategorySelect_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape : Close()
            Case Keys.Enter : cmd_ok.PerformClick()
        End Select
    End Sub

End Class
End Namespace
