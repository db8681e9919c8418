Namespace RenviZo
''' <summary>
''' Карточка правила начисления баллов: название, процент баллов от суммы покупки и категории товаров,
''' к которым правило применяется (deposit_rules и deposit_rules_group). Продажа начисляет баллы по
''' первому правилу категории товара (Main.setDeposit).
''' </summary>
Public Class frm_depositRule

    ''' <summary>
    ''' -1 stands for a new rule. _show sets it, and cmd_ok hands it to saveRule.
    ''' </summary>
    Private ruleId As Integer = -1
    ''' <summary>
    ''' Holds the category ids chosen for the rule. It is filled from deposit_rules_group when the
    ''' rule opens, edited in place by frm_CategorySelect and written by saveRule.
    ''' </summary>
    Private ReadOnly categories As New List(Of Integer)

    ''' <summary>
    ''' Открывает правило id (-1 - новое) и сохраняет его по кнопке "Готово".
    ''' </summary>
    Public Sub _show(id As Integer)
        ' The fields are cleared first, so a new rule never shows values left over from an earlier
        ' showing of the same instance.
        Try
            ruleId = id
            categories.Clear()
            txt_name.Clear()
            txt_value.Clear()

            If id <> -1 Then
                Dim pId As New System.Data.SQLite.SQLiteParameter("@id", id)
                ' If no rule has this id, Rows(0) throws, the error dialog is shown and the form
                ' is never opened.
                Dim r As DataRow = SQL.SQLSelectWithParams("SELECT name, value FROM deposit_rules WHERE id=@id", pId).Tables(0).Rows(0)
                txt_name.Text = r("name").ToString
                ' Formatted with at most two decimals: 12.5 shows as "12.5" and 10 as "10".
                txt_value.Text = CDec(r("value")).ToString("0.##")
                For Each gr As DataRow In SQL.SQLSelectWithParams("SELECT group_id FROM deposit_rules_group WHERE rule_id=@id", New System.Data.SQLite.SQLiteParameter("@id", id)).Tables(0).Rows
                    categories.Add(CInt(gr("group_id")))
                Next
            End If
            setCategoriesText()

            ' In read-only mode the Done button is hidden, so the rule can only be viewed.
            If Main.readOnlyMode Then cmd_ok.Visible = False
            ShowDialog()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки правила начисления баллов", ex, True)
        End Try
    End Sub

    Private Sub setCategoriesText()
        ' Shows the "choose" text when the list is empty; with 3 categories it shows the localized
        ' word followed by ": 3".
        cmd_categories.Text = If(categories.Count = 0, locate.getStr(locate.strs.выберите), locate.getStr(locate.strs.категорий) & ": " & categories.Count)
    End Sub

    Private Sub frm_depositRule_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, cmd_categories)
        formsDesign.setButtonStyle(cmd_ok, cmd_cancel, {cmd_categories})
        txt_name.Select()
    End Sub

    Private Sub cmd_categories_Click(sender As Object, e As EventArgs) Handles cmd_categories.Click
        ' The list is passed by reference and may change in the selector, so the caption is
        ' refreshed afterwards.
        frm_CategorySelect._getGrups(cmd_categories, categories, True)
        setCategoriesText()
    End Sub

    Private Sub txt_value_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_value.KeyPress
        ' Setting Handled to True drops the typed key, so the field accepts only what
        ' numericInTextbox allows.
        e.Handled = CheckValues.numericInTextbox(sender, e, 6, False, 2)
    End Sub

    Private Sub cmd_ok_Click(sender As Object, e As EventArgs) Handles cmd_ok.Click
        Try
            ' Checks run in order: name, percent, categories. The first failure shows a tip at its
            ' control and stops the save.
            If txt_name.Text.Trim.Length = 0 Then
                showTip("Не указано название", "Введите название правила", txt_name, ToolTipIcon.Error, False, TipPosition.bottom)
                txt_name.Select()
                Exit Sub
            End If
            ' The percent must be numeric, non-empty, above 0 and at most 100: 0 and 100.5 are
            ' rejected, 0.01 and 100 are accepted.
            If Not checkNumericFields(New TextBox() {txt_value}, False) OrElse txt_value.TextLength = 0 OrElse CDec(txt_value.Text) <= 0 OrElse CDec(txt_value.Text) > 100 Then
                showTip("Неверный процент", "Укажите процент начисляемых баллов от 0 до 100", txt_value, ToolTipIcon.Error, False, TipPosition.bottom)
                txt_value.Select()
                Exit Sub
            End If
            If categories.Count = 0 Then
                showTip("Не выбраны категории", "Выберите категории товаров, за покупку которых начисляются баллы", cmd_categories, ToolTipIcon.Error, False, TipPosition.bottom)
                Exit Sub
            End If

            ' A -1 result means nothing was written. The form stays open so the user can retry or
            ' cancel.
            If saveRule(ruleId, txt_name.Text.Trim, CDec(txt_value.Text), categories) = -1 Then
                MessageBox.Show("Не удалось сохранить правило начисления баллов.", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Close()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка сохранения правила начисления баллов", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Записывает правило id (-1 - новое) и заменяет его категории на groupIds одной транзакцией.
    ''' Возвращает номер правила или -1, если запись не удалась (тогда ничего не меняется).
    ''' </summary>
    Public Shared Function saveRule(id As Integer, name As String, value As Decimal, groupIds As List(Of Integer)) As Integer
        ' Opens the transaction before any statement, so the rule row and its category links are
        ' committed or rolled back together. Because it is Shared, it can be called without
        ' opening the form.
        SQL.SQLbegin()
        Try
            Dim pName As New System.Data.SQLite.SQLiteParameter("@name", name)
            Dim pValue As New System.Data.SQLite.SQLiteParameter("@value", value)
            Dim ok As Boolean
            If id = -1 Then
                ' For a new rule, the insert and last_insert_rowid run in one batch. The id
                ' returned is then used for the category rows.
                Dim ds As DataSet = SQL.SQLSelectWithParams("INSERT INTO deposit_rules (name, value, is_deleted) VALUES (@name, @value, 0); SELECT last_insert_rowid()", pName, pValue)
                ok = Not IsNothing(ds)
                If ok Then id = CInt(ds.Tables(0).Rows(0)(0))
            Else
                ok = SQL.SQLInsertUpdateWithParams("UPDATE deposit_rules SET name=@name, value=@value WHERE id=@id", pName, pValue, New System.Data.SQLite.SQLiteParameter("@id", id))
            End If
            ' ok is chained with AndAlso, so after the first failed statement no further statement
            ' runs. Deleting all the old links before inserting makes groupIds the rule's whole
            ' category set.
            ok = ok AndAlso SQL.SQLInsertUpdateWithParams("DELETE FROM deposit_rules_group WHERE rule_id=@id", New System.Data.SQLite.SQLiteParameter("@id", id))
            For Each groupId In groupIds
                ok = ok AndAlso SQL.SQLInsertUpdateWithParams("INSERT INTO deposit_rules_group (rule_id, group_id) VALUES (@rule, @group)",
                                                              New System.Data.SQLite.SQLiteParameter("@rule", id), New System.Data.SQLite.SQLiteParameter("@group", groupId))
            Next

            ' A statement that reports failure without throwing is rolled back here, the same way
            ' as a thrown exception.
            If Not ok Then
                SQL.SQLrollback()
                Return -1
            End If
            SQL.SQLcommit()
            Nlogger.Debug("Сохранено правило начисления баллов " & id & ": " & value & "%, категорий: " & groupIds.Count)
            Return id
        Catch ex As Exception
            ' The error is logged without being shown to the user, because the caller shows its
            ' own message when it gets -1.
            SQL.SQLrollback()
            frm_errorMsg.error("Ошибка записи правила начисления баллов", ex, False)
            Return -1
        End Try
    End Function

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' Escape closes the form without saving, the same as the cancel button.
    ''' </summary>
    Private Sub frm_depositRule_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

End Class
End Namespace
