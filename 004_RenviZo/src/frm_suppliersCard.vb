Imports RenviZo.CyvaZa

Namespace RenviZo
Public Class frm_suppliersCard

    ''' <summary>
    ''' Mode flag read by both Load and Save: -1 means a new supplier is being added, and any other
    ''' value is the id of the row to edit. It must be set before the form is shown, because Load
    ''' reads it.
    ''' </summary>
    Public supplierId As Integer

    Private Sub cmd_save_Click(sender As System.Object, e As System.EventArgs) Handles cmd_save.Click
        Try
            Dim name As String = txt_name.Text
            Dim fullName As String = txt_fullName.Text
            Dim info As String = txt_info.Text

            If supplierId = -1 Then     ' если необходимо добавить
                ' A new supplier is stored with manager_id '-1' and is_deleted '0'. Only the three
                ' text fields come from the form.
                Dim SQLAdd As String = "INSERT INTO Suppliers (short_name, full_name, information, manager_id, is_deleted) VALUES ( '" & Funcs.TextSQL(name) & "', '" & Funcs.TextSQL(fullName) & "', '" & Funcs.TextSQL(info) & "', '-1', '0')"

                SQL.SQLInsertUpdate(SQLAdd, True)
            Else
                Dim SQLUpdt As String = "UPDATE Suppliers SET short_name='" & Funcs.TextSQL(name) & "', full_name='" & Funcs.TextSQL(fullName) & "', information='" & Funcs.TextSQL(info) & "' WHERE id = '" & Me.supplierId & "'"

                SQL.SQLInsertUpdate(SQLUpdt, True)
            End If
            ' Closing happens only after the write returns. If it throws, the form stays open with
            ' the entered text, so the user can retry.
            Me.Close()
        Catch ex As Exception
            Dim message As String = "Ошибка при сохранении поставщиков"
            RenviZo.frm_errorMsg.error(message, ex, True)
        End Try  ' вывод ошибки
    End Sub

    Private Sub frm_suppliersAdd_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = design.backColor

        ' форматирование кнопок
        formsDesign.setButtonStyle(cmd_save, cmd_cancel, Nothing, Nothing)
        ' /форматирование кнопок
        locate.translateForm(Me, Nothing)
        Try
            ' Fields are cleared first, so add mode always starts blank even on a reused form
            ' instance.
            txt_name.Clear()
            txt_fullName.Clear()
            txt_info.Clear()

            If supplierId = -1 Then      ' если добавляем, то ничего не делаем

            Else   ' если изменяем, то подставляем значения
                ' Only the first matching row is used. If no row matches, Rows(0) throws and the
                ' load error is shown with the fields left empty.
                Dim row As DataRow = SQL.SQLSelect("SELECT * FROM Suppliers WHERE id='" & Me.supplierId & "'").Tables(0).Rows(0)
                ' Columns are read by position, so this relies on columns 1–3 of Suppliers holding
                ' short_name, full_name and information in that order.
                txt_name.Text = row(1).ToString
                txt_fullName.Text = row(2).ToString
                txt_info.Text = row(3).ToString
            End If
        Catch ex As Exception
            Dim message As String = "Ошибка при загрузке поставщиков"
            frm_errorMsg.error(message, ex, True)
        End Try
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        ' Closes without writing anything.
        Me.Close()
    End Sub

End Class
End Namespace
