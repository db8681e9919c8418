' Shows the suppliers not marked deleted in a grid and lets the user add, edit or soft-delete
' them. Loading stops at once in the home work mode. Otherwise the form is styled, translated and
' filled by loadSuppliersList. Add and edit pass a supplier id to the supplier card dialog through
' its supplierId field, with -1 meaning a new supplier. Every action ends by reloading the grid
' from the database.
Namespace RenviZo
Public Class frm_suppliersList
    Private Sub frm_suppliersList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'выводим сообщение если открыто в режиме "Дом"
        If CyvaZa.main.workMode = CyvaZa.workModes.home Then
            MessageBox.Show(locate.getMsg(locate.stringsForMsgs.выполненинеДанногоДействияНедопустимоВрежимеДомОфис), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Exit Sub after Close keeps the styling and loading below from running on a form that
            ' is closing.
            Me.Close()
            Exit Sub
        End If

        'стили форм
        formsDesign.setButtonStyle(Nothing, Nothing, {cmd_add, cmd_edit, cmd_delete}, Nothing)
        Me.BackColor = CyvaZa.design.backColor

        'переводим форму на выбранный язык
        locate.translateForm(Me, Nothing)

        loadSuppliersList()

    End Sub
    Private Sub loadSuppliersList()

        Try
            ' Clearing first stops each reload after add, edit or delete from duplicating rows.
            dg_suppliers.Rows.Clear()
            Dim sSql As String = "SELECT id as id, short_name as short_name, full_name as full_name, information as information FROM suppliers WHERE is_deleted = 0 ORDER by short_name"
            Dim dt As DataTable = SQL.SQLSelect(sSql).Tables(0)
            Dim gr_list As Integer = 0
            ' The array has one slot per result row, so 3 rows give indices 0 to 2. An empty table
            ' gives a zero-length array, and AddRange then adds nothing.
            Dim dgvRw(dt.Rows.Count - 1) As DataGridViewRow
            Dim intId As Integer
            Dim strShortName As String
            Dim strFullName As String
            Dim strInformation As String
            For Each dtRw As DataRow In dt.Rows
                dgvRw(gr_list) = New DataGridViewRow
                intId = CInt(dtRw.Item("id"))
                strShortName = dtRw.Item("short_name").ToString
                strFullName = dtRw.Item("full_name").ToString
                strInformation = dtRw.Item("information").ToString

                ' Values are placed in grid column order: id, short name, full name and
                ' information. The grid's columns must match this order.
                dgvRw(gr_list).CreateCells(Me.dg_suppliers, intId, strShortName, strFullName, strInformation)
                gr_list += 1
            Next
            dg_suppliers.Rows.AddRange(dgvRw)

        Catch ex As Exception
            Dim msg As String = "Ошибка при загрузке списка поставщиков"
            frm_errorMsg.error(msg, ex, True)
        End Try
    End Sub

    Private Sub cmd_add_Click_1(sender As Object, e As EventArgs) Handles cmd_add.Click
        ' -1 tells the card dialog to create a supplier, not load an existing one.
        frm_suppliersCard.supplierId = -1
        frm_suppliersCard.ShowDialog()
        ' The grid reloads however the dialog was closed.
        loadSuppliersList()
    End Sub

    Private Sub cmd_edit_Click_1(sender As Object, e As EventArgs) Handles cmd_edit.Click
        ' Zero or several selected rows are both rejected, because the card edits one supplier.
        If dg_suppliers.SelectedRows.Count <> 1 Then
            MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        frm_suppliersCard.supplierId = CInt(dg_suppliers.SelectedRows(0).Cells(cSupplierId.Index).Value)
        frm_suppliersCard.ShowDialog()
        loadSuppliersList()
    End Sub

    Private Sub cmd_delete_Click(sender As Object, e As EventArgs) Handles cmd_delete.Click
        Try
            If dg_suppliers.SelectedRows.Count = 0 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьХотяБыОднуЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim cntRec As Integer = dg_suppliers.SelectedRows.Count
            Dim result As DialogResult = MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.выУвереныЧтоХотитеУдалить0Записей), cntRec), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                For Each dgrF As DataGridViewRow In dg_suppliers.SelectedRows
                    Dim intId As Integer = CInt(dgrF.Cells(cSupplierId.Index).Value)
                    ' A soft delete: loadSuppliersList shows only rows with is_deleted = 0. Each
                    ' row is updated separately. If one update throws, the earlier ones stay
                    ' applied and the reload is skipped.
                    SQL.SQLInsertUpdate("UPDATE suppliers SET is_deleted=1 WHERE id=" & intId, True)
                Next
                'выводим список заново
                loadSuppliersList()
            End If
        Catch ex As Exception
            Dim msg As String = "Ошибка удаления поставщика"
            frm_errorMsg.error(msg, ex, True)
        End Try
    End Sub

End Class
End Namespace
