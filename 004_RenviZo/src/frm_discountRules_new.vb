Namespace RenviZo
Public Class frm_discountRules_new
    ''' <summary>
    ''' Current mode, set by _show and read by every loader and button handler to choose the table,
    ''' the type code and the dialog to open; until _show runs it holds the first member,
    ''' discountRulesForTotalSUmm.
    ''' </summary>
    Dim curAction As actions
    ''' <summary>
    ''' The two discount modes share the config_discountrules table and differ only by its type
    ''' column (total sum 0, basket sum 1), while depositRules works on the separate deposit_rules
    ''' table.
    ''' </summary>
    Public Enum actions
        discountRulesForTotalSUmm
        depositRules
        discountRulesForBasketSumm
    End Enum
    ''' <summary>
    ''' Stores the mode first, because loadDiscount reads curAction to pick the type code; then it
    ''' relabels the shared grid and fills it before the modal dialog opens.
    ''' </summary>
    Public Sub _show(ByVal action As actions)
        curAction = action
        Select Case action
            Case actions.depositRules
                Me.Text = "Правила начисления баллов"
                lbl_information.Text = "Правила начисления баллов клиентам за совершенные покупки"
                cName.HeaderText = "Название правила"
                cDiscount.HeaderText = "Начислять баллов, %"
                ' In deposit mode the grid's second column holds the rule name rather than a start
                ' sum, which is why its header is replaced.
                loadDeposits()
            Case actions.discountRulesForTotalSUmm
                Me.Text = "Настройки скидок"
                lbl_information.Text = "Правила предоставления скидки, в зависимости от общей суммы покупок, сделанной клиентом"
                cName.HeaderText = "При сумме покупок от"
                cDiscount.HeaderText = "Скидка, %"
                loadDiscount()
            Case actions.discountRulesForBasketSumm
                Me.Text = "Настройки скидок"
                lbl_information.Text = "Правила предоставления скидки, в зависимости от суммы товаров в чеке"
                cName.HeaderText = "При сумме чека от"
                cDiscount.HeaderText = "Скидка, %"
                loadDiscount()
        End Select

        ' Blocks until the user closes the form; from here on, all work happens in the button
        ' handlers.
        Me.ShowDialog()
    End Sub
    Private Sub loadDiscount()
        Try
            ' Maps the mode to the stored type code, so total sum gives 0 and basket sum gives 1;
            ' any other mode leaves it at 0.
            Dim type As Integer = 0

            Select Case curAction
                Case actions.discountRulesForTotalSUmm
                    type = 0
                Case actions.discountRulesForBasketSumm
                    type = 1
            End Select

            ' Clearing first lets add, edit and delete call this again to refresh without
            ' duplicating rows.
            dg_discountRules.Rows.Clear()
            Dim dt As DataTable = SQL.SQLSelect("SELECT id, startSumm, discount FROM config_discountrules WHERE type=" & type).Tables(0)
            For Each rw As DataRow In dt.Rows
                ' Cells are added in the order id, startSumm, discount, and editDiscount reads
                ' them back by index 0, 1 and 2, so this order must stay in step with it.
                Dim id As Integer = rw("id")
                Dim startSumm As Decimal = rw("startSumm")
                Dim discount As Decimal = rw("discount")
                dg_discountRules.Rows.Add(id, startSumm, discount)
            Next
        Catch ex As Exception
            ' A failure on any row stops the loop, so the grid keeps only the rows added before
            ' it.
            frm_errorMsg.error("Ошибка загрузки правила", ex, True)
        End Try
    End Sub
    Private Sub loadDeposits()
        Try
            dg_discountRules.Rows.Clear()
            ' Rows flagged is_deleted are hidden, which matches the soft delete done in
            ' cmd_delete_Click.
            Dim dt As DataTable = SQL.SQLSelect("SELECT id, name, value FROM deposit_rules WHERE is_deleted=0 ORDER by id").Tables(0)
            For Each rw As DataRow In dt.Rows
                Dim id As Integer = rw("id")
                ' Only the name is converted with ToString; id and value rely on implicit
                ' conversion.
                Dim name As String = rw("name").ToString()
                Dim value As Decimal = rw("value")

                dg_discountRules.Rows.Add(id, name, value)
            Next
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки правила", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Runs when ShowDialog opens the form, so it comes after _show has already filled the grid.
    ''' </summary>
    Private Sub frm_discountRules_new_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.BackColor = CyvaZa.design.backColor
        translateForm(Me, Nothing)
        formsDesign.setButtonStyle(Nothing, Nothing, New Button() {cmd_add, cmd_delete, cmd_edit}, Nothing)
    End Sub

    Private Sub cmd_add_Click(sender As Object, e As EventArgs) Handles cmd_add.Click
        Select Case curAction
            Case actions.depositRules
                ' An id of -1 opens the deposit rule dialog for a new rule; the list is reloaded
                ' after it closes, whatever the user chose.
                frm_depositRule._show(-1)
                loadDeposits()
            Case actions.discountRulesForBasketSumm, actions.discountRulesForTotalSUmm
                addDiscountRule()
        End Select
    End Sub

    Private Sub addDiscountRule()
        Dim frm As frm_addDiscountRule = frm_addDiscountRule
        Dim type As Integer = 0

        Select Case curAction
            Case actions.discountRulesForTotalSUmm
                type = 0
            Case actions.discountRulesForBasketSumm
                type = 1
        End Select

        ' Adding starts from a fresh result, and the dialog's save flag decides whether anything
        ' is written.
        Dim result As frm_addDiscountRule.result = frm._show(New frm_addDiscountRule.result)


        If result.save Then
            ' The type code is computed from curAction as in loadDiscount, so the new rule lands
            ' in the list currently shown.
            SQLInsertUpdate("INSERT INTO config_discountrules (startSumm,  discount, type) values ('" & Funcs.SummSQL(result.startSumm) & "','" & Funcs.SummSQL(result.discount) & "', " & type & ")", True)
            loadDiscount()
        End If

        frm = Nothing
    End Sub

    Private Sub editDiscount()
        Dim frm As frm_addDiscountRule = frm_addDiscountRule

        ' cmd_edit_Click runs this only when exactly one row is selected, so index 0 is that row.
        Dim currRule As DataGridViewRow = dg_discountRules.SelectedRows(0)
        Dim id As Integer = currRule.Cells(0).Value
        Dim startSumm As Decimal = currRule.Cells(1).Value
        Dim discount As Decimal = currRule.Cells(2).Value

        ' The dialog is prefilled with the row's current values so the user edits them in place.
        Dim result As frm_addDiscountRule.result = frm._show(New frm_addDiscountRule.result() With {.discount = discount, .startSumm = startSumm})

        If result.save Then
            ' Only startSumm and discount change; the rule keeps its id and type.
            SQLInsertUpdate("UPDATE config_discountrules SET startSumm='" & Funcs.SummSQL(result.startSumm) & "', discount= '" & Funcs.SummSQL(result.discount) & "' WHERE id='" & id.ToString & "'", True)
            loadDiscount()
        End If

        frm = Nothing
    End Sub

    Private Sub cmd_edit_Click(sender As Object, e As EventArgs) Handles cmd_edit.Click
        ' Editing needs exactly one selected row; both zero and several selected rows get the same
        ' warning.
        If Not dg_discountRules.SelectedRows.Count = 1 Then
            MessageBox.Show(getMsg(stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Select Case curAction
            Case actions.depositRules
                Dim id As Integer = dg_discountRules.SelectedRows(0).Cells(cId.Index).Value
                frm_depositRule._show(id)
                loadDeposits()
            Case actions.discountRulesForBasketSumm, actions.discountRulesForTotalSUmm
                editDiscount()
        End Select
    End Sub

    Private Sub cmd_delete_Click(sender As Object, e As EventArgs) Handles cmd_delete.Click
        Try
            If dg_discountRules.SelectedRows.Count < 1 Then
                MessageBox.Show(getMsg(stringsForMsgs.необходимоВыбратьХотяБыОднуЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The selected row count fills the message's placeholder, so choosing 3 rows asks
            ' about 3 records.
            If MessageBox.Show(String.Format(getMsg(stringsForMsgs.выУвереныЧтоХотитеУдалить0Записей), dg_discountRules.SelectedRows.Count), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Select Case curAction
                    Case actions.depositRules
                        ' Deposit rules are only flagged deleted, one UPDATE per selected row.
                        For Each r As DataGridViewRow In dg_discountRules.SelectedRows
                            Dim id As Integer = r.Cells(cId.Index).Value
                            SQLInsertUpdate("UPDATE deposit_rules SET is_deleted=1 WHERE id=" & id, True)
                        Next
                        loadDeposits()
                    Case actions.discountRulesForTotalSUmm, actions.discountRulesForBasketSumm
                        ' Discount rules are removed outright, one DELETE per selected row.
                        For Each r As DataGridViewRow In dg_discountRules.SelectedRows
                            Dim id As Integer = r.Cells(cId.Index).Value
                            SQLInsertUpdate("DELETE  FROM config_discountrules  WHERE id=" & id, True)
                        Next
                        loadDiscount()
                End Select
            End If
        Catch ex As Exception
            ' An error stops the loop, so rows already processed stay deleted, and the grid is not
            ' reloaded.
            frm_errorMsg.error("Ошибка удаления правила", ex, True)
        End Try
    End Sub
End Class
End Namespace
