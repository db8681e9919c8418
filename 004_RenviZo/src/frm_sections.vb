' Lists the server and every non-deleted section in a grid, showing each one's cash in box and
' balance plus totals, and lets the user edit or soft-delete one selected section. Both actions
' rebuild the grid from the database afterwards. Two shared helpers fill a section combo box and
' map its selected index back to a section id. Both use the same non-deleted, id-ordered query, so
' combo entries after the first two line up with that query's rows.
Namespace RenviZo
Public Class frm_sections

    Private Sub frm_sections_load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        formsDesign.setButtonStyle(Nothing, Nothing, New Button() {cmd_edit, cmd_delete}, Nothing)
        locate.translateForm(Me, Nothing)
        Call loadSections()
    End Sub

    Private Sub loadSections()
        Try
            Dim dt As DataTable = SQL.SQLSelect("SELECT id, tellavel_id, COALESCE(name,'') as name, summ_in_box, balance FROM sections WHERE is_deleted=0").Tables(0)
            ' With no section rows the form closes before the grid is touched, so the server row
            ' is never shown on its own.
            If dt.Rows.Count = 0 Then
                MessageBox.Show("У Вас нет отделов. Необходимо подключить к серверу клиент и выполнить продажу.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
                Exit Sub
            End If

            Call dg_sections.Rows.Clear()
            ' VB sizes the array by upper bound, so it holds dt.Rows.Count + 1 rows: index 0 for
            ' the server and 1 to n for the sections. With 3 sections it has 4 slots.
            Dim row(dt.Rows.Count) As DataGridViewRow

            row(0) = New DataGridViewRow
            Dim balance_own As Decimal = CyvaZa.main.balance(-1)
            ' The server row gets id 0 in its first cell, and its figures come from the -1
            ' argument, the same value getSectionIdFromCmo returns for the server entry.
            row(0).CreateCells(dg_sections, 0, KEY.getTellavelID("key.tellavel"), "СЕРВЕР (этот компьютер)", CyvaZa.main.moneyInBox(-1), balance_own)
            ' Totals start from the server's own figures, so the labels show the server plus all
            ' sections.
            Dim total_moneyInBox As Decimal = CyvaZa.main.moneyInBox(-1)
            Dim total_balance As Decimal = balance_own

            Dim icounter As Integer = 1

            For Each row_sec As DataRow In dt.Rows
                row(icounter) = New DataGridViewRow

                Dim id As Integer = row_sec("id")
                Dim tellavel As String = row_sec("tellavel_id").ToString
                Dim name As String = row_sec("name").ToString
                Dim moneyInbox As Decimal = row_sec("summ_in_box")
                Dim sec_balance As Decimal = row_sec("balance")

                row(icounter).CreateCells(dg_sections, id, tellavel, name, moneyInbox, sec_balance)

                icounter += 1
                total_moneyInBox += moneyInbox
                total_balance += sec_balance
            Next

            dg_sections.Rows.AddRange(row)

            ' RowCount includes the server row, so 3 sections display as 4.
            lbl_sectionsCount.Text = dg_sections.RowCount.ToString("N0")
            lbl_totalCashSumm.Text = total_moneyInBox.ToString("N2")
            lbl_totalBalanceSum.Text = total_balance.ToString("N2")

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при подготовке списка секций\отделов", ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Falls back to "Отдел №" plus the id when the row is missing, when the name is empty after
    ''' COALESCE, or when the query fails, so callers always get a non-empty label.
    ''' </summary>
    Public Shared Function getSetionName(sectionId As Integer) As String
        Try
            Dim dt As DataTable = SQL.SQLSelect("SELECT COALESCE(name,'') as name FROM sections WHERE id=" & sectionId).Tables(0)
            If dt.Rows.Count = 0 Then
                ' Возвращаем название по умолчанию если секция не найдена
                Return "Отдел №" & sectionId
            End If
            Dim name As String = dt.Rows(0).Item("name").ToString
            If name.Length = 0 Then Return "Отдел №" & sectionId
            Return name
        Catch ex As Exception
            Call frm_errorMsg.error("Ошибка получения название отдела", ex, True)
            Return "Отдел №" & sectionId
        End Try
    End Function

    Private Sub cmd_edit_Click(sender As Object, e As EventArgs) Handles cmd_edit.Click
        Try
            If dg_sections.SelectedRows.Count <> 1 Then
                MessageBox.Show("Для редактирования может быть выбран только один отдел.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Dim row As DataGridViewRow = dg_sections.SelectedRows(0)
            ' The cSectionId cell holds the first value passed to CreateCells, which is 0 for the
            ' server row and the database id for the others.
            Dim sectionId As Integer = row.Cells(cSectionId.Index).Value

            ' The grid is rebuilt after this call returns, so any changes made on the card appear
            ' in the list.
            Call frm_sectionCard._show(sectionId)
            Call loadSections()

        Catch ex As Exception
            Call frm_errorMsg.error("Ошибка редактирования отдела", ex, True)
        End Try
    End Sub

    Public Shared Function getSectionIdFromCmo(cmo As ComboBox) As Integer
        Try
            ' Index 0 (all sections) and -1 (nothing selected) map to -2, and index 1 (server)
            ' maps to -1.
            Select Case cmo.SelectedIndex
                Case -1, 0
                    Return -2
                Case 1
                    Return -1
            End Select
            Dim dt As DataTable = SQL.SQLSelect("SELECT id FROM sections WHERE is_deleted=0 ORDER by id").Tables(0)
            ' Entries from index 2 onward follow the query order, so index 3 maps to the id in the
            ' second row. An index beyond the rows raises an exception, which is handled by
            ' returning -2.
            Return dt.Rows(cmo.SelectedIndex - 2).Item("id")
        Catch ex As Exception
            Call frm_errorMsg.error("Ошибка получения Ид отдела из пункта меню", ex, True)
            Return -2
        End Try
    End Function

    Public Shared Sub loadSections(cmo As ComboBox)
        Try
            With cmo
                .Items.Clear()
                ' These two fixed entries take indexes 0 and 1, and the offset in
                ' getSectionIdFromCmo depends on them.
                .Items.AddRange(New Object() {locate.getStr(locate.strs.всеОтделы), locate.getStr(locate.strs.сервер)})

                Dim dt As DataTable = SQL.SQLSelect("SELECT id FROM sections WHERE is_deleted=0 ORDER by id").Tables(0)
                For Each row As DataRow In dt.Rows
                    Dim sectionName As String = getSetionName(row("id"))
                    .Items.Add(sectionName)
                Next

                ' Selecting index 0 makes "all sections" the default choice.
                .SelectedIndex = 0

            End With
        Catch ex As Exception
            Call frm_errorMsg.error("Ошибка загрузки списка отделов", ex, True)
        End Try
    End Sub

    Private Sub cmd_delete_Click(sender As Object, e As EventArgs) Handles cmd_delete.Click
        Try
            If dg_sections.SelectedRows.Count <> 1 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, _
                                                             MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Dim sectionId As Integer = dg_sections.SelectedRows(0).Cells(cSectionId.Index).Value
            ' Id 0 belongs to the server row built in loadSections, not to a section in the
            ' database.
            If sectionId = 0 Then
                MessageBox.Show("Данный отдел не может быть удален, т.к. является сервером!", "TELLAVEL.Market - " & Me.Text, _
                                               MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.выУвереныЧтоХотитеУдалить0Записей), "1"), "TELLAVEL.Market - " & Me.Text, _
                                                         MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Deletion only sets is_deleted. The row drops out of every query here that
                ' filters on that flag, but getSetionName can still resolve its name.
                SQL.SQLInsertUpdate("UPDATE sections SET is_deleted=1 WHERE id=" & sectionId, True)
            End If
            ' The grid is reloaded whether or not the user confirmed the deletion.
            Call loadSections()

        Catch ex As Exception
            Call frm_errorMsg.error("Ошибка при удалении секции", ex, True)
        End Try
    End Sub

End Class
End Namespace
