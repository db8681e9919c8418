' Shows and edits the card of one section: its name, tellavel ID, cash in the box and balance. The
' caller passes an ID to _show. ID 0 means the server itself, whose values come from KEY and from
' CyvaZa.main indexed with -1, while any other ID is loaded from the sections table. The ID is
' kept in lbl_setionId so the save handler can tell which target to write back to. Saving checks
' the fields, writes both amounts through CyvaZa.main and, for a section, also updates its name in
' SQL.
Namespace RenviZo
Public Class frm_sectionCard

    ''' <summary>
    ''' The form opens modally only when data was loaded; a missing section gives a warning and no
    ''' form, and any exception is passed to frm_errorMsg.
    ''' </summary>
    Public Sub _show(ByVal sectionId As Integer)
        Try
            Nlogger.Debug("Отображение карточки отдела: " & sectionId)
            translateForm(Me, Nothing)
            Me.BackColor = CyvaZa.design.backColor
            ' The label carries the ID to cmd_saveSettings_Click, which parses it back with CInt.
            lbl_setionId.Text = sectionId.ToString
            'Разблокируем поля, т.к. могли быть заблокированы если
            'ранее открыли карточку сервера
            txt_name.ReadOnly = False
            'Заполнять сумму в ящике можно только для сервера
            'Для отделов автоматически устанавливается сумма с серверы
            'при коммуникации с клиентом
            If sectionId = 0 Then
                txt_name.ReadOnly = True
                txt_name.Text = "СЕРВЕР (этот компьютер)"
                txt_tellavelId.Text = KEY.getTellavelID("key.tellavel")
                ' The server card has ID 0, but its amounts are read with index -1.
                txt_summInBox.Text = CyvaZa.main.moneyInBox(-1).ToString("N2")
                txt_balance.Text = CyvaZa.main.balance(-1).ToString("N2")
                Me.ShowDialog()
            Else
                'Выводим данные отдела по его ID, проверяем, существует ли он
                Dim tbl As DataTable = SQL.SQLSelect("SELECT id, tellavel_id, COALESCE(name,'') as name, summ_in_box, balance FROM sections WHERE is_deleted=0 and id=" & sectionId).Tables(0)
                ' Any row count other than exactly one is treated as not found.
                If tbl.Rows.Count = 1 Then
                    Dim row As DataRow = tbl.Rows(0)
                    txt_name.Text = row("name").ToString
                    txt_tellavelId.Text = row("tellavel_id").ToString
                    txt_summInBox.Text = CDec(row("summ_in_box")).ToString("N2")
                    txt_balance.Text = CDec(row("balance")).ToString("N2")
                    Me.ShowDialog()
                Else
                    MessageBox.Show("Не найден отдел с указанным номером.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки карточки отдела", ex, True)
        End Try
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub

    Private Sub cmd_saveSettings_Click(sender As Object, e As EventArgs) Handles cmd_saveSettings.Click
        Try
            'Проверяем заполнение наименования
            If txt_name.TextLength = 0 Then
                showTip("Не указано название", "Для отдела необходимо указать название", txt_name, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom)
                Exit Sub
            End If
            'Проверяем заполнение суммы
            If Not IsNumeric(txt_summInBox.Text) Then
                showTip("Не указана сумма", "Необходимо указать сумму наличных в кассе для отдела", txt_summInBox, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom)
                Exit Sub
            End If
            'Проверяем заполнение суммы
            If Not IsNumeric(txt_balance.Text) Then
                showTip("Не указана сумма", "Необходимо указать сумму баланса для отдела", txt_balance, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom)
                Exit Sub
            End If

            Dim sectionId As Integer = CInt(lbl_setionId.Text)
            If sectionId = 0 Then
                'РедактированиеКарточки Сервера
                CyvaZa.main.moneyInBox(-1) = CDec(txt_summInBox.Text)
                CyvaZa.main.balance(-1) = CDec(txt_balance.Text)

            Else
                SQL.SQLInsertUpdate("UPDATE sections SET name='" & TextSQL(txt_name.Text) & "' WHERE id=" & sectionId, True)
                ' The section amounts are stored through the same indexed properties, keyed by the
                ' real section ID.
                CyvaZa.main.moneyInBox(sectionId) = CDec(txt_summInBox.Text)
                CyvaZa.main.balance(sectionId) = CDec(txt_balance.Text)
            End If

            ' The form closes only after every write succeeds; if one throws, it stays open.
            Me.Close()

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при сохранении данных отдела", ex, True)
        End Try
    End Sub


    Private Sub txt_summInBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_summInBox.KeyPress, txt_balance.KeyPress
        ' Both amount boxes share this filter, and setting Handled to the result drops any key
        ' that numericInTextbox rejects.
        e.Handled = CheckValues.numericInTextbox(sender, e, 7, True, 2)
    End Sub

End Class
End Namespace
