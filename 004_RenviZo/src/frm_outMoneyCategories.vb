' Manages expense categories in the outMoney_categories table through a list view with add, edit
' and delete buttons. The load handler styles and translates the form, then fills the list. Each
' action writes to the database and then calls LoadOutMoneyCategories, so the list always matches
' the table rather than being edited in place. Deletion only sets is_deleted=1, and the loader
' selects only rows with is_deleted=0. Every action sends its exceptions to frm_errorMsg.error.
Namespace RenviZo
#Disable Warning BC42105 ' У функции нет значения не всех путей кода
Public Class frm_outMoneyCategories
    ''' <summary>
    ''' Renames the single selected category, offering its current name from the second column as
    ''' the default answer.
    ''' </summary>
    Private Sub editCategory()
        Try
            If outCategoriesList.SelectedItems.Count <> 1 Then
                MessageBox.Show(getMsg(stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Dim oldText As String = outCategoriesList.SelectedItems(0).SubItems(1).Text
            Dim s As String = InputBox(getMsg(stringsForMsgs.введитеНазвание), "TELLAVEL.Market - " & Me.Text, oldText)
            ' Trimmed names of one or two characters get a warning, while an empty answer exits
            ' silently, which also covers Cancel because InputBox then returns an empty string.
            ' For example, " ab " trims to length 2 and is rejected.
            If Trim(s).Length < 3 And Trim(s).Length > 0 Then
                MessageBox.Show(getMsg(stringsForMsgs.слишкомКороткоеНазвание), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If Trim(s).Length = 0 Then
                Exit Sub
            End If
            ' The row's text holds the id, as set by LoadOutMoneyCategories.
            Dim id As Integer = CInt(outCategoriesList.SelectedItems(0).Text)
            ' Doubling single quotes keeps the name inside the SQL literal. The untrimmed input is
            ' what gets stored.
            SQLInsertUpdate("UPDATE outMoney_categories SET name='" & s.Replace("'", "''") & "' WHERE id='" & id & "'", True)
            LoadOutMoneyCategories()
        Catch ex As Exception
            Dim msg As String = "Ошибка при редактировании категории"
            frm_errorMsg.error(msg, ex, True)
        End Try
    End Sub
    Private Sub addCategory()
        Try
            ' Unlike edit, this prompt has no title or default text.
            Dim s As String = InputBox(getMsg(stringsForMsgs.введитеНазвание))
            Dim s1 As String = Trim(s)
            If s1.Length < 3 And s1.Length > 0 Then
                MessageBox.Show(getMsg(stringsForMsgs.слишкомКороткоеНазвание), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If s1.Length = 0 Then
                Exit Sub
            End If
            ' The trimmed copy is only used for the length checks, so the name keeps its
            ' surrounding spaces in the insert.
            s1 = Nothing
            SQLInsertUpdate("INSERT INTO outMoney_categories  (name, is_deleted) VALUES ('" & s.Replace("'", "''") & "',0)", True)
            LoadOutMoneyCategories()
        Catch ex As Exception
            Dim msg As String = "Ошибка при добавлении категории"
            frm_errorMsg.error(msg, ex, True)
        End Try
    End Sub
    Private Sub frm_outMoneyCategories_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.BackColor = design.backColor
        translateForm(Me, Nothing)
        cName.Text = locate.getStr(strs.название)
        setButtonStyle(Nothing, Nothing, {cmd_add, cmd_delete, cmd_edit}, Nothing)
        LoadOutMoneyCategories()
    End Sub
    ''' <summary>
    ''' Rebuilds the whole list ordered by id, with the id as the item text and the name as the
    ''' second column.
    ''' </summary>
    Private Sub LoadOutMoneyCategories()
        Try
            outCategoriesList.Items.Clear()
            Dim ds As DataTable = SQLSelect("SELECT id, name FROM outMoney_categories WHERE is_deleted=0 ORDER BY Id").Tables(0)
            For Each row As DataRow In ds.Rows
                outCategoriesList.Items.Add(row(0).ToString)
                outCategoriesList.Items(outCategoriesList.Items.Count - 1).SubItems.Add(row(1).ToString)
            Next
        Catch ex As Exception
            Dim msg As String = "Ошибка при загрузке категорий"
            frm_errorMsg.error(msg, ex, True)
        End Try
    End Sub
    Private Sub cmd_add_Click(sender As Object, e As EventArgs) Handles cmd_add.Click
        addCategory()
    End Sub
    Private Sub cmd_edit_Click(sender As Object, e As EventArgs) Handles cmd_edit.Click
        editCategory()
    End Sub
    Private Sub cmd_delete_Click(sender As Object, e As EventArgs) Handles cmd_delete.Click
        Try
            Dim count As Integer = outCategoriesList.SelectedItems.Count
            ' Any number of rows may be deleted at once, but at least one must be selected.
            If count = 0 Then
                MessageBox.Show(getMsg(stringsForMsgs.необходимоВыбратьХотяБыОднуКатегорию), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Dim dialogres As DialogResult = MessageBox.Show(String.Format(getMsg(stringsForMsgs.выУвереныЧтоХотитеУдалить0Записей), count), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dialogres = Windows.Forms.DialogResult.Yes Then
                ' All selected rows are marked inside one SQLbegin/SQlcommit pair. If an update
                ' throws, the commit and the reload are skipped and the catch reports the error.
                SQLbegin()
                For Each item As ListViewItem In outCategoriesList.SelectedItems
                    SQLInsertUpdate("UPDATE outMoney_categories SET is_deleted=1 WHERE id=" & item.Text, True)
                Next
                SQlcommit()
                LoadOutMoneyCategories()
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка удаления категории", ex, True)
        End Try
    End Sub
End Class
#Enable Warning BC42105 ' У функции нет значения не всех путей кода
End Namespace
